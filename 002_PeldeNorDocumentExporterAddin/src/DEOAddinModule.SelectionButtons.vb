Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports PeldeNor.DocumentExporterHelper
Imports AddinExpress.MSO
Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ''' <summary>
    ''' Keeps the export and forward buttons in step with the explorer selection. No selection hides
    ''' them all, one item shows the per-item buttons, and two or more also shows the merge buttons.
    ''' The field blnMultipleItemsModeExplorer is set to match on every path that gets past the
    ''' folder checks.
    ''' </summary>
    Private Sub adxOutlookEvents_ExplorerSelectionChange(sender As Object, explorer As Object) Handles adxOutlookEvents.ExplorerSelectionChange
10:     On Error GoTo push_error

20:     Dim objFolder As Outlook.MAPIFolder = Nothing

        ' Errors from here up to the count read skip the handler. If the selection count can't be
        ' read, intCount stays 0 and every button is hidden. When a folder check exits early, the
        ' buttons and blnMultipleItemsModeExplorer keep whatever the previous selection left.
        On Error Resume Next
30:     objFolder = explorer.CurrentFolder
40:     If objFolder.DefaultItemType = Outlook.OlItemType.olAppointmentItem And mGlobal.objGlobalSettings.intDisableRibbonAppointment Then Exit Sub
50:     If objFolder.DefaultItemType = Outlook.OlItemType.olTaskItem And mGlobal.objGlobalSettings.intDisableRibbonTask Then Exit Sub

60:     Dim objItem As Object = Nothing
70:     On Error Resume Next
80:     Dim intCount As Long = 0
90:     intCount = explorer.Selection.Count
100:    Err.Clear()

110:    On Error GoTo push_error

120:    If intCount = 0 Then
130:        ExportToFile_HideAll()
140:        ForwardAsAttachment_HideAll()
150:        blnMultipleItemsModeExplorer = False
160:    ElseIf intCount = 1 Then
            'Single Item mode
170:        blnMultipleItemsModeExplorer = False

180:        On Error Resume Next

190:        objItem = explorer.Selection(1)
200:        Err.Clear()
210:        If Not objItem Is Nothing Then
220:            ExportToFile_ShowRelevantButtons(False)
230:            ForwardAsAttachment_ShowRelevantButtons(False)
240:        End If
250:        objItem = Nothing
260:    Else
            'Multiple Items mode
270:        blnMultipleItemsModeExplorer = True
280:        ExportToFile_ShowRelevantButtons(blnMultipleItemsModeExplorer)
290:        ForwardAsAttachment_ShowRelevantButtons(blnMultipleItemsModeExplorer)
300:    End If

310:    objFolder = Nothing

