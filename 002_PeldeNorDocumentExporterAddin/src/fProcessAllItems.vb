' A dialog that lists Outlook folder paths and, when the user picks the first option and presses
' Proceed, exports every item in each listed folder. The caller fills either objNewFoldersList or
' objNewFolderListStickyPDF, sets blnStickyPDF to match, and calls the matching Prompt function to
' populate lstNew. Proceed then runs one of two export loops. Each loop resolves folder paths,
' skips folders that cannot be resolved, and stops once the shared blnStopProcessing flag is set.
' The non-sticky path either merges a folder into one PDF or writes an XML manifest that an
' external process consumes.
Imports PeldeNor.DocumentExporterHelper
Imports Microsoft.Office.Interop

Public Class fProcessAllItems

    ''' <summary>
    ''' Folder settings keyed in dicList; PromptToProcess and Automatic_Export read dicList without
    ''' a null check, so this must be assigned before either runs.
    ''' </summary>
    Public objNewFoldersList As PeldeNor.DocumentExporterHelper.cMonitoredFolders
    ''' <summary>
    ''' Plain folder path strings for the sticky PDF path; it must be assigned before
    ''' PromptToProcessStickyPDF or Automatic_Export_StickyPDF runs.
    ''' </summary>
    Public objNewFolderListStickyPDF As PeldeNor.DocumentExporterHelper.cSingleList

    ''' <summary>
    ''' Chooses the export routine on Proceed, so it should agree with whichever Prompt function
    ''' filled the list.
    ''' </summary>
    Public blnStickyPDF As Boolean
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The export loops test this flag at the top of each iteration, and their DoEvents calls
        ' let this click be handled mid-export, so cancelling takes effect before the next folder
        ' or item.
        blnStopProcessing = True
        Me.Close()
    End Sub

    Private Sub cmdProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProceed.Click

        If blnStickyPDF Then
            Automatic_Export_StickyPDF()
        Else
            Automatic_Export()
        End If

    End Sub

    ''' <summary>
    ''' With neither option chosen, a warning is shown and the form stays open. With optNew2,
    ''' nothing is exported and the form closes. With optNew1, each non-empty path is resolved and
    ''' its items are passed to ProcessItemsStickyPDF together with the store ID.
    ''' </summary>
    Private Sub Automatic_Export_StickyPDF()

10:     On Error GoTo L1
        lblWarning.Text = ""

        'Making sure that the user did select a choice
20:     If optNew1.Checked = False And optNew2.Checked = False Then
30:         lblWarning.Text = LANG_CHOOSE_OPTION_TO_CONTINUE
40:         Exit Sub
50:     End If

        Dim oufCurrentFolder As Outlook.MAPIFolder

60:     If optNew1.Checked = True Then

70:         If objNewFolderListStickyPDF.dicList.Count > 0 Then

                Dim strFolder As String

80:             For Each strFolder In objNewFolderListStickyPDF.dicList.Values

90:                 If blnStopProcessing = True Then Exit For 'Checked in case the user wants to cancel

110:                If strFolder <> "" Then
120:                    System.Windows.Forms.Application.DoEvents()
130:                    On Error Resume Next
140:                    oufCurrentFolder = PeldeNor.DocumentExporterHelper.mOutlookCode.funcFolderFromPath(strFolder, False)
150:                    Err.Clear()
160:                    On Error GoTo L1

170:                    If Not oufCurrentFolder Is Nothing Then

180:                        Dim strStoreID As String = oufCurrentFolder.StoreID

190:                        If strStoreID <> "" Then

200:                            Me.Cursor = Cursors.WaitCursor
210:                            Me.cmdProceed.Enabled = False

220:                            ProcessItemsStickyPDF(oufCurrentFolder.Items, strStoreID, pb, mGlobal.enPDFExportMode.UseGlobal)

230:                            Me.cmdProceed.Enabled = True
240:                            Me.Cursor = Cursors.Default

250:                        End If

260:                    End If

270:                End If


280:            Next

290:        End If
300:    End If


310:    oufCurrentFolder = Nothing


320:    Me.Close()

330:    Exit Sub
' The error can occur between disabling Proceed and re-enabling it, so both cursor and button are
' restored here; the form is not closed after the error is reported.
L1:
        Me.Cursor = Cursors.Default
        Me.cmdProceed.Enabled = True
340:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fProcessAllItems.Automatic_Export_StickyPDF")

    End Sub

    ''' <summary>
    ''' Same option handling as the sticky routine, but each entry carries its own settings, which
    ''' are handed with the resolved folder to ProcessAllItemsToOwnDocuments.
    ''' </summary>
    Private Sub Automatic_Export()

10:     On Error GoTo L1
        lblWarning.Text = ""

        'Making sure that the user did select a choice
20:     If optNew1.Checked = False And optNew2.Checked = False Then
30:         lblWarning.Text = LANG_CHOOSE_OPTION_TO_CONTINUE
40:         Exit Sub
50:     End If

        Dim objFolderSetting As PeldeNor.DocumentExporterHelper.cMonitoredFolder
        Dim oufCurrentFolder As Outlook.MAPIFolder

60:     If optNew1.Checked = True Then

70:         If objNewFoldersList.dicList.Count > 0 Then

80:             For Each objFolderSetting In objNewFoldersList.dicList.Values

90:                 If blnStopProcessing = True Then Exit For 'Checked in case the user wants to cancel

110:                If objFolderSetting.strFolderPath <> "" Then
120:                    System.Windows.Forms.Application.DoEvents()
130:                    On Error Resume Next

140:                    oufCurrentFolder = PeldeNor.DocumentExporterHelper.mOutlookCode.funcFolderFromPath(objFolderSetting.strFolderPath, False)

150:                    Err.Clear()
160:                    On Error GoTo L1

170:                    If Not oufCurrentFolder Is Nothing Then

180:                        ProcessAllItemsToOwnDocuments(oufCurrentFolder, objFolderSetting)

190:                    End If

200:                End If


210:            Next


220:        End If

230:    End If

240:    oufCurrentFolder = Nothing

250:    Me.Close()

260:    Exit Sub
L1:
270:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fProcessAllItems.Automatic_Export")
    End Sub

    ''' <summary>
    ''' When blnSinglePDF is non-zero, the whole folder is merged into one PDF and the method
    ''' returns early. Otherwise each item is saved under a generated name and listed in a manifest
    ''' for the external exporter.
    ''' </summary>
    Private Sub ProcessAllItemsToOwnDocuments(ByVal oufCurrentFolder As Outlook.MAPIFolder, ByVal objFolderSetting As PeldeNor.DocumentExporterHelper.cMonitoredFolder)
        ' One-based item counter, used both as the progress value and as the suffix that
        ' disambiguates names.
        Dim i As Integer
        ' Never assigned here, so CInt(False) gives 0 and the command argument always ends in
        ' "|0".
        Dim blnVerbose As Boolean
        ' Set only by the L2 handler; at Done it decides whether the success text replaces the
        ' warning label.
        Dim blnFailed As Boolean
