Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "RibbonEvent"

    ''' <summary>
    ''' Ribbon entry point for appending the selected items to a PDF that already exists.
    ''' </summary>
    Private Sub cmdAddToExistingPDFRibbon_OnClick(ByVal sender As System.Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAddToExistingPDFRibbon.OnClick
        ' Takes no arguments, so what is appended and where comes entirely from
        ' AddItemsToExistingPDF itself. The context menu's cmdAddToExistingPDFContext makes the
        ' identical call, so the ribbon and context entry points behave the same.
        Call AddItemsToExistingPDF()
    End Sub

    ''' <summary>
    ''' No mode is passed, so AttachPDFBackToEmail's own default applies; the Individual buttons
    ''' pass eDoNotAttachAsPDFToEmail explicitly instead.
    ''' </summary>
    Private Sub cmdEmbedPDF_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedPDF.OnClick
        ' Omitting every argument also leaves the inline entry and store IDs unset. The quick
        ' access popup and cmdEmbedContextualPDF1 differ here: they pass strInlineEntryID and
        ' strInlineStoreID in the second and third positions.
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

    ''' <summary>
    ''' Differs from the merged-attachments button above only in the enum value,
    ''' ExportMergeEmailAndAttachments. Its _A twin,
    ''' cmdExportRibbonPDF_MergedEmailAttachments_A_OnClick, makes the identical call.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedEmailAttachments_T.OnClick
        'Outlook Ribbon
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' Forwarding takes the same mode argument as exporting, so each merge option maps to the same
    ''' enum value across export, forward and attach.
    ''' </summary>
    Private Sub cmdForwardRibbonPDF_Individual_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_Individual_T.OnClick
        ' Format and mode fall to the defaults of AttachAndForwardSelectedItemsSingleMode. The
        ' forward path has no separate merge method here, so merging is chosen only through the
        ' mode argument in the next two handlers.
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedAttachments_T.OnClick
        ' Same argument shape as the export merged-attachments button, with the leading comma
        ' keeping the format default. Changing this mapping means checking the export and embed
        ' counterparts so the three paths stay aligned.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedEmailAttachments_T.OnClick
        ' ExportMergeEmailAndAttachments here matches the export and embed merged-email buttons.
        ' The forward result differs from export only because a different method receives the same
        ' value.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' Individual mode passes eDoNotAttachAsPDFToEmail, not an empty argument, which keeps it apart
    ''' from the plain embed buttons.
    ''' </summary>
    Private Sub cmdStickyPDFRibbon_Individual_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_Individual_T.OnClick
        ' The same three-way mapping recurs in the context embed and insert attachment buttons:
        ' eDoNotAttachAsPDFToEmail for Individual, then ExportMergeAttachmentsOnly and
        ' ExportMergeEmailAndAttachments. Those entry points therefore send identical arguments to
        ' AttachPDFBackToEmail.
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedAttachments_T.OnClick
        ' Only the first argument is set, so the inline IDs stay at their defaults and the stored
        ' strInlineEntryID and strInlineStoreID are not used.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedEmailAttachments_T_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedEmailAttachments_T.OnClick
        ' Mirrors the two sticky handlers above with the merged email and attachments mode. Its _A
        ' twin at cmdStickyPDFRibbon_MergedEmailAttachments_A_OnClick must carry the same value.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' _A twin of cmdExportRibbonPDF_Individual_T_OnClick.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_Individual_A.OnClick
        ' Each _A and _T handler is bound to its own control through Handles. Deleting one twin
        ' leaves that control with no click handler while the other still works.
        Call ExportSelectedItemsSingleMode()
    End Sub

    Private Sub cmdExportRibbonPDF_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedAttachments_A.OnClick
        ' Identical to cmdExportRibbonPDF_MergedAttachments_T_OnClick. The two exist only because
        ' two separate ribbon controls raise OnClick.
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdExportRibbonPDF_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedEmailAttachments_A.OnClick
        ' Same argument pair as the _T version: format default and ExportMergeEmailAndAttachments.
        Call ExportSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdForwardRibbonPDF_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_Individual_A.OnClick
        ' With no arguments, this twin and cmdForwardRibbonPDF_Individual_T_OnClick both depend on
        ' whatever defaults AttachAndForwardSelectedItemsSingleMode declares.
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedAttachments_A.OnClick
        ' The leading comma skips the format, so only the mode ExportMergeAttachmentsOnly is set,
        ' as in the _T twin.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedEmailAttachments_A.OnClick
        ' Matches cmdForwardRibbonPDF_MergedEmailAttachments_T_OnClick argument for argument.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdStickyPDFRibbon_Individual_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_Individual_A.OnClick
        ' eDoNotAttachAsPDFToEmail is passed explicitly, as in the _T twin, rather than left to
        ' the default used by cmdEmbedPDF_A.
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedAttachments_A.OnClick
        ' Merged attachments only. The inline ID arguments stay unset, so the method works from
        ' its own notion of the current item.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedEmailAttachments_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedEmailAttachments_A.OnClick
        ' Completes the _A sticky set. All three values match the _T sticky handlers one for one.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' _A twin of cmdEmbedPDF, again relying on the default mode.
    ''' </summary>
    Private Sub cmdEmbedPDF_A_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedPDF_A.OnClick
        ' Same empty-argument call as cmdEmbedPDF_OnClick, cmdEmbedComposePDF1_OnClick and
        ' cmdEmbedInsertAttachmentPDF_OnClick. Changing the default inside AttachPDFBackToEmail
        ' changes all four buttons together.
        Call AttachPDFBackToEmail()
    End Sub