320:    Exit Sub
' Erl() reports the last numbered line passed, so the line numbers must stay unique within this
' method for error reports to point to the failing step. Errors raised inside the Resume Next
' sections never get here.
push_error:
330:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.SelectionChange")
    End Sub
    ''' <summary>
    ''' Hides every export button in all four sets: the toolbar buttons, the ribbon buttons, and the
    ''' _T and _A ribbon copies. Any button added to ExportToFile_ShowRelevantButtons needs a
    ''' matching line here, or it stays visible with nothing selected.
    ''' </summary>
    Private Sub ExportToFile_HideAll()
10:     On Error Resume Next

20:     On Error GoTo push_error

30:     cmdPDF.Visible = False
40:     cmdXPS.Visible = False
50:     cmdDOC.Visible = False
60:     cmdDOCX.Visible = False
70:     cmdMHT.Visible = False
80:     cmdHTML.Visible = False
90:     cmdRTF.Visible = False
100:    cmdODT.Visible = False
110:    cmdMergeAllPDF.Visible = False
120:    cmdMergeAllXPS.Visible = False
130:    cmdMergeAllDoc.Visible = False
140:    cmdMergeAllDOCX.Visible = False
150:    cmdMergeAllMHT.Visible = False
160:    cmdMergeAllHTML.Visible = False
170:    cmdMergeAllRTF.Visible = False
180:    cmdMergeAllODT.Visible = False

190:    cmdExportRibbonPDF_multiMenu.Visible = False
200:    cmdExportRibbonXPS_multi.Visible = False
210:    cmdExportRibbonDOCX_multi.Visible = False
220:    cmdExportRibbonDOC_multi.Visible = False
230:    cmdExportRibbonMHT_multi.Visible = False
240:    cmdExportRibbonRTF_multi.Visible = False
250:    cmdExportRibbonODT_multi.Visible = False
260:    cmdExportRibbonMergeAllPDF.Visible = False
270:    cmdExportRibbonMergeAllXPS.Visible = False
280:    cmdExportRibbonMergeAllDOCX.Visible = False
290:    cmdExportRibbonMergeAllDoc.Visible = False
300:    cmdExportRibbonMergeAllMHT.Visible = False
310:    cmdExportRibbonMergeAllRTF.Visible = False
320:    cmdExportRibbonMergeAllODT.Visible = False

330:    cmdExportRibbonPDF_multiMenu_T.Visible = False
340:    cmdExportRibbonXPS_multi_T.Visible = False
350:    cmdExportRibbonDOCX_multi_T.Visible = False
360:    cmdExportRibbonDOC_multi_T.Visible = False
370:    cmdExportRibbonMHT_multi_T.Visible = False
380:    cmdExportRibbonRTF_multi_T.Visible = False
390:    cmdExportRibbonODT_multi_T.Visible = False
400:    cmdExportRibbonMergeAllPDF_T.Visible = False
410:    cmdExportRibbonMergeAllXPS_T.Visible = False
420:    cmdExportRibbonMergeAllDOCX_T.Visible = False
430:    cmdExportRibbonMergeAllDoc_T.Visible = False
440:    cmdExportRibbonMergeAllMHT_T.Visible = False
450:    cmdExportRibbonMergeAllRTF_T.Visible = False
460:    cmdExportRibbonMergeAllODT_T.Visible = False

470:    cmdExportRibbonPDF_multiMenu_A.Visible = False
480:    cmdExportRibbonXPS_multi_A.Visible = False
490:    cmdExportRibbonDOCX_multi_A.Visible = False
500:    cmdExportRibbonDOC_multi_A.Visible = False
510:    cmdExportRibbonMHT_multi_A.Visible = False
520:    cmdExportRibbonRTF_multi_A.Visible = False
530:    cmdExportRibbonODT_multi_A.Visible = False
540:    cmdExportRibbonMergeAllPDF_A.Visible = False
550:    cmdExportRibbonMergeAllXPS_A.Visible = False
560:    cmdExportRibbonMergeAllDOCX_A.Visible = False
570:    cmdExportRibbonMergeAllDoc_A.Visible = False
580:    cmdExportRibbonMergeAllMHT_A.Visible = False
590:    cmdExportRibbonMergeAllRTF_A.Visible = False
600:    cmdExportRibbonMergeAllODT_A.Visible = False

610:    Exit Sub
' Errors jump here from the first assignment that fails, so any buttons after it in the list keep
' their current visibility.
push_error:
620:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.ExportToFile_HideAll")
    End Sub
    ''' <summary>
    ''' Forward counterpart of ExportToFile_HideAll, with the same four sets. There is no HTML entry
    ''' among these forward buttons, unlike the export toolbar. The first failing assignment jumps
    ''' to the handler and leaves the rest unchanged.
    ''' </summary>
    Private Sub ForwardAsAttachment_HideAll()
10:     On Error Resume Next

20:     On Error GoTo push_error

30:     cmdForwardPDF.Visible = False
40:     cmdForwardXPS.Visible = False
50:     cmdForwardDOC.Visible = False
60:     cmdForwardDOCX.Visible = False
70:     cmdForwardMHT.Visible = False
80:     cmdForwardRTF.Visible = False
90:     cmdForwardODT.Visible = False
100:    cmdMergeAllForwardPDF.Visible = False
110:    cmdMergeAllForwardXPS.Visible = False
120:    cmdMergeAllForwardDOC.Visible = False
130:    cmdMergeAllForwardDOCX.Visible = False
140:    cmdMergeAllForwardMHT.Visible = False
150:    cmdMergeAllForwardRTF.Visible = False
160:    cmdMergeAllForwardODT.Visible = False