10:     On Error GoTo L2

20:     If objFolderSetting.blnSinglePDF <> 0 Then

30:         Me.Cursor = Cursors.WaitCursor
40:         pb.Maximum = 10
            ' Showing the progress bar is wrapped in Resume Next so a failure there cannot abort
            ' the export.
            On Error Resume Next
50:         pb.Visible = True
            Err.Clear()
            On Error GoTo L2
60:         Me.cmdProceed.Enabled = False
70:         lblWarning.Text = LANG_PLEASE_WAIT_PROCESSING

80:         MergeItemsInOnePDF(oufCurrentFolder.Items, False, False, "", objFolderSetting)
90:         lblWarning.Text = LANG_SUCCESS_PROCESS

            On Error Resume Next
100:        pb.Visible = False
            Err.Clear()
110:        Me.cmdProceed.Enabled = True

120:        Exit Sub
        End If

130:    On Error GoTo L2

        Dim j As Integer
        Dim strTitle As String
        Dim objItem As Object
        Dim xDoc As System.Xml.XmlDocument
        Dim xRoot As System.Xml.XmlElement
        Dim xNode As System.Xml.XmlNode
        Dim xSubNode As System.Xml.XmlNode
        ' The manifest has a DocumentProcess root holding one ConvertFile element per item, with
        ' Format, SourceFile (the saved result), DestinationFile and AttachmentTempFolder
        ' children. It is saved under the temp path with a GUID file name, so runs never overwrite
        ' each other.
        Dim strManifest As String
