' Exports the items selected in the active Outlook explorer in one batch by handing them to a
' separate converter process. On load the form fills the three naming-part combos and the
' separators to suit the current folder's default item type, then restores the last choices from
' mGlobal.objGlobalSettings. Proceed checks the destination and naming inputs and writes them back
' to the settings. It then saves each selected item through SaveDocumentFromSpecfiedPath and
' records it as a ConvertFile entry in an XML document, which goes to a temp file whose path is
' passed to the converter through subExecute. The public fields blnForward, intDocumentFormat and
' intPDFType are read throughout processing, and while the loop runs the Cancel button only sets a
' stop flag that the next iteration checks.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class fBatchExport

    ''' <summary>
    ''' Path returned by SaveDocumentFromSpecfiedPath for the current item; it is written into that
    ''' item's SourceFile element.
    ''' </summary>
    Dim strSavedFilePath As String
    ''' <summary>
    ''' Destination folder plus the cleaned file name, with no extension yet.
    ''' </summary>
    Dim DestinationPath As String
    ''' <summary>
    ''' DestinationPath without a trailing slash; it becomes DestinationFile in the XML and the key
    ''' used to detect repeated names within one run.
    ''' </summary>
    Dim strFilePath As String
    ''' <summary>
    ''' Format code passed to the save call and written as the Format element;
    ''' GetToBeSavedExtensionName maps the same codes to extensions.
    ''' </summary>
    Public intDocumentFormat As Integer
    ''' <summary>
    ''' Passed to every save call and appended as the third field of the converter's argument
    ''' string.
    ''' </summary>
    Public intPDFType As mGlobal.enPDFExportMode
    ''' <summary>
    ''' Set by cmdCancel_Click while a batch runs and read at the top of each loop iteration.
    ''' </summary>
    Dim blnStopProcessing As Boolean
    ''' <summary>
    ''' Fixed at Proceed time; True means names come from the generic text box rather than item
    ''' metadata.
    ''' </summary>
    Dim blnGenericName As Boolean
    ''' <summary>
    ''' When True the output goes to the temp folder, the folder and overwrite checks are skipped,
    ''' and subSetUI hides the destination panel.
    ''' </summary>
    Public blnForward As Boolean
    ''' <summary>
    ''' Chosen in Load from the folder's default item type, with post folders stored as mail; it
    ''' picks which group of saved naming settings is read and written.
    ''' </summary>
    Dim intItemType As Outlook.OlItemType

    Private Sub fBatchExport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

10:
        Dim objFolder As Outlook.MAPIFolder = Nothing
20:
        Dim objExplorer As Outlook.Explorer = Nothing

30:
        Me.Text = LANG_BATCH_EXPORT

40:
        lblSpecifyFolder.Text = LANG_SPECIFY_FOLDER_TO_SAVE_DOCS

50:
        chkOverwrite.Text = LANG_OVERWRITE_EXISTING_DOC

60:
        lblNamingScheme.Text = LANG_NAMING_SCHEME

70:
        optNamingGeneric.Text = LANG_GENERIC_NAME

80:
        optNamingMetadata.Text = LANG_USE_OUTLOOK_METADATA

90:
        lbl1.Text = LANG_FIRST_PART_NAME

100:
        lblSep1.Text = LANG_SEPARATOR

110:
        lbl2.Text = LANG_SECOND_PART_NAME

120:
        lblSep2.Text = LANG_SEPARATOR

130:
        lbl3.Text = LANG_THIRD_PART_NAME

140:
        cmdProcess.Text = LANG_PROCEED

150:
        cmdCancel.Text = LANG_EXIT

160:
        ' The explorer or its folder may be unavailable, so those errors are cleared and objFolder
        ' simply stays Nothing, leaving every combo empty.
        On Error Resume Next

170:
        objExplorer = oua.ActiveExplorer()

180:
        objFolder = objExplorer.CurrentFolder

190:
        Err().Clear()
200:
        On Error GoTo L1

210:
        If Not objFolder Is Nothing Then
220:
            LoadComboSeparator(cboSeparatorMail)

230:
            LoadComboSeparator(cboSeparatorMail2)

