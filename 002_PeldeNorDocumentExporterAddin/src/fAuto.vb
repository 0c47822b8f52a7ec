' Edits the list of Outlook folders that are exported automatically. The form works on its own
' copy of the list, objMonitoredFolders, which subGetSettings rebuilds from objGlobalSettings
' through a ToStringValues/FromString round trip, so edits leave the global settings alone until
' Save. Picking a folder or mailbox fills the settings panel and the naming drop-downs.
' cmdAddFolder checks the panel and stores a cMonitoredFolder in the copy, keyed by folder path,
' and selecting a list entry loads it back for an update. cmdSave puts the copy into the global
' settings, writes them and offers to process folders that were not saved before.
Imports Microsoft.Office.Interop
Imports PeldeNor.DocumentExporterHelper
Public Class fAuto
    ''' <summary>
    ''' Working copy of the monitored folders, keyed by strFolderPath; it is built in subGetSettings
    ''' and released after cmdSave hands it to the global settings.
    ''' </summary>
    Public objMonitoredFolders As cMonitoredFolders
    ''' <summary>
    ''' Rebuilds the list box from the dictionary values, skipping Nothing entries; each item's text
    ''' is the folder path, and cmdRemoveFolder and lvFolders_SelectedIndexChanged use that text as
    ''' the dictionary key. If the copy is Nothing, the list is left as it is.
    ''' </summary>
    Public Sub subPopulateFoldersListView()
10:     On Error GoTo L0
20:     If Not objMonitoredFolders Is Nothing Then
30:         Me.lvFolders.Items.Clear()
40:         If objMonitoredFolders.dicList.Count > 0 Then
50:             Dim objFolder As cMonitoredFolder
60:             For Each objFolder In objMonitoredFolders.dicList.Values
70:                 If Not objFolder Is Nothing Then
130:                    Me.lvFolders.Items.Add(objFolder.strFolderPath)
160:                End If
170:            Next
190:            objFolder = Nothing
210:        End If
220:    End If
230:    Exit Sub
' Errors above jump here; Erl() reports the numeric label of the failing statement, which is why
' the statements carry numeric labels.
L0:
240:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "subPopulateFoldersListView")
    End Sub
    ''' <summary>
    ''' Runs from fAuto_Load and must come before any other use of objMonitoredFolders, since it
    ''' creates the fresh copy. The order of the format items is significant: the selected index is
    ''' stored as intDocumentFormat, index 0 is treated as PDF elsewhere, and GetDocumentFormatName
    ''' maps the same indices.
    ''' </summary>
    Public Sub subGetSettings()
10:     On Error GoTo L0
        ' Captions come from the LANG_ constants, so every label follows the active language.
        Me.Text = LANG_AUTOMATIC_EXPORT
        Me.FrameNewFolder.Text = LANG_FrameNewFolder
        Me.cmdPickFolder.Text = LANG_SELECT_FOLDER
        Me.cmdSave.Text = LANG_SAVE
        Me.cmdCancel.Text = LANG_CANCEL
        Me.frameNew.Text = LANG_EXPORT_SETTINGS
        Me.lblSelectedFolderMailbox.Text = LANG_SELECTED_FOLDER_MAILBOX
        Me.lblDocumentFormat.Text = LANG_DOCUMENT_FORMAT
        Me.lblDestinationFolder.Text = LANG_DESTINATION_FOLDER
        Me.chkOverwrite.Text = LANG_OVERWRITE_EXISTING_DOC
        Me.lbl1stPart.Text = LANG_FIRST_PART_NAME
        Me.lblSeparator.Text = LANG_SEPARATOR
        Me.lbl2ndPart.Text = LANG_SECOND_PART_NAME
        Me.lblDocumentName.Text = LANG_DOCUMENT_NAME
        Me.chkSinglePDFFile.Text = LANG_MAINTAIN_SINGLE_PDF_FILE
        Me.lblSpecifyNameforSinglePDF.Text = LANG_SPECIFY_NAME_FOR_SINGLE_PDF
        Me.chkUseFolderName.Text = LANG_USE_FOLDER_NAME
        Me.lblConfirm.Text = LANG_CONFIRM_TO_ADD_FOLDER
        Me.cmdAddFolder.Text = LANG_CONFIRM_AND_ADD
        Me.frameFolders.Text = LANG_lblMonitoredFoldersList
20:     objMonitoredFolders = New cMonitoredFolders
30:     With Me.cmbFormat
40:         .Items.Add("Adobe Portable Document (PDF)")
50:         .Items.Add("Paper Specification Document (XPS)")
60:         .Items.Add("Microsoft Word 97 Document (DOC)")
70:         .Items.Add("Microsoft Word 2007 Document (DOCX)")
80:         .Items.Add("Microsoft Rich Text (RTF)")
90:         .Items.Add("Microsoft Web Archive (MHT)")
100:        .Items.Add("Filtered Web page (HTM)")
110:        .Items.Add("Open Document (ODT)")
120:    End With
130:    If Not objGlobalSettings Is Nothing Then
140:        If Not objGlobalSettings.objMonitoredFolders Is Nothing Then
150:            objMonitoredFolders.FromString(objGlobalSettings.objMonitoredFolders.ToStringValues)
160:        End If
170:    End If
180:    Call subPopulateFoldersListView()
190:    Exit Sub
L0:
200:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "subGetSettings")
    End Sub
    ''' <summary>
    ''' Maps a cmbFormat index to its short format code in the same order as the combo items, e.g. 3
    ''' gives "DOCX"; an index outside 0 to 7 matches no Case and returns Nothing.
    ''' </summary>
    Private Function GetDocumentFormatName(intIndex As Integer) As String
        Select Case intIndex
            Case 0
                GetDocumentFormatName = "PDF"
            Case 1
                GetDocumentFormatName = "XPS"
            Case 2
                GetDocumentFormatName = "DOC"
            Case 3
                GetDocumentFormatName = "DOCX"
            Case 4
                GetDocumentFormatName = "RTF"
            Case 5
                GetDocumentFormatName = "MHT"
            Case 6
                GetDocumentFormatName = "HTM"
            Case 7
                GetDocumentFormatName = "ODT"
        End Select
    End Function
    ''' <summary>
    ''' Single-PDF mode writes every item into one named file, so the per-item naming combos are
    ''' disabled while it is on and re-enabled when it is off. lvFolders_SelectedIndexChanged also
    ''' calls this directly to sync the enabled states.
    ''' </summary>
    Private Sub chkSinglePDFFile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSinglePDFFile.CheckedChanged
        If Me.chkSinglePDFFile.Checked = True Then
            Me.txtPDFFileName.Enabled = True
            Me.chkUseFolderName.Enabled = True
            Me.cboMail1.Enabled = False
            Me.cboMail2.Enabled = False
            Me.cboSeparatorMail.Enabled = False
            ' The default is only filled into an empty box, so a typed or loaded name is kept; the
            ' default is what fncGetFileName returns for the selected folder path with ".pdf"
            ' appended.
            If Me.txtPDFFileName.Text = "" Then
                Me.txtPDFFileName.Text = mFileHandling.fncGetFileName(Me.txtSelectedFolder.Text) + ".pdf"
            End If
        Else
            Me.chkUseFolderName.Enabled = False
            Me.txtPDFFileName.Enabled = False
            Me.cboMail1.Enabled = True
            Me.cboMail2.Enabled = True
            Me.cboSeparatorMail.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checking overwrites the PDF name with the folder-derived default; unchecking leaves whatever
    ''' text is there.
    ''' </summary>
    Private Sub chkUseFolderName_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseFolderName.CheckedChanged
        If Me.chkUseFolderName.Checked = True Then
            Me.txtPDFFileName.Text = mFileHandling.fncGetFileName(Me.txtSelectedFolder.Text) + ".pdf"
        End If
    End Sub

    ''' <summary>
    ''' The PDF append options apply only to index 0, so the frame is hidden first and shown again
    ''' only for PDF.
    ''' </summary>
    Private Sub cmbFormat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFormat.SelectedIndexChanged
        Me.FramePDFAppend.Visible = False ' reset all 
        ' Check if the pdf options need to be displayed
        If Me.cmbFormat.SelectedIndex = 0 Then
            'pdf selected
            Me.FramePDFAppend.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order, and the first failure writes lblWarning and exits without adding
    ''' anything. An empty folder exits silently, then come the already-monitored check and a
    ''' destination that must exist. PDF in single-file mode needs a file name; every other case
    ''' needs at least one of the two naming fields. The txtSelectedFolder Tag decides blnMailbox.
    ''' An entry with the same path is removed first, so this both adds and updates. Afterwards the
    ''' list is rebuilt and subResize() hides the panel.
    ''' </summary>
    Private Sub cmdAddFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddFolder.Click