170:    cmdForwardRibbonPDF_multiMenu.Visible = False
180:    cmdForwardRibbonXPS_multi.Visible = False
190:    cmdForwardRibbonDOCX_multi.Visible = False
200:    cmdForwardRibbonDOC_multi.Visible = False
210:    cmdForwardRibbonMHT_multi.Visible = False
220:    cmdForwardRibbonRTF_multi.Visible = False
230:    cmdForwardRibbonODT_multi.Visible = False
240:    cmdForwardRibbonMergeAllPDF.Visible = False
250:    cmdForwardRibbonMergeAllXPS.Visible = False
260:    cmdForwardRibbonMergeAllDOCX.Visible = False
270:    cmdForwardRibbonMergeAllDoc.Visible = False
280:    cmdForwardRibbonMergeAllMHT.Visible = False
290:    cmdForwardRibbonMergeAllRTF.Visible = False
300:    cmdForwardRibbonMergeAllODT.Visible = False

310:    cmdForwardRibbonPDF_multiMenu_T.Visible = False
320:    cmdForwardRibbonXPS_multi_T.Visible = False
330:    cmdForwardRibbonDOCX_multi_T.Visible = False
340:    cmdForwardRibbonDOC_multi_T.Visible = False
350:    cmdForwardRibbonMHT_multi_T.Visible = False
360:    cmdForwardRibbonRTF_multi_T.Visible = False
370:    cmdForwardRibbonODT_multi_T.Visible = False
380:    cmdForwardRibbonMergeAllPDF_T.Visible = False
390:    cmdForwardRibbonMergeAllXPS_T.Visible = False
400:    cmdForwardRibbonMergeAllDOCX_T.Visible = False
410:    cmdForwardRibbonMergeAllDoc_T.Visible = False
420:    cmdForwardRibbonMergeAllMHT_T.Visible = False
430:    cmdForwardRibbonMergeAllRTF_T.Visible = False
440:    cmdForwardRibbonMergeAllODT_T.Visible = False

450:    cmdForwardRibbonPDF_multiMenu_A.Visible = False
460:    cmdForwardRibbonXPS_multi_A.Visible = False
470:    cmdForwardRibbonDOCX_multi_A.Visible = False
480:    cmdForwardRibbonDOC_multi_A.Visible = False
490:    cmdForwardRibbonMHT_multi_A.Visible = False
500:    cmdForwardRibbonRTF_multi_A.Visible = False
510:    cmdForwardRibbonODT_multi_A.Visible = False
520:    cmdForwardRibbonMergeAllPDF_A.Visible = False
530:    cmdForwardRibbonMergeAllXPS_A.Visible = False
540:    cmdForwardRibbonMergeAllDOCX_A.Visible = False
550:    cmdForwardRibbonMergeAllDoc_A.Visible = False
560:    cmdForwardRibbonMergeAllMHT_A.Visible = False
570:    cmdForwardRibbonMergeAllRTF_A.Visible = False
580:    cmdForwardRibbonMergeAllODT_A.Visible = False

590:    Exit Sub
' The context string names this method so its reports can be told apart from the export hide
' routine.
push_error:
600:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.ForwardAsAttachment_HideAll")
    End Sub
    ''' <summary>
    ''' Shows the export buttons for the current selection. Per-item buttons are always made
    ''' visible, while every MergeAll button follows blnMultipleMode. For example, one selected item
    ''' passes False, so the per-item buttons show and the merge buttons hide. Captions are
    ''' rewritten on every call, so text set elsewhere is replaced here. The cmdExportRibbonPDFAC
    ''' captions are set, but their visibility is not changed by this method. The HTML format exists
    ''' only in the toolbar set, not in the three ribbon sets.
    ''' </summary>
    Private Sub ExportToFile_ShowRelevantButtons(ByVal blnMultipleMode As Boolean)
20:     On Error GoTo push_error

30:     cmdExportRibbonPDF_multiMenu.Caption = " Adobe Portable (*.pdf)"
40:     cmdExportRibbonPDF_Individual.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
50:     cmdExportRibbonPDF_MergedAttachments.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
60:     cmdExportRibbonPDF_MergedEmailAttachments.Caption = LANG_MERGE_ALL_EMAIL_PDF
70:     cmdExportRibbonXPS_multi.Caption = " XPS (*.xps)"
80:     cmdExportRibbonDOCX_multi.Caption = " Word 2007-2016 (*.docx)"
90:     cmdExportRibbonDOC_multi.Caption = " Word 93-2003 (*.doc)"
100:    cmdExportRibbonMHT_multi.Caption = " Web-archive (*.mht)"
110:    cmdExportRibbonRTF_multi.Caption = " Rich Text (*.rtf)"
120:    cmdExportRibbonODT_multi.Caption = " OpenDocument (*.odt)"

