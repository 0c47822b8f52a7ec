Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Turns text messages sent to the add-in from template automation into Outlook actions and systray
''' notices. InterProcessMessagesAgent picks a branch by keyword, splits the message on "|", and
''' either shows a popup or reads a handoff file whose text lists the files to attach. The attach
''' routines build or reopen a mail item and attach each listed file or folder. They delete the
''' handoff file and every attached source after use. Every routine sends its errors to
''' subGlobalErrorHandler instead of raising them to the caller.
''' </summary>
Public Module mPipes

    ''' <summary>
    ''' Branches are tested in order with InStr anywhere in the message, so the first keyword found
    ''' wins, and numeric text is checked before any keyword. A message such as
    ''' "DOC_GENERATED|Report.docx|C:\Out\Report.docx" puts Report.docx in place of [X] and shows
    ''' the path on the next line. A keyword message without its "|" fields makes the array index
    ''' fail, and control jumps to L0.
    ''' </summary>
    Public Sub InterProcessMessagesAgent(iMsg As String)
        '
        'ProcessMessages message sub for Word or Excel Template Automation
        '
10:     On Error GoTo L0
20:     Dim varMessage As Object
30:     Dim strMessage As String
40:     Dim strEmailAttachmentFile As String = ""
50:     Dim strEmailAttachmentFile_ATTACH_FILES_TO_MAIL As String = ""
60:
        '
70:     If IsNumeric(iMsg) Then
80:
90:         Dim lngMessage As Long = CLng(iMsg)
100:        Call InterProcessMessagesNumeric(iMsg)
110:
        ElseIf InStr(iMsg, "PDF_GENERATED") > 0 Then

120:        varMessage = Split(iMsg, "|")

130:        Dim strAttachmentFiles As String = ""
140:        strAttachmentFiles = varMessage(1)

150:        If strAttachmentFiles <> "" Then
                If InStr(UCase(iMsg), UCase(GetWindowsTempFolder)) = 0 And InStr(UCase(iMsg), UCase(fncGetTempPath)) = 0 Then
                    '
160:                Call PopupMessage(mLanguages.LANG_PDF_GENERATED_SUCCESSFULLY_AT & vbCrLf & strAttachmentFiles)
                    '
                End If
170:
            End If
180:
        ElseIf InStr(iMsg, "DOC_GENERATED") > 0 Then
            '
190:        varMessage = Split(iMsg, "|")

200:        Dim strDocName As String = ""
210:        Dim strDocFullPath As String = ""

220:        strDocName = varMessage(1)
230:        strDocFullPath = varMessage(2)
            '
240:        If strDocName <> "" And strDocFullPath <> "" Then
                ' The same temp-folder filter applies here, and it runs only after both the name
                ' and the path have been found non-empty.
                If InStr(UCase(iMsg), UCase(GetWindowsTempFolder)) = 0 And InStr(UCase(iMsg), UCase(fncGetTempPath)) = 0 Then
                    '
250:                Call PopupMessage(Replace(LANG_DOCUMENT_GENERATED_SUCCESS, "[X]", strDocName) & vbCrLf & strDocFullPath)
                    '
                End If
260:
            End If
            '
270:
        ElseIf InStr(iMsg, "ATTACH_FILES_TO_NEW_MAIL") > 0 Then

280:        varMessage = Split(iMsg, "|")

290:        strEmailAttachmentFile = varMessage(1)

300:        If My.Computer.FileSystem.FileExists(strEmailAttachmentFile) Then
310:            strMessage = My.Computer.FileSystem.ReadAllText(strEmailAttachmentFile)
320:            Call AttachMultipleFilesToMail(strMessage)

330:            On Error Resume Next
340:            My.Computer.FileSystem.DeleteFile(strEmailAttachmentFile)
350:            Err.Clear()
360:
            End If
370:
        ElseIf InStr(iMsg, "ATTACH_FILES_TO_ORIGINAL_MAIL") > 0 Then
380:
390:
400:
410:        varMessage = Split(iMsg, "|")

420:        strEmailAttachmentFile = varMessage(1)

430:        If My.Computer.FileSystem.FileExists(strEmailAttachmentFile) Then
440:            strEmailAttachmentFile_ATTACH_FILES_TO_MAIL = My.Computer.FileSystem.ReadAllText(strEmailAttachmentFile)

450:            varMessage = Split(strEmailAttachmentFile_ATTACH_FILES_TO_MAIL, "|")

460:            Dim strPDFAttachments As String = varMessage(0)
470:            Dim EmailStoreEntryID As String = varMessage(1)
480:            Dim EmailStoreID As String = varMessage(2)

                '=======================================================================
490:            If AttachPDFsToOriginalEmailItem(strPDFAttachments, EmailStoreEntryID, EmailStoreID) Then
                    '
500:                PopupMessage(LANG_PDF_VERSION_EMBEDED_SUCCESS)

510:
                End If
                '========================================================================================

520:            On Error Resume Next
530:            My.Computer.FileSystem.DeleteFile(strEmailAttachmentFile)
540:            Err.Clear()
550:
            End If
560:
        ElseIf InStr(iMsg, "ATTACH_PDFS_TO_FORWARD_MAIL") > 0 Then
570:
580:
590:        varMessage = Split(iMsg, "|")

600:        strEmailAttachmentFile = varMessage(1)

610:        If My.Computer.FileSystem.FileExists(strEmailAttachmentFile) Then
620:            strEmailAttachmentFile_ATTACH_FILES_TO_MAIL = My.Computer.FileSystem.ReadAllText(strEmailAttachmentFile)

630:            varMessage = Split(strEmailAttachmentFile_ATTACH_FILES_TO_MAIL, "|")

640:            Dim strPDFAttachment As String = varMessage(0)
650:            Dim strPDFAttachments As String = varMessage(1)

660:            Call AttachPDFsToMail(strPDFAttachment, strPDFAttachments)

670:            On Error Resume Next
680:            My.Computer.FileSystem.DeleteFile(strEmailAttachmentFile)
690:            Err.Clear()
700:
            End If
710:
        ElseIf InStr(iMsg, "SHOW_EXCEPTION") > 0 Then

720:        varMessage = Split(iMsg, "|")

730:        Dim strErrorMessage As String = ""

740:        strErrorMessage = varMessage(1)
750:        Call subGlobalErrorHandler(strErrorMessage)
            '
760:
        Else

770:        If InStr(UCase(iMsg), UCase(GetWindowsTempFolder)) = 0 And InStr(UCase(iMsg), UCase(fncGetTempPath)) = 0 Then
                '
780:            Call PopupMessage(iMsg)
                '
790:
            End If
800:
        End If
        '
810:    Exit Sub
' Any failure in the dispatch lands here, including a missing field or an unreadable handoff file,
' and is reported under the procedure name given.
L0:
820:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.InterProcessMessages")
        '

    End Sub

    ''' <summary>
    ''' Notices go through the fPopupMessage balloon form, titled with strTitle, which defaults to
    ''' the add-in's name.
    ''' </summary>
    Public Sub PopupMessage(strMsg As String, Optional strTitle As String = "Email to PDF for Outlook")
        '
10:     On Error GoTo L0

        ' When the popup form does not exist, the message is dropped without any error.
        If fPopupMessage IsNot Nothing Then
120:        Call fPopupMessage.PopupSystrayBalloonInteractive(strMsg, strTitle)
        End If
        '
150:    Exit Sub
L0:
        ' Errors raised while showing the balloon are reported but never reach the caller.
        Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.PopupMessage")
        '
    End Sub

    ''' <summary>
    ''' This is reached from InterProcessMessagesAgent with text that has already passed IsNumeric.
    ''' CLng rounds half to even, so "2.5" becomes 2 and is handled quietly, while "3.7" becomes 4
    ''' and falls to Case Else. Text beyond the Long range overflows and goes to L1.
    ''' </summary>
    Public Sub InterProcessMessagesNumeric(iMsg As String)
        '
        'This module contains all sub messages sent from the Templates containers to this Add-In
        'Messages are nummeric and will call specific subs below
        'Any other type of message will call a MsgBox
        '
