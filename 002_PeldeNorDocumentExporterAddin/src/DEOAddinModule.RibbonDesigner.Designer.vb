Imports AddinExpress.MSO
Imports AddinExpress.XL
Imports AddinExpress.OL
Imports Outlook = Microsoft.Office.Interop.Outlook


Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "Add-in Express automatic code"

#End Region

End Class