10:     On Error GoTo L0
20:     If Me.txtSelectedFolder.Text = "" Then
30:         Exit Sub
40:     End If
50:     If objGlobalSettings.objMonitoredFoldersStickyPDF.dicList.ContainsKey(Me.txtSelectedFolder.Text) = True Then
60:         Me.lblWarning.Text = Replace(LANG_FOLDER_ALREADY_MONITORED, "[X]", Me.txtSelectedFolder.Text)
70:         Exit Sub
80:     End If
90:     If Not My.Computer.FileSystem.DirectoryExists(Me.txtDestinationFolder.Text) Then
100:        Me.lblWarning.Text = LANG_CHOOSE_VALID_FOLDER
110:        Exit Sub
120:    End If
130:    If Me.cmbFormat.SelectedIndex = 0 Then
140:        If Me.chkSinglePDFFile.Checked = True Then
150:            If Me.txtPDFFileName.Text = "" Then
160:                Me.lblWarning.Text = LANG_ENTER_A_FILE_NAME
170:                Exit Sub
180:            End If
190:        Else
200:            If Me.cboMail1.Text = "" And Me.cboMail2.Text = "" Then
210:                Me.lblWarning.Text = LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME
220:                Exit Sub
230:            End If
240:        End If
250:    Else
260:        If Me.cboMail1.Text = "" And Me.cboMail2.Text = "" Then
270:            Me.lblWarning.Text = LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME
280:            Exit Sub
290:        End If
300:    End If
310:    Dim objNew As New cMonitoredFolder
320:    With objNew
330:        .strFolderPath = Me.txtSelectedFolder.Text
340:        .intDocumentFormat = Me.cmbFormat.SelectedIndex
350:        .strDestinationFolder = Me.txtDestinationFolder.Text
360:        If Me.txtSelectedFolder.Tag = "mailbox" Then
370:            .blnMailbox = True
380:        Else
390:            .blnMailbox = False
400:        End If
410:        .blnSinglePDF = Me.chkSinglePDFFile.Checked
420:        .strSinglePDFName = Me.txtPDFFileName.Text
430:        .strName1 = Me.cboMail1.Text
440:        .strName2 = Me.cboMail2.Text
450:        .strSeparator = Me.cboSeparatorMail.Text
460:        .blnOverwrite = Me.chkOverwrite.Checked
470:    End With
480:    If objMonitoredFolders.dicList.ContainsKey(objNew.strFolderPath) = True Then
490:        objMonitoredFolders.dicList.Remove(objNew.strFolderPath)
500:    End If
510:    Call objMonitoredFolders.dicList.Add(objNew.strFolderPath, objNew)
520:    Call subPopulateFoldersListView()
530:    Call subResize()
540:    Exit Sub
L0:
550:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "frmAuto.cmdAddFolder.Click")

    End Sub
    ''' <summary>
    ''' The dialog result is not checked; only a non-empty SelectedPath replaces the destination
    ''' text, so an empty selection keeps the current value.
    ''' </summary>
    Private Sub cmdBrowseFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseFolder.Click