140:    Dim strStorageFolder As String = objFolderSetting.strDestinationFolder

150:    Dim strSavedFile As String
        Dim strExportedFile As String

        ' The format is converted once, before the loop; the same value goes to
        ' SaveDocumentFromSpecfiedPath and into each Format node.
        Dim intDocFormat As Integer = GetDocumentFormat(objFolderSetting.intDocumentFormat)

160:    Me.Cursor = Cursors.WaitCursor

170:    If Not oufCurrentFolder Is Nothing Then

180:        Me.cmdProceed.Enabled = False

190:        xDoc = New System.Xml.XmlDocument
200:        With xDoc
220:            xRoot = .CreateElement("DocumentProcess")
230:        End With

240:        j = oufCurrentFolder.Items.Count
250:        pb.Maximum = j

            On Error Resume Next
260:        pb.Visible = True
            Err.Clear()
            ' Saved paths are recorded in objAddedDocumentsFiles to catch name collisions. If two
            ' items in C:\Out both get the title Report, the first becomes C:\Out\Report; the
            ' second, at i = 3 for example, finds that path taken and becomes Report3. An empty
            ' title becomes Unnamed plus the counter.
            On Error GoTo L2

270:        lblWarning.Text = LANG_PLEASE_WAIT

280:        Dim objAddedDocumentsFiles As New DocumentExporterHelper.cSingleList
290:        For Each objItem In oufCurrentFolder.Items
300:            i = i + 1
310:            If blnStopProcessing = True Then Exit For
320:            Application.DoEvents()
330:            On Error GoTo L2

340:            If Not objItem Is Nothing Then

350:                strTitle = GetAutoDefaultNameForDocument(objItem, objFolderSetting)

360:                Dim strPossibleNameInFolder As String = fncClearEndSlash(strStorageFolder) & "\" & GetValidWindowsFileName(strTitle)
370:                If objAddedDocumentsFiles.dicList.ContainsKey(strPossibleNameInFolder) Then
380:                    strTitle = strTitle & i
390:                End If

400:                If strTitle = "" Then strTitle = "Unnamed" & i

410:                pb.Value = i

420:                Dim strFullFile As String = fncClearEndSlash(strStorageFolder) & "\" & GetValidWindowsFileName(strTitle)
430:                strSavedFile = fncClearEndSlash(strFullFile)
440:                Dim strAtachmentsTempFolder As String = ""
450:                strExportedFile = SaveDocumentFromSpecfiedPath(objItem, strSavedFile, intDocFormat, False, False, False, True, False, strAtachmentsTempFolder, mGlobal.enPDFExportMode.UseGlobal)

460:                xNode = xRoot.AppendChild(xDoc.CreateElement("ConvertFile"))
470:                xSubNode = xNode.AppendChild(xDoc.CreateElement("Format"))
480:                xSubNode.InnerText = intDocFormat
490:                xSubNode = xNode.AppendChild(xDoc.CreateElement("SourceFile"))
500:                xSubNode.InnerText = strExportedFile
510:                xSubNode = xNode.AppendChild(xDoc.CreateElement("DestinationFile"))
520:                xSubNode.InnerText = strSavedFile

530:                xSubNode = xNode.AppendChild(xDoc.CreateElement("AttachmentTempFolder"))
540:                xSubNode.InnerText = strAtachmentsTempFolder

550:                If objAddedDocumentsFiles.dicList.ContainsKey(strSavedFile) = False Then
560:                    objAddedDocumentsFiles.dicList.Add(strSavedFile, strSavedFile)
570:                End If

580:            End If

590:        Next
600:        objAddedDocumentsFiles.dicList.Clear()
610:        objAddedDocumentsFiles = Nothing
620:        xDoc.AppendChild(xRoot)

630:        strManifest = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & ".xml"

640:        On Error Resume Next
650:        xDoc.Save(strManifest)

660:        Err.Clear()
            ' The save error is cleared, so the process is started only when the manifest file
            ' actually exists; it receives the manifest path and the verbose flag joined by a
            ' pipe.
            On Error GoTo L2

