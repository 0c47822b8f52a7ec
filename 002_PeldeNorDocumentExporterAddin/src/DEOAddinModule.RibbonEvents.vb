' Routes ribbon, inspector and toolbar clicks in the add-in module to a small set of export,
' forward and attach routines. Each click fixes an output format from enExportTypes and, for PDF,
' often a merge mode from enPDFExportMode. Some handlers call the ExportSelectedItems and
' AttachAndForwardSelectedItems routines in Single or Merge mode, while others call subSaveToFile,
' subAttachAndForward or AttachPDFBackToEmail. The inline-response events fill strInlineEntryID
' and strInlineStoreID while a reply is open in the reading pane and clear them on close, and the
' contextual and attachment embed buttons read that pair. Shutdown events call subEnd and
' subKillAllTITProcesses.
Imports System.Resources
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterHelper

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "Ribbon Events"

    ''' <summary>
    ''' Merge-mode XPS export. The *_multi_T buttons call ExportSelectedItemsSingleMode, but this
    ''' one calls the MergeMode variant with the same enExportTypes argument. For these non-PDF
    ''' buttons, the choice between separate and merged output is made by which routine is called,
    ''' not by a parameter.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllXPS_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonMergeAllXPS_T.OnClick
        ExportSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)

    End Sub
    ''' <summary>
    ''' The *_multi_T export and forward handlers differ only in the enExportTypes value they pass.
    ''' Adding a format therefore means one more handler per button, each naming its own control in
    ''' its Handles clause.
    ''' </summary>
    Private Sub cmdExportRibbonMHT_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonMHT_multi_T.OnClick
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)

    End Sub
    ''' <summary>
    ''' ODT single export takes the same path as the MHT button above; only the enum value changes.
    ''' </summary>
    Private Sub cmdExportRibbonODT_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonODT_multi_T.OnClick
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub
    ''' <summary>
    ''' Forward handlers mirror the export ones. Single buttons go to
    ''' AttachAndForwardSelectedItemsSingleMode, and the MergeAll buttons go to
    ''' AttachAndForwardSelectedItemsMergeMode.
    ''' </summary>
    Private Sub cmdForwardRibbonDOC_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonDOC_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOC)

    End Sub
    ''' <summary>
    ''' DOCX forward in single mode, with no merge-mode argument.
    ''' </summary>
    Private Sub cmdForwardRibbonDOCX_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonDOCX_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOCX)

    End Sub
    ''' <summary>
    ''' The Handles clause names cmdForwardRibbonMergeAllDoc_T while the method says DOC. VB
    ''' identifiers are case-insensitive, so both refer to the same control and this compiles as one
    ''' binding.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllDOC_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllDoc_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOC)

    End Sub
    ''' <summary>
    ''' Merged DOCX forward. This is the same routine as the DOC button, selected by the enum value
    ''' alone.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllDOCX_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllDOCX_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOCX)

    End Sub

    ''' <summary>
    ''' The MergeAll forward buttons for MHT, ODT, PDF, RTF and XPS all call
    ''' AttachAndForwardSelectedItemsMergeMode. Even the PDF one passes no enPDFExportMode value.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllMHT_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllMHT_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)
    End Sub
    Private Sub cmdForwardRibbonMergeAllODT_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllODT_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub
    Private Sub cmdForwardRibbonMergeAllPDF_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllPDF_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)
    End Sub
    Private Sub cmdForwardRibbonMergeAllRTF_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllRTF_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enRTF)
    End Sub
    Private Sub cmdForwardRibbonMergeAllXPS_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMergeAllXPS_T.OnClick
        AttachAndForwardSelectedItemsMergeMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)

    End Sub
    ''' <summary>
    ''' Single-mode forward buttons for MHT, ODT, RTF and XPS follow the DOC/DOCX pattern above.
    ''' </summary>
    Private Sub cmdForwardRibbonMHT_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMHT_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)

    End Sub
    Private Sub cmdForwardRibbonODT_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonODT_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub
    Private Sub cmdForwardRibbonRTF_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonRTF_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enRTF)

    End Sub
    Private Sub cmdForwardRibbonXPS_multi_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonXPS_multi_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)
    End Sub
    ''' <summary>
    ''' The drop-down's own click exports PDF with one argument. Other calls to
    ''' ExportSelectedItemsSingleMode pass two, so the second parameter is optional or overloaded,
    ''' and its default applies here.
    ''' </summary>
    Private Sub dnExportPopup_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles dnExportPopup_T.OnClick
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)
    End Sub
    ''' <summary>
    ''' Forward drop-down counterpart. PDF through AttachAndForwardSelectedItemsSingleMode, leaving
    ''' the mode argument to its default.
    ''' </summary>
    Private Sub dnForwardPopup_T_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles dnForwardPopup_T.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)

    End Sub
    ''' <summary>
    ''' Inspector export buttons call subSaveToFile with only the format, not the Selected* routines
    ''' used by the _T buttons. The same subSaveToFile calls also serve the _AC export buttons
    ''' further down.
    ''' </summary>
    Private Sub cmdExportInspectorXPS_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorXPS.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)
    End Sub
    ''' <summary>
    ''' DOCX through subSaveToFile; the DOC, MHT, RTF and ODT inspector buttons differ only in the
    ''' enum value.
    ''' </summary>
    Private Sub cmdExportInspectorDOCX_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorDOCX.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOCX)
    End Sub
    Private Sub cmdExportInspectorDOC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorDOC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOC)
    End Sub
    Private Sub cmdExportInspectorMHT_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorMHT.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)
    End Sub
    Private Sub cmdExportInspectorRTF_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorRTF.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enRTF)

    End Sub
    Private Sub cmdExportInspectorODT_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorODT.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub

    ''' <summary>
    ''' Both register buttons, this one and the _AC one, call ShowRegister with no arguments.
    ''' </summary>
    Private Sub cmdRegisterRibbonInspector_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdRegisterRibbonInspector.OnClick
        ShowRegister()
    End Sub

    ''' <summary>
    ''' The _AC handlers use subSaveToFile and subAttachAndForward, the routines the inspector
    ''' buttons use, rather than the Selected* routines of the _T buttons.
    ''' </summary>
    Private Sub dnExportPopup_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles dnExportPopup_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)
    End Sub
    ''' <summary>
    ''' The _AC forward buttons pass only a format to subAttachAndForward. The PDF mode argument
    ''' appears only on the PDF triples later in the file.
    ''' </summary>
    Private Sub cmdForwardRibbonXPS_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonXPS_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)
    End Sub
    Private Sub cmdForwardRibbonDOCX_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonDOCX_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOCX)
    End Sub
    Private Sub cmdForwardRibbonDOC_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonDOC_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOC)
    End Sub
    Private Sub cmdForwardRibbonMHT_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonMHT_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)

    End Sub
    Private Sub cmdForwardRibbonRTF_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonRTF_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enRTF)

    End Sub
    Private Sub cmdForwardRibbonODT_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonODT_multi_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub
    ''' <summary>
    ''' The _AC export buttons repeat the inspector export calls exactly, so a change to one set's
    ''' format handling affects both.
    ''' </summary>
    Private Sub cmdExportRibbonXPS_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonXPS_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enXPS)

    End Sub
    Private Sub cmdExportRibbonDOCX_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonDOCX_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOCX)
    End Sub
    Private Sub cmdExportRibbonDOC_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonDOC_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enDOC)
    End Sub
    Private Sub cmdExportRibbonMHT_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonMHT_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enMHT)
    End Sub
    Private Sub cmdExportRibbonRTF_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonRTF_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enRTF)
    End Sub
    Private Sub cmdExportRibbonODT_multi_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonODT_multi_AC.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enODT)
    End Sub
    ''' <summary>
    ''' The _AC forward drop-down's own click forwards as PDF with the mode left to the callee's
    ''' default.
    ''' </summary>
    Private Sub dnForwardPopup_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles dnForwardPopup_AC.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)
    End Sub
    ''' <summary>
    ''' AttachPDFBackToEmail is called here with no arguments. Other callers pass a merge mode and
    ''' sometimes the inline EntryID and StoreID, so every parameter is optional at this call.
    ''' </summary>
    Private Sub cmdEmbedPDF_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedPDF_AC.OnClick
        AttachPDFBackToEmail()
    End Sub
    ''' <summary>
    ''' AddItemsToExistingPDF takes no arguments; format and target are decided inside it.
    ''' </summary>
    Private Sub cmdAddToExistingPDFRibbon_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdAddToExistingPDFRibbon_AC.OnClick
        AddItemsToExistingPDF()
    End Sub
    Private Sub cmdRegisterRibbonInspector_AC_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdRegisterRibbonInspector_AC.OnClick
        ShowRegister()
    End Sub
