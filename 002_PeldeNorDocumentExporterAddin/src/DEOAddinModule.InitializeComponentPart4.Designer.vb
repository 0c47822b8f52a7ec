Imports System.ComponentModel
Imports AddinExpress.MSO

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ' component references

    Private WithEvents objExplorerContextual As ADXRibbonTab

    Private WithEvents objExplorerAttachmentsContext As ADXRibbonTab

End Class