240:
            ' Mail and post folders share the mail field list and both are recorded as olMailItem,
            ' so they use the same saved naming keys.
            Select Case objFolder.DefaultItemType
                Case Outlook.OlItemType.olMailItem, Outlook.OlItemType.olPostItem
250:
                    LoadComboMailFields(cboMail1)

260:
                    LoadComboMailFields(cboMail2)

270:
                    LoadComboMailFields(cboMail3)

280:
                    intItemType = Outlook.OlItemType.olMailItem

290:
                Case Outlook.OlItemType.olAppointmentItem
300:
                    LoadComboAppointmentFields(cboMail1)

310:
                    LoadComboAppointmentFields(cboMail2)

320:
                    LoadComboAppointmentFields(cboMail3)

330:
                    intItemType = Outlook.OlItemType.olAppointmentItem

340:
                Case Outlook.OlItemType.olTaskItem
350:
                    LoadComboTaskFields(cboMail1)

360:
                    LoadComboTaskFields(cboMail2)

370:
                    LoadComboTaskFields(cboMail3)

380:
                    intItemType = Outlook.OlItemType.olTaskItem

390:
            End Select

        End If
400:
        With mGlobal.objGlobalSettings
410:
            txtDestinationFolder.Text = .strBatchFolderPath

420:
            ' Under Option Strict Off the integer setting converts to Boolean, so any nonzero
            ' value checks the box.
            chkOverwrite.Checked = .intBatchOverwrite

430:
            txtGenericName.Text = .strGenericName

440:
            ' Errors while restoring the saved names are ignored and cleared below, so a bad
            ' stored value cannot stop the form from loading.
            On Error Resume Next

450:
            ' If no folder was found, intItemType keeps its default of 0, which equals olMailItem,
            ' so the mail defaults are put into the empty combos.
            Select Case intItemType
                Case Outlook.OlItemType.olMailItem, Outlook.OlItemType.olPostItem
460:
                    cboMail1.Text = .strBatchDefaultNameMail1

470:
                    cboMail2.Text = .strBatchDefaultNameMail2

480:
                    cboMail3.Text = .strBatchDefaultNameMail3

490:
                    cboSeparatorMail.Text = .strBatchDefaultNameSeparatorMail

500:
                    cboSeparatorMail2.Text = .strBatchDefaultNameSeparatorMail2

510:
                Case Outlook.OlItemType.olAppointmentItem
520:
                    cboMail1.Text = .strBatchDefaultNameAppointment1

530:
                    cboMail2.Text = .strBatchDefaultNameAppointment2

540:
                    cboMail3.Text = .strBatchDefaultNameAppointment3

550:
                    cboSeparatorMail.Text = .strBatchDefaultNameSeparatorAppointment

560:
                    cboSeparatorMail2.Text = .strBatchDefaultNameSeparatorAppointment2

570:
                Case Outlook.OlItemType.olTaskItem
580:
                    cboMail1.Text = .strBatchDefaultNameTask1

590:
                    cboMail2.Text = .strBatchDefaultNameTask2

600:
                    cboMail3.Text = .strBatchDefaultNameTask3

610:
                    cboSeparatorMail.Text = .strBatchDefaultNameSeparatorTask

620:
                    cboSeparatorMail2.Text = .strBatchDefaultNameSeparatorTask2

630:
            End Select

            Err().Clear()

640:
            ' The handlers are called directly so the enabled states are applied even when the
            ' option is already checked and no CheckedChanged event fires.
            If .intBatchNamingOption = 0 Then
650:
                optNamingGeneric.Checked = True

660:
                optNamingGeneric_CheckedChanged(Nothing, Nothing)

670:
            Else
680:
                optNamingMetadata.Checked = True

690:
                optNamingMetadata_CheckedChanged(Nothing, Nothing)

700:
            End If
710:
        End With

720:
        objFolder = Nothing

730:
        ' The explorer is released explicitly only when intOutlookVersion is above 14; otherwise
        ' the reference is just dropped.
        If intOutlookVersion > 14 Then
            ReleaseCOM(objExplorer)
        End If
740:
        objExplorer = Nothing

750:
        Exit Sub
L1:
760:
        ' Erl reports the numeric label before the failing statement, which is why every step in
        ' these handlers carries a number.
        subGlobalErrorHandler(Err().Description, Err().Number, Erl(), "fBatchExport.Form_Load")

    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As System.EventArgs) Handles cmdBrowse.Click
