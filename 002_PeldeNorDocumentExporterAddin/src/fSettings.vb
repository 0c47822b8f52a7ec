' Settings dialog that copies the shared mGlobal.objGlobalSettings object into its controls when
' it loads and copies the controls back when saved. Loading sets captions from the LANG_ text
' constants, fills the fixed lists, selects or checks controls from the stored values, and then
' runs the two enable-state handlers so dependent options match what was loaded. Saving writes
' every control back to the same object, calls WriteSettings and closes. Exit closes without
' copying anything, so nothing changes in memory. Paper size is stored as a code, and two mirror
' tables translate between that code and a list position.
Imports PeldeNor.DocumentExporterHelper
''' <summary>
''' The form keeps no fields of its own. Every value it shows comes from mGlobal.objGlobalSettings
''' and returns there, so reopening the form always shows the current in-memory values.
''' </summary>
Public Class fSettings
    ''' <summary>
    ''' Turns the selected paper-size list position into the code stored in intPaperSize. For
    ''' example, position 6 (the seventh item added in Load, "A4") gives 7. This table must stay the
    ''' exact inverse of GetSelectedIndexFromPaperSize and must follow the order in which Load adds
    ''' items to cboPaperSize.
    ''' </summary>
    Private Function GetWordPaperSize() As Integer
        ' With nothing selected, SelectedIndex is -1 and no case matches. The function then
        ' returns Integer's default 0, the same code that position 8 ("10 x 14") produces.
        Select Case cboPaperSize.SelectedIndex
            ' Positions follow the order Load adds the nine items: Letter, Tabloid, Ledger, Legal,
            ' Executive, A3, A4, 11 x 17, 10 x 14. Inserting or reordering an item means changing
            ' both tables.
            Case 0
                GetWordPaperSize = 2
            Case 1
                GetWordPaperSize = 23
            Case 2
                GetWordPaperSize = 19
            Case 3
                GetWordPaperSize = 4
            Case 4
                GetWordPaperSize = 5
            Case 5
                GetWordPaperSize = 6
            Case 6
                GetWordPaperSize = 7
            Case 7
                GetWordPaperSize = 1
            Case 8
                GetWordPaperSize = 0
        End Select
    End Function
    ''' <summary>
    ''' Reverse lookup that Load uses to select the stored paper size. A stored 23 gives position 1
    ''' ("Tabloid"), and passing position 1 back through GetWordPaperSize gives 23 again, so an
    ''' unchanged dialog saves the same code.
    ''' </summary>
    Private Function GetSelectedIndexFromPaperSize() As Integer
        ' Any stored code that no case assigns leaves the result at the Integer default 0. The
        ' list then falls back to its first entry, "Letter", instead of failing when Load assigns
        ' SelectedIndex.
        Select Case mGlobal.objGlobalSettings.intPaperSize
            Case 2
                GetSelectedIndexFromPaperSize = 0
            Case 23
                GetSelectedIndexFromPaperSize = 1
            Case 19
                GetSelectedIndexFromPaperSize = 2
            Case 4
                GetSelectedIndexFromPaperSize = 3
            Case 5
                GetSelectedIndexFromPaperSize = 4
            Case 6
                GetSelectedIndexFromPaperSize = 5
            Case 7
                GetSelectedIndexFromPaperSize = 6
            Case 1
                GetSelectedIndexFromPaperSize = 7
            Case 0
                GetSelectedIndexFromPaperSize = 8
            Case 3

        End Select
    End Function
    ''' <summary>
    ''' Sets every visible caption from the LANG_ constants. Load calls it before filling any list,
    ''' so the dialog text appears in the applied language. The numeric labels exist so that Erl can
    ''' tell the error handler which assignment failed.
    ''' </summary>
    Private Sub setupCaptions()
10:        On Error GoTo L0
20:        Me.Text = LANG_OUTPUT_SETTINGS
30:        Me.tpAttachments.Text = LANG_ATTACHMENTS_TO_PDF
40:        Me.tpEmbed.Text = LANG_EMBED_PDF
50:        Me.tpNaming.Text = LANG_FILE_NAMING
60:        Me.tpAuto.Text = LANG_AUTOMATION
70:        Me.tpOthers.Text = LANG_OTHERS
80:        Me.tpUI.Text = LANG_USER_INTERFACE
90:        Me.chkExportAttachmentsToPDF.Text = LANG_EXPORT_ATTACHMENTS_TO_PDF
100:       Me.optPDFIndividual.Text = LANG_OUTPUT_INDIVIDUAL_PDF
110:       Me.optPDFAttachmentsSingle.Text = LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
120:       Me.optPDFAllSingle.Text = LANG_MERGE_ALL_EMAIL_PDF
130:       Me.chkEmailAtEnd.Text = LANG_PUT_EMAIL_AT_THE_END_PDF
140:       Me.chkOutputSubFolder.Text = LANG_OUTPUT_TO_SUBFOLDER
150:       Me.chkExcludeAttachmentPDFs.Text = LANG_EXCLUDE_ATTACHMENTS_WHEN_FORWARDING
160:       Me.chkIgnoreStylesInAttachment.Text = LANG_IGNORE_STYLES
170:       Me.lblOnlyTheseExtensions.Text = LANG_EXTENSIONS_ALLOWED
180:       Me.lblAppendTag1.Text = LANG_ADD
190:       Me.lblAppendTag2.Text = LANG_NAME
200:       Me.lblAppendTag3.Text = LANG_NAME
           ' These two assignments carry no numeric label. A failure here is reported under the
           ' most recent label executed before them, so a new line should get its own label to
           ' keep Erl precise.
           Me.optPrefixIndividual.Text = LANG_PREFIX
           Me.optSuffixIndividual.Text = LANG_SUFFIX