10:
20:     Dim msgNumber As Long

30:     On Error GoTo L1
        '
40:     If IsNumeric(iMsg) = True Then

50:         msgNumber = CLng(iMsg)

            ' Only the values 0, 1 and 2 are handled without a message box.
            Select Case msgNumber
                Case 0
80:
                    'Replace this message with new sub (procedure) calls within this divisions
                    '
                Case 1
110:
                    '
                Case 2
120:
130:
140:
150:
                ' Any other number shows the raw message text in a MsgBox.
                Case Else
160:                MsgBox("Not Trapped!" & vbNewLine & vbNewLine & "The message was =" & iMsg)
170:
                    '
            End Select
210:
        End If
        '
220:    Exit Sub
L1:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.InterProcessMessagesCommon")
    End Sub

#Region "NEW EMAIL QUEUE UPDATE"

    ''' <summary>
    ''' This serves ATTACH_PDFS_TO_FORWARD_MAIL, where DestinationFile is the handoff's first field
    ''' and strMergedPDFFile its second. The merged list is attached first, unless
    ''' intExcludeAttachmentPDFs is non-zero. DestinationFile, whether a file or a folder, is
    ''' attached next through AttachFileToMail and then deleted. The draft is displayed only if it
    ''' ended up with at least one attachment; otherwise it is deleted, so an empty mail never
    ''' appears.
    ''' </summary>
    Public Sub AttachPDFsToMail(DestinationFile As String, strMergedPDFFile As String)