10:
        Dim intReturn As DialogResult
        On Error GoTo L0

20:

30:
        FBD.ShowNewFolderButton = True
40:
        intReturn = FBD.ShowDialog()

50:
        ' Any other result, such as Cancel, leaves the current folder text unchanged.
        If intReturn = Windows.Forms.DialogResult.OK Then
60:
            txtDestinationFolder.Text = FBD.SelectedPath
70:
        End If
80:
        Exit Sub
L0:
90:
        subGlobalErrorHandler(Err().Description, Err().Number, Erl(), "cmdBrowse_Click")

    End Sub

    ''' <summary>
    ''' Maps a document format code to a file extension, so 16 gives ".docx" and 17 gives ".pdf"; a
    ''' code not listed returns an empty string.
    ''' </summary>
    Public Function GetToBeSavedExtensionName(ByVal intFormat As Integer) As String
        Dim strTemp As String

        strTemp = ""

        Select Case intFormat
            Case 17
                strTemp = ".pdf"

            Case 10
                strTemp = ".htm"

            Case 0
                strTemp = ".doc"

            Case 9
                strTemp = ".mht"

            Case 18
                strTemp = ".xps"

            Case 6
                strTemp = ".rtf"
            Case 16
                strTemp = ".docx"
            Case 23
                strTemp = ".odt"
        End Select

        GetToBeSavedExtensionName = strTemp

    End Function
    ''' <summary>
    ''' Locks or unlocks the input controls around a batch run; the generic name box is disabled
    ''' first and turned back on only when enabling.
    ''' </summary>
    Private Sub subEnableControls(ByVal blnEnable As Boolean)

        txtGenericName.Enabled = False
        cmdBrowse.Enabled = blnEnable
        cmdCancel.Enabled = blnEnable
        optNamingGeneric.Enabled = blnEnable
        optNamingMetadata.Enabled = blnEnable

        If blnEnable AndAlso (optNamingGeneric.Enabled = True) Then
            txtGenericName.Enabled = True
        End If

    End Sub
    Private Sub cmdProcess_Click(sender As Object, e As System.EventArgs) Handles cmdProcess.Click
10:
        Dim o As Object
        Dim i As Integer
        Dim c As Integer
        Dim objSelection As Outlook.Selection
        Dim strFileName As String
        Dim objDoc As cSingleList
        Dim xdoc
        Dim elt As System.Xml.XmlElement
        Dim x As Xml.XmlNode
        Dim xA As Xml.XmlNode
        Dim tempfile As String
        Dim blnExists As Boolean
        Dim objExplorer As Outlook.Explorer = Nothing
        Dim strDestinationFolder As String
        Dim strAttachmentPath As String
        Dim strFilePathExtension As String
20:

30:

40:

50:

60:

70:

80:

90:

100:

110:

120:

130:
        On Error GoTo L5

140:
        lblWarning.Visible = False

150:
        ' In forward mode the typed folder is neither checked nor used, because output goes to the
        ' temp folder.
        If blnForward = False Then

160:
            If Me.txtDestinationFolder.Text = "" Then
170:
                lblWarning.Text = LANG_CHOOSE_VALID_FOLDER
180:
                lblWarning.Visible = True

190:
                Exit Sub

200:
            End If

210:
            ' The trailing slash is removed before the existence test, so "C:\Out\" and "C:\Out"
            ' are checked the same way.
            If My.Computer.FileSystem.DirectoryExists(fncClearEndSlash(Me.txtDestinationFolder.Text)) = False Then
220:
                lblWarning.Text = LANG_CHOOSE_VALID_FOLDER
230:
                lblWarning.Visible = True

240:
                Exit Sub

250:
            End If
260:
            strDestinationFolder = Me.txtDestinationFolder.Text
270:
        Else
280:
            strDestinationFolder = fncClearEndSlash(fncGetTempPath())

290:
        End If

300:
        blnGenericName = False
310:
        If optNamingGeneric.Checked = True Then
320:
            If Me.txtGenericName.Text = "" Then
330:
                lblWarning.Text = LANG_INPUT_GENERIC_NAME_INFO
340:
                lblWarning.Visible = True

350:
                Exit Sub

360:
            End If
370:
            blnGenericName = True