10:     On Error GoTo L0
20:     Dim strPath As String
30:     Me.FBD.Description = LANG_CHOOSE_FOLDER_TO_STORE
40:     Me.FBD.ShowNewFolderButton = True
50:     Me.FBD.ShowDialog()
60:     strPath = Me.FBD.SelectedPath
70:     If strPath <> "" Then
80:         Me.txtDestinationFolder.Text = strPath
90:     End If
100:    Exit Sub
L0:
110:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "frmAuto.cmdBrowseFolder_Click")
    End Sub

    ''' <summary>
    ''' Closing here drops the working copy; objGlobalSettings keeps the list it had when the form
    ''' opened.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the panel before a new folder is loaded; Resume Next lets every assignment run even
    ''' if one fails. Setting SelectedIndex to 0 raises cmbFormat_SelectedIndexChanged and shows the
    ''' PDF frame. Unchecking chkSinglePDFFile raises its handler only if it was checked, which
    ''' re-enables the naming combos.
    ''' </summary>
    Private Sub ResetFields()
10:     On Error Resume Next
20:     Me.cboMail1.Text = ""
30:     Me.cboMail2.Text = ""
40:     Me.cboSeparatorMail.Text = ""
50:     Me.cboMail1.Items.Clear()
60:     Me.cboMail2.Items.Clear()
70:     Me.cboSeparatorMail.Items.Clear()
80:     Me.txtSelectedFolder.Text = ""
90:     Me.cmbFormat.SelectedIndex = 0
100:    Me.txtDestinationFolder.Text = ""
110:    Me.txtSelectedFolder.Tag = ""
120:    Me.chkSinglePDFFile.Checked = False
130:    Me.txtPDFFileName.Text = ""
140:    Me.chkOverwrite.Checked = False
150:    Err.Clear()
    End Sub
    ''' <summary>
    ''' Lays out the form: without settings, frameNew is hidden and frameFolders sits under
    ''' FrameNewFolder; with settings, it sits under frameNew. There is an 8-pixel gap, and the form
    ''' height ends 60 below the list frame. For example, frameNew.Top 100 and Height 300 put
    ''' frameFolders at 408; with a height of 200 the form becomes 668 high.
    ''' </summary>
    Public Sub subResize(Optional blnShowSettings As Boolean = False)
        If blnShowSettings = False Then
            ' frames
            Me.frameFolders.Left = Me.FrameNewFolder.Left
            Me.frameFolders.Top = Me.FrameNewFolder.Top + Me.FrameNewFolder.Height + 8

            Me.frameNew.Visible = False
        Else
            Me.frameNew.Visible = True

            ' frames
            Me.frameFolders.Left = Me.frameNew.Left
            Me.frameFolders.Top = Me.frameNew.Top + Me.frameNew.Height + 8

        End If
        Me.Height = Me.frameFolders.Top + Me.frameFolders.Height + 60
    End Sub
    ''' <summary>
    ''' A cancelled picker (Nothing) clears and hides the panel. If
    ''' mLicense.IsEnterpriseFeatureAllowed returns False, the routine exits and nothing changes.
    ''' Otherwise the full path and the "publicfolder" tag are set, which makes cmdAddFolder store
    ''' blnMailbox False.
    ''' </summary>
    Private Sub cmdPickFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickFolder.Click
10:     On Error GoTo L0
20:     Dim objFolder As Outlook.MAPIFolder = mOutlookCode.funcPickOutlookFolder(Me)
30:     If objFolder Is Nothing Then
40:         ResetFields()
50:         Me.txtSelectedFolder.Text = ""
60:         Me.txtSelectedFolder.Tag = ""
70:         Call subResize()
80:     Else
90:         If mLicense.IsEnterpriseFeatureAllowed(objFolder, False) = False Then
110:            Exit Sub
120:        End If
130:        Call ResetFields()
140:        Me.txtSelectedFolder.Text = mOutlookCode.funcGetFullFolderPath(objFolder, mOutlookCode.ounCurrNameSpace)
150:        Me.txtSelectedFolder.Tag = "publicfolder"
160:        Call LoadDynamicNamesDropDowns(objFolder)
170:        Call subResize(True)
            ' Restores the add-mode captions, because selecting a list entry switches them to
            ' update mode.
            Me.lblConfirm.Text = LANG_CONFIRM_TO_ADD_FOLDER
            Me.cmdAddFolder.Text = LANG_CONFIRM_AND_ADD
200:    End If
210:    objFolder = Nothing
220:    Exit Sub
L0:
230:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ucFolderMonitoring.cmdPickFolder.Click")
    End Sub

    ''' <summary>
    ''' The separator combo is always loaded. Both naming combos get the field list that matches the
    ''' folder's default item type, and mail and post folders share the mail fields. Any other item
    ''' type leaves the naming combos empty after ResetFields has cleared them.
    ''' </summary>
    Private Sub LoadDynamicNamesDropDowns(objFolder As Outlook.MAPIFolder)
