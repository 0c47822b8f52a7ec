Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports AddinExpress.MSO
Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterHelper

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule
#Region " Add-in Express automatic code "

    'Required by Add-in Express - do not modify
    'the following code is directly associated with Ribbon Designer

#End Region
End Class