210:       Me.gbEmbedPDFToEmail.Text = LANG_EMBED_PDF_VERSION_EMAIL
220:       Me.lblPDFEmbedInfo.Text = LANG_EMBED_PDF_INFO
230:       Me.optStickyPDFIndividual.Text = LANG_CONVERT_SEPARATE_PDF_EMBED
240:       Me.optStickyPDFAttachmentsSingle.Text = LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
250:       Me.optStickyPDFAllSingle.Text = LANG_CONVERT_MERGED_ALL_PDF_EMBED
260:       Me.lblFlagEmailItem.Text = LANG_FLAG_EMAIL
270:       Me.optFlagNone.Text = LANG_NONE
280:       Me.optFlagCompleted.Text = LANG_COMPLETED
290:       Me.optFlagMarked.Text = LANG_MARKED
300:       Me.lblOnlyTheseExtensions2.Text = LANG_EXTENSIONS_ALLOWED

310:       Me.lblForOutlookMailItem.Text = LANG_MAIL
320:       Me.lblMail1.Text = LANG_FIRST_PART_NAME
330:       Me.lblSepMail1.Text = LANG_SEPARATOR
340:       Me.lblMail2.Text = LANG_SECOND_PART_NAME
350:       Me.lblSepMail2.Text = LANG_SEPARATOR
360:       Me.lblMail3.Text = LANG_THIRD_PART_NAME
370:       Me.lblForOutlookAppointmentItem.Text = LANG_APPOINTMENT
380:       Me.lblAppointment1.Text = LANG_FIRST_PART_NAME
390:       Me.lblSepAppointment1.Text = LANG_SEPARATOR
400:       Me.lblAppointment2.Text = LANG_SECOND_PART_NAME
410:       Me.lblSepAppointment2.Text = LANG_SEPARATOR
420:       Me.lblAppointment3.Text = LANG_THIRD_PART_NAME
430:       Me.lblForOutlookTaskItem.Text = LANG_TASK
440:       Me.lblTask1.Text = LANG_FIRST_PART_NAME
450:       Me.lblSepTask1.Text = LANG_SEPARATOR
460:       Me.lblTask2.Text = LANG_SECOND_PART_NAME
470:       Me.lblSepTask2.Text = LANG_SEPARATOR
480:       Me.lblTask3.Text = LANG_THIRD_PART_NAME
490:       Me.lblDateFormatToUse.Text = LANG_DATE_FORMAT_TO_USE
500:       Me.lblAutoProcessedItems.Text = LANG_FLAG_AUTO_PROCESSED_ITEMS_AS
510:       Me.optAutoNone.Text = LANG_NONE
520:       Me.optAutoCompleted.Text = LANG_COMPLETED
530:       Me.optAutoMarked.Text = LANG_MARKED
540:       Me.gbUIPlacementDesc.Text = LANG_gbUIPlacementDesc
550:       Me.lblExplorerWindow.Text = LANG_lblExplorerWindow
560:       Me.optExplorerRibbonFirst.Text = LANG_FIRST_PLACEMENT
570:       Me.optInspectorRibbonFirst.Text = LANG_FIRST_PLACEMENT
580:       Me.optExplorerRibbonLast.Text = LANG_LAST_PLACEMENT
590:       Me.optInspectorRibbonLast.Text = LANG_LAST_PLACEMENT
600:       Me.chkDedicatedRibbonTabExplorer.Text = LANG_chkDedicatedRibbonTabExplorer
610:       Me.lblnspectorWindow.Text = LANG_lblnspectorWindow
620:       Me.chkDedicatedRibbonTabInspector.Text = LANG_chkDedicatedRibbonTabInspector
630:       Me.lblRibbonRestartRequired.Text = LANG_lblRibbonRestartRequired
640:       Me.lblDisableToolbarsIn.Text = LANG_DISABLE_TOOLBARS_IN
650:       Me.chkAppointment.Text = LANG_APPOINTMENT
660:       Me.chkTask.Text = LANG_TASK
670:       Me.gbPDFOptimization.Text = LANG_PDF_OPTIMIZATION
680:       Me.optionPDFOptimizationQuality.Text = LANG_OPTIMIZE_QUALITY
690:       Me.optionPDFOptimizationSize.Text = LANG_OPTIMIZE_PUBLISHING
700:       Me.lblLargerSize.Text = LANG_LARGER_FILE_SIZE
710:       Me.lblSmallerSize.Text = LANG_SMALLER_FILE_SIZE
720:       Me.gbAppendExistingPDF.Text = LANG_WHEN_APPENDING_TO_EXISTING_PDF
730:       Me.OptionAppendExisting.Text = LANG_OUTPUT_EXISTING_PDF
740:       Me.OptionAppendNewFile.Text = LANG_OUTPUT_NEW_FILE
750:       Me.gbAttachmentsOutput.Text = LANG_ATTACHMENTS_OUTPUT
760:       Me.chkOutputAttachments.Text = LANG_OUTPUT_ATTACHMENTS_TO_SUBFOLDER
770:       Me.chkExcludeInlineImages.Text = LANG_INLINE_IMAGES
780:       Me.chkExcludeHiddenAttachments.Text = LANG_EXCLUDE_HIDDEN_ATTACHMENTS
790:       Me.chkOverwriteFiles.Text = LANG_OVERWRITE_EXISTING_DOC
800:       Me.chkExcludeAutoDocuments.Text = LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO
810:       Me.gbPageSetup.Text = LANG_PAGE_SETUP
820:       Me.lblPaperSize.Text = LANG_PAPER_SIZE
830:       Me.lblOrientation.Text = LANG_ORIENTATION
840:       Me.optOrientationPortrait.Text = LANG_PORTRAIT
850:       Me.optOrientationLandscape.Text = LANG_LANDSCAPE
860:       Me.lblSelectLang.Text = LANG_CHOOSE_A_LANGUAGE