#End Region
#Region "Core Function Hooks and helpers"
    ''' <summary>
    ''' Runs when the host unloads the add-in; subEnd is the teardown step reached from this
    ''' module's finalize event.
    ''' </summary>
    Private Sub DEOAddinModule_AddinFinalize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AddinFinalize

        subEnd()
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes any failure in subKillAllTITProcesses during shutdown fall
    ''' through instead of raising into the host. Err.Clear then leaves no pending error after the
    ''' handler returns.
    ''' </summary>
    Private Sub adxOutlookEvents_Quit(sender As Object, e As EventArgs) Handles adxOutlookEvents.Quit
10:     On Error Resume Next

20:     subKillAllTITProcesses()

30:     Err.Clear()
    End Sub
#End Region

#Region "Ribbon Events - PDF Modes"
    Private Sub AdxRibbonButton3_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF)

    End Sub

    Private Sub AdxRibbonButton4_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachPDFBackToEmail()

    End Sub
    ''' <summary>
    ''' Contextual embed acts only while both strInlineEntryID and strInlineStoreID are non-empty,
    ''' which the inline-response handler below guarantees only while a reply is open. Otherwise the
    ''' click does nothing. VB's And evaluates both sides, which costs nothing here since both are
    ''' plain string comparisons.
    ''' </summary>
    Private Sub cmdEmbedContextualPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedContextualPDF_Individual.OnClick
10:     On Error GoTo L0


30:     If strInlineEntryID <> "" And strInlineStoreID <> "" Then
50:         AttachPDFBackToEmail(Nothing, strInlineEntryID, strInlineStoreID)
60:     End If


80:     Exit Sub
' Error path: Erl returns the last numbered label reached before the failure, for example 50 if
' AttachPDFBackToEmail raised. subGlobalErrorHandler receives that value together with the error
' description, the number and a location string.
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AdxRibbonButton2_OnClick")
    End Sub

    ''' <summary>
    ''' The Individual button of this triple passes Nothing for the mode. The next two pass
    ''' enMergedAttachment and enMergedEmailAndAttachment, and most PDF button groups below repeat
    ''' this three-way split.
    ''' </summary>
    Private Sub cmdExportAttachmentsPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportAttachmentsPDF_Individual.OnClick

        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)

    End Sub

    Private Sub cmdExportAttachmentsPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportAttachmentsPDF_MergedAttachments.OnClick

        ' Same subSaveToFile call as the Individual button, with the mode set to merge
        ' attachments.
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)

    End Sub

    Private Sub cmdExportAttachmentsPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportAttachmentsPDF_MergedEmailAttachments.OnClick

        ' Same call with the mode that merges the email together with its attachments.
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)

    End Sub

    ''' <summary>
    ''' The attachment embed buttons pass strInlineEntryID and strInlineStoreID without the
    ''' both-non-empty check the contextual buttons make. When no inline response is open, they pass
    ''' the empty values set by the close events.
    ''' </summary>
    Private Sub cmdEmbedAttachmentsPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedAttachmentsPDF_Individual.OnClick

        AttachPDFBackToEmail(Nothing, strInlineEntryID, strInlineStoreID)

    End Sub

    Private Sub cmdEmbedAttachmentsPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedAttachmentsPDF_MergedAttachments.OnClick

        ' Same IDs as the Individual attachment embed, with the merged-attachment mode.
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment, strInlineEntryID, strInlineStoreID)

    End Sub

    Private Sub cmdEmbedAttachmentsPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedAttachmentsPDF_MergedEmailAttachments.OnClick

        ' Same IDs with the merged email-and-attachment mode.
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment, strInlineEntryID, strInlineStoreID)

    End Sub

    ''' <summary>
    ''' Compose embed buttons pass only the mode argument, so the inline IDs take the callee's
    ''' defaults, unlike the attachment embed buttons above.
    ''' </summary>
    Private Sub cmdEmbedComposePDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedComposePDF_Individual.OnClick

        AttachPDFBackToEmail(Nothing)

    End Sub


    Private Sub cmdEmbedComposePDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedComposePDF_MergedAttachments.OnClick

        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment)

    End Sub

    Private Sub cmdEmbedComposePDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedComposePDF_MergedEmailAttachments.OnClick

        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment)

    End Sub
    Private Sub adxOutlookEvents_ExplorerInlineResponseEx(sender As Object, itemObject As Object, sourceObject As Object) Handles adxOutlookEvents.ExplorerInlineResponseEx

    End Sub
    ''' <summary>
    ''' Records the inline reply so the contextual buttons can find it. itemObject is late-bound, so
    ''' EntryID, Save and Parent.StoreID are resolved at run time. A new item has no EntryID until
    ''' it is saved, so the handler saves once and rereads the ID. StoreID is cleared before the
    ''' save, so if the save raises, it stays empty and the contextual buttons' check rejects the
    ''' pair.
    ''' </summary>
    Private Sub adxOutlookEvents_ExplorerInlineResponse(sender As Object, itemObject As Object) Handles adxOutlookEvents.ExplorerInlineResponse
