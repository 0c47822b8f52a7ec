Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterHelper

Partial Public Class DEOAddinModule
    Inherits ADXAddinModule
End Class