1630:      Me.chkExcludeZIP.Text = LANG_EXCLUDE_ZIP
1640:      Me.chkExcludeMSG.Text = LANG_EXCLUDE_MSG
1650:      Me.chkExcludeEML.Text = LANG_EXCLUDE_EML
1660:      Me.chkExcludeZipEmbed.Text = LANG_EXCLUDE_ZIP
1670:      Me.chkExcludeMsgEmbed.Text = LANG_EXCLUDE_MSG
1680:      Me.chkExcludeEmlEmbed.Text = LANG_EXCLUDE_EML

870:       Me.cmdSave.Text = LANG_SAVE
880:       Me.cmdExit.Text = LANG_EXIT
890:       Exit Sub
' Reached only on error; the Exit Sub just above keeps successful runs from falling into it. The
' error text, number and Erl go to subGlobalErrorHandler with this method's name, and any captions
' after the failing one are left unset.
L0:
900:       subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fSettings.setupCaptions")

    End Sub

    ''' <summary>
    ''' Order matters here: captions first, then the fixed lists, then stored values. Selecting
    ''' cboPaperSize by index needs its nine items already added. Each two-way option uses If/Else,
    ''' so any stored value other than the first one checks the second button. The three-way groups
    ''' send every value except the first two to the last button. Stored integers pass through
    ''' CBool, so any nonzero value, such as the -1 Save writes, checks a box. Stored text is
    ''' assigned under On Error Resume Next, so one value a control rejects does not stop the rest
    ''' from loading.
    ''' </summary>
    Private Sub fSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
10:        On Error GoTo L0
20:        setupCaptions()
30:        With Me.cboLangs
40:            .Items.Add("English")
50:            .Items.Add("Chinese")
60:            .Items.Add("Danish")
70:            .Items.Add("Dutch")
80:            .Items.Add("Finnish")
90:            .Items.Add("French")
100:           .Items.Add("German")
110:           .Items.Add("Greek")
120:           .Items.Add("Italian")
130:           .Items.Add("Japanese")
140:           .Items.Add("Korean")
150:           .Items.Add("Malay")
160:           .Items.Add("Portuguese")
170:           .Items.Add("Spanish")
180:           .Items.Add("Swedish")
190:           .Items.Add("Turkish")
200:       End With

210:       On Error Resume Next
220:       Me.cboLangs.Text = mGlobal.objGlobalSettings.AppliedLanguage
230:       Err.Clear()

240:       With Me.cboPaperSize
250:           .Items.Add("Letter")
260:           .Items.Add("Tabloid")
270:           .Items.Add("Ledger")
280:           .Items.Add("Legal")
290:           .Items.Add("Executive")
300:           .Items.Add("A3")
310:           .Items.Add("A4")
320:           .Items.Add("11 x 17")
330:           .Items.Add("10 x 14")
340:       End With

350:       With Me.cboDateFormat
360:           .Items.Add("")
370:           .Items.Add("yyyyMMdd.HHmmss")
380:           .Items.Add("yyyyMMdd_HHmmss")
390:           .Items.Add("yyyyMMdd-HHmmss")
400:           .Items.Add("yyyy.MM.dd.HH.mm.ss")
410:           .Items.Add("yyyy_MM_dd_HH_mm_ss")
420:           .Items.Add("yyyy-MM-dd-HH-mm-ss")
430:           .Items.Add("MM.dd.yyyy.HH.mm.ss")
440:           .Items.Add("MM_dd_yyyy_HH_mm_ss")
450:           .Items.Add("MM-dd-yyyy-HH-mm-ss")
460:           .Items.Add("dd.MM.yyyy.HH.mm.ss")
470:           .Items.Add("dd_MM_yyyy_HH_mm_ss")
480:           .Items.Add("dd-MM-yyyy-HH-mm-ss")
490:       End With

500:       On Error Resume Next
510:       Me.cboDateFormat.Text = mGlobal.objGlobalSettings.DateFormatToUse
520:       Err.Clear()

530:       On Error GoTo L0

540:       LoadComboMailFields(Me.cboMail1)
550:       LoadComboMailFields(Me.cboMail2)
560:       LoadComboMailFields(Me.cboMail3)
570:       LoadComboAppointmentFields(Me.cboAppointment1)
580:       LoadComboAppointmentFields(Me.cboAppointment2)
590:       LoadComboAppointmentFields(Me.cboAppointment3)
600:       LoadComboTaskFields(Me.cboTask1)
610:       LoadComboTaskFields(Me.cboTask2)
620:       LoadComboTaskFields(Me.cboTask3)
630:       LoadComboSeparator(Me.cboSeparatorMail)
640:       LoadComboSeparator(Me.cboSeparatorMail2)
650:       LoadComboSeparator(Me.cboSeparatorAppointment)
660:       LoadComboSeparator(Me.cboSeparatorAppointment2)
670:       LoadComboSeparator(Me.cboSeparatorTask)
680:       LoadComboSeparator(Me.cboSeparatorTask2)
690:       If mGlobal.objGlobalSettings.intPaperOrientation = enPaperOrientation.PORTRAIT Then
700:           Me.optOrientationPortrait.Checked = True
710:       Else
720:           Me.optOrientationLandscape.Checked = True
730:       End If
740:       Me.cboPaperSize.SelectedIndex = GetSelectedIndexFromPaperSize()

750:       Me.chkOutputSubFolder.Checked = CBool(mGlobal.objGlobalSettings.intOutputToSubFolder)
760:       Me.chkOutputAttachments.Checked = CBool(mGlobal.objGlobalSettings.intSaveAttachments)
770:       Me.chkExcludeInlineImages.Checked = CBool(mGlobal.objGlobalSettings.intExcludeInlineImages)
780:       Me.chkExcludeHiddenAttachments.Checked = CBool(mGlobal.objGlobalSettings.intExcludeHiddenAttachments)
790:       Me.chkOverwriteFiles.Checked = CBool(mGlobal.objGlobalSettings.intOverwriteAttachments)
800:       Me.chkExcludeAutoDocuments.Checked = CBool(mGlobal.objGlobalSettings.intExcludeAttachmentsOutputForAuto)
810:       If mGlobal.objGlobalSettings.InspectorRibbonPlacement = enInspectorRibbonPlacement.INSPECTOR_FIRST_PLACEMENT Then
820:           Me.optInspectorRibbonFirst.Checked = True
830:       Else
840:           Me.optInspectorRibbonLast.Checked = True
850:       End If

860:       If mGlobal.objGlobalSettings.ExplorerRibbonPlacement = enExplorerRibbonPlacement.EXPLORER_FIRST_PLACEMENT Then
870:           Me.optExplorerRibbonFirst.Checked = True
880:       Else
890:           Me.optExplorerRibbonLast.Checked = True
900:       End If

910:       If mGlobal.objGlobalSettings.intAppendPDFOption = enAppendPDF.APPEND_EXISTING Then
920:           Me.OptionAppendExisting.Checked = True
930:       Else
940:           Me.OptionAppendNewFile.Checked = True
950:       End If

960:       If mGlobal.objGlobalSettings.intPDFOptimizedFor = enPDFOptimizedFor.QUALITY Then
970:           Me.optionPDFOptimizationQuality.Checked = True
980:       Else
990:           Me.optionPDFOptimizationSize.Checked = True
1000:      End If

1010:      If mGlobal.objGlobalSettings.intPDFReAttachBack = enPDFExportMode.INDIVIDUAL_PDF Then
1020:          Me.optStickyPDFIndividual.Checked = True
1030:      ElseIf mGlobal.objGlobalSettings.intPDFReAttachBack = enPDFExportMode.MERGED_ATTACHMENTS_PDF Then
1040:          Me.optStickyPDFAttachmentsSingle.Checked = True
1050:      Else
1060:          Me.optStickyPDFAllSingle.Checked = True
1070:      End If

1080:      If mGlobal.objGlobalSettings.intStickyMailFlag = enFlag.NONE Then
1090:          Me.optFlagNone.Checked = True
1100:      ElseIf mGlobal.objGlobalSettings.intStickyMailFlag = enFlag.COMPLETED Then
1110:          Me.optFlagCompleted.Checked = True
1120:      Else
1130:          Me.optFlagMarked.Checked = True
1140:      End If

1150:      If mGlobal.objGlobalSettings.intAutoFlag = enFlag.NONE Then
1160:          Me.optAutoNone.Checked = True
1170:      ElseIf mGlobal.objGlobalSettings.intAutoFlag = enFlag.COMPLETED Then
1180:          Me.optAutoCompleted.Checked = True
1190:      Else
1200:          Me.optAutoMarked.Checked = True
1210:      End If
1220:      Me.chkEmailAtEnd.Enabled = False
1230:      Me.chkEmailAtEnd.Checked = CBool(mGlobal.objGlobalSettings.intEmailAtEnd)

1240:      If mGlobal.objGlobalSettings.intAttachmentsPDF = enPDFExportMode.INDIVIDUAL_PDF Then
1250:          Me.optPDFIndividual.Checked = True
1260:      ElseIf mGlobal.objGlobalSettings.intAttachmentsPDF = enPDFExportMode.MERGED_ATTACHMENTS_PDF Then
1270:          Me.optPDFAttachmentsSingle.Checked = True
1280:      Else
1290:          Me.optPDFAllSingle.Checked = True
1300:          Me.chkEmailAtEnd.Enabled = True
1310:      End If
1320:      Me.chkExportAttachmentsToPDF.Checked = CBool(mGlobal.objGlobalSettings.intExportAttachmentsToPDF)
1330:      Me.chkExcludeAttachmentPDFs.Checked = CBool(mGlobal.objGlobalSettings.intExcludeAttachmentPDFs)
1340:      Me.chkIgnoreStylesInAttachment.Checked = CBool(mGlobal.objGlobalSettings.intIgnoreStylesInHTMLAttachment)

1350:      On Error Resume Next
1360:      Me.cboMail1.Text = mGlobal.objGlobalSettings.strDefaultNameMail1
1370:      Me.cboMail2.Text = mGlobal.objGlobalSettings.strDefaultNameMail2
1380:      Me.cboMail3.Text = mGlobal.objGlobalSettings.strDefaultNameMail3
1390:      Me.cboSeparatorMail.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorMail
1400:      Me.cboSeparatorMail2.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorMail2
1410:      Me.cboAppointment1.Text = mGlobal.objGlobalSettings.strDefaultNameAppointment1
1420:      Me.cboAppointment2.Text = mGlobal.objGlobalSettings.strDefaultNameAppointment2
1430:      Me.cboAppointment3.Text = mGlobal.objGlobalSettings.strDefaultNameAppointment3
1440:      Me.cboSeparatorAppointment.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorAppointment
1450:      Me.cboSeparatorAppointment2.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorAppointment2
1460:      Me.cboTask1.Text = mGlobal.objGlobalSettings.strDefaultNameTask1
1470:      Me.cboTask2.Text = mGlobal.objGlobalSettings.strDefaultNameTask2
1480:      Me.cboTask3.Text = mGlobal.objGlobalSettings.strDefaultNameTask3
1490:      Me.cboSeparatorTask.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorTask
1500:      Me.cboSeparatorTask2.Text = mGlobal.objGlobalSettings.strDefaultNameSeparatorTask2

1510:      Me.chkDedicatedRibbonTabExplorer.Checked = CBool(mGlobal.objGlobalSettings.intUseDedicatedRibbonTabExplorer)
1520:      Me.chkDedicatedRibbonTabInspector.Checked = CBool(mGlobal.objGlobalSettings.intUseDedicatedRibbonTabInspector)
1530:      Me.chkAppointment.Checked = CBool(mGlobal.objGlobalSettings.intDisableRibbonAppointment)
1540:      Me.chkTask.Checked = CBool(mGlobal.objGlobalSettings.intDisableRibbonTask)
1550:      Me.tbTagIndividual.Text = mGlobal.objGlobalSettings.strTagToEmbeddedPDF1
1560:      If mGlobal.objGlobalSettings.intTagToEmbedPDFMode1 = 0 Then
1570:          Me.optPrefixIndividual.Checked = True
1580:      Else
1590:          Me.optSuffixIndividual.Checked = True
1600:      End If
1610:      Me.tbTagMergeAttachments.Text = mGlobal.objGlobalSettings.strTagToEmbeddedPDF2
1620:      Me.tbTagMergedEmailAttachments.Text = mGlobal.objGlobalSettings.strTagToEmbeddedPDF3

1630:      Me.chkExcludeZIP.Checked = CBool(mGlobal.objGlobalSettings.intExcludeZIP)
1640:      Me.chkExcludeMSG.Checked = CBool(mGlobal.objGlobalSettings.intExcludeMSG)
1650:      Me.chkExcludeEML.Checked = CBool(mGlobal.objGlobalSettings.intExcludeEML)
1660:      Me.chkExcludeZipEmbed.Checked = CBool(mGlobal.objGlobalSettings.intExcludeZIPEmbed)
1670:      Me.chkExcludeMsgEmbed.Checked = CBool(mGlobal.objGlobalSettings.intExcludeMSGEmbed)
1680:      Me.chkExcludeEmlEmbed.Checked = CBool(mGlobal.objGlobalSettings.intExcludeEMLEmbed)

1690:      Err.Clear()
1700:      chkOutputAttachments_CheckedChanged(Nothing, Nothing)
1710:      chkExportAttachmentsToPDF_CheckedChanged(Nothing, Nothing)
1720:      Exit Sub
' Once the name fields are reached, Resume Next stays on to the end, so errors in the remaining
' checkboxes and in the two closing handler calls are skipped instead of coming here. Those calls
' pass Nothing. They are needed because setting Checked to a value it already holds raises no
' CheckedChanged. The export handler call also disables chkEmailAtEnd again when export to PDF is
' off, overriding the enable done for the merge-everything mode. Earlier errors land here,
' reported as "fSettings.Form_Load".
L0:
1730:      subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fSettings.Form_Load")

    End Sub

    ''' <summary>
    ''' Copies every control back into mGlobal.objGlobalSettings, persists the values with
    ''' WriteSettings and closes. Checkboxes are stored with CInt, so checked becomes -1 and
    ''' unchecked becomes 0, which Load's CBool reads back as True and False. Disabled controls are
    ''' still read, so an option greyed out by the handlers saves its last Checked state. In the
    ''' three-way groups, the ElseIf chain leaves the stored value unchanged if no button is
    ''' checked. The language is assigned under Resume Next, and the normal handler is restored
    ''' before WriteSettings so a failure there is reported.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
10:        On Error GoTo L0
20:        mGlobal.objGlobalSettings.intPaperSize = GetWordPaperSize()
30:        If Me.optOrientationPortrait.Checked Then
40:            mGlobal.objGlobalSettings.intPaperOrientation = enPaperOrientation.PORTRAIT
50:        Else
60:            mGlobal.objGlobalSettings.intPaperOrientation = enPaperOrientation.LANDSCAPE
70:        End If
80:        mGlobal.objGlobalSettings.intSaveAttachments = CInt(Me.chkOutputAttachments.Checked)
90:        mGlobal.objGlobalSettings.intExcludeInlineImages = CInt(Me.chkExcludeInlineImages.Checked)
100:       If Me.optionPDFOptimizationQuality.Checked Then
110:           mGlobal.objGlobalSettings.intPDFOptimizedFor = enPDFOptimizedFor.QUALITY
120:       Else
130:           mGlobal.objGlobalSettings.intPDFOptimizedFor = enPDFOptimizedFor.PUBLISHING
140:       End If
150:       If Me.optInspectorRibbonFirst.Checked Then
160:           mGlobal.objGlobalSettings.InspectorRibbonPlacement = enInspectorRibbonPlacement.INSPECTOR_FIRST_PLACEMENT
170:       Else
180:           mGlobal.objGlobalSettings.InspectorRibbonPlacement = enInspectorRibbonPlacement.INSPECTOR_LAST_PLACEMENT
190:       End If
200:       If Me.optExplorerRibbonFirst.Checked Then
210:           mGlobal.objGlobalSettings.ExplorerRibbonPlacement = enExplorerRibbonPlacement.EXPLORER_FIRST_PLACEMENT
220:       Else
230:           mGlobal.objGlobalSettings.ExplorerRibbonPlacement = enExplorerRibbonPlacement.EXPLORER_LAST_PLACEMENT
240:       End If
250:       mGlobal.objGlobalSettings.intOutputToSubFolder = CInt(Me.chkOutputSubFolder.Checked)
260:       mGlobal.objGlobalSettings.intExcludeHiddenAttachments = CInt(Me.chkExcludeHiddenAttachments.Checked)
270:       mGlobal.objGlobalSettings.intOverwriteAttachments = CInt(Me.chkOverwriteFiles.Checked)
280:       mGlobal.objGlobalSettings.intExcludeAttachmentsOutputForAuto = CInt(Me.chkExcludeAutoDocuments.Checked)
290:       If Me.optFlagNone.Checked Then
300:           mGlobal.objGlobalSettings.intStickyMailFlag = enFlag.NONE
310:       ElseIf Me.optFlagCompleted.Checked Then
320:           mGlobal.objGlobalSettings.intStickyMailFlag = enFlag.COMPLETED
330:       ElseIf Me.optFlagMarked.Checked Then
340:           mGlobal.objGlobalSettings.intStickyMailFlag = enFlag.MARKED
350:       End If
360:       If Me.optAutoNone.Checked Then
370:           mGlobal.objGlobalSettings.intAutoFlag = enFlag.NONE
380:       ElseIf Me.optAutoCompleted.Checked Then
390:           mGlobal.objGlobalSettings.intAutoFlag = enFlag.COMPLETED
400:       ElseIf Me.optAutoMarked.Checked Then
410:           mGlobal.objGlobalSettings.intAutoFlag = enFlag.MARKED
420:       End If
430:       mGlobal.objGlobalSettings.intExportAttachmentsToPDF = CInt(Me.chkExportAttachmentsToPDF.Checked)
440:       mGlobal.objGlobalSettings.intEmailAtEnd = CInt(Me.chkEmailAtEnd.Checked)
450:       If Me.optPDFIndividual.Checked Then
460:           mGlobal.objGlobalSettings.intAttachmentsPDF = enPDFExportMode.INDIVIDUAL_PDF
470:       ElseIf Me.optPDFAttachmentsSingle.Checked Then
480:           mGlobal.objGlobalSettings.intAttachmentsPDF = enPDFExportMode.MERGED_ATTACHMENTS_PDF
490:       ElseIf Me.optPDFAllSingle.Checked Then
500:           mGlobal.objGlobalSettings.intAttachmentsPDF = enPDFExportMode.MERGED_ALL_PDF
510:       End If
520:       If Me.OptionAppendExisting.Checked Then
530:           mGlobal.objGlobalSettings.intAppendPDFOption = enAppendPDF.APPEND_EXISTING
540:       ElseIf Me.OptionAppendNewFile.Checked Then
550:           mGlobal.objGlobalSettings.intAppendPDFOption = enAppendPDF.APPEND_NEWFILE
560:       End If
570:       If Me.optStickyPDFIndividual.Checked Then
580:           mGlobal.objGlobalSettings.intPDFReAttachBack = enPDFExportMode.INDIVIDUAL_PDF
590:       ElseIf Me.optStickyPDFAttachmentsSingle.Checked Then
600:           mGlobal.objGlobalSettings.intPDFReAttachBack = enPDFExportMode.MERGED_ATTACHMENTS_PDF
610:       ElseIf Me.optStickyPDFAllSingle.Checked Then
620:           mGlobal.objGlobalSettings.intPDFReAttachBack = enPDFExportMode.MERGED_ALL_PDF
630:       End If
640:       mGlobal.objGlobalSettings.DateFormatToUse = Me.cboDateFormat.Text
650:       mGlobal.objGlobalSettings.intExcludeAttachmentPDFs = CInt(Me.chkExcludeAttachmentPDFs.Checked)
660:       mGlobal.objGlobalSettings.intIgnoreStylesInHTMLAttachment = CInt(Me.chkIgnoreStylesInAttachment.Checked)
670:       mGlobal.objGlobalSettings.strDefaultNameMail1 = Me.cboMail1.Text
680:       mGlobal.objGlobalSettings.strDefaultNameMail2 = Me.cboMail2.Text
690:       mGlobal.objGlobalSettings.strDefaultNameMail3 = Me.cboMail3.Text
700:       mGlobal.objGlobalSettings.strDefaultNameSeparatorMail = Me.cboSeparatorMail.Text
710:       mGlobal.objGlobalSettings.strDefaultNameSeparatorMail2 = Me.cboSeparatorMail2.Text
720:       mGlobal.objGlobalSettings.strDefaultNameAppointment1 = Me.cboAppointment1.Text
730:       mGlobal.objGlobalSettings.strDefaultNameAppointment2 = Me.cboAppointment2.Text
740:       mGlobal.objGlobalSettings.strDefaultNameAppointment3 = Me.cboAppointment3.Text
750:       mGlobal.objGlobalSettings.strDefaultNameSeparatorAppointment = Me.cboSeparatorAppointment.Text
760:       mGlobal.objGlobalSettings.strDefaultNameSeparatorAppointment2 = Me.cboSeparatorAppointment2.Text
770:       mGlobal.objGlobalSettings.strDefaultNameTask1 = Me.cboTask1.Text
780:       mGlobal.objGlobalSettings.strDefaultNameTask2 = Me.cboTask2.Text
790:       mGlobal.objGlobalSettings.strDefaultNameTask3 = Me.cboTask3.Text
800:       mGlobal.objGlobalSettings.strDefaultNameSeparatorTask = Me.cboSeparatorTask.Text
810:       mGlobal.objGlobalSettings.strDefaultNameSeparatorTask2 = Me.cboSeparatorTask2.Text
820:       mGlobal.objGlobalSettings.intUseDedicatedRibbonTabExplorer = CInt(Me.chkDedicatedRibbonTabExplorer.Checked)
830:       mGlobal.objGlobalSettings.intUseDedicatedRibbonTabInspector = CInt(Me.chkDedicatedRibbonTabInspector.Checked)
840:       mGlobal.objGlobalSettings.intDisableRibbonAppointment = CInt(Me.chkAppointment.Checked)
850:       mGlobal.objGlobalSettings.intDisableRibbonTask = CInt(Me.chkTask.Checked)
860:       mGlobal.objGlobalSettings.strTagToEmbeddedPDF1 = Me.tbTagIndividual.Text
870:       If Me.optPrefixIndividual.Checked Then
880:           mGlobal.objGlobalSettings.intTagToEmbedPDFMode1 = 0
890:       Else
900:           mGlobal.objGlobalSettings.intTagToEmbedPDFMode1 = 1
910:       End If
920:       mGlobal.objGlobalSettings.strTagToEmbeddedPDF2 = Me.tbTagMergeAttachments.Text
930:       mGlobal.objGlobalSettings.strTagToEmbeddedPDF3 = Me.tbTagMergedEmailAttachments.Text
940:       mGlobal.objGlobalSettings.intExcludeZIP = CInt(Me.chkExcludeZIP.Checked)
950:       mGlobal.objGlobalSettings.intExcludeMSG = CInt(Me.chkExcludeMSG.Checked)
960:       mGlobal.objGlobalSettings.intExcludeEML = CInt(Me.chkExcludeEML.Checked)
970:       mGlobal.objGlobalSettings.intExcludeZIPEmbed = CInt(Me.chkExcludeZipEmbed.Checked)
980:       mGlobal.objGlobalSettings.intExcludeMSGEmbed = CInt(Me.chkExcludeMsgEmbed.Checked)
990:       mGlobal.objGlobalSettings.intExcludeEMLEmbed = CInt(Me.chkExcludeEmlEmbed.Checked)

1000:      On Error Resume Next
1010:      mGlobal.objGlobalSettings.AppliedLanguage = Me.cboLangs.Text
1020:      Err.Clear()
1025:      On Error GoTo L0

1030:      mGlobal.objGlobalSettings.WriteSettings()
1040:      Me.Close()
1050:      Exit Sub
' Any error before the write jumps here. Fields already assigned stay changed in
' mGlobal.objGlobalSettings, but WriteSettings and Close are skipped, so the form stays open and
' this click persists nothing.
L0:
1060:      subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fSettings.cmdSave_Click")
    End Sub

    ''' <summary>
    ''' Enables the four attachment-output options only while attachment output is on. It reads only
    ''' the checkbox and never sender or e, which is what lets Load call it with Nothing to apply
    ''' the state after loading values.
    ''' </summary>
    Private Sub chkOutputAttachments_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOutputAttachments.CheckedChanged
        If Me.chkOutputAttachments.Checked Then
            Me.chkExcludeInlineImages.Enabled = True
            Me.chkExcludeHiddenAttachments.Enabled = True
            Me.chkOverwriteFiles.Enabled = True
            Me.chkExcludeAutoDocuments.Enabled = True
        Else
            ' Only Enabled changes here. The four boxes keep their Checked values, and Save still
            ' writes them while they are greyed out.
            Me.chkExcludeInlineImages.Enabled = False
            Me.chkExcludeHiddenAttachments.Enabled = False
            Me.chkOverwriteFiles.Enabled = False
            Me.chkExcludeAutoDocuments.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the attachment-to-PDF options together with their controlling checkbox.
    ''' Load also calls it directly with Nothing. The three exclusion boxes on the embed tab are not
    ''' touched here, so their enabled state never depends on this checkbox.
    ''' </summary>
    Private Sub chkExportAttachmentsToPDF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkExportAttachmentsToPDF.CheckedChanged
        If Me.chkExportAttachmentsToPDF.Checked Then
            Me.optPDFIndividual.Enabled = True
            Me.optPDFAttachmentsSingle.Enabled = True
            Me.optPDFAllSingle.Enabled = True
            Me.chkExcludeAttachmentPDFs.Enabled = True
            ' chkOutputSubFolder is grouped with the PDF export options, so it is greyed out
            ' whenever attachments are not exported to PDF, though Save always writes its value.
            Me.chkOutputSubFolder.Enabled = True
            Me.chkExcludeZIP.Enabled = True
            Me.chkExcludeMSG.Enabled = True
            Me.chkExcludeEML.Enabled = True
            Me.chkIgnoreStylesInAttachment.Enabled = True
            ' chkEmailAtEnd belongs only to the merge-everything mode. Turning the group back on
            ' re-enables it only when that button is the one checked; otherwise it stays as the
            ' radio handlers left it.
            If Me.optPDFAllSingle.Checked Then
                Me.chkEmailAtEnd.Enabled = True
            End If
        Else
            Me.optPDFIndividual.Enabled = False
            Me.optPDFAttachmentsSingle.Enabled = False
            Me.optPDFAllSingle.Enabled = False
            Me.chkExcludeAttachmentPDFs.Enabled = False
            Me.chkOutputSubFolder.Enabled = False
            ' This branch disables chkEmailAtEnd whatever mode is checked. Its Checked value is
            ' kept and still saved.
            Me.chkEmailAtEnd.Enabled = False
            Me.chkExcludeZIP.Enabled = False
            Me.chkExcludeMSG.Enabled = False
            Me.chkExcludeEML.Enabled = False
            Me.chkIgnoreStylesInAttachment.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closes without copying any control value back. The in-memory settings stay exactly as they
    ''' were when the form opened, because controls reach the object only in cmdSave_Click.
    ''' </summary>
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, and this handler ignores Checked. When
    ''' the user picks another mode, the handlers for the other two buttons are what disable
    ''' chkEmailAtEnd.
    ''' </summary>
    Private Sub optPDFAllSingle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPDFAllSingle.CheckedChanged
        Me.chkEmailAtEnd.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the option without unchecking it, so its previous Checked value survives and Save
    ''' still writes it.
    ''' </summary>
    Private Sub optPDFAttachmentsSingle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPDFAttachmentsSingle.CheckedChanged
        Me.chkEmailAtEnd.Enabled = False
    End Sub

    ''' <summary>
    ''' Same effect as the merged-attachments handler. Of the three mode buttons, only the
    ''' merge-everything button turns chkEmailAtEnd back on.
    ''' </summary>
    Private Sub optPDFIndividual_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optPDFIndividual.CheckedChanged
        Me.chkEmailAtEnd.Enabled = False
    End Sub
End Class