10:     On Error GoTo L0

20:     strInlineEntryID = itemObject.EntryID
30:     strInlineStoreID = ""

40:     If strInlineEntryID = "" Then
50:         itemObject.Save()
60:         strInlineEntryID = itemObject.EntryID
70:     End If

80:     If strInlineEntryID <> "" Then
90:         strInlineStoreID = itemObject.Parent.StoreID
100:    End If

110:    Exit Sub
' Late-bound failures land here, with Erl naming the numbered step, for example 50 for the Save
' call or 90 for the parent StoreID lookup.
L0:
120:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.adxOutlookEvents_ExplorerInlineResponse")
    End Sub

    ''' <summary>
    ''' Clearing both IDs on close stops later contextual clicks from using an item whose inline
    ''' reply has ended. Both close events do the same thing, so either one firing is enough.
    ''' </summary>
    Private Sub adxOutlookEvents_ExplorerInlineResponseClose(sender As Object, e As EventArgs) Handles adxOutlookEvents.ExplorerInlineResponseClose

        strInlineEntryID = ""
        strInlineStoreID = ""
    End Sub

    ''' <summary>
    ''' Ex variant of the close event, with identical clearing so the state is reset whichever event
    ''' the host raises.
    ''' </summary>
    Private Sub adxOutlookEvents_ExplorerInlineResponseCloseEx(sender As Object, sourceObject As Object) Handles adxOutlookEvents.ExplorerInlineResponseCloseEx
        strInlineEntryID = ""
        strInlineStoreID = ""
    End Sub

    ''' <summary>
    ''' All three buttons of this PDF export triple use ExportSelectedItemsSingleMode. Merging is
    ''' expressed by the enPDFExportMode value rather than by switching to
    ''' ExportSelectedItemsMergeMode, as the XPS MergeAll button does.
    ''' </summary>
    Private Sub cmdExportRibbonPDF_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_Individual.OnClick


        ' Nothing in place of a mode marks this as the Individual member of the triple.
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)

    End Sub

    Private Sub cmdExportRibbonPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedAttachments.OnClick

        ' Merged-attachment PDF export through the single-mode routine.
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)

    End Sub

    Private Sub cmdExportRibbonPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDF_MergedEmailAttachments.OnClick

        ' Merged email-and-attachment PDF export, again through the single-mode routine.
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)

    End Sub


    ''' <summary>
    ''' This forward triple follows the export triple above, going through
    ''' AttachAndForwardSelectedItemsSingleMode with the same three mode arguments.
    ''' </summary>
    Private Sub cmdForwardRibbonPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_Individual.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedAttachments.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdForwardRibbonPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDF_MergedEmailAttachments.OnClick
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub


    ''' <summary>
    ''' Sticky buttons call AttachPDFBackToEmail with only the mode, like the compose and inspector
    ''' embed buttons, so no inline IDs are passed.
    ''' </summary>
    Private Sub cmdStickyPDFRibbon_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_Individual.OnClick
        AttachPDFBackToEmail(Nothing)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdStickyPDFRibbon_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbon_MergedEmailAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' The _AC forward and export triples use subAttachAndForward and subSaveToFile, matching the
    ''' _AC single-format buttons above.
    ''' </summary>
    Private Sub cmdForwardRibbonPDFAC_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDFAC_Individual.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdForwardRibbonPDFAC_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDFAC_MergedAttachments.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdForwardRibbonPDFAC_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardRibbonPDFAC_MergedEmailAttachments.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' The _AC export triple makes the same subSaveToFile calls as the inspector and attachment
    ''' export triples.
    ''' </summary>
    Private Sub cmdExportRibbonPDFAC_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDFAC_Individual.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub


    Private Sub cmdExportRibbonPDFAC_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDFAC_MergedAttachments.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdExportRibbonPDFAC_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportRibbonPDFAC_MergedEmailAttachments.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' Same three AttachPDFBackToEmail calls as the cmdStickyPDFRibbon triple; only the control
    ''' differs.
    ''' </summary>
    Private Sub cmdStickyPDFRibbonAC_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbonAC_Individual.OnClick
        AttachPDFBackToEmail(Nothing)
    End Sub

    Private Sub cmdStickyPDFRibbonAC_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbonAC_MergedAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdStickyPDFRibbonAC_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdStickyPDFRibbonAC_MergedEmailAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    Private Sub cmdStickyPDFRibbonT_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachPDFBackToEmail(Nothing)
    End Sub

    Private Sub cmdStickyPDFRibbonT_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdStickyPDFRibbonT_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    Private Sub cmdForwardRibbonPDFT_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdForwardRibbonPDFT_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdForwardRibbonPDFT_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        AttachAndForwardSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    Private Sub cmdExportRibbonPDFT_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdExportRibbonPDFT_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdExportRibbonPDFT_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)
        ExportSelectedItemsSingleMode(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' The inspector embed triple makes calls identical to the sticky and compose triples.
    ''' </summary>
    Private Sub cmdEmbedInspectorPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedInspectorPDF_Individual.OnClick
        AttachPDFBackToEmail(Nothing)
    End Sub

    Private Sub cmdEmbedInspectorPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedInspectorPDF_MergedAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdEmbedInspectorPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedInspectorPDF_MergedEmailAttachments.OnClick
        AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' Inspector forward triple through subAttachAndForward, with Nothing for Individual and the
    ''' two merge modes after it.
    ''' </summary>
    Private Sub cmdForwardInspectorPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardInspectorPDF_Individual.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdForwardInspectorPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardInspectorPDF_MergedAttachments.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdForwardInspectorPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdForwardInspectorPDF_MergedEmailAttachments.OnClick
        subAttachAndForward(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' Inspector export triple through subSaveToFile, the same calls as the attachment export
    ''' triple.
    ''' </summary>
    Private Sub cmdExportInspectorPDF_Individual_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorPDF_Individual.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, Nothing)
    End Sub

    Private Sub cmdExportInspectorPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorPDF_MergedAttachments.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedAttachment)
    End Sub

    Private Sub cmdExportInspectorPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdExportInspectorPDF_MergedEmailAttachments.OnClick
        subSaveToFile(PeldeNor.DocumentExporterHelper.mGlobal.enExportTypes.enPDF, mGlobal.enPDFExportMode.enMergedEmailAndAttachment)
    End Sub

    ''' <summary>
    ''' Uses the same guard as cmdEmbedContextualPDF_Individual_OnClick: it runs only while both
    ''' inline IDs are set, and passes enMergedAttachment.
    ''' </summary>
    Private Sub cmdEmbedContextualPDF_MergedAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedContextualPDF_MergedAttachments.OnClick