#End Region

#Region "Contextual Menu"

    ''' <summary>
    ''' The context menu saves through subSaveToFile, while the ribbon export buttons call
    ''' ExportSelectedItemsSingleMode.
    ''' </summary>
    Private Sub cmdExportContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_Individual.OnClick
        ' subSaveToFile is called with no arguments, so its first optional parameter and its mode
        ' both take their declared defaults. The quick access popup instead passes eNotSpecified
        ' for the mode.
        Call subSaveToFile()
    End Sub

    Private Sub cmdExportContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_MergedAttachments.OnClick
        ' The first optional argument is skipped, so only the mode changes, mirroring the ribbon
        ' export merged-attachments buttons but through subSaveToFile.
        Call subSaveToFile(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdExportContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdExportContextPDF_MergedEmailAttachments.OnClick
        ' Merged email and attachments through subSaveToFile. The enum value matches the ribbon
        ' export, forward and embed buttons of the same kind.
        Call subSaveToFile(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdForwardContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_Individual.OnClick
        ' The context forward buttons call AttachAndForwardSelectedItemsSingleMode with exactly
        ' the arguments the ribbon forward buttons use. Context and ribbon forwarding therefore
        ' differ only in which control was clicked.
        Call AttachAndForwardSelectedItemsSingleMode()
    End Sub

    Private Sub cmdForwardContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_MergedAttachments.OnClick
        ' Same call as cmdForwardRibbonPDF_MergedAttachments_T_OnClick and its _A twin.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdForwardContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdForwardContextPDF_MergedEmailAttachments.OnClick
        ' Same call as the ribbon merged email and attachments forward buttons.
        Call AttachAndForwardSelectedItemsSingleMode(, enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdEmbedContextPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_Individual.OnClick
        ' Individual embed from the context menu passes eDoNotAttachAsPDFToEmail, like the sticky
        ' Individual ribbon buttons and the insert attachment Individual button.
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdEmbedContextPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_MergedEmailAttachments.OnClick
        ' This handler is listed before the merged-attachments one. Order in the source has no
        ' effect, because Handles binds each handler to its own control.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    Private Sub cmdEmbedContextPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedContextPDF_MergedAttachments.OnClick
        ' ExportMergeAttachmentsOnly with no inline IDs, identical to
        ' cmdStickyPDFRibbon_MergedAttachments_T_OnClick.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdAddToExistingPDFContext_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdAddToExistingPDFContext.OnClick
        ' Same call as cmdAddToExistingPDFRibbon_OnClick, so both menus append to an existing PDF
        ' the same way.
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

    ''' <summary>
    ''' Passes no mode and no inline IDs. The compose button therefore acts on the same defaults as
    ''' cmdEmbedPDF rather than on the stored inline item.
    ''' </summary>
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
' Exit Sub keeps the normal path from falling into this label. For example, if
' AttachPDFBackToEmail raises an error that it does not handle itself, Erl reports 30. If
' evaluating the ID fields fails, Erl reports 20. The description and number are read here, before
' any other call can reset Err.
errhandler:
60:     Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.cmdEmbedContextualPDF1_OnClick")
    End Sub

    ''' <summary>
    ''' Insert attachment buttons follow the same mode mapping as the sticky PDF buttons.
    ''' </summary>
    Private Sub cmdEmbedInsertAttachmentPDF_Individual_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_Individual.OnClick
        ' Same eDoNotAttachAsPDFToEmail value as the sticky and context Individual embed buttons.
        Call AttachPDFBackToEmail(enPDFExportMode.eDoNotAttachAsPDFToEmail)
    End Sub

    Private Sub cmdEmbedInsertAttachmentPDF_MergedAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_MergedAttachments.OnClick
        ' Merged attachments only, matching the sticky and context embed equivalents.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeAttachmentsOnly)
    End Sub

    Private Sub cmdEmbedInsertAttachmentPDF_MergedEmailAttachments_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.OnClick
        ' Merged email and attachments, matching the sticky and context embed equivalents.
        Call AttachPDFBackToEmail(enPDFExportMode.ExportMergeEmailAndAttachments)
    End Sub

    ''' <summary>
    ''' No mode argument, so the default of AttachPDFBackToEmail applies, as with cmdEmbedPDF.
    ''' </summary>
    Private Sub cmdEmbedInsertAttachmentPDF_OnClick(sender As Object, control As AddinExpress.MSO.IRibbonControl, pressed As Boolean) Handles cmdEmbedInsertAttachmentPDF.OnClick
        ' With no arguments this falls back to the default mode and no inline IDs. The three
        ' insert buttons above pass an explicit mode.
        Call AttachPDFBackToEmail()
    End Sub

#End Region

#Region "Buttons without a handler"

    ''' <summary>
    ''' The explorer toolbar's buttons and the explorer ribbon's export and forward menu items, made
    ''' as their _A and _T twins: one document each (PDF in the individual mode), merged, forwarded
    ''' one each, or forwarded merged.
    ''' </summary>
    Private Sub cmdPDF_Click(ByVal sender As Object) Handles cmdPDF.Click
        ' Calls through the mMain qualifier with an explicit format and
        ' mGlobal.enPDFExportMode.None. The ribbon PDF buttons instead omit the format and pick
        ' from eDoNotAttachAsPDFToEmail, ExportMergeAttachmentsOnly,
        ' ExportMergeEmailAndAttachments or the default.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdXPS_Click(ByVal sender As Object) Handles cmdXPS.Click
        ' Only the format differs from cmdPDF_Click. The mode argument stays None, so no
        ' PDF-specific mode reaches the XPS export.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdDOC_Click(ByVal sender As Object) Handles cmdDOC.Click
        ' Doc export through the same single-mode method. Adding a format here needs a matching
        ' enDocumentExportFormat member.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdDOCX_Click(ByVal sender As Object) Handles cmdDOCX.Click
        ' DOCX uses the same call as the other single-mode toolbar buttons, with None as mode.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdMHT_Click(ByVal sender As Object) Handles cmdMHT.Click
        ' MHT single-mode export with None as mode.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdHTML_Click(ByVal sender As Object) Handles cmdHTML.Click
        ' HTML single-mode export with None as mode, following the same pattern.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.HTML, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdRTF_Click(ByVal sender As Object) Handles cmdRTF.Click
        ' RTF single-mode export with None as mode.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdODT_Click(ByVal sender As Object) Handles cmdODT.Click
        ' ODT single-mode export. It is the last of the toolbar single-mode buttons, each
        ' differing only in its format value.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdMergeAllPDF_Click(ByVal sender As Object) Handles cmdMergeAllPDF.Click
        ' Merging is chosen by calling ExportSelectedItemsMergeMode, not by a mode value. This
        ' method takes only the format, so there is no PDF mode argument to set.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub

    Private Sub cmdMergeAllXPS_Click(ByVal sender As Object) Handles cmdMergeAllXPS.Click
        ' XPS merge: the same merge method with a different format.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub

    Private Sub cmdMergeAllDoc_Click(ByVal sender As Object) Handles cmdMergeAllDoc.Click
        ' Doc merge through ExportSelectedItemsMergeMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub

    Private Sub cmdMergeAllDOCX_Click(ByVal sender As Object) Handles cmdMergeAllDOCX.Click
        ' DOCX merge through ExportSelectedItemsMergeMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub

    Private Sub cmdMergeAllMHT_Click(ByVal sender As Object) Handles cmdMergeAllMHT.Click
        ' MHT merge through ExportSelectedItemsMergeMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub

    Private Sub cmdMergeAllHTML_Click(ByVal sender As Object) Handles cmdMergeAllHTML.Click
        ' HTML merge through ExportSelectedItemsMergeMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.HTML)
    End Sub

    Private Sub cmdMergeAllRTF_Click(ByVal sender As Object) Handles cmdMergeAllRTF.Click
        ' RTF merge through ExportSelectedItemsMergeMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.RTF)
    End Sub

    Private Sub cmdMergeAllODT_Click(ByVal sender As Object) Handles cmdMergeAllODT.Click
        ' ODT merge, the last of the toolbar merge buttons.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub

    Private Sub cmdForwardPDF_Click(ByVal sender As Object) Handles cmdForwardPDF.Click
        ' Forwards one document per item with an explicit PDF format and None mode. The ribbon
        ' forward PDF buttons reach the same method name with the format omitted.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardXPS_Click(ByVal sender As Object) Handles cmdForwardXPS.Click
        ' XPS forward in single mode. Only the format differs from cmdForwardPDF_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardDOC_Click(ByVal sender As Object) Handles cmdForwardDOC.Click
        ' Doc forward in single mode with None as mode.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardDOCX_Click(ByVal sender As Object) Handles cmdForwardDOCX.Click
        ' DOCX forward in single mode with None as mode.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardMHT_Click(ByVal sender As Object) Handles cmdForwardMHT.Click
        ' MHT forward in single mode with None as mode.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRTF_Click(ByVal sender As Object) Handles cmdForwardRTF.Click
        ' RTF forward in single mode with None as mode.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardODT_Click(ByVal sender As Object) Handles cmdForwardODT.Click
        ' ODT forward in single mode with None as mode.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdMergeAllForwardPDF_Click(ByVal sender As Object) Handles cmdMergeAllForwardPDF.Click
        ' Forwarding merged output uses a separate method that, like ExportSelectedItemsMergeMode,
        ' takes only the format.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub

    Private Sub cmdMergeAllForwardXPS_Click(ByVal sender As Object) Handles cmdMergeAllForwardXPS.Click
        ' XPS merged forward.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub

    Private Sub cmdMergeAllForwardDOC_Click(ByVal sender As Object) Handles cmdMergeAllForwardDOC.Click
        ' Doc merged forward.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub

    Private Sub cmdMergeAllForwardDOCX_Click(ByVal sender As Object) Handles cmdMergeAllForwardDOCX.Click
        ' DOCX merged forward.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub

    Private Sub cmdMergeAllForwardMHT_Click(ByVal sender As Object) Handles cmdMergeAllForwardMHT.Click
        ' MHT merged forward.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub

    Private Sub cmdMergeAllForwardRTF_Click(ByVal sender As Object) Handles cmdMergeAllForwardRTF.Click
        ' RTF merged forward.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.RTF)
    End Sub

    Private Sub cmdMergeAllForwardODT_Click(ByVal sender As Object) Handles cmdMergeAllForwardODT.Click
        ' ODT merged forward, the last toolbar forward button.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub

    Private Sub cmdExportRibbonXPS_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonXPS_multi.OnClick
        ' The ribbon multi-format export buttons repeat the toolbar single-mode calls. Each ribbon
        ' control here has the same effect as the toolbar button with the same format.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonDOCX_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOCX_multi.OnClick
        ' DOCX: same call as cmdDOCX_Click.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonDOC_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOC_multi.OnClick
        ' Doc: same call as cmdDOC_Click.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonMHT_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMHT_multi.OnClick
        ' MHT: same call as cmdMHT_Click.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonRTF_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonRTF_multi.OnClick
        ' RTF: same call as cmdRTF_Click.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonODT_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonODT_multi.OnClick
        ' ODT: same call as cmdODT_Click.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdExportRibbonMergeAllPDF_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllPDF.OnClick
        ' Ribbon merge-all PDF goes through ExportSelectedItemsMergeMode, unlike the PDF merged
        ' ribbon buttons, which pass a merge mode to ExportSelectedItemsSingleMode.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub

    Private Sub cmdExportRibbonMergeAllXPS_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllXPS.OnClick
        ' XPS ribbon merge, same as cmdMergeAllXPS_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub

    Private Sub cmdExportRibbonMergeAllDOCX_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDOCX.OnClick
        ' DOCX ribbon merge, same as cmdMergeAllDOCX_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub

    Private Sub cmdExportRibbonMergeAllDoc_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDoc.OnClick
        ' Doc ribbon merge, same as cmdMergeAllDoc_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub

    Private Sub cmdExportRibbonMergeAllMHT_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllMHT.OnClick
        ' MHT ribbon merge, same as cmdMergeAllMHT_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub

    Private Sub cmdExportRibbonMergeAllRTF_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllRTF.OnClick
        ' RTF ribbon merge, same as cmdMergeAllRTF_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.RTF)
    End Sub

    Private Sub cmdExportRibbonMergeAllODT_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllODT.OnClick
        ' ODT ribbon merge, same as cmdMergeAllODT_Click.
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub

    Private Sub cmdForwardRibbonXPS_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonXPS_multi.OnClick
        ' Ribbon forward for XPS, identical to cmdForwardXPS_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonDOCX_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonDOCX_multi.OnClick
        ' Ribbon forward for DOCX, identical to cmdForwardDOCX_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonDOC_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonDOC_multi.OnClick
        ' Ribbon forward for Doc, identical to cmdForwardDOC_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonMHT_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMHT_multi.OnClick
        ' Ribbon forward for MHT, identical to cmdForwardMHT_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonRTF_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonRTF_multi.OnClick
        ' Ribbon forward for RTF, identical to cmdForwardRTF_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonODT_multi_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonODT_multi.OnClick
        ' Ribbon forward for ODT, identical to cmdForwardODT_Click.
        mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub

    Private Sub cmdForwardRibbonMergeAllPDF_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllPDF.OnClick
        ' Ribbon merged forward for PDF uses the format-only merge method, not a merge mode on the
        ' single-mode forward method.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub

    Private Sub cmdForwardRibbonMergeAllXPS_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllXPS.OnClick
        ' XPS ribbon merged forward, same as cmdMergeAllForwardXPS_Click.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub

    Private Sub cmdForwardRibbonMergeAllDOCX_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllDOCX.OnClick
        ' DOCX ribbon merged forward, same as cmdMergeAllForwardDOCX_Click.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub

#End Region

End Class