130:    cmdExportRibbonPDF_multiMenu.Visible = True
140:    cmdExportRibbonXPS_multi.Visible = True
150:    cmdExportRibbonDOCX_multi.Visible = True
160:    cmdExportRibbonDOC_multi.Visible = True
170:    cmdExportRibbonMHT_multi.Visible = True
180:    cmdExportRibbonRTF_multi.Visible = True
190:    cmdExportRibbonODT_multi.Visible = True
200:    cmdExportRibbonMergeAllPDF.Visible = blnMultipleMode
210:    cmdExportRibbonMergeAllXPS.Visible = blnMultipleMode
220:    cmdExportRibbonMergeAllDOCX.Visible = blnMultipleMode
230:    cmdExportRibbonMergeAllDoc.Visible = blnMultipleMode
240:    cmdExportRibbonMergeAllMHT.Visible = blnMultipleMode
250:    cmdExportRibbonMergeAllRTF.Visible = blnMultipleMode
260:    cmdExportRibbonMergeAllODT.Visible = blnMultipleMode

270:    cmdExportRibbonPDF_multiMenu_T.Caption = " Adobe Portable (*.pdf)"
280:    cmdExportRibbonPDF_Individual_T.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
290:    cmdExportRibbonPDF_MergedAttachments_T.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
300:    cmdExportRibbonPDF_MergedEmailAttachments_T.Caption = LANG_MERGE_ALL_EMAIL_PDF
310:    cmdExportRibbonXPS_multi_T.Caption = " XPS (*.xps)"
320:    cmdExportRibbonDOCX_multi_T.Caption = " Word 2007-2016 (*.docx)"
330:    cmdExportRibbonDOC_multi_T.Caption = " Word 93-2003 (*.doc)"
340:    cmdExportRibbonMHT_multi_T.Caption = " Web-archive (*.mht)"
350:    cmdExportRibbonRTF_multi_T.Caption = " Rich Text (*.rtf)"
360:    cmdExportRibbonODT_multi_T.Caption = " OpenDocument (*.odt)"

370:    cmdExportRibbonPDF_multiMenu_T.Visible = True
380:    cmdExportRibbonXPS_multi_T.Visible = True
390:    cmdExportRibbonDOCX_multi_T.Visible = True
400:    cmdExportRibbonDOC_multi_T.Visible = True
410:    cmdExportRibbonMHT_multi_T.Visible = True
420:    cmdExportRibbonRTF_multi_T.Visible = True
430:    cmdExportRibbonODT_multi_T.Visible = True
440:    cmdExportRibbonMergeAllPDF_T.Visible = blnMultipleMode
450:    cmdExportRibbonMergeAllXPS_T.Visible = blnMultipleMode
460:    cmdExportRibbonMergeAllDOCX_T.Visible = blnMultipleMode
470:    cmdExportRibbonMergeAllDoc_T.Visible = blnMultipleMode
480:    cmdExportRibbonMergeAllMHT_T.Visible = blnMultipleMode
490:    cmdExportRibbonMergeAllRTF_T.Visible = blnMultipleMode
500:    cmdExportRibbonMergeAllODT_T.Visible = blnMultipleMode

510:    cmdExportRibbonPDF_multiMenu_A.Caption = " Adobe Portable (*.pdf)"
520:    cmdExportRibbonPDF_Individual_A.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
530:    cmdExportRibbonPDF_MergedAttachments_A.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
540:    cmdExportRibbonPDF_MergedEmailAttachments_A.Caption = LANG_MERGE_ALL_EMAIL_PDF
550:    cmdExportRibbonXPS_multi_A.Caption = " XPS (*.xps)"
560:    cmdExportRibbonDOCX_multi_A.Caption = " Word 2007-2016 (*.docx)"
570:    cmdExportRibbonDOC_multi_A.Caption = " Word 93-2003 (*.doc)"
580:    cmdExportRibbonMHT_multi_A.Caption = " Web-archive (*.mht)"
590:    cmdExportRibbonRTF_multi_A.Caption = " Rich Text (*.rtf)"
600:    cmdExportRibbonODT_multi_A.Caption = " OpenDocument (*.odt)"