10:     On Error GoTo L0

30:     If strInlineEntryID <> "" And strInlineStoreID <> "" Then
50:         AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedAttachment, strInlineEntryID, strInlineStoreID)
60:     End If

80:     Exit Sub
' Reports the failure with Erl and this handler's name.
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.cmdEmbedContextualPDF_MergedAttachments_OnClick")
    End Sub


    ''' <summary>
    ''' Merged email-and-attachment variant of the contextual embed, with the same both-IDs guard
    ''' and silent no-op when either ID is empty.
    ''' </summary>
    Private Sub cmdEmbedContextualPDF_MergedEmailAttachments_OnClick(sender As Object, control As IRibbonControl, pressed As Boolean) Handles cmdEmbedContextualPDF_MergedEmailAttachments.OnClick
10:     On Error GoTo L0


30:     If strInlineEntryID <> "" And strInlineStoreID <> "" Then
50:         AttachPDFBackToEmail(mGlobal.enPDFExportMode.enMergedEmailAndAttachment, strInlineEntryID, strInlineStoreID)
60:     End If

80:     Exit Sub
' Reports the failure with Erl and this handler's name.
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.cmdEmbedContextualPDF_MergedEmailAttachments_OnClick")
    End Sub

#End Region

#Region "Outlook 2007 toolbar: Help menu"
    ''' <summary>
    ''' The Help menu of the Outlook 2007 toolbar: the same calls and addresses as the ribbon's
    ''' cmdHelpPDF, cmdPurchaseNowRibbon, cmdVideoTourRibbon, cmdProductPageRibbon and cmdAboutRibbon.
    ''' </summary>
    Private Sub cmdHelpTopics_Click(sender As Object) Handles cmdHelpTopics.Click
        ' Opens help through mMain.OpenHelpPDFFile with no arguments.
        mMain.OpenHelpPDFFile()
    End Sub

    Private Sub cmdPurchaseNow_Click(sender As Object) Handles cmdPurchaseNow.Click
        ' This button and the next two each hand a fixed literal address to
        ' mFileHandling.ExecuteShell. Changing a destination means editing the literal here and in
        ' the matching ribbon handler.
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/purchase.asp")
    End Sub

    Private Sub cmdVideoTour_Click(sender As Object) Handles cmdVideoTour.Click
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/videos/")
    End Sub

    Private Sub cmdProductPage_Click(sender As Object) Handles cmdProductPage.Click
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/")
    End Sub

    Private Sub cmdAbout_Click(sender As Object) Handles cmdAbout.Click
        ' Delegates to mMain.ShowAbout with no arguments.
        mMain.ShowAbout()
    End Sub
#End Region

End Class