10:     On Error GoTo L0
20:     If Not objFolder Is Nothing Then
30:         Call mDeriveNameFromOutlookItem.LoadComboSeparator(Me.cboSeparatorMail)
40:         Select Case objFolder.DefaultItemType
                ' Mail and post items offer the same naming fields.
                Case Outlook.OlItemType.olMailItem, Outlook.OlItemType.olPostItem
50:                 Call mDeriveNameFromOutlookItem.LoadComboMailFields(Me.cboMail1)
60:                 Call mDeriveNameFromOutlookItem.LoadComboMailFields(Me.cboMail2)
70:             Case Outlook.OlItemType.olAppointmentItem
80:                 Call mDeriveNameFromOutlookItem.LoadComboAppointmentFields(Me.cboMail1)
90:                 Call mDeriveNameFromOutlookItem.LoadComboAppointmentFields(Me.cboMail2)
100:            Case Outlook.OlItemType.olTaskItem
110:                Call mDeriveNameFromOutlookItem.LoadComboTaskFields(Me.cboMail1)
120:                Call mDeriveNameFromOutlookItem.LoadComboTaskFields(Me.cboMail2)
130:        End Select
140:    End If
150:    Exit Sub
L0:
160:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Auto.LoadDynamicNamesDropDowns")
    End Sub
    ''' <summary>
    ''' Opens the Redemption address book and returns the Name, or the SmtpAddress when blnSMTP is
    ''' set, only for an "EX" address entry. A cancelled dialog, a non-Exchange entry or any error
    ''' under Resume Next leaves the result Nothing, which equals "" in the caller's comparison. If
    ''' funcStartRedemption returns False, mMain.subEnd is called before the dialog;
    ''' subShutdownRedemption is reached on every path.
    ''' </summary>
    Public Function PickExchangeMailboxUser(strMessage As String, Optional blnSMTP As Boolean = False) As String
10:     On Error Resume Next
20:     If mRedemption.funcStartRedemption = False Then
30:         Call mMain.subEnd() ' exit the code if Redemption fails to be initialized
40:     End If
50:     Dim objRecipients As Object = mRedemption.objRedemption.AddressBook(, LANG_SELECT_A_MAILBOX, True, True, 1, "Add", "", "")
60:     Dim objUser As Object = objRecipients.Item(1).AddressEntry
70:     If Not objUser Is Nothing Then
80:         If objUser.Type = "EX" Then
90:             If Not blnSMTP Then
100:                PickExchangeMailboxUser = objUser.Name
110:            Else
120:                PickExchangeMailboxUser = objUser.SmtpAddress
130:            End If
140:        End If
150:    End If
160:    objRecipients = Nothing
170:    objUser = Nothing
180:    Call mRedemption.subShutdownRedemption()
190:    Err.Clear()
    End Function
    ''' <summary>
    ''' A mailbox name becomes the monitored target with the "mailbox" tag; an empty result resets
    ''' and hides the panel.
    ''' </summary>
    Private Sub cmdPickMailbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
10:     On Error GoTo L0
60:     Dim strMailbox As String = PickExchangeMailboxUser(LANG_SELECT_A_MAILBOX, False)
70:     If strMailbox <> "" Then
80:         Call ResetFields()
            ' The folder lookup's errors are suppressed locally, so a mailbox whose folder cannot
            ' be resolved is still selected, just with empty naming combos.
            On Error Resume Next
            Dim objMailboxFolder As Outlook.MAPIFolder = mOutlookCode.funcFolderFromPath(strMailbox, False)
            Err.Clear()
            ' Restores the normal error handler once the lookup is done.
            On Error GoTo L0
            If Not objMailboxFolder Is Nothing Then
                Call LoadDynamicNamesDropDowns(objMailboxFolder)
            End If
            objMailboxFolder = Nothing
90:         Me.txtSelectedFolder.Text = strMailbox
100:        Me.txtSelectedFolder.Tag = "mailbox"
110:        Call subResize(True)
120:    Else
130:        Call ResetFields()
140:        On Error Resume Next
150:        Dim objFolder As Outlook.MAPIFolder = mOutlookCode.funcFolderFromPath(strMailbox, False)
160:        Err.Clear()
170:        If Not objFolder Is Nothing Then
180:            Call LoadDynamicNamesDropDowns(objFolder)
190:        End If
200:        objFolder = Nothing
210:        Me.txtSelectedFolder.Text = ""
220:        Me.txtSelectedFolder.Tag = ""
230:        Call subResize()
240:    End If
250:    Exit Sub
L0:
260:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ucFolderMonitoring.cmdPickMailbox.Click")
    End Sub
    ''' <summary>
    ''' Removes the selected entry from both the list box and the dictionary under the same key.
    ''' With no selection, SelectedIndex is -1 and the indexer raises an error; under Resume Next
    ''' strKey stays Nothing, which compares equal to "", so nothing is removed.
    ''' </summary>
    Private Sub cmdRemoveFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemoveFolder.Click