610:    cmdExportRibbonPDF_multiMenu_A.Visible = True
620:    cmdExportRibbonXPS_multi_A.Visible = True
630:    cmdExportRibbonDOCX_multi_A.Visible = True
640:    cmdExportRibbonDOC_multi_A.Visible = True
650:    cmdExportRibbonMHT_multi_A.Visible = True
660:    cmdExportRibbonRTF_multi_A.Visible = True
670:    cmdExportRibbonODT_multi_A.Visible = True
680:    cmdExportRibbonMergeAllPDF_A.Visible = blnMultipleMode
690:    cmdExportRibbonMergeAllXPS_A.Visible = blnMultipleMode
700:    cmdExportRibbonMergeAllDOCX_A.Visible = blnMultipleMode
710:    cmdExportRibbonMergeAllDoc_A.Visible = blnMultipleMode
720:    cmdExportRibbonMergeAllMHT_A.Visible = blnMultipleMode
730:    cmdExportRibbonMergeAllRTF_A.Visible = blnMultipleMode
740:    cmdExportRibbonMergeAllODT_A.Visible = blnMultipleMode

750:    cmdExportRibbonPDFAC.Caption = " Adobe Portable (*.pdf)"
760:    cmdExportRibbonPDFAC_Individual.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
770:    cmdExportRibbonPDFAC_MergedAttachments.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
780:    cmdExportRibbonPDFAC_MergedEmailAttachments.Caption = LANG_MERGE_ALL_EMAIL_PDF

790:    cmdDOC.Caption = " Word 93-2003 (*.doc)"
800:    cmdHTML.Caption = " WebPage (*.htm)"
810:    cmdMHT.Caption = " Web-archive (*.mht)"
820:    cmdPDF.Caption = " Adobe Portable (*.pdf)"
830:    cmdXPS.Caption = " XPS (*.xps)"
840:    cmdRTF.Caption = " Rich Text (*.rtf)"
850:    cmdDOCX.Caption = " Word 2007-2016 (*.docx)"
860:    cmdODT.Caption = " OpenDocument (*.odt)"

870:    If blnMultipleMode = True Then
880:        cmdPDF.Image = 1
890:    Else
900:        cmdPDF.Image = 0
910:    End If

920:    cmdDOC.Visible = True
930:    cmdMHT.Visible = True
940:    cmdPDF.Visible = True
950:    cmdXPS.Visible = True
960:    cmdHTML.Visible = True
970:    cmdRTF.Visible = True
980:    cmdDOCX.Visible = True
990:    cmdODT.Visible = True
1000:   cmdMergeAllDoc.Visible = blnMultipleMode
1010:   cmdMergeAllMHT.Visible = blnMultipleMode
1020:   cmdMergeAllPDF.Visible = blnMultipleMode
1030:   cmdMergeAllXPS.Visible = blnMultipleMode
1040:   cmdMergeAllHTML.Visible = blnMultipleMode
1050:   cmdMergeAllRTF.Visible = blnMultipleMode
1060:   cmdMergeAllDOCX.Visible = blnMultipleMode
1070:   cmdMergeAllODT.Visible = blnMultipleMode

