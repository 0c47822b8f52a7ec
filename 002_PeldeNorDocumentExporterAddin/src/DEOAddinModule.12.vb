Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "RibbonEvent"

    ''' <summary>
    ''' Ribbon entry point for appending the selected items to a PDF that already exists.
    ''' </summary>
    Private Sub cmdAddToExistingPDFRibbon_OnClick_1(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAddToExistingPDFRibbon.OnClick
        Call AddItemsToExistingPDF()
    End Sub

    ''' <summary>
    ''' No mode is passed, so AttachPDFBackToEmail's own default applies; the Individual buttons
    ''' pass eDoNotAttachAsPDFToEmail explicitly instead.
    ''' </summary>
    Private Sub AdxRibbonSplitButton1_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedPDF.OnClick
        Call AttachPDFBackToEmail()
    End Sub

    ''' <summary>
    ''' Each _T handler below has an _A twin making the same call, so a mode mapping changed on one
    ''' should be changed on the other.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_Individual_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_Individual_T.OnClick
        'Outlook Ribbon
        Call ExportSelectedItemsSingleMode()
    End Sub

    ''' <summary>
    ''' The leading comma skips the first optional argument, keeping its default and setting only
    ''' the export mode.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_MergedAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedAttachments_T.OnClick
        'Outlook Ribbon
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdExportRibbonPDF_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedEmailAttachments_T.OnClick
        'Outlook Ribbon
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' Forwarding takes the same mode argument as exporting, so each merge option maps to the same
    ''' enum value across export, forward and attach.
    ''' </summary>
    Private Sub cmdForwardRibbonPDF_Individual_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_Individual_T.OnClick
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedAttachments_T.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedEmailAttachments_T.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' Individual mode passes eDoNotAttachAsPDFToEmail, not an empty argument, which keeps it apart
    ''' from the plain embed buttons.
    ''' </summary>
    Private Sub cmdStickyPDFRibbon_Individual_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_Individual_T.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedAttachments_T.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedEmailAttachments_T.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' _A twin of cmdExportRibbonPDF_Individual_T_OnClick.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_Individual_A.OnClick
        Call ExportSelectedItemsSingleMode()
    End Sub

    Private Sub cmdExportRibbonPDF_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedAttachments_A.OnClick
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdExportRibbonPDF_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedEmailAttachments_A.OnClick
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdForwardRibbonPDF_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_Individual_A.OnClick
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedAttachments_A.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedEmailAttachments_A.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdStickyPDFRibbon_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_Individual_A.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedAttachments_A.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedEmailAttachments_A.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' _A twin of cmdEmbedPDF, again relying on the default mode.
    ''' </summary>
    Private Sub cmdEmbedPDF_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedPDF_A.OnClick
        Call AttachPDFBackToEmail()
    End Sub

#End Region

#Region "Contextual Menu"

    ''' <summary>
    ''' The context menu saves through subSaveToFile, while the ribbon export buttons call
    ''' ExportSelectedItemsSingleMode.
    ''' </summary>
    Private Sub cmdExportContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_Individual.OnClick
        Call subSaveToFile()
    End Sub

    Private Sub cmdExportContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_MergedAttachments.OnClick
        Call subSaveToFile(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdExportContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_MergedEmailAttachments.OnClick
        Call subSaveToFile(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdForwardContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_Individual.OnClick
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_MergedAttachments.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_MergedEmailAttachments.OnClick
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdEmbedContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_Individual.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdEmbedContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_MergedEmailAttachments.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdEmbedContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_MergedAttachments.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdAddToExistingPDFContext_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdAddToExistingPDFContext.OnClick
        Call AddItemsToExistingPDF()
    End Sub

    ''' <summary>
    ''' Passes eNotSpecified explicitly, whereas the Individual context button leaves the mode
    ''' argument out.
    ''' </summary>
    Private Sub dnExportPopupAttachments1_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles dnExportPopupAttachments1.OnClick
        'quick access popup
        Call subSaveToFile(, enPDFExportMode.eNotSpecified)
    End Sub

    ''' <summary>
    ''' Unlike cmdEmbedContextualPDF1, this passes the stored IDs without checking them for empty.
    ''' </summary>
    Private Sub dnEmbedPDFAttachments1_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles dnEmbedPDFAttachments1.OnClick
        'quick access popup
        Call AttachPDFBackToEmail(, strInlineEntryID, strInlineStoreID)
    End Sub

    Private Sub cmdEmbedComposePDF1_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedComposePDF1.OnClick
        'sticky pdf compose
        Call AttachPDFBackToEmail()
    End Sub

    ''' <summary>
    ''' When either stored ID is empty the click does nothing and does not fall back to the current
    ''' selection. The numbered lines let Erl tell subGlobalErrorHandler which step failed, so new
    ''' lines should get numbers too.
    ''' </summary>
    Private Sub cmdEmbedContextualPDF1_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextualPDF1.OnClick
10:     On Error GoTo errhandler
20:     If strInlineEntryID <> "" And strInlineStoreID <> "" Then
30:         Call AttachPDFBackToEmail(, strInlineEntryID, strInlineStoreID)
40:     End If
50:     Exit Sub
errhandler:
60:     Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.cmdEmbedContextualPDF1_OnClick")
    End Sub

    ''' <summary>
    ''' Insert attachment buttons follow the same mode mapping as the sticky PDF buttons.
    ''' </summary>
    Private Sub cmdEmbedInsertAttachmentPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_Individual.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdEmbedInsertAttachmentPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_MergedAttachments.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdEmbedInsertAttachmentPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.OnClick
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' No mode argument, so the default of AttachPDFBackToEmail applies, as with cmdEmbedPDF.
    ''' </summary>
    Private Sub cmdEmbedInsertAttachmentPDF_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF.OnClick
        Call AttachPDFBackToEmail()
    End Sub

#End Region

End Class
