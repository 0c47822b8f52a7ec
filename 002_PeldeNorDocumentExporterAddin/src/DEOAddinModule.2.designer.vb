Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

End Class