670:        If My.Computer.FileSystem.FileExists(strManifest) = True Then
680:            subExecute("PeldeNor.DocumentExporterProcess", GetFriendlyCommandParameterString(strManifest) & "|" & CStr(CInt(blnVerbose)), "")
690:        End If
700:    End If
' Reached on success, when the folder is Nothing, and from L2 through GoTo Done, so the cursor,
' button and progress bar are restored on every path.
Done:
710:    xDoc = Nothing
720:    xRoot = Nothing
730:    xSubNode = Nothing
740:    xNode = Nothing
750:    If blnFailed Then lblWarning.Text = "" Else lblWarning.Text = LANG_SUCCESS_PROCESS

760:    Me.Cursor = Cursors.Default

        On Error Resume Next
770:    pb.Visible = False
        Err.Clear()
780:    Me.cmdProceed.Enabled = True

790:    objItem = Nothing

800:    Exit Sub
' Marks failure so Done blanks the warning instead of reporting success, then jumps to Done for
' the shared cleanup.
L2:
        blnFailed = True
820:    Me.Cursor = Cursors.Default
830:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fBatchExport.cmdProcess_Click")
840:    GoTo Done
    End Sub

    ''' <summary>
    ''' Lists every sticky folder path in lstNew. With an empty list, the labels, list and both
    ''' options are disabled. Returns True only when lstNew ends up with entries, so a caller can
    ''' skip showing the dialog.
    ''' </summary>
    Public Function PromptToProcessStickyPDF() As Boolean
10:     On Error GoTo L0
20:     If objNewFolderListStickyPDF.dicList.Count > 0 Then

        Dim strFolder As String

30:     For Each strFolder In objNewFolderListStickyPDF.dicList.Values

50:         lstNew.Items.Add(strFolder)

60:     Next

70:     Else
80:         lblNew.Enabled = False
90:         lblNew2.Enabled = False
100:        lstNew.Enabled = False
110:        optNew1.Enabled = False
120:        optNew2.Enabled = False
130:    End If

140:    If lstNew.Items.Count = 0 Then
150:        PromptToProcessStickyPDF = False
160:    Else
170:        PromptToProcessStickyPDF = True
180:    End If

190:    Exit Function
L0:
200:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fProcessAllItems.PromptToProcessStickyPDF")
    End Function

    ''' <summary>
    ''' Lists the folder path of each monitored folder setting in lstNew and disables the choice
    ''' controls when there are none; returns True only when at least one path was added.
    ''' </summary>
    Public Function PromptToProcess() As Boolean
10:     On Error GoTo L0
20:     If objNewFoldersList.dicList.Count > 0 Then

        Dim objFolderSetting As PeldeNor.DocumentExporterHelper.cMonitoredFolder

30:     For Each objFolderSetting In objNewFoldersList.dicList.Values

50:         lstNew.Items.Add(objFolderSetting.strFolderPath)

60:     Next

70:     Else
80:         lblNew.Enabled = False
90:         lblNew2.Enabled = False
100:        lstNew.Enabled = False
110:        optNew1.Enabled = False
120:        optNew2.Enabled = False
130:    End If

140:    If lstNew.Items.Count = 0 Then
150:        PromptToProcess = False
160:    Else
170:        PromptToProcess = True
180:    End If

190:    Exit Function
L0:
200:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fProcessAllItems.PromptToProcess")
    End Function

    ''' <summary>
    ''' Clearing the stop flag here keeps an earlier cancel from halting a new run; every caption
    ''' comes from LANG_ constants.
    ''' </summary>
    Private Sub fProcessAllItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnStopProcessing = False
        Me.Text = LANG_WHAT_DO_YOU_WANT_TO_DO
        lblNew.Text = LANG_NEW_FOLDERS_FOR_AUTO_DOC
        cmdProceed.Text = LANG_PROCEED
        cmdCancel.Text = LANG_CANCEL
        lblNew2.Text = LANG_NEW_FOLDERS_FOR_AUTO_DOC2
        optNew1.Text = LANG_PROCESS_ITEMS_IN_FOLDER
        optNew2.Text = LANG_optNothing
    End Sub
End Class