10:     On Error GoTo L0
20:     If Me.lvFolders.Items.Count > 0 Then
30:         On Error Resume Next
40:         Dim strKey As String = Me.lvFolders.Items(Me.lvFolders.SelectedIndex)
            If strKey <> "" Then
50:             Me.lvFolders.Items.RemoveAt(Me.lvFolders.SelectedIndex)
60:             Call objMonitoredFolders.dicList.Remove(strKey)
70:         End If
80:     End If
90:     Exit Sub
L0:
100:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ucFolderMonitoring.cmdRemoveFolder.Click")
    End Sub
    ''' <summary>
    ''' New folders are gathered first, by comparing the working copy with the saved global list
    ''' before that list is replaced; after the assignment the global setting refers to the working
    ''' copy itself. Settings are written and the form is hidden before fProcessAllItems may offer
    ''' to process the existing items of the new folders. Monitoring is then resumed through
    ''' blnStopProcessing and RefreshMonitorMailFolders.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
10:     On Error GoTo L0
        Dim objFolder As cMonitoredFolder
        ' Holds only the folders absent from the previously saved list; these are the ones offered
        ' for processing.
        Dim objReturn As New cMonitoredFolders
20:     For Each objFolder In objMonitoredFolders.dicList.Values
40:         If objGlobalSettings.objMonitoredFolders.dicList.ContainsKey(objFolder.strFolderPath) = False Then
50:             objReturn.dicList.Add(objFolder.strFolderPath, objFolder)
60:         End If
70:     Next
80:     objGlobalSettings.objMonitoredFolders = objMonitoredFolders
90:     objGlobalSettings.WriteSettings()
100:    Me.Hide()
110:    If objReturn.dicList.Count > 0 Then
            ' The processing dialog is shown only when PromptToProcess returns True.
            Dim fProcessAllItems As New fProcessAllItems