380:
        Else
390:
            ' Metadata naming needs text in the first or second part; a third part on its own is
            ' rejected.
            If Me.cboMail1.Text = "" And Me.cboMail2.Text = "" Then
400:
                lblWarning.Text = LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME
410:
                lblWarning.Visible = True

420:
                Exit Sub

430:
            End If

440:
        End If

450:
        ' Hiding Proceed is what switches cmdCancel_Click from closing the form to setting the
        ' stop flag.
        cmdProcess.Visible = False

460:
        cmdCancel.Visible = True

470:
        blnStopProcessing = False

480:

490:

500:

510:
        ' subEnableControls(False) also disables Cancel, so it is re-enabled at once to keep
        ' stopping possible.
        subEnableControls(False)
        cmdCancel.Enabled = True

520:

530:
        Cursor = Cursors.WaitCursor

540:
        ' If the selection cannot be read, objSelection stays Nothing, the whole export block is
        ' skipped, and the form still closes below.
        On Error Resume Next

550:
        objExplorer = oua.ActiveExplorer()

560:
        objSelection = objExplorer.Selection

570:
        Err().Clear()
580:
        On Error GoTo L5

590:
        If objSelection Is Nothing = False Then

600:
            With mGlobal.objGlobalSettings

610:
                ' Settings are saved before any item is exported, and only the naming group that
                ' matches intItemType is updated.
                .intBatchOverwrite = chkOverwrite.Checked

620:
                .strBatchFolderPath = txtDestinationFolder.Text

630:
                If optNamingGeneric.Checked = True Then
640:
                    .intBatchNamingOption = 0

650:
                    .strGenericName = txtGenericName.Text

660:
                Else
670:
                    .intBatchNamingOption = 1

680:
                    Select Case intItemType
                        Case Outlook.OlItemType.olMailItem
690:
                            .strBatchDefaultNameMail1 = cboMail1.Text

700:
                            .strBatchDefaultNameMail2 = cboMail2.Text

710:
                            .strBatchDefaultNameMail3 = cboMail3.Text

720:
                            .strBatchDefaultNameSeparatorMail = cboSeparatorMail.Text

730:
                            .strBatchDefaultNameSeparatorMail2 = cboSeparatorMail2.Text

740:
                        Case Outlook.OlItemType.olAppointmentItem
750:
                            .strBatchDefaultNameAppointment1 = cboMail1.Text

760:
                            .strBatchDefaultNameAppointment2 = cboMail2.Text

770:
                            .strBatchDefaultNameAppointment3 = cboMail3.Text

780:
                            .strBatchDefaultNameSeparatorAppointment = cboSeparatorMail.Text

790:
                            .strBatchDefaultNameSeparatorAppointment2 = cboSeparatorMail2.Text

800:
                        Case Outlook.OlItemType.olTaskItem
810:
                            .strBatchDefaultNameTask1 = cboMail1.Text

820:
                            .strBatchDefaultNameTask2 = cboMail2.Text

830:
                            .strBatchDefaultNameTask3 = cboMail3.Text

840:
                            .strBatchDefaultNameSeparatorTask = cboSeparatorMail.Text

850:
                            .strBatchDefaultNameSeparatorTask2 = cboSeparatorMail2.Text

860:
                    End Select

                End If

870:
                .WriteSettings()

880:
            End With

890:
            ' xdoc is untyped and therefore late bound; the root element is created here but
            ' attached to the document only after the loop.
            xdoc = New System.Xml.XmlDocument
900:
            With xdoc
910:
                elt = .createElement("DocumentProcess")
920:
            End With

            ' Selection items are indexed from 1, so the loop runs from 1 to Count and the
            ' progress bar maximum equals that count.
            c = objSelection.Count

930:
            pb.Maximum = c

940:
            On Error Resume Next

950:
            pb.Visible = True

960:
            Err().Clear()

970:
            objDoc = New cSingleList

980:
            For i = 1 To c
990:
                ' Reset for each item; it becomes False only when an existing file should not be
                ' overwritten, which skips the item.
                blnExists = True
1000:
                If blnStopProcessing = True Then
                    Exit For
                End If
1010:
                ' DoEvents lets a Cancel click run mid-batch; the flag is seen at the next
                ' iteration, so the item in progress still finishes.
                System.Windows.Forms.Application.DoEvents()