10:     On Error GoTo L0

20:     Dim ouiNewMail = Nothing

30:     ouiNewMail = oua.CreateItem(Outlook.OlItemType.olMailItem)

40:     If strMergedPDFFile <> "" Then
50:         If objGlobalSettings.intExcludeAttachmentPDFs = 0 Then
60:             Call AttachMultipleFilesToMail(ouiNewMail, strMergedPDFFile)
70:
            End If
80:
        End If

90:     Call AttachFileToMail(ouiNewMail, DestinationFile)
        '
100:    On Error Resume Next
110:    My.Computer.FileSystem.DeleteFile(DestinationFile)
120:    Err.Clear()

130:    On Error GoTo L0
140:    If ouiNewMail.Attachments.Count > 0 Then
150:        ouiNewMail.Display()
160:
        Else
170:        On Error Resume Next
180:        ouiNewMail.Delete()
190:        Err.Clear()
200:
        End If

210:    ouiNewMail = Nothing

220:    Exit Sub
' An error here may leave the new mail item undisplayed and undeleted.
L0:
230:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.AttachPDFsToMail")


    End Sub

    ''' <summary>
    ''' Entries are separated by new lines, and entries that are neither an existing file nor a
    ''' folder, such as a trailing blank line, are skipped. An entry carrying ".PASSWORD" has that
    ''' marker removed and is attached under a name without its three-digit suffix. Each file is
    ''' deleted after it is attached. Once On Error Resume Next runs inside the loop, it stays in
    ''' force, so errors in later entries are skipped rather than reaching L0.
    ''' </summary>
    Public Sub AttachMultipleFilesToMail(ByRef ouiNewMail As Outlook.MailItem, strFiles As String)
10:     On Error GoTo L0
        '
20:     Dim varFiles As Object
30:     Dim strAttachmentPath As String
40:     Dim i As Long
50:     Dim ditDirectoryInfo As DirectoryInfo
60:     Dim objFileInfo As FileInfo
70:     Dim strFileNameNoRandomNumberSuffix As String = ""

80:     varFiles = Split(strFiles, vbNewLine)

90:     For i = 0 To UBound(varFiles)
            '
100:        Application.DoEvents()

110:        strAttachmentPath = varFiles(i)
120:        strFileNameNoRandomNumberSuffix = ""

130:        If InStr(strAttachmentPath, ".PASSWORD") > 0 Then
140:            strAttachmentPath = Replace(strAttachmentPath, ".PASSWORD", "")

150:            strFileNameNoRandomNumberSuffix = GetFileNameWithoutRandonNumberSuffix(fncGetFileName(strAttachmentPath))
160:
            End If

170:        If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
180:            On Error Resume Next
190:            If strFileNameNoRandomNumberSuffix = "" Then
200:                ouiNewMail.Attachments.Add(strAttachmentPath)
210:
                Else
220:                ouiNewMail.Attachments.Add(strAttachmentPath, , , strFileNameNoRandomNumberSuffix)
230:
                End If

240:            My.Computer.FileSystem.DeleteFile(strAttachmentPath)
250:            Err.Clear()
260:
            Else
                ' For a folder, the files directly inside it are attached, not those in
                ' subfolders, and then the whole folder is deleted recursively even if some
                ' attachments failed.
                If My.Computer.FileSystem.DirectoryExists(strAttachmentPath) Then

270:                ditDirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(strAttachmentPath)

280:                If ditDirectoryInfo IsNot Nothing Then
290:                    If ditDirectoryInfo.GetFiles.Length > 0 Then
300:                        For Each objFileInfo In ditDirectoryInfo.GetFiles
310:                            On Error Resume Next
320:                            ouiNewMail.Attachments.Add(objFileInfo.FullName)
330:
                            Next
340:
                        End If

350:                    On Error Resume Next
360:                    ditDirectoryInfo.Delete(True)
370:                    Err.Clear()
380:
                    End If

390:                ditDirectoryInfo = Nothing

400:
                End If
            End If
410:
        Next
        '
420:    Exit Sub
' Errors in this loop reach this handler only before the first Resume Next takes effect.
L0:
430:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.AttachMultipleFilesToMail2")
        '
    End Sub

    ''' <summary>
    ''' The name is split into base name and extension, and the text after the last "_" in the base
    ''' name is taken. If that text is exactly three characters and numeric, every "_"+suffix
    ''' occurrence is removed and the extension is added back. For example, base Report_582 with
    ''' extension pdf gives Report.pdf. IsNumeric also accepts a suffix such as "1e2". If an error
    ''' occurs, the function returns Nothing, which equals "" in the caller's test, so the file is
    ''' attached under its own name.
    ''' </summary>
    Private Function GetFileNameWithoutRandonNumberSuffix(strRawName As String) As String

10:     On Error GoTo L0

        ' Assume strRawName = "Damage Letter - Workflow : Saving Documents.pdf_144.tmp.doc"
20:     Dim newName As String = strRawName
30:     Dim fileNameWithoutExtension As String = ""
40:     Dim lastUnderscorePosition As Integer
50:     Dim numberSuffix As String
60:
70:     Dim strOrigExtName As String = mFileHandling.GetExtensionNameWithoutDotFromFileName(strRawName)

80:     fileNameWithoutExtension = mFileHandling.GetFileNameWithoutExtension(strRawName)

90:     lastUnderscorePosition = InStrRev(fileNameWithoutExtension, "_")

100:    numberSuffix = Right(fileNameWithoutExtension, Len(fileNameWithoutExtension) - lastUnderscorePosition)

110:    If IsNumeric(numberSuffix) And Len(numberSuffix) = 3 Then
120:        newName = Replace(fileNameWithoutExtension, "_" & numberSuffix, "")
130:        newName = newName & "." & strOrigExtName
140:
        End If

150:    Return newName
        '
L0:
170:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.GetFileNameWithoutRandonNumberSuffix")
        '
    End Function

    ''' <summary>
    ''' This serves ATTACH_FILES_TO_NEW_MAIL with the whole handoff text. It creates its own mail
    ''' item and follows the same per-entry rules as the overload above. Unlike AttachPDFsToMail, it
    ''' displays the mail even when nothing could be attached.
    ''' </summary>
    Public Sub AttachMultipleFilesToMail(strFiles As String)