120:        fProcessAllItems.objNewFoldersList = objReturn
130:        If fProcessAllItems.PromptToProcess = True Then
140:            fProcessAllItems.ShowDialog()
150:        Else
160:            fProcessAllItems = Nothing
170:        End If
180:    End If
190:    blnStopProcessing = False
200:    Call RefreshMonitorMailFolders()
210:    objMonitoredFolders = Nothing
220:    Me.Close()
230:    Exit Sub
L0:
240:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "frmAuto.cmdSave.Click")
    End Sub

    ''' <summary>
    ''' subGetSettings must run first because it creates the working copy and the captions; the
    ''' panel then starts hidden with the compact layout.
    ''' </summary>
    Private Sub fAuto_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
10:     On Error GoTo L0
20:     Call subGetSettings()
30:     Me.frameNew.Visible = False
40:     Call subResize()
50:     blnStopProcessing = False
60:     Exit Sub
L0:
70:     Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "frmAuto.Form_Load")
    End Sub

    ''' <summary>
    ''' Loads the selected entry into the panel and switches the captions to update mode, so
    ''' cmdAddFolder then replaces the entry stored under that path.
    ''' </summary>
    Private Sub lvFolders_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvFolders.SelectedIndexChanged
        On Error Resume Next
        Dim strKey As String
        ' With no selection the indexer fails under Resume Next and strKey stays Nothing.
        strKey = Me.lvFolders.Items(Me.lvFolders.SelectedIndex)
        Err.Clear()
        ' Nothing equals "" in VB, so a missing selection exits here.
        If strKey = "" Then
            Exit Sub
        End If
        ' A key missing from the dictionary throws; the error is suppressed so objMonitored stays
        ' Nothing and the panel is left untouched.
        On Error Resume Next