1020:
                o = Nothing
                On Error Resume Next

1030:
                ' An item that cannot be fetched leaves o as Nothing and is silently skipped.
                o = objSelection.Item(i)

1040:
                Err().Clear()

1050:
                On Error GoTo L5

1060:
                If o Is Nothing = False Then
1070:
                    If blnGenericName = False Then

1080:
                        strFileName = GetBatchDefaultNameForDocument(o)

1090:
                        strFilePathExtension = fncClearEndSlash(strDestinationFolder) + "\" + GetValidWindowsFileName(strFileName)
1100:
                        ' A name that makes the full path longer than 255 characters loses four
                        ' characters, or every character beyond 255 if that is more. A
                        ' 258-character path becomes 254.
                        If Len(strFilePathExtension) > 255 Then
1110:
                            ' Math.Max(0, ...) keeps the length given to Left from going negative
                            ' when the required cut is longer than the name itself.
                            strFileName = Strings.Left(strFileName, Math.Max(0, Len(strFileName) - Math.Max(4, Len(strFilePathExtension) - 255)))
1120:
                            strFilePathExtension = fncClearEndSlash(strDestinationFolder) + "\" + GetValidWindowsFileName(strFileName)
1130:
                        End If
1140:
                        If objDoc.dicList.ContainsKey(strFilePathExtension) = True Then
1150:
                            strFileName = strFileName & i
1160:
                        End If
1170:
                    Else
1180:
                        ' Generic names always carry the selection position, so "Export" produces
                        ' "Export1", "Export2" and so on, which never repeat within one run.
                        strFileName = Me.txtGenericName.Text & i
1190:
                    End If

1200:
                    ' An item whose metadata yields an empty name is saved as "Unnamed" plus its
                    ' position, for example "Unnamed5".
                    If strFileName = "" Then
                        strFileName = "Unnamed" & i
                    End If

1210:
                    On Error Resume Next
1220:
                    pb.Value = i

1230:
                    Err().Clear()

1240:
                    On Error GoTo L5

1250:
                    ' The path has no extension here; the converter receives it as the destination
                    ' and the format decides the extension.
                    DestinationPath = fncClearEndSlash(strDestinationFolder) + "\" + GetValidWindowsFileName(strFileName)
1260:
                    strFilePath = fncClearEndSlash(DestinationPath)

1270:
                    ' The existence check runs only when not forwarding and overwrite is off; a
                    ' skipped item gets neither an XML entry nor a dictionary key.
                    If blnForward <> True And chkOverwrite.Checked <> True Then
1280:
                        strFilePathExtension = strFilePath + GetExtensionFromFormatIndex(intDocumentFormat)
1290:
                        If My.Computer.FileSystem.FileExists(strFilePathExtension) = True Then
1300:
                            blnExists = False

1310:
                        End If
1320:
                    End If
1330:
                    If blnExists = True Then
1340:
                        ' The variable starts empty for each item, and whatever it holds after the
                        ' save call is written as AttachmentTempFolder.
                        strAttachmentPath = ""
1350:
                        strSavedFilePath = SaveDocumentFromSpecfiedPath(o, strFilePath, intDocumentFormat, False, False, False, False, False, strAttachmentPath, intPDFType)
1360:
                        ' Each exported item adds one ConvertFile element holding Format,
                        ' SourceFile, DestinationFile and AttachmentTempFolder.
                        x = elt.AppendChild(xdoc.createElement("ConvertFile"))
1370:
                        xA = x.AppendChild(xdoc.createElement("Format"))
1380:
                        ' Under Option Strict Off the integer is converted to text, so format 17
                        ' is stored as "17".
                        xA.InnerText = intDocumentFormat
1390:
                        xA = x.AppendChild(xdoc.createElement("SourceFile"))
1400:
                        xA.InnerText = strSavedFilePath
1410:
                        xA = x.AppendChild(xdoc.createElement("DestinationFile"))
1420:
                        xA.InnerText = strFilePath
1430:
                        xA = x.AppendChild(xdoc.createElement("AttachmentTempFolder"))
1440:
                        xA.InnerText = strAttachmentPath