10:     On Error GoTo L0
        '
20:     Dim varFiles As Object
30:     Dim strAttachmentPath As String
40:     Dim i As Long
50:     Dim ditDirectoryInfo As DirectoryInfo
60:     Dim objFileInfo As FileInfo
70:     Dim strFileNameNoRandomNumberSuffix As String = ""

        '
80:     Dim ouiNewMail As Outlook.MailItem = Nothing
        '
90:     ouiNewMail = CType(oua.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        '
100:    varFiles = Split(strFiles, vbNewLine)

110:    For i = 0 To UBound(varFiles)
            '
120:        Application.DoEvents()

130:        strAttachmentPath = varFiles(i)
140:        strFileNameNoRandomNumberSuffix = ""

150:        If InStr(strAttachmentPath, ".PASSWORD") > 0 Then
160:            strAttachmentPath = Replace(strAttachmentPath, ".PASSWORD", "")

170:            strFileNameNoRandomNumberSuffix = GetFileNameWithoutRandonNumberSuffix(fncGetFileName(strAttachmentPath))
180:
            End If

190:        If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
200:            On Error Resume Next
210:            If strFileNameNoRandomNumberSuffix = "" Then
220:                ouiNewMail.Attachments.Add(strAttachmentPath)
230:
                Else
240:                ouiNewMail.Attachments.Add(strAttachmentPath, , , strFileNameNoRandomNumberSuffix)
250:
                End If

260:            My.Computer.FileSystem.DeleteFile(strAttachmentPath)
270:            Err.Clear()
280:
            Else
                ' As above, only files directly in the folder are attached before the folder is
                ' deleted recursively.
                If My.Computer.FileSystem.DirectoryExists(strAttachmentPath) Then

290:                ditDirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(strAttachmentPath)

300:                If ditDirectoryInfo IsNot Nothing Then
310:                    If ditDirectoryInfo.GetFiles.Length > 0 Then
320:                        For Each objFileInfo In ditDirectoryInfo.GetFiles
330:                            On Error Resume Next
340:                            ouiNewMail.Attachments.Add(objFileInfo.FullName)
350:
                            Next
360:
                        End If

370:                    On Error Resume Next
380:                    ditDirectoryInfo.Delete(True)
390:                    Err.Clear()
400:
                    End If

410:                ditDirectoryInfo = Nothing

420:
                End If
            End If
430:
        Next
        '
440:    ouiNewMail.Display()
        '
450:    ouiNewMail = Nothing
        '
460:    Exit Sub
' A failure before Display leaves the created mail item undisplayed.
L0:
470:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.AttachMultipleFilesToMail")
        '
    End Sub

    ''' <summary>
    ''' The mail item is late-bound, so any item exposing Attachments works. A file is attached and
    ''' then deleted. For a folder, its top-level files are attached and then the folder is deleted
    ''' recursively. A path that does not exist does nothing.
    ''' </summary>
    Public Sub AttachFileToMail(ByRef ouiNewMail As Object, strAttachmentPath As String)
        '
10:     On Error GoTo L0

        '
        '
40:     If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
            '
50:         On Error Resume Next
60:         ouiNewMail.Attachments.Add(strAttachmentPath)
            '
70:         On Error Resume Next
80:         My.Computer.FileSystem.DeleteFile(strAttachmentPath)
90:         Err.Clear()
            '
100:
        ElseIf My.Computer.FileSystem.DirectoryExists(strAttachmentPath) Then
            '
110:
120:
130:
140:        Dim dirInfo As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(strAttachmentPath)
150:        If dirInfo IsNot Nothing Then
160:            If dirInfo.GetFiles.Length > 0 Then
                    Dim objFileInfo As System.IO.FileInfo
170:                For Each objFileInfo In dirInfo.GetFiles
180:                    On Error Resume Next
190:                    ouiNewMail.Attachments.Add(objFileInfo.FullName)
200:
                    Next
210:
                End If

220:            On Error Resume Next
230:            dirInfo.Delete(True)
240:            Err.Clear()
250:
            End If
260:        dirInfo = Nothing
            '
270:
        End If


        '
290:    Exit Sub
' Because Resume Next is set inside both branches, only errors raised before them, such as in the
' existence checks, arrive here.
L0:
300:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.AttachFileToMail2")
        '
    End Sub

    ''' <summary>
    ''' Reopens the original item from its entry ID and store ID, attaches every listed file that
    ''' exists (list split on CRLF) and deletes each one. It then saves the item. The function
    ''' returns True only when at least one file was attached and the save raised no error; an empty
    ''' entry ID or an item that cannot be found returns False.
    ''' </summary>
    Public Function AttachPDFsToOriginalEmailItem(strPDFFiles As String, EmailEntryID As String, EmailStoreID As String) As Boolean
        '
        ' Standard sub taken from macro export to VB.Net!
        '
10:     On Error GoTo L1
        '
        Dim Files As Object
        Dim FName As String
        Dim i As Long
        ' This records whether any file was attached, so an item with nothing added is neither
        ' marked nor saved.
        Dim fFound As Boolean = False

        '
20:     If EmailEntryID <> "" Then
            ' The item is declared As Object because GetItemFromID may return any Outlook item
            ' type, and the later members are resolved at run time.
            Dim ouiOriginalMail As Object = Nothing

            '-----------------------------------------------------------------------------------

30:         On Error Resume Next
40:         ouiOriginalMail = ounCurrNameSpace.GetItemFromID(EmailEntryID, EmailStoreID)
50:         Err.Clear()
            ' After the lookup, normal handling is restored so that a failing Attachments.Add
            ' jumps to L1 and the function returns False.
            On Error GoTo L1
            '-----------------------------------------------------------------------------------

60:         If ouiOriginalMail IsNot Nothing Then
70:             Files = Split(strPDFFiles, vbCrLf)

80:             For i = 0 To UBound(Files)

90:                 Application.DoEvents()

100:                FName = Files(i)
110:                If My.Computer.FileSystem.FileExists(FName) Then
120:                    fFound = True

130:                    ouiOriginalMail.Attachments.Add(FName)

140:                    On Error Resume Next
150:                    My.Computer.FileSystem.DeleteFile(FName)
160:                    Err.Clear()
                        ' Handling is restored after the best-effort delete, so the next
                        ' Attachments.Add failure is not silently skipped.
                        On Error GoTo L1
170:
                    End If
180:
                Next
                '
190:            If fFound Then
200:                On Error Resume Next
210:                If TypeOf ouiOriginalMail Is Outlook.MailItem Then
                        ' FlagStatus is set from intStickyMailFlag only for mail items, and an
                        ' error from it is cleared so it cannot affect the save result.
                        On Error Resume Next

220:                    ouiOriginalMail.FlagStatus = objGlobalSettings.intStickyMailFlag

                        Err.Clear()
230:
                    End If

240:                ouiOriginalMail.BillingInformation = "DEO"

250:                ouiOriginalMail.save
                    ' With Resume Next still active, Err.Number here reflects both the
                    ' BillingInformation assignment and the save, so a failure in either leaves
                    ' the result False.
                    If Err.Number = 0 Then
                        AttachPDFsToOriginalEmailItem = True
                    End If

260:                Err.Clear()
270:
                End If
                '
280:            ouiOriginalMail = Nothing
290:
            End If
300:
        End If
        '
310:    Exit Function
' An error routed here leaves the function's default result of False.
L1:
320:    Call subGlobalErrorHandler(Err.Description, Err.Number, Err.Erl, "mPipes.AttachPDFsToOriginalEmailItem")
        '
    End Function

#End Region

End Module