20:     Dim objMonitored As cMonitoredFolder = objMonitoredFolders.dicList(strKey)
        ' The numeric-labelled statements that follow switch back to the L0 handler. The naming
        ' combos are refilled from the live folder before the saved texts are restored, and
        ' chkSinglePDFFile_CheckedChanged is called directly because setting Checked to its
        ' current value raises no event.
        Err.Clear()
10:     On Error GoTo L0
30:     If Not objMonitored Is Nothing Then
40:         Me.lblConfirm.Text = LANG_CLICK_UPDATE_INFO
50:         Me.cmdAddFolder.Text = LANG_UPDATE_CHANGES
60:         With objMonitored
70:             Me.txtSelectedFolder.Text = .strFolderPath
80:             Me.cmbFormat.SelectedIndex = .intDocumentFormat
90:             Me.txtDestinationFolder.Text = .strDestinationFolder
100:            If .blnMailbox = True Then
110:                Me.txtSelectedFolder.Tag = "mailbox"
120:            Else
130:                Me.txtSelectedFolder.Tag = "publicfolder"
140:            End If
150:            Me.chkSinglePDFFile.Checked = .blnSinglePDF
160:            Me.txtPDFFileName.Text = .strSinglePDFName
170:            Me.chkOverwrite.Checked = .blnOverwrite
180:            On Error Resume Next
190:            Dim objFolder As Outlook.MAPIFolder = mOutlookCode.funcFolderFromPath(.strFolderPath, False)
200:            Err.Clear()
210:            If Not objFolder Is Nothing Then
220:                Call LoadDynamicNamesDropDowns(objFolder)
230:            End If
240:            objFolder = Nothing
250:            On Error Resume Next
260:            Me.cboMail1.Text = .strName1
270:            Me.cboMail2.Text = .strName2
280:            Me.cboSeparatorMail.Text = .strSeparator
290:            Err.Clear()
300:        End With
310:        Call chkSinglePDFFile_CheckedChanged(Nothing, Nothing)
320:        Call subResize(True)
330:    End If
340:    Exit Sub
L0:
350:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "frmAuto.lvFolders.Click")

    End Sub

End Class