1080:   Exit Sub
' An error stops the method at the failing assignment, so later buttons keep their earlier
' caption, image and visibility. Because captions are set before visibility in each set, a failure
' can leave a caption updated while its button's visibility is not.
push_error:
1090:   subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.ExportToFile_ShowRelevantButtons")
    End Sub
    ''' <summary>
    ''' Forward counterpart of ExportToFile_ShowRelevantButtons, over the buttons that
    ''' ForwardAsAttachment_HideAll hides: per-item buttons always show, every MergeAll button follows
    ''' blnMultipleMode. There is no HTML entry among the forward buttons.
    ''' </summary>
    Private Sub ForwardAsAttachment_ShowRelevantButtons(ByVal blnMultipleMode As Boolean)
20:     On Error GoTo push_error

30:     cmdForwardRibbonPDF_multiMenu.Caption = " Adobe Portable (*.pdf)"
40:     cmdForwardRibbonPDF_Individual.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
50:     cmdForwardRibbonPDF_MergedAttachments.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
60:     cmdForwardRibbonPDF_MergedEmailAttachments.Caption = LANG_MERGE_ALL_EMAIL_PDF
70:     cmdForwardRibbonXPS_multi.Caption = " XPS (*.xps)"
80:     cmdForwardRibbonDOCX_multi.Caption = " Word 2007-2016 (*.docx)"
90:     cmdForwardRibbonDOC_multi.Caption = " Word 93-2003 (*.doc)"
100:    cmdForwardRibbonMHT_multi.Caption = " Web-archive (*.mht)"
110:    cmdForwardRibbonRTF_multi.Caption = " Rich Text (*.rtf)"
120:    cmdForwardRibbonODT_multi.Caption = " OpenDocument (*.odt)"

130:    cmdForwardRibbonPDF_multiMenu.Visible = True
140:    cmdForwardRibbonXPS_multi.Visible = True
150:    cmdForwardRibbonDOCX_multi.Visible = True
160:    cmdForwardRibbonDOC_multi.Visible = True
170:    cmdForwardRibbonMHT_multi.Visible = True
180:    cmdForwardRibbonRTF_multi.Visible = True
190:    cmdForwardRibbonODT_multi.Visible = True
200:    cmdForwardRibbonMergeAllPDF.Visible = blnMultipleMode
210:    cmdForwardRibbonMergeAllXPS.Visible = blnMultipleMode
220:    cmdForwardRibbonMergeAllDOCX.Visible = blnMultipleMode
230:    cmdForwardRibbonMergeAllDoc.Visible = blnMultipleMode
240:    cmdForwardRibbonMergeAllMHT.Visible = blnMultipleMode
250:    cmdForwardRibbonMergeAllRTF.Visible = blnMultipleMode
260:    cmdForwardRibbonMergeAllODT.Visible = blnMultipleMode

270:    cmdForwardRibbonPDF_multiMenu_T.Caption = " Adobe Portable (*.pdf)"
280:    cmdForwardRibbonPDF_Individual_T.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
290:    cmdForwardRibbonPDF_MergedAttachments_T.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
300:    cmdForwardRibbonPDF_MergedEmailAttachments_T.Caption = LANG_MERGE_ALL_EMAIL_PDF
310:    cmdForwardRibbonXPS_multi_T.Caption = " XPS (*.xps)"
320:    cmdForwardRibbonDOCX_multi_T.Caption = " Word 2007-2016 (*.docx)"
330:    cmdForwardRibbonDOC_multi_T.Caption = " Word 93-2003 (*.doc)"
340:    cmdForwardRibbonMHT_multi_T.Caption = " Web-archive (*.mht)"
350:    cmdForwardRibbonRTF_multi_T.Caption = " Rich Text (*.rtf)"
360:    cmdForwardRibbonODT_multi_T.Caption = " OpenDocument (*.odt)"

370:    cmdForwardRibbonPDF_multiMenu_T.Visible = True
380:    cmdForwardRibbonXPS_multi_T.Visible = True
390:    cmdForwardRibbonDOCX_multi_T.Visible = True
400:    cmdForwardRibbonDOC_multi_T.Visible = True
410:    cmdForwardRibbonMHT_multi_T.Visible = True
420:    cmdForwardRibbonRTF_multi_T.Visible = True
430:    cmdForwardRibbonODT_multi_T.Visible = True
440:    cmdForwardRibbonMergeAllPDF_T.Visible = blnMultipleMode
450:    cmdForwardRibbonMergeAllXPS_T.Visible = blnMultipleMode
460:    cmdForwardRibbonMergeAllDOCX_T.Visible = blnMultipleMode
470:    cmdForwardRibbonMergeAllDoc_T.Visible = blnMultipleMode
480:    cmdForwardRibbonMergeAllMHT_T.Visible = blnMultipleMode
490:    cmdForwardRibbonMergeAllRTF_T.Visible = blnMultipleMode
500:    cmdForwardRibbonMergeAllODT_T.Visible = blnMultipleMode

510:    cmdForwardRibbonPDF_multiMenu_A.Caption = " Adobe Portable (*.pdf)"
520:    cmdForwardRibbonPDF_Individual_A.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
530:    cmdForwardRibbonPDF_MergedAttachments_A.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
540:    cmdForwardRibbonPDF_MergedEmailAttachments_A.Caption = LANG_MERGE_ALL_EMAIL_PDF
550:    cmdForwardRibbonXPS_multi_A.Caption = " XPS (*.xps)"
560:    cmdForwardRibbonDOCX_multi_A.Caption = " Word 2007-2016 (*.docx)"
570:    cmdForwardRibbonDOC_multi_A.Caption = " Word 93-2003 (*.doc)"
580:    cmdForwardRibbonMHT_multi_A.Caption = " Web-archive (*.mht)"
590:    cmdForwardRibbonRTF_multi_A.Caption = " Rich Text (*.rtf)"
600:    cmdForwardRibbonODT_multi_A.Caption = " OpenDocument (*.odt)"

610:    cmdForwardRibbonPDF_multiMenu_A.Visible = True
620:    cmdForwardRibbonXPS_multi_A.Visible = True
630:    cmdForwardRibbonDOCX_multi_A.Visible = True
640:    cmdForwardRibbonDOC_multi_A.Visible = True
650:    cmdForwardRibbonMHT_multi_A.Visible = True
660:    cmdForwardRibbonRTF_multi_A.Visible = True
670:    cmdForwardRibbonODT_multi_A.Visible = True
680:    cmdForwardRibbonMergeAllPDF_A.Visible = blnMultipleMode
690:    cmdForwardRibbonMergeAllXPS_A.Visible = blnMultipleMode
700:    cmdForwardRibbonMergeAllDOCX_A.Visible = blnMultipleMode
710:    cmdForwardRibbonMergeAllDoc_A.Visible = blnMultipleMode
720:    cmdForwardRibbonMergeAllMHT_A.Visible = blnMultipleMode
730:    cmdForwardRibbonMergeAllRTF_A.Visible = blnMultipleMode
740:    cmdForwardRibbonMergeAllODT_A.Visible = blnMultipleMode

750:    cmdForwardRibbonPDFAC.Caption = " Adobe Portable (*.pdf)"
760:    cmdForwardRibbonPDFAC_Individual.Caption = LANG_OUTPUT_INDIVIDUAL_PDF
770:    cmdForwardRibbonPDFAC_MergedAttachments.Caption = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
780:    cmdForwardRibbonPDFAC_MergedEmailAttachments.Caption = LANG_MERGE_ALL_EMAIL_PDF

790:    cmdForwardDOC.Caption = " Word 93-2003 (*.doc)"
800:    cmdForwardMHT.Caption = " Web-archive (*.mht)"
810:    cmdForwardPDF.Caption = " Adobe Portable (*.pdf)"
820:    cmdForwardXPS.Caption = " XPS (*.xps)"
830:    cmdForwardRTF.Caption = " Rich Text (*.rtf)"
840:    cmdForwardDOCX.Caption = " Word 2007-2016 (*.docx)"
850:    cmdForwardODT.Caption = " OpenDocument (*.odt)"

860:    cmdForwardDOC.Visible = True
870:    cmdForwardMHT.Visible = True
880:    cmdForwardPDF.Visible = True
890:    cmdForwardXPS.Visible = True
900:    cmdForwardRTF.Visible = True
910:    cmdForwardDOCX.Visible = True
920:    cmdForwardODT.Visible = True
930:    cmdMergeAllForwardDOC.Visible = blnMultipleMode
940:    cmdMergeAllForwardMHT.Visible = blnMultipleMode
950:    cmdMergeAllForwardPDF.Visible = blnMultipleMode
960:    cmdMergeAllForwardXPS.Visible = blnMultipleMode
970:    cmdMergeAllForwardRTF.Visible = blnMultipleMode
980:    cmdMergeAllForwardDOCX.Visible = blnMultipleMode
990:    cmdMergeAllForwardODT.Visible = blnMultipleMode

1000:   Exit Sub
' Any failed assignment above jumps here and ends the method, so the buttons after it keep the
' caption and visibility from the previous selection. For example, if
' cmdForwardRibbonXPS_multi_T.Visible fails, the rest of the _T set, the whole _A set and the
' toolbar forward buttons stay as they were. The export buttons, already updated by the earlier
' call from the selection handler, are not rolled back. Once this handler runs, the method returns
' normally to the selection handler.
push_error:
1010:   subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.ForwardAsAttachment_ShowRelevantButtons")
    End Sub
End Class