1450:
                        ' Registers the name so that a later item with the same metadata name gets
                        ' its position appended.
                        If objDoc.dicList.ContainsKey(strFilePath) = False Then
1460:
                            objDoc.dicList.Add(strFilePath, strFilePath)
1470:
                        End If
1480:
                    End If

1490:
                End If

1500:
            Next i

1510:
            objDoc.dicList.Clear()

1520:
            objDoc = Nothing

1530:
            ' The root is attached only now, so a stopped batch still writes the entries created
            ' before the stop.
            xdoc.appendChild(elt)

1540:
            ' A GUID file name keeps each batch's instruction file separate in the temp folder.
            tempfile = fncClearEndSlash(fncGetTempPath) & "\" & GenerateGUID() & ".xml"

1550:
            On Error Resume Next

1560:
            ' Save errors are ignored; the existence check below then decides whether the
            ' converter is started.
            xdoc.save(tempfile)

1570:
            Err().Clear()

1580:
            If My.Computer.FileSystem.FileExists(tempfile) Then
1590:
                ' The argument is the quoted file path, then CInt(blnForward), which is -1 for
                ' True and 0 for False, then the PDF mode, each followed by "|".
                subExecute("PeldeNor.DocumentExporterProcess", GetFriendlyCommandParameterString(tempfile) & "|" & CInt(blnForward) & "|" & intPDFType & "|", "")
1600:
            End If

1610:
        End If
1620:
        xdoc = Nothing
1630:
        elt = Nothing
1640:
        xA = Nothing
1650:
        x = Nothing

1660:
        ' This cleanup runs after a finished, stopped or empty batch, and the form then closes.
        Cursor = Cursors.Default

1670:
        subEnableControls(True)

1680:
        On Error Resume Next

1690:
        pb.Visible = False

1700:
        Err().Clear()

1710:
        cmdProcess.Visible = True

1720:
        cmdCancel.Visible = False

1730:
        objSelection = Nothing

1740:
        o = Nothing

1750:
        If intOutlookVersion > 14 Then
            ReleaseCOM(objExplorer)
        End If
1760:
        objExplorer = Nothing

1770:
        Me.Close()

1780:
        Exit Sub

L5:
1790:
        ' After reporting the error the handler restores the cursor, controls and progress bar
        ' with further errors ignored, and leaves the form open.
        subGlobalErrorHandler(Err().Description, Err().Number, Erl(), "fBatchExport.cmdProcess_Click")
        On Error Resume Next
        Cursor = Cursors.Default
        subEnableControls(True)
        pb.Visible = False
        cmdProcess.Visible = True
        If intOutlookVersion > 14 Then
            ReleaseCOM(objExplorer)
        End If
        objExplorer = Nothing

    End Sub

    ''' <summary>
    ''' Must run after blnForward is set: forward mode hides the destination panel and overwrite box
    ''' and gives a 280-high form, while the normal layout is 360 high.
    ''' </summary>
    Public Sub subSetUI()
        If blnForward = True Then
            Me.picDestination.Visible = False
            Me.picCommon.Top = 0
            Me.Height = 280
            chkOverwrite.Visible = False
        Else
            Me.picDestination.Visible = True
            Me.Height = 360
            chkOverwrite.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Generic naming uses only the text box, so the first two metadata combos and the first
    ''' separator are disabled.
    ''' </summary>
    Private Sub optNamingGeneric_CheckedChanged(sender As Object, e As System.EventArgs) Handles optNamingGeneric.CheckedChanged
10:
        On Error Resume Next

30:
        txtGenericName.Enabled = True

40:
        cboMail1.Enabled = False

50:
        cboMail2.Enabled = False

60:
        cboSeparatorMail.Enabled = False

    End Sub

    ''' <summary>
    ''' Metadata naming turns the combos back on and locks the generic name box.
    ''' </summary>
    Private Sub optNamingMetadata_CheckedChanged(sender As Object, e As System.EventArgs) Handles optNamingMetadata.CheckedChanged
        txtGenericName.Enabled = False


        cboMail1.Enabled = True

        cboMail2.Enabled = True

        cboSeparatorMail.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancel stops a running batch when Proceed is hidden; otherwise it closes the form.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        If cmdProcess.Visible = False Then
            blnStopProcessing = True
        Else
            Me.Close()
        End If
    End Sub
End Class
