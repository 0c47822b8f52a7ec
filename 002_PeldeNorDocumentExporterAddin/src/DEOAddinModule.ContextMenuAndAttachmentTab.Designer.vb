Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Private WithEvents objExplorerContext As AddinExpress.MSO.ADXRibbonContextMenu
    Private WithEvents objInspectorAttachmentInsert As AddinExpress.MSO.ADXRibbonTab
End Class
