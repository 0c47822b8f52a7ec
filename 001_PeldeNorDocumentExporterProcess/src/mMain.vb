' Converts a mail file and its folder of attachments into documents, mostly PDFs, in a separate
' process and reports results back through subSendMessage. Main splits the pipe-separated command
' line and either passes a batch XML file to ProcessXML or ProcessStickyXML, or converts one file
' itself. ConvertAttachmentsToPDF and ConvertAttachmentsToStickyPDF route each attachment by
' extension to Excel, PowerPoint, image or Word conversion. They then keep the PDFs separate,
' merge them, or merge them into the mail PDF. Main fills the mode fields and blnForward before
' these routines read them, and subEnd shuts the Office applications down last.
#Region "Imports"
Imports System.IO
Imports System.Math
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.ComponentModel
Imports System.Reflection
Imports PeldeNor.DocumentExporterHelper
Imports PeldeNor.DocumentExporterHelper.mGlobal
Imports PeldeNor.DocumentExporterHelper.mErrorHandling
Imports PeldeNor.DocumentExporterHelper.mFileHandling
Imports PeldeNor.DocumentExporterHelper.mTIFF
Imports PeldeNor.DocumentExporterHelper.mOutlookCode
Imports PeldeNor.DocumentExporterHelper.mWordAutomation
Imports PeldeNor.DocumentExporterHelper.mExcelAutomation
Imports PeldeNor.DocumentExporterHelper.mPowerPointAutomation
Imports PeldeNor.DocumentExporterHelper.mInterProcess
#End Region

''' <summary>
''' Holds all the process state as module fields, so every routine here sees the same mode and
''' forward settings for the life of the process.
''' </summary>
Module mMain
#Region "Member Variables"
    ''' <summary>
    ''' Used as the title of the message box shown when the process starts with no arguments.
    ''' </summary>
    Public Const TOOLBARNAME As String = "Email to PDF for Outlook (Process)"

    ''' <summary>
    ''' Checked after DoEvents at the top of each record in ProcessXML and ProcessStickyXML. Once it
    ''' is True, the remaining records are skipped, but the XML file is still deleted. Nothing in
    ''' this module sets it.
    ''' </summary>
    Public blnCancelProcessing As Boolean = False
    ''' <summary>
    ''' Set by Main from the forward argument. AttachmentsToPDF reads it to apply the
    ''' exclude-attachments setting, and ConvertAttachmentsToPDF passes it to the merger through
    ''' CInt, so True goes out as -1. ProcessXML has a parameter of the same name, but the routines
    ''' it calls still read this field, which Main sets to the same value first.
    ''' </summary>
    Public blnForward As Boolean = False
    ''' <summary>
    ''' Only the non-sticky XML branch of Main sets it, and only when the command line has four or
    ''' more fields; otherwise it stays False.
    ''' </summary>
    Public blnMergeItemsToPDF As Boolean = False

    ''' <summary>
    ''' Progress window. Every routine that shows it first replaces it with a new instance and sets
    ''' it to Nothing afterwards, so this initial instance is not shown by this module.
    ''' </summary>
    Private frmOutlookAlert As fOutlookAlert = New fOutlookAlert

    ''' <summary>
    ''' Path of the GUID-named file in the Windows temp folder whose text is announced by path in an
    ''' ATTACH_* message; every sender overwrites it.
    ''' </summary>
    Private strXMLIndexFile As String = ""
    ''' <summary>
    ''' Pipe- or newline-separated text written to strXMLIndexFile; despite the .xml extension it is
    ''' not XML. Its layout depends on the message, for example "result|entryID|storeID|" for
    ''' ATTACH_FILES_TO_ORIGINAL_MAIL.
    ''' </summary>
    Private strXMLIndexContent As String = ""

    ''' <summary>
    ''' Attachment mode for the non-sticky flows. Main loads the settings default, then the command
    ''' line may override it, and a -1 argument keeps the default. ConvertAttachmentsToPDF and
    ''' AttachmentsToPDF branch on it.
    ''' </summary>
    Private intChosenPDFExportFile As enPDFExportMode = -1
    ''' <summary>
    ''' Mode for the sticky flows, filled the same way from intPDFReAttachBack and read by
    ''' ConvertAttachmentsToStickyPDF and ProcessStickyXML. With LINK_BODY_STICKY_PDF the mail
    ''' itself is converted and the attachments are merged into it.
    ''' </summary>
    Private intChosenPDFStickyFile As enPDFExportMode = -1
#End Region

#Region "Method: Main"
    ''' <summary>
    ''' Field 0 is always the source file, with [WS] turned into spaces. For an .xml source, field 1
    ''' is either "StickyPDF" followed by the sticky mode, or the forward flag followed by the
    ''' export mode and, optionally, the merge and append flags. For other files, "StickyPDF" is
    ''' followed by entry ID, store ID, sticky mode and attachments folder. Any other field 1 is the
    ''' output path, followed by format, forward, export mode and attachments folder. If the source
    ''' file does not exist, nothing is converted and only subEnd runs.
    ''' </summary>
    Sub Main()

10:     On Error GoTo ErrHandler

20:     Dim strCmdArguments As String = ""
        ' Holds Split's string array late-bound. Reading past its end raises an error that the
        ' Resume Next sections swallow, so a missing trailing field leaves its variable unchanged.
        ' For example, with "a.rtf|out|17|0|-1" the attachments folder stays empty and
        ' AttachmentsToPDF returns "".
        Dim arrCmdArguments As Object
        ' Format code for the document branch. It is passed to the converter and turned into a
        ' name for the DOC_GENERATED message by GetDocumentFormatName, and AttachmentsToPDF
        ' converts attachments only when it equals wdFormatPDF. Main reports the merged file when
        ' one is returned, exists and the mode is not separate. With no merged path, or in
        ' separate mode, it reports the converted file if that exists. Forwarding then sends
        ' ATTACH_PDFS_TO_FORWARD_MAIL with "converted|merged|".
        Dim iFileFormat As Integer
50:     Dim strConvertedFile As String = ""
60:     Dim strDocumentFile As String = ""
70:     Dim blnAppendToExistingPDF As Boolean = False
80:     Dim strAttachmentsPDF As String = ""
90:     Dim strPDFExportMode As String = ""
100:    Dim strMergeFilePath As String = ""
110:    Dim strEmailEntryID As String = ""
120:    Dim strEmailStoreID As String = ""
130:    Dim strParamters As String = ""
150:    Dim strPDFLockFilePath As String = ""

160:    strCmdArguments = Command()

170:    If strCmdArguments = "" Then
180:        MsgBox("Invalid command!", vbCritical, TOOLBARNAME)
190:        End
200:    End If

210:    InitializeLanguagePhrases()

220:    objGlobalSettings = New cSettings
230:    objGlobalSettings.ReadSettings()

240:    intChosenPDFExportFile = objGlobalSettings.intAttachmentsPDF
250:    intChosenPDFStickyFile = objGlobalSettings.intPDFReAttachBack

260:    arrCmdArguments = Split(strCmdArguments, "|")

270:    If UBound(arrCmdArguments) = 0 Then arrCmdArguments(0) = strCmdArguments

280:    On Error Resume Next
290:    strDocumentFile = Replace(arrCmdArguments(0), "[WS]", " ")
300:    Err.Clear()

310:    On Error GoTo ErrHandler

320:    If My.Computer.FileSystem.FileExists(strDocumentFile) Then

330:        If LCase(GetExtensionNameWithoutDotFromFileName(strDocumentFile)) = "xml" Then

350:            On Error Resume Next

360:            Dim strXMLExportMode As String = arrCmdArguments(1)

370:            If strXMLExportMode = "StickyPDF" Then
                    'Sticky PDF
380:                intChosenPDFStickyFile = arrCmdArguments(2)

                    'Set as default
390:                If intChosenPDFStickyFile = -1 Then intChosenPDFStickyFile = objGlobalSettings.intPDFReAttachBack

400:                ProcessStickyXML(strDocumentFile)
410:            Else

420:                If UBound(arrCmdArguments) > 2 Then
430:                    blnMergeItemsToPDF = CInt(arrCmdArguments(3))
440:                    blnAppendToExistingPDF = CInt(arrCmdArguments(4))
450:                End If

460:                blnForward = CInt(arrCmdArguments(1))
470:                intChosenPDFExportFile = arrCmdArguments(2)

                    'Set as default
480:                If intChosenPDFExportFile = -1 Then intChosenPDFExportFile = objGlobalSettings.intAttachmentsPDF

490:                ProcessXML(strDocumentFile, blnForward, blnMergeItemsToPDF, blnAppendToExistingPDF)

500:            End If

510:        Else

520:            On Error Resume Next

530:            strPDFExportMode = Replace(arrCmdArguments(1), "[WS]", " ")

540:            If strPDFExportMode = "StickyPDF" Then
                    'Sticky Single Document PDF
550:                strEmailEntryID = arrCmdArguments(2)
560:                strEmailStoreID = arrCmdArguments(3)

570:                intChosenPDFStickyFile = arrCmdArguments(4)
575:                If intChosenPDFStickyFile = -1 Then intChosenPDFStickyFile = objGlobalSettings.intPDFReAttachBack

580:                On Error Resume Next

590:                strAttachmentsPDF = Replace(arrCmdArguments(5), "[WS]", " ")

600:                Err.Clear()

610:                If strEmailEntryID <> "" And strEmailStoreID <> "" Then

630:                    Dim strTempFolderPath As String = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & "\"

640:                    If Not My.Computer.FileSystem.DirectoryExists(strTempFolderPath) Then
650:                        On Error Resume Next
660:                        My.Computer.FileSystem.CreateDirectory(strTempFolderPath)
670:                        If Err.Number <> 0 Then
680:                            Err.Clear()
690:                            Exit Sub
700:                        End If
710:                    End If

                        '****
                        'Convert Email RTF to Word
                        '****
720:                    frmOutlookAlert = New fOutlookAlert
                        ' In this sticky single-mail branch the mail is converted only in
                        ' LINK_BODY_STICKY_PDF mode. In the other modes strConvertedFile and the
                        ' lock path stay empty, so the lock-file checks find nothing. A temp
                        ' folder that cannot be created ends Main earlier, before subEnd is
                        ' called.
                        frmOutlookAlert.lblMessage.Text = LANG_PLEASE_WAIT_REQUEST_PROCESSING
730:                    frmOutlookAlert.pb.Maximum = 100
740:                    frmOutlookAlert.pb.Minimum = 20
750:                    frmOutlookAlert.pb.Visible = True
760:                    frmOutlookAlert.Show()

770:                    If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_STICKY_PDF Then
780:                        strConvertedFile = fncClearEndSlash(strTempFolderPath) & "\" & GetValidNameEmbeddedPDF(enPDFExportMode.LINK_BODY_STICKY_PDF)
790:                        strConvertedFile = fncConvertRTF2WordDocuments(strDocumentFile, strConvertedFile, 17, False)

800:                        strPDFLockFilePath = strConvertedFile & "_LockToken"

810:                        If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
820:                            On Error Resume Next
830:                            My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
840:                            Err.Clear()
850:                        End If

860:                    End If

                        'Convert All Attachments to PDF
870:                    strMergeFilePath = ConvertAttachmentsToStickyPDF(strAttachmentsPDF, strTempFolderPath, strConvertedFile, strEmailEntryID, strEmailStoreID)

880:                    If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
890:                        On Error Resume Next
900:                        My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
910:                        Err.Clear()
920:                    End If

930:                    If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_SEPARATE_PDF Then

940:                        strXMLIndexContent = strMergeFilePath & "|" & strEmailEntryID & "|" & strEmailStoreID & "|"

950:                        strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
960:                        My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strXMLIndexContent, False)

970:                        strParamters = "ATTACH_FILES_TO_ORIGINAL_MAIL" & "|" & strXMLIndexFile & "|"
980:                        subSendMessage(strParamters)
990:                    End If

1000:                   frmOutlookAlert.Close()
1010:                   frmOutlookAlert = Nothing

1020:               End If
1030:           Else
                    'Document Files

1040:               strConvertedFile = strPDFExportMode

1050:               iFileFormat = arrCmdArguments(2)
1060:               blnForward = CInt(arrCmdArguments(3))
1070:               intChosenPDFExportFile = arrCmdArguments(4)
1075:               If intChosenPDFExportFile = -1 Then intChosenPDFExportFile = objGlobalSettings.intAttachmentsPDF

1080:               On Error Resume Next
1090:               strAttachmentsPDF = Replace(arrCmdArguments(5), "[WS]", " ")
1100:               Err.Clear()

1110:               On Error GoTo ErrHandler
1120:               If strConvertedFile <> "" Then
                        '*********************** Convert RTF Files to Word Documents ***********************
1130:                   frmOutlookAlert = New fOutlookAlert
1140:                   frmOutlookAlert.lblMessage.Text = LANG_PLEASE_WAIT_REQUEST_PROCESSING
1150:                   frmOutlookAlert.pb.Maximum = 100
1160:                   frmOutlookAlert.pb.Value = 98
1170:                   frmOutlookAlert.cmdCancel.Enabled = False
1180:                   frmOutlookAlert.pb.Visible = True
1190:                   frmOutlookAlert.Show()

1200:                   strConvertedFile = fncConvertRTF2WordDocuments(strDocumentFile, strConvertedFile, iFileFormat, False)

1210:                   strPDFLockFilePath = strConvertedFile & "_LockToken"

1220:                   If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
1230:                       On Error Resume Next
1240:                       My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
1250:                       Err.Clear()
1260:                   End If

1270:                   On Error GoTo ErrHandler

1280:                   strMergeFilePath = AttachmentsToPDF(strConvertedFile, strAttachmentsPDF, iFileFormat)

1290:                   Dim strFinalOutputFile As String = ""
1300:                   Dim strFileFormatName As String = GetDocumentFormatName(iFileFormat)
1310:                   Dim bolPassForwardFinalFileOutput As Boolean = False

                        ' Separate mode's result is a list of files, so the mail's file is reported.
1320:                   If strMergeFilePath <> "" And intChosenPDFExportFile <> enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
1330:                       If My.Computer.FileSystem.FileExists(strMergeFilePath) Then
1340:                           bolPassForwardFinalFileOutput = True
1350:                           strFinalOutputFile = strMergeFilePath
1360:                       End If
1370:                   Else
1380:                       If My.Computer.FileSystem.FileExists(strConvertedFile) Then
1390:                           bolPassForwardFinalFileOutput = True
1400:                           strFinalOutputFile = strConvertedFile
1410:                       End If
1420:                   End If

1430:                   If bolPassForwardFinalFileOutput Then
                            'Return final pdf file
1440:                       subSendMessage("DOC_GENERATED" & "|" & strFileFormatName & "|" & strFinalOutputFile)
1450:                   End If

1460:                   If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
1470:                       On Error Resume Next
1480:                       My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
1490:                       Err.Clear()
1500:                   End If

1510:                   If blnForward = True Then
1520:                       strXMLIndexContent = strConvertedFile & "|" & strMergeFilePath & "|"

1530:                       strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
1540:                       My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strXMLIndexContent, False)

1550:                       strParamters = "ATTACH_PDFS_TO_FORWARD_MAIL" & "|" & strXMLIndexFile & "|"
1560:                       subSendMessage(strParamters)
1570:                   End If

1580:                   frmOutlookAlert.Close()
1590:                   frmOutlookAlert = Nothing
1600:               End If

1610:           End If

1620:       End If

1630:   End If

1640:   frmOutlookAlert = Nothing
1650:   subEnd()
1660:   Exit Sub

' Reached from any step run under GoTo ErrHandler, with Erl supplying the numeric line label. This
' path reports the error and leaves Main without the subEnd call made on the normal path.
ErrHandler:
1670:   subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.Initialize")
    End Sub
#End Region

#Region "Method: AttachmentsToPDF"
    ''' <summary>
    ''' Returns "" unless attachments are wanted. When forwarding, a nonzero
    ''' intExcludeAttachmentPDFs drops them. Otherwise the folder must be named and exist, the
    ''' format must be wdFormatPDF and intExportAttachmentsToPDF must be nonzero. The output folder
    ''' and base name come from strParentMergedPDFPath when ProcessXML merges items, else from
    ''' DestinationFile. The result is what ConvertAttachmentsToPDF returns: a list in separate
    ''' mode, one merged path otherwise.
    ''' </summary>
    Public Function AttachmentsToPDF(ByVal DestinationFile As String, ByVal strAttachmentsTempFolderPath As String, ByVal intFileFormat As Integer, Optional ByVal strParentMergedPDFPath As String = "") As String
        '--- Embed all attachments to PDF

10:     On Error GoTo ErrHandler
        ' Stays "" on every skipped path, which Main reads as no merged file, so it reports the
        ' converted file instead.
        Dim strOutputPDFFileResult As String = ""

20:     Dim blnExportAttachments As Boolean = True

30:     If blnForward Then
40:         If objGlobalSettings.intExcludeAttachmentPDFs = 0 Then
50:             blnExportAttachments = True
60:         Else
70:             blnExportAttachments = False
80:         End If
90:     End If

100:    If blnExportAttachments Then
110:        If strAttachmentsTempFolderPath <> "" And intFileFormat = mWordAutomation.typExportToFile.wdFormatPDF And objGlobalSettings.intExportAttachmentsToPDF <> 0 Then
120:            If My.Computer.FileSystem.DirectoryExists(strAttachmentsTempFolderPath) Then
                    ' Folder the attachment PDFs go to. It is cleared for the sticky mode, where
                    ' they are merged into the mail PDF instead of written next to it.
                    Dim strPDFFilesExportFolder As String
                    ' Base name used for the subfolder; for example, "Mail" gives
                    ' "Mail_Attachments_PDF" when intOutputToSubFolder is set.
                    Dim strPDFFilesExportFileNameNoExt As String

130:                If strParentMergedPDFPath = "" Then
140:                    strPDFFilesExportFolder = fncClearEndSlash(GetParentFolderFromChildFolderPath(DestinationFile))
150:                    strPDFFilesExportFileNameNoExt = GetFileNameWithoutExtension(GetFolderNameFromPath(DestinationFile))
160:                Else
170:                    strPDFFilesExportFolder = fncClearEndSlash(GetParentFolderFromChildFolderPath(strParentMergedPDFPath))
180:                    strPDFFilesExportFileNameNoExt = GetFileNameWithoutExtension(GetFolderNameFromPath(strParentMergedPDFPath))
190:                End If

200:                Select Case intChosenPDFExportFile
                        ' Both modes that write attachment files share this folder rule; any mode
                        ' not listed keeps the derived folder with no subfolder.
                        Case enPDFExportMode.LINK_BODY_SEPARATE_PDF, enPDFExportMode.LINK_BODY_MERGE_PDF
210:                        If objGlobalSettings.intOutputToSubFolder Then
220:                            strPDFFilesExportFolder = fncClearEndSlash(strPDFFilesExportFolder) & "\" & strPDFFilesExportFileNameNoExt & "_Attachments_PDF"
230:                        Else
240:                            strPDFFilesExportFolder = fncClearEndSlash(strPDFFilesExportFolder)
250:                        End If

260:                    Case enPDFExportMode.LINK_BODY_STICKY_PDF
270:                        strPDFFilesExportFolder = ""
280:                End Select

290:                If strPDFFilesExportFolder <> "" Then
300:                    If Not My.Computer.FileSystem.DirectoryExists(strPDFFilesExportFolder) Then
310:                        On Error Resume Next
320:                        My.Computer.FileSystem.CreateDirectory(strPDFFilesExportFolder)
330:                        If Err.Number <> 0 Then
340:                            Err.Clear()
                                ' A folder that cannot be created gives no result rather than
                                ' writing elsewhere, and nothing is converted.
                                AttachmentsToPDF = ""
350:                            Exit Function
360:                        End If
370:                    End If
380:                End If

390:                strOutputPDFFileResult = ConvertAttachmentsToPDF(strAttachmentsTempFolderPath, strPDFFilesExportFolder, DestinationFile)
400:            End If
410:        End If
420:    End If

430:    Return strOutputPDFFileResult

440:    Exit Function

' The function then returns Nothing, which VB compares equal to "" in the callers.
ErrHandler:
450:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.AttachmentsToPDF")

    End Function
#End Region

#Region "Method: ConvertAttachmentsToPDF"
    ''' <summary>
    ''' Walks the attachment folder once, converting each supported non-PDF file and taking PDFs as
    ''' they are. It builds a newline-separated list in which every original PDF carries a
    ''' ".PASSWORD" suffix. Separate mode returns that list. Merge mode targets
    ''' "&lt;dest&gt;\&lt;mail name&gt;_AttachmentsMerged.pdf": one entry is copied there, and more
    ''' go to PerformPDFMerger with the mail PDF as the final file. Sticky mode merges into the mail
    ''' PDF path itself with the password flag set. There is no As clause, so the result is an
    ''' Object holding a string.
    ''' </summary>
    Public Function ConvertAttachmentsToPDF(ByVal strAttachmentFolderPath As String, ByVal strDestinationFolderPath As String, ByVal strEmailPDFFilePath As String)

10:     On Error GoTo ErrHandler
        ' Attachment folder; files are visited in GetFiles order, which sets the order of the list
        ' handed to the merger.
        Dim objFolder As DirectoryInfo
        ' Current attachment: its Name decides the route and its FullName is the converter input.
        Dim objFileInfo As FileInfo

        ' Path of the current attachment's PDF. It is set to "" when a PDF copy fails, which keeps
        ' that file out of the list and the count.
        Dim strTempPDF As String = ""
        ' Newline-separated list of attachment PDFs, for example "C:\Out\a.pdf" & vbNewLine &
        ' "C:\Att\b.pdf.PASSWORD".
        Dim strTempPDFFiles As String = ""
        ' Merge target; stays "" in separate mode.
        Dim strMergedPDF As String = ""
        ' Name plus ".pdf" for the clash check, since the path handed to the converters has no
        ' extension.
        Dim strExistingPDF As String = ""

        ' Sent to the merger as Abs(CInt(..)), so True becomes 1 rather than -1; only sticky mode
        ' sets it.
        Dim blnPDFOnUserPassword As Boolean = False
        ' Final file named to the merger: the mail PDF in merge mode, and "" in sticky mode, where
        ' the mail PDF is already the target.
        Dim strToBeFinalMergedPDF As String = ""

        ' Number of entries added to the list; at most one in merge mode means a copy is made
        ' instead of a merge.
        Dim lngTotalPDF As Long = 0

        ' Returned value: the list in separate mode, the merge target when a copy or merge was
        ' started, and "" otherwise.
        Dim strFinalPDF As String = ""

20:     If My.Computer.FileSystem.DirectoryExists(strAttachmentFolderPath) Then
30:         objFolder = My.Computer.FileSystem.GetDirectoryInfo(strAttachmentFolderPath)

40:         If Not objFolder Is Nothing Then
50:             lngTotalPDF = 0
60:             For Each objFileInfo In objFolder.GetFiles()

70:                 If IsSupportedSourceFileFormat(objFileInfo.Name) Then

80:                     If LCase(GetExtensionNameWithoutDotFromFileName(objFileInfo.Name)) <> "pdf" Then
90:                         If intChosenPDFExportFile = enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
100:                            strTempPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(objFileInfo.Name)
110:                            strExistingPDF = strTempPDF & ".pdf"

120:                            If My.Computer.FileSystem.FileExists(strExistingPDF) Then
130:                                strTempPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(objFileInfo.Name) & "_" & GetRandom(111, 999)
140:                            End If

150:                        Else
160:                            strTempPDF = fncClearEndSlash(fncGetTempPath()) & "\" & GetFileNameWithoutExtension(objFileInfo.Name) & "_" & GetRandom(111111, 999999)

170:                        End If

180:                        If IsExcelDocs(objFileInfo.Name) Then
190:                            strTempPDF = fncConvertExcelDocumentsToPDF(objFileInfo.FullName, strTempPDF, 17, False)

200:                        ElseIf IsPowerPointDocs(objFileInfo.Name) Then
210:                            strTempPDF = fncConvertPowerPointDocumentsToPDF(objFileInfo.FullName, strTempPDF, 17, True)

220:                        ElseIf IsImageDocs(objFileInfo.Name) Then
230:                            strTempPDF = fncConvertImageToPDF(objFileInfo.Name, objFileInfo.FullName, strTempPDF, 17)

240:                        Else
                                'Check HTML Strip Style
250:                            If objGlobalSettings.intIgnoreStylesInHTMLAttachment Then
260:                                If IsHTMLDocs(objFileInfo.Name) Then
                                        ' Reading and rewriting the attachment may fail without
                                        ' stopping the run. This Resume Next stays in force for
                                        ' the rest of the function, so later failures are passed
                                        ' over instead of reaching ErrHandler. Only the exact tags
                                        ' "<style>", "<STYLE>" and "<Style>" get comment markers;
                                        ' a tag with attributes, such as "<style type=...>", is
                                        ' not matched.
                                        On Error Resume Next
270:                                    Dim strContentHTMLFile As String = My.Computer.FileSystem.ReadAllText(objFileInfo.FullName)

280:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<style>", "<!-- <style>")
290:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<STYLE>", "<!-- <STYLE>")
300:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<Style>", "<!-- <Style>")
310:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</style>", "</style> -->")
320:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</STYLE>", "</STYLE> -->")
330:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</Style>", "</Style> -->")

340:                                    My.Computer.FileSystem.WriteAllText(objFileInfo.FullName, strContentHTMLFile, False)
                                        ' Drops any read or write error so it is not left in Err
                                        ' for the checks that follow, such as the copy check
                                        ' further down.
                                        Err.Clear()
350:                                End If
360:                            End If

370:                            strTempPDF = fncConvertRTF2WordDocuments(objFileInfo.FullName, strTempPDF, 17, False)
380:                        End If

390:                    Else
400:                        If intChosenPDFExportFile = enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
410:                            strTempPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & objFileInfo.Name
420:                            If My.Computer.FileSystem.FileExists(strTempPDF) Then
430:                                strTempPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(objFileInfo.Name) & "_" & GetRandom(111, 999) & ".pdf"
440:                            End If

                                'Copy pdf file to output folder
450:                            On Error Resume Next
460:                            My.Computer.FileSystem.CopyFile(objFileInfo.FullName, strTempPDF)
470:                            If Err.Number <> 0 Then
480:                                strTempPDF = ""
490:                            End If
500:                            Err.Clear()

510:                        Else
520:                            strTempPDF = objFileInfo.FullName

530:                        End If

540:                        strTempPDF = strTempPDF & ".PASSWORD"
550:                    End If

560:                    If strTempPDF <> "" Then
570:                        If strTempPDFFiles = "" Then
580:                            strTempPDFFiles = strTempPDF
590:                        Else
600:                            strTempPDFFiles = strTempPDFFiles & vbNewLine & strTempPDF
610:                        End If

620:                        lngTotalPDF = lngTotalPDF + 1
630:                    End If
640:                End If

650:            Next
660:        End If

670:        objFolder = Nothing
680:    End If

690:    If intChosenPDFExportFile = enPDFExportMode.LINK_BODY_MERGE_PDF Then
700:        strMergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(strEmailPDFFilePath) & "_AttachmentsMerged.pdf"

710:        On Error Resume Next
720:        If My.Computer.FileSystem.FileExists(strMergedPDF) Then
                ' Removed first so that a failed copy or merge does not leave an older file that
                ' Main would report as the result.
                My.Computer.FileSystem.DeleteFile(strMergedPDF)
            End If
730:        Err.Clear()

740:        blnPDFOnUserPassword = False
750:        strToBeFinalMergedPDF = strEmailPDFFilePath
760:    ElseIf intChosenPDFExportFile = enPDFExportMode.LINK_BODY_STICKY_PDF Then
770:        strMergedPDF = strEmailPDFFilePath
780:        blnPDFOnUserPassword = True
790:        strToBeFinalMergedPDF = ""
800:    End If

810:    If intChosenPDFExportFile <> enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
            'Merge Operation
820:        If lngTotalPDF <= 1 Then
830:            If intChosenPDFExportFile = enPDFExportMode.LINK_BODY_MERGE_PDF Then
840:                On Error Resume Next
                    ' A single entry is copied to the merge target as is, so the PASSWORD marker
                    ' must come off first. With no entries the copy of "" fails silently and the
                    ' returned target names no file, so Main sends no DOC_GENERATED message.
                    strTempPDFFiles = Replace(strTempPDFFiles, ".PASSWORD", "")
850:                My.Computer.FileSystem.CopyFile(strTempPDFFiles, strMergedPDF, True)
860:                Err.Clear()
870:                strTempPDFFiles = ""
880:                strFinalPDF = strMergedPDF
890:            End If
900:        End If

910:        If strTempPDFFiles <> "" Then
                ' Pipe-separated argument string for PerformPDFMerger, with each path wrapped by
                ' GetFriendlyCommandParameterString.
                Dim strFriendlyCustomizedWatermark As String = ""

                ' Fields are: files, target, intEmailAtEnd, forward as CInt (-1 or 0), password
                ' flag as 0 or 1, a fixed 0, and the final file. For example, in merge mode, not
                ' forwarding, with two files:
                ' "<files>|<dest>\Mail_AttachmentsMerged.pdf|<intEmailAtEnd>|0|0|0|<mail pdf>|"
                ' before the paths are wrapped.
                strFriendlyCustomizedWatermark = GetFriendlyCommandParameterString(strTempPDFFiles) & "|" & GetFriendlyCommandParameterString(strMergedPDF) & "|" & objGlobalSettings.intEmailAtEnd & "|" & CInt(blnForward) & "|" & Abs(CInt(blnPDFOnUserPassword)) & "|" & "0" & "|" & GetFriendlyCommandParameterString(strToBeFinalMergedPDF) & "|"
                ' The target path is returned whether or not the merge succeeds, so Main checks
                ' that the file exists before reporting it.
                PerformPDFMerger(strFriendlyCustomizedWatermark)

930:            strFinalPDF = strMergedPDF
940:        End If
950:    Else
960:        strFinalPDF = strTempPDFFiles
970:    End If

        ' In separate mode this list can hold ".PASSWORD"-suffixed entries, which is why Main
        ' reports the converted mail rather than this value there.
        Return strFinalPDF

980:    Exit Function

' Reports the error, and the function returns Nothing.
ErrHandler:
990:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.ConvertAttachmentsToPDF")
    End Function
#End Region

#Region "Method: fncConvertImageToPDF"
    ''' <summary>
    ''' Converts one image through an HTML page. TIFFs first try the multi-frame route. If that
    ''' yields "" or Nothing, GetBestFitSize gives the image source for the page plus a width and
    ''' height, and an empty source means no PDF. wdSaveFormat is passed through to the converter
    ''' unchanged.
    ''' </summary>
    Public Function fncConvertImageToPDF(ByVal imageName As String, ByVal strImagePath As String, ByVal strOutputFile As String, ByVal wdSaveFormat As Integer) As String

10:     On Error GoTo ErrHandler
        ' Filled by GetBestFitSize; a width of 0 makes SaveImageToHTMLFile leave out the size
        ' attributes.
        Dim bestFitWidth As Integer
        Dim bestFitHeight As Integer
        ' Used as the img src by SaveImageToHTMLFile.
        Dim bestFitSize As String
60:     Dim strPDF As String = ""

70:     If IsTiffFile(strImagePath) Then
80:         strPDF = SaveMultiTIFFToPdf(strImagePath, strOutputFile, wdSaveFormat)
90:     End If

100:    If strPDF = "" Then
110:        bestFitSize = GetBestFitSize(strImagePath, bestFitWidth, bestFitHeight)

120:        If bestFitSize <> "" Then
130:            strPDF = SaveImageToHTMLFile(imageName, bestFitSize, bestFitWidth, bestFitHeight, strOutputFile, wdSaveFormat)
140:        Else
150:            strPDF = bestFitSize
160:        End If
170:    End If

180:    Return strPDF

' Reports the error and returns Nothing, which the attachment loops treat like "", so the
' attachment is left out of their list.
ErrHandler:
200:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.fncConvertImageToPDF")
210:    Err.Clear()
    End Function
#End Region

#Region "Method: SaveImageToHTMLFile"
    ''' <summary>
    ''' Writes a small HTML page into the Windows temp folder, with the file name as a caption above
    ''' one img tag. It converts the page with fncConvertRTF2WordDocuments and then deletes it.
    ''' strImagePath goes into src exactly as given. For example, caption "photo.png" with width 600
    ''' and height 400 gives an img tag with width="600" height="400".
    ''' </summary>
    Public Function SaveImageToHTMLFile(ByVal imageName As String, ByVal strImagePath As String, ByVal bestFitWidth As Integer, ByVal bestFitHeight As Integer, ByVal strOutputFile As String, ByVal wdSaveFormat As Integer) As String
        ' Any error before the delete jumps to ErrHandler, which does not remove the temp page.
        On Error GoTo ErrHandler
        ' Converter result; stays "" if the page was not written.
        Dim strRTF As String = ""

        ' The GUID name keeps pages from different attachments or runs apart.
        Dim strRichText As String = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".htm"
20:     Dim strHTML As String = "<html>"
30:     strHTML = strHTML & vbNewLine & "<head>"
40:     strHTML = strHTML & vbNewLine & "<meta http-equiv=""Content-Type"" content=""text/html; charset=windows-1252"">"
50:     strHTML = strHTML & vbNewLine & "<title>Image</title>"
60:     strHTML = strHTML & vbNewLine & "</head>"
70:     strHTML = strHTML & vbNewLine & "<body>"

80:     strHTML = strHTML & vbNewLine & "<p>" & imageName & "<br>"

140:    If bestFitWidth = 0 Then
150:        strHTML = strHTML & vbNewLine & "<img border=""0"" src=""" & strImagePath & """>"
160:    Else
170:        strHTML = strHTML & vbNewLine & "<img border=""0"" src=""" & strImagePath & """ width=""" & bestFitWidth & """ height=""" & bestFitHeight & """>"
180:    End If
190:    strHTML = strHTML & vbNewLine & "</p>"

200:    strHTML = strHTML & vbNewLine & "</body>"
210:    strHTML = strHTML & vbNewLine & "</html>"

220:    My.Computer.FileSystem.WriteAllText(strRichText, strHTML, False)
230:    If strRichText <> "" Then
240:        If My.Computer.FileSystem.FileExists(strRichText) Then
250:            strRTF = fncConvertRTF2WordDocuments(strRichText, strOutputFile, wdSaveFormat, False)
260:        End If
270:    End If

280:    On Error Resume Next
290:    My.Computer.FileSystem.DeleteFile(strRichText)
300:    Err.Clear()

        ' Returns the converter's path, or "" if the page was never converted.
        SaveImageToHTMLFile = strRTF
        ' Keeps the normal path from running into the handler.
        Exit Function
' Returns Nothing after reporting, so the caller gets no PDF for this image.
ErrHandler:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.SaveImageToHTMLFile")
        Err.Clear()
    End Function
#End Region

#Region "Method: SaveMultiTIFFToPdf"
    ''' <summary>
    ''' Splits the frames into a GUID-named temp folder and puts one paragraph per frame on a single
    ''' HTML page. For example, a three-frame "scan.tif" gets the heading "scan.tif (3 Frames)"
    ''' followed by three images. The frame count is the number of files in that folder, and the
    ''' frames follow their numbers 0, 1, 2… as the split names them. If the split fails or gives
    ''' no files, Nothing is returned and the caller falls back to the single-image page.
    ''' </summary>
    Public Function SaveMultiTIFFToPdf(ByVal strImagePath As String, ByVal strOutputFile As String, ByVal wdSaveFormat As Integer) As String
10:     On Error GoTo ErrHandler
20:     Dim result As String = ""
30:     Dim strFilePath As String = ""
        ' Image source for each frame, from GetBestFitSize, used as the img src just as on the
        ' single-image page.
        Dim bestFitSize As String
        ' Per-frame size from GetBestFitSize; a width of 0 leaves the size attributes out.
        Dim imgBestWidth As Integer
        Dim imgBestHeight As Integer

110:    Dim folderName As String = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID()

120:    If (Not SplitMultiTIFF(strImagePath, folderName)) Then Exit Function

130:    If My.Computer.FileSystem.DirectoryExists(folderName) Then
140:        Dim objFolder As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(folderName)

150:        If objFolder.GetFiles.Count > 0 Then

                ' Built in memory and written once, after every frame has been added.
                Dim strHTML As String

160:            Dim imageFileName As String = fncGetFileName(strImagePath)

170:            Dim imageTotalFrames As Integer = objFolder.GetFiles.Count

190:            strHTML = "<html>"
200:            strHTML = strHTML & vbNewLine & "<head>"
210:            strHTML = strHTML & vbNewLine & "<meta http-equiv=""Content-Type"" content=""text/html; charset=windows-1252"">"
220:            strHTML = strHTML & vbNewLine & "<title>Image</title>"
230:            strHTML = strHTML & vbNewLine & "</head>"
240:            strHTML = strHTML & vbNewLine & "<body>"

250:            strHTML = strHTML & vbNewLine & "<p><b>" & imageFileName & "</b> (" & imageTotalFrames & " Frames)</p>"

                ' Caption for each frame: its file name as produced by the split.
                Dim strImage As String
                ' The sort converts each base name with CInt, so "10" follows "2" rather than "1".
                ' A base name that is not a number makes the sort throw, and ErrHandler turns that
                ' into a Nothing result, so the caller builds the single-image page instead.
                Dim objFileInfo As FileInfo

260:            For Each objFileInfo In objFolder.GetFiles.OrderBy(Function(objFile) CInt(Path.GetFileNameWithoutExtension(objFile.Name)))
270:                strFilePath = objFileInfo.FullName

280:                strImage = objFileInfo.Name

290:                bestFitSize = GetBestFitSize(strFilePath, imgBestWidth, imgBestHeight)

300:                strHTML = strHTML & vbNewLine & "<p>" & strImage & "<br>"

310:                If imgBestWidth = 0 Then
320:                    strHTML = strHTML & vbNewLine & "<img border=""0"" src=""" & bestFitSize & """>"
330:                Else
340:                    strHTML = strHTML & vbNewLine & "<img border=""0"" src=""" & bestFitSize & """ width=""" & imgBestWidth & """ height=""" & imgBestHeight & """>"
350:                End If

360:                strHTML = strHTML & vbNewLine & "</p>"

370:            Next

380:            strHTML = strHTML & vbNewLine & "</body>"
390:            strHTML = strHTML & vbNewLine & "</html>"

400:            Dim strFilePathHTML As String = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".htm"

410:            My.Computer.FileSystem.WriteAllText(strFilePathHTML, strHTML, False)

420:            If strFilePathHTML <> "" Then
430:                If My.Computer.FileSystem.FileExists(strFilePathHTML) Then
440:                    result = fncConvertRTF2WordDocuments(strFilePathHTML, strOutputFile, wdSaveFormat, False)
450:                End If
460:            End If

470:            On Error Resume Next
480:            My.Computer.FileSystem.DeleteFile(strFilePathHTML)
490:            Err.Clear()
500:        End If
510:    End If

520:    Return result

530:    Exit Function

' Returns Nothing, which fncConvertImageToPDF treats like "" and answers by embedding the file as
' one image.
ErrHandler:
540:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.SaveMultiTIFFToPdf")
550:    Err.Clear()
    End Function
#End Region

#Region "Method: IsSupportedSourceFileFormat"
    ''' <summary>
    ''' Gatekeeper for the attachment loops: files with other extensions are skipped and are neither
    ''' converted nor counted. Any extension here that is not in the Excel, PowerPoint or image
    ''' lists goes to the Word route, so "txt" or "odt" is converted by Word. These lists must
    ''' therefore match IsExcelDocs, IsPowerPointDocs and IsImageDocs. Matching uses LCase, so
    ''' "REPORT.DOCX" counts.
    ''' </summary>
    Public Function IsSupportedSourceFileFormat(ByVal strFile As String) As Boolean
        Dim bolSupportedFormat As Boolean = False
        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strFile)

        Select Case LCase(extName)

            '--- Direct file
            Case "docx", "docm", "xml", "doc", "htm", "html", "mht", "mhtml", "dotx", "dotm", "dot", "rtf", "txt", "odt", "wpd", "wps", "pdf"
                ' These are converted through Word, except pdf, which the loops take as an
                ' existing PDF.
                bolSupportedFormat = True

            '--- Excel
            Case "xl", "xlsx", "xlsm", "xlsb", "xlam", "xltx", "xltm", "xls", "xlt", "xla", "xlm", "xlw", "odc", "uxdc", "ods", "csv", "prn"
                ' Same list as IsExcelDocs.
                bolSupportedFormat = True

            '--- PowerPoint
            Case "pptx", "ppt", "pptm", "ppsx", "pps", "ppsm", "potx", "pot", "potm", "odp"
                ' Same list as IsPowerPointDocs.
                bolSupportedFormat = True

            '--- Image
            Case "bmp", "cut", "dcx", "dds", "ico", "gif", "jpg", "jpeg", "lbm", "lif", "mdl", "pcd", "pcx", "pic", "png", "pnm", "psd", "psp", "sgi", "raw", "tga", "tif", "tiff", "act", "pal", "wal"
                ' Same list as IsImageDocs.
                bolSupportedFormat = True

            Case Else
                bolSupportedFormat = False
        End Select

        Return bolSupportedFormat

    End Function
#End Region

#Region "Method: IsExcelDocs"
    ''' <summary>
    ''' Routes spreadsheet-like extensions, including csv and prn, to the Excel converter rather
    ''' than Word.
    ''' </summary>
    Public Function IsExcelDocs(ByVal strFile As String) As Boolean
        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strFile)
        Select Case LCase(extName)
            '--- Excel
            Case "xl", "xlsx", "xlsm", "xlsb", "xlam", "xltx", "xltm", "xls", "xlt", "xla", "xlm", "xlw", "odc", "uxdc", "ods", "csv", "prn"
                ' Sets the return value through the function name; End Select then ends the
                ' function with True.
                IsExcelDocs = True
            Case Else
                Return False
        End Select

    End Function
#End Region

#Region "Method: IsHTMLDocs"
    ''' <summary>
    ''' Only htm and html are style-stripped; mht and mhtml go to Word untouched.
    ''' </summary>
    Public Function IsHTMLDocs(ByVal strFile As String) As Boolean
        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strFile)
        Select Case LCase(extName)
            '--- HTML Files
            Case "htm", "html"
                IsHTMLDocs = True
            Case Else
                Return False
        End Select
    End Function
#End Region

#Region "Method: IsPowerPointDocs"
    ''' <summary>
    ''' The odp case sends OpenDocument presentations to PowerPoint.
    ''' </summary>
    Public Function IsPowerPointDocs(ByVal strFile As String) As Boolean
        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strFile)
        Select Case LCase(extName)
            '--- PowerPoint
            Case "pptx", "ppt", "pptm", "ppsx", "pps", "ppsm", "potx", "pot", "potm", "odp"
                IsPowerPointDocs = True
            Case Else
                Return False
        End Select
    End Function
#End Region

#Region "Method: IsImageDocs"
    ''' <summary>
    ''' Any match sends the file to fncConvertImageToPDF, where tif and tiff take the multi-frame
    ''' route first.
    ''' </summary>
    Public Function IsImageDocs(ByVal strFile As String) As Boolean
        Dim bolImageFormat As Boolean = False
        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strFile)
        Select Case LCase(extName)
            '--- Image
            Case "bmp", "cut", "dcx", "dds", "ico", "gif", "jpg", "jpeg", "lbm", "lif", "mdl", "pcd", "pcx", "pic", "png", "pnm", "psd", "psp", "sgi", "raw", "tga", "tif", "tiff", "act", "pal", "wal"
                bolImageFormat = True
            Case Else
                bolImageFormat = False
        End Select

        Return bolImageFormat
    End Function
#End Region

#Region "Method: IsWebImages"
    ''' <summary>
    ''' Five common image formats, matched without regard to case.
    ''' </summary>
    Public Function IsWebImages(ByVal strfile As String) As Boolean
        Dim bolWebImages As Boolean = False

        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strfile)

        Select Case LCase(extName)

            '--- Web Images: bmp, gif, jpeg, jpg, png
            Case "bmp", "gif", "jpg", "jpeg", "png"
                bolWebImages = True

            Case Else
                bolWebImages = False
        End Select

        Return bolWebImages

    End Function
#End Region

#Region "Method: IsTiffFile"
    ''' <summary>
    ''' Decides by extension only, so a file named .tif is split as a TIFF whatever its content.
    ''' </summary>
    Public Function IsTiffFile(ByVal strfile As String) As Boolean
        Dim bolTiffFile As Boolean = False

        Dim extName As String
        extName = GetExtensionNameWithoutDotFromFileName(strfile)

        Select Case LCase(extName)
            '--- TIFF Images: tif, tiff
            Case "tif", "tiff"
                bolTiffFile = True

            Case Else
                bolTiffFile = False

        End Select

        Return bolTiffFile

    End Function
#End Region

#Region "Method: ProcessXML"
    ''' <summary>
    ''' Handles a batch file of &lt;ConvertFile&gt; records read by child position: 0 is the format
    ''' code, 1 the source file, 2 the output path and 3 the attachments folder. Each source that
    ''' exists and has a non-empty output path is converted, and attachments are converted only when
    ''' not forwarding. Outputs are merged into the first &lt;PDFFilePath&gt; text plus ".pdf", or
    ''' listed one per line for ATTACH_FILES_TO_NEW_MAIL when forwarding without merging. With
    ''' forward and merge both set, no attachments are converted and the mail PDFs are merged with
    ''' forward sent as -1.
    ''' </summary>
    Public Sub ProcessXML(ByVal strXMLPath As String, ByVal blnForward As Boolean, ByVal blnMergeItemsToPDF As Boolean, Optional ByVal blnAppendToExistingPDF As Boolean = False)
10:     Dim intTotalRecords As Integer = 0
20:     Dim intCount As Integer = 0
30:     Dim strPdf1 As String = ""
40:     Dim strConvertedDocumentsFiles As String = ""

50:     Dim intConvertFileProgress As Integer = 0

60:     Dim objXmlDoc As XmlDocument = Nothing
        ' Reused: first for <PDFFilePath>, then for the records.
        Dim objNodeList As XmlNodeList
80:     Dim strMergedPDFFile As String = ""
90:     Dim strMergedPDFFilePath As String = ""
110:    Dim strAttachmentsFolder As String = ""
130:    Dim strOutputString As String = ""

140:    On Error GoTo ErrHandler
150:    objXmlDoc = New XmlDocument
        ' Setting XmlResolver to Nothing stops the loader from fetching external DTDs or entities
        ' named in the file.
        objXmlDoc.XmlResolver = Nothing
160:    objXmlDoc.Load(strXMLPath)

170:    If blnMergeItemsToPDF Then
180:        objNodeList = objXmlDoc.GetElementsByTagName("PDFFilePath")
190:        If Not objNodeList Is Nothing Then
200:            If objNodeList.Count > 0 Then
210:                strMergedPDFFilePath = objNodeList.Item(0).ChildNodes.Item(0).InnerText

220:                If strMergedPDFFilePath <> "" Then
230:                    strMergedPDFFilePath = strMergedPDFFilePath & ".pdf"
240:                End If
250:            End If
260:        End If
270:    End If

280:    objNodeList = objXmlDoc.GetElementsByTagName("ConvertFile")

290:    If (Not objNodeList Is Nothing) Then

300:        intTotalRecords = objNodeList.Count

310:        If objNodeList.Count > 0 Then

320:            frmOutlookAlert = New fOutlookAlert
330:            frmOutlookAlert.pb.Maximum = intTotalRecords
340:            frmOutlookAlert.pb.Minimum = 0
350:            frmOutlookAlert.pb.Visible = True
360:            frmOutlookAlert.Show()

                'Sorting "ConvertFile" Tags in Attributes.
370:            For intCount = 0 To intTotalRecords - 1
380:                Application.DoEvents()
                    'User Cancels Progress - exit progress.
390:                If blnCancelProcessing Then Exit For
400:                On Error Resume Next
410:                frmOutlookAlert.pb.Value = intCount
420:                frmOutlookAlert.lblMessage.Text = LANG_PLEASE_WAIT_REQUEST_PROCESSING

430:                intConvertFileProgress = objNodeList.Item(intCount).ChildNodes.Item(0).ChildNodes(0).InnerText
440:                On Error Resume Next
                    'an empty folder field leaves the read below failing: no record keeps the one before's folder
445:                strAttachmentsFolder = ""
450:                strConvertedDocumentsFiles = objNodeList.Item(intCount).ChildNodes.Item(1).ChildNodes(0).InnerText
460:                strPdf1 = objNodeList.Item(intCount).ChildNodes.Item(2).ChildNodes(0).InnerText
470:                strAttachmentsFolder = objNodeList.Item(intCount).ChildNodes.Item(3).ChildNodes(0).InnerText

480:                Err.Clear()
490:                On Error GoTo ErrHandler

500:                If My.Computer.FileSystem.FileExists(strConvertedDocumentsFiles) Then
                        'No converting of documents with empty paths
510:                    If strPdf1 <> "" Then
                            'Convert the Passed Files to Word Documents.
520:                        strPdf1 = fncConvertRTF2WordDocuments(strConvertedDocumentsFiles, strPdf1, intConvertFileProgress, False)

530:                        If Not blnForward Then
540:                            If Not blnMergeItemsToPDF Then
550:                                AttachmentsToPDF(strPdf1, strAttachmentsFolder, intConvertFileProgress)
560:                            Else
570:                                AttachmentsToPDF(strPdf1, strAttachmentsFolder, intConvertFileProgress, strMergedPDFFilePath)
580:                            End If
590:                        End If

600:                        If blnForward And Not blnMergeItemsToPDF Then
610:                            If strOutputString = "" Then
620:                                strOutputString = strPdf1
630:                            Else
640:                                strOutputString = strOutputString & vbNewLine & strPdf1
650:                            End If
660:                        Else
670:                            If blnMergeItemsToPDF Then
680:                                If strMergedPDFFile = "" Then
690:                                    strMergedPDFFile = strPdf1
700:                                Else
710:                                    strMergedPDFFile = strMergedPDFFile & vbNewLine & strPdf1
720:                                End If
730:                            End If

740:                        End If
750:                    End If
760:                End If
770:            Next intCount

890:            If blnMergeItemsToPDF Then
                    'Merge all files to one pdf
900:                If strMergedPDFFilePath <> "" Then

910:                    Dim strFriendlyCustomizedWatermark As String = ""

                        ' Fields are: files, target, intEmailAtEnd, forward and append as CInt (-1
                        ' or 0), and intAppendPDFOption. With no <PDFFilePath> text nothing is
                        ' merged, and because merge mode skips the forward branch, no message is
                        ' sent either.
                        strFriendlyCustomizedWatermark = GetFriendlyCommandParameterString(strMergedPDFFile) & "|" & GetFriendlyCommandParameterString(strMergedPDFFilePath) & "|" & objGlobalSettings.intEmailAtEnd & "|" & CInt(blnForward) & "|" & CInt(blnAppendToExistingPDF) & "|" & objGlobalSettings.intAppendPDFOption & "|"
                        ' Runs once after the loop, so a cancelled run merges only the records
                        ' finished before the cancel.
                        PerformPDFMerger(strFriendlyCustomizedWatermark)
920:                End If
930:            Else

940:                If blnForward Then
950:                    If strOutputString <> "" Then
                            ' Carries the index file path in an ATTACH_FILES_TO_NEW_MAIL message;
                            ' the index lists one converted file per line.
                            Dim strParamters As String

970:                        strXMLIndexContent = strOutputString

980:                        strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
990:                        My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strXMLIndexContent, False)

1000:                       strParamters = "ATTACH_FILES_TO_NEW_MAIL" & "|" & strXMLIndexFile & "|"
1010:                       subSendMessage(strParamters)
1020:                   End If
1030:               End If
1040:           End If

780:            frmOutlookAlert.Close()
790:            frmOutlookAlert = Nothing
1050:       End If
1060:   End If
1070:   objXmlDoc = Nothing

1080:   objNodeList = Nothing

        'Delete temporary xml mapping file
1090:   On Error Resume Next
1100:   My.Computer.FileSystem.DeleteFile(strXMLPath)
1110:   Err.Clear()
1120:   Exit Sub

' Reached by errors outside the Resume Next windows; on this path the XML file is kept.
ErrHandler:
1130:   subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.ProcessXML")
    End Sub
#End Region

#Region "Method: subEnd"
    ''' <summary>
    ''' Releases the settings, the Outlook objects and the progress form, then shuts down Word,
    ''' PowerPoint and Excel. Resume Next lets every step run even if an earlier one fails. Main
    ''' calls it only on its normal exit path.
    ''' </summary>
    Sub subEnd()
10:     On Error Resume Next

20:     objGlobalSettings = Nothing

30:     subKillOutlookObjects()

60:     frmOutlookAlert = Nothing

70:     ShutdownWord()
80:     ShutdownPowerPoint()
90:     ShutdownExcel()

        ' Clears any error swallowed above, so none is left in Err when Main returns.
        Err.Clear()
230:    Exit Sub

240:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.Terminate")

    End Sub
#End Region

#Region "Method: GetValidNameEmbeddedPDF"
    ''' <summary>
    ''' Builds a base file name, without extension, from the tag settings. In separate mode the
    ''' order is chosen by intTagToEmbedPDFMode1: tag "PDF_" with "Report" gives "PDF_Report" when
    ''' the mode is 0 and "ReportPDF_" otherwise. Merge and sticky modes both read
    ''' strTagToEmbeddedPDF2 and add the file name in parentheses. Any other mode returns "".
    ''' </summary>
    Private Function GetValidNameEmbeddedPDF(ByVal intEmbedType As enPDFExportMode, Optional ByVal strFileName As String = "") As String
10:     On Error GoTo ErrHandler
20:     Dim strTagName As String = ""

30:     Select Case intEmbedType
            ' An empty strFileName leaves just the trimmed tag.
            Case enPDFExportMode.LINK_BODY_SEPARATE_PDF
40:             strTagName = Trim(objGlobalSettings.strTagToEmbeddedPDF1)

60:             If strFileName <> "" Then
70:                 If objGlobalSettings.intTagToEmbedPDFMode1 = 0 Then
80:                     strTagName = strTagName & strFileName
90:                 Else
100:                    strTagName = strFileName & strTagName
110:                End If
120:            End If

130:        Case enPDFExportMode.LINK_BODY_MERGE_PDF
140:            strTagName = Trim(objGlobalSettings.strTagToEmbeddedPDF2)
150:            If strTagName = "" Then
                    ' Default when the merge tag is blank; with strFileName "3" the result is
                    ' "All_Attachments(3)".
                    strTagName = "All_Attachments"
                End If

                ' ConvertAttachmentsToStickyPDF passes the attachment count here.
                strTagName = strTagName & "(" & strFileName & ")"

160:        Case enPDFExportMode.LINK_BODY_STICKY_PDF
170:            strTagName = Trim(objGlobalSettings.strTagToEmbeddedPDF2)
180:            If strTagName = "" Then
                    ' Default when the tag is blank; called with no file name, it yields
                    ' "All_Attachments_and_Email()".
                    strTagName = "All_Attachments_and_Email"
                End If

                ' The attachment count goes into these parentheses later, when the converted mail
                ' PDF is renamed.
                strTagName = strTagName & "(" & strFileName & ")"

190:    End Select

200:    Return strTagName
' Reports the error, and the function then returns Nothing.
ErrHandler:
220:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.GetValidNameEmbeddedPDF")
    End Function
#End Region

#Region "Method: ConvertAttachmentsToStickyPDF"
    ''' <summary>
    ''' Sticky counterpart of ConvertAttachmentsToPDF, driven by intChosenPDFStickyFile and writing
    ''' into the per-mail GUID temp folder. Non-PDF attachments are named through the separate-mode
    ''' tag, falling back to the bare name plus a random number on a clash. Merge mode targets
    ''' "&lt;tag&gt;(N).pdf", and sticky mode renames the mail PDF to carry N; both hand the files,
    ''' entry ID and store ID to the merger. Merge mode with at most one file copies instead and
    ''' sends ATTACH_FILES_TO_ORIGINAL_MAIL itself. Callers pass an empty mail path outside sticky
    ''' mode.
    ''' </summary>
    Public Function ConvertAttachmentsToStickyPDF(ByVal strAttachmentFolderPath As String, ByVal strDestinationFolderPath As String, ByVal strEmailPDFFilePath As String, ByVal EmailEntryID As String, ByVal EmailStoreID As String)

10:     On Error GoTo ErrHandler
        ' Attachment folder, read in GetFiles order.
        Dim objFolder As DirectoryInfo
        Dim objFileInfo As FileInfo

        ' Path of the current attachment's PDF. It is "" after a failed PDF copy, which keeps that
        ' file out of the list and out of the count N.
        Dim strTempUnmergedPDF As String = ""
        ' Newline-separated list in which original PDFs carry a ".PASSWORD" suffix.
        Dim strTempPDFFiles As String = ""
        ' Merge target: the tagged file in merge mode, or the renamed mail PDF in sticky mode.
        Dim strMergedPDF As String = ""

        ' Sent as Abs(CInt(..)), so it is 1 in sticky mode and 0 otherwise.
        Dim blnPDFOnUserPassword As Boolean = False
        ' Holds only the tagged name plus ".pdf" for the clash check; the merger string sends an
        ' empty final-file field instead.
        Dim strToBeFinalMergedPDF As String = ""

        ' N, the number of list entries, which goes into the output file names.
        Dim lngTotalPDF As Long = 0

        ' Returned value: the list in separate mode, the target when a copy or merge was started,
        ' and "" otherwise.
        Dim strMergedAndEmailPDF As String = ""

20:     If My.Computer.FileSystem.DirectoryExists(strAttachmentFolderPath) Then
30:         objFolder = My.Computer.FileSystem.GetDirectoryInfo(strAttachmentFolderPath)

40:         If Not objFolder Is Nothing Then
50:             lngTotalPDF = 0
60:             For Each objFileInfo In objFolder.GetFiles()

70:                 If IsSupportedSourceFileFormat(objFileInfo.Name) Then

80:                     If LCase(GetExtensionNameWithoutDotFromFileName(objFileInfo.Name)) <> "pdf" Then
90:                         strTempUnmergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetValidNameEmbeddedPDF(enPDFExportMode.LINK_BODY_SEPARATE_PDF, GetFileNameWithoutExtension(objFileInfo.Name))
100:                        strToBeFinalMergedPDF = strTempUnmergedPDF & ".pdf"

110:                        If My.Computer.FileSystem.FileExists(strToBeFinalMergedPDF) Then
120:                            strTempUnmergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(objFileInfo.Name) & "_" & GetRandom(111, 999)
130:                        End If

140:                        If IsExcelDocs(objFileInfo.Name) Then
150:                            strTempUnmergedPDF = fncConvertExcelDocumentsToPDF(objFileInfo.FullName, strTempUnmergedPDF, 17, False)

160:                        ElseIf IsPowerPointDocs(objFileInfo.Name) Then
170:                            strTempUnmergedPDF = fncConvertPowerPointDocumentsToPDF(objFileInfo.FullName, strTempUnmergedPDF, 17, True)

180:                        ElseIf IsImageDocs(objFileInfo.Name) Then
190:                            strTempUnmergedPDF = fncConvertImageToPDF(objFileInfo.Name, objFileInfo.FullName, strTempUnmergedPDF, 17)

200:                        Else
                                'Check HTML Strip Style
210:                            If objGlobalSettings.intIgnoreStylesInHTMLAttachment Then
220:                                If IsHTMLDocs(objFileInfo.Name) Then
230:                                    Dim strContentHTMLFile As String = My.Computer.FileSystem.ReadAllText(objFileInfo.FullName)

240:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<style>", "<!-- <style>")
250:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<STYLE>", "<!-- <STYLE>")
260:                                    strContentHTMLFile = Replace(strContentHTMLFile, "<Style>", "<!-- <Style>")
270:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</style>", "</style> -->")
280:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</STYLE>", "</STYLE> -->")
290:                                    strContentHTMLFile = Replace(strContentHTMLFile, "</Style>", "</Style> -->")

300:                                    My.Computer.FileSystem.WriteAllText(objFileInfo.FullName, strContentHTMLFile, False)
310:                                End If
320:                            End If

330:                            strTempUnmergedPDF = fncConvertRTF2WordDocuments(objFileInfo.FullName, strTempUnmergedPDF, 17, False)
340:                        End If

350:                    Else
360:                        If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
370:                            strTempUnmergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & objFileInfo.Name
380:                            If My.Computer.FileSystem.FileExists(strTempUnmergedPDF) Then
390:                                strTempUnmergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetFileNameWithoutExtension(objFileInfo.Name) & "_" & GetRandom(111, 999) & ".pdf"
400:                            End If

                                'Copy pdf file to output folder
410:                            On Error Resume Next
420:                            My.Computer.FileSystem.CopyFile(objFileInfo.FullName, strTempUnmergedPDF)
430:                            If Err.Number <> 0 Then
440:                                strTempUnmergedPDF = ""
450:                            End If
460:                            Err.Clear()

470:                        Else
480:                            strTempUnmergedPDF = objFileInfo.FullName

490:                        End If

500:                        strTempUnmergedPDF = strTempUnmergedPDF & ".PASSWORD"
510:                    End If

520:                    If strTempUnmergedPDF <> "" Then
530:                        If strTempPDFFiles = "" Then
540:                            strTempPDFFiles = strTempUnmergedPDF
550:                        Else
560:                            strTempPDFFiles = strTempPDFFiles & vbNewLine & strTempUnmergedPDF
570:                        End If

580:                        lngTotalPDF = lngTotalPDF + 1
590:                    End If
600:                End If

610:            Next
620:        End If

630:        objFolder = Nothing
640:    End If

650:    If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_MERGE_PDF Then
660:        strMergedPDF = fncClearEndSlash(strDestinationFolderPath) & "\" & GetValidNameEmbeddedPDF(enPDFExportMode.LINK_BODY_MERGE_PDF, CStr(lngTotalPDF)) & ".pdf"

670:        On Error Resume Next
680:        If My.Computer.FileSystem.FileExists(strMergedPDF) Then
                ' Removes an earlier file with the same count in its name before the copy or merge
                ' writes it.
                My.Computer.FileSystem.DeleteFile(strMergedPDF)
            End If
690:        Err.Clear()

700:        blnPDFOnUserPassword = False

710:    ElseIf intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_STICKY_PDF Then
720:        strMergedPDF = Replace(strEmailPDFFilePath, "().pdf", "(" & CStr(lngTotalPDF) & ").pdf")

730:        On Error Resume Next
740:        My.Computer.FileSystem.MoveFile(strEmailPDFFilePath, strMergedPDF)
750:        If Err.Number Then
                ' If the rename fails, the merger writes to the unrenamed mail PDF. Example: with
                ' 2 files, "...().pdf" is moved to "...(2).pdf".
                strMergedPDF = strEmailPDFFilePath
            End If

760:        blnPDFOnUserPassword = True

780:    End If

790:    If intChosenPDFStickyFile <> enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
            'Merge Operation
800:        If lngTotalPDF <= 1 Then
810:            If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_MERGE_PDF Then
820:                On Error Resume Next
                    ' Strips the marker so the single path can be copied.
                    strTempPDFFiles = Replace(strTempPDFFiles, ".PASSWORD", "")
830:                My.Computer.FileSystem.CopyFile(strTempPDFFiles, strMergedPDF, True)
840:                Err.Clear()
850:                strTempPDFFiles = ""
860:                strMergedAndEmailPDF = strMergedPDF

                    'Create Xml inner string
                    Dim strParamters As String = ""

1130:               strXMLIndexContent = strMergedPDF & "|" & EmailEntryID & "|" & EmailStoreID & "|"

1140:               strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
1150:               My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strXMLIndexContent, False)

1160:               strParamters = "ATTACH_FILES_TO_ORIGINAL_MAIL" & "|" & strXMLIndexFile & "|"
1170:               subSendMessage(strParamters)
870:            End If
880:        End If

890:        If strTempPDFFiles <> "" Then
                ' Pipe-separated argument for PerformPDFMerger.
                Dim strFriendlyCustomizedWatermark As String = ""

                ' Fields are: files, target, intEmailAtEnd, forward fixed at 0, the password flag,
                ' 0, and an empty final file. Unlike ConvertAttachmentsToPDF, the entry ID, store
                ' ID and a trailing 1 follow.
                strFriendlyCustomizedWatermark = GetFriendlyCommandParameterString(strTempPDFFiles) & "|" & GetFriendlyCommandParameterString(strMergedPDF) & "|" & objGlobalSettings.intEmailAtEnd & "|" & "0" & "|" & Abs(CInt(blnPDFOnUserPassword)) & "|" & "0" & "||" & EmailEntryID & "|" & EmailStoreID & "|1|"
                ' Runs in every mode but separate once the list is not empty, including sticky
                ' mode with a single attachment.
                PerformPDFMerger(strFriendlyCustomizedWatermark)

910:            strMergedAndEmailPDF = strMergedPDF

920:        End If
930:    Else
940:        strMergedAndEmailPDF = strTempPDFFiles
950:    End If

        ' In separate mode the caller sends this list back with the entry and store IDs.
        Return strMergedAndEmailPDF

960:    Exit Function

' Returns Nothing after reporting; in separate mode the caller then sends an attach message whose
' result field is empty.
ErrHandler:
970:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.ConvertAttachmentsToStickyPDF")
    End Function
#End Region

#Region "Method: ProcessStickyXML"
    ''' <summary>
    ''' Each &lt;ConvertFile&gt; is read by child position: 0 is the format code, 1 the mail file, 2
    ''' the entry ID, 3 the store ID, 4 the attachments folder. Every record gets its own GUID temp
    ''' folder. In separate mode, after each record an ATTACH_FILES_TO_ORIGINAL_MAIL message with
    ''' "&lt;result&gt;|&lt;entry&gt;|&lt;store&gt;|" is sent. If a temp folder cannot be created,
    ''' the sub exits: later records are skipped and the XML file is kept.
    ''' </summary>
    Public Sub ProcessStickyXML(ByVal strXMLPath As String)
10:     Dim intTotalRecords As Integer = 0
20:     Dim intCount As Integer = 0
30:     Dim strConvertedEmail As String = ""
40:     Dim strConvertedDocumentsFiles As String = ""

50:     Dim intConvertFileProgress As Integer = 0

60:     Dim objXmlDoc As XmlDocument = Nothing
        ' Records are read by child position, so a reordered record feeds wrong values without an
        ' error once Resume Next is on.
        Dim objNodeList As XmlNodeList

110:    Dim strAttachmentsFolder As String = ""
130:    Dim strEmailTempFolderPath As String = ""
140:    Dim strMergedPDF1 As String = ""
150:    Dim strPDFLockFilePath As String = ""
160:    Dim strEmailEntryID As String = ""
170:    Dim strEmailStoreID As String = ""

190:    On Error GoTo ErrHandler
200:    objXmlDoc = New XmlDocument
        ' Keeps XmlDocument from resolving external DTDs or entities while loading.
        objXmlDoc.XmlResolver = Nothing

210:    objXmlDoc.Load(strXMLPath)

220:    objNodeList = objXmlDoc.GetElementsByTagName("ConvertFile")
230:    If (Not objNodeList Is Nothing) Then

240:        intTotalRecords = objNodeList.Count
250:        If objNodeList.Count > 0 Then
                'Sorting "ConvertFile" Tags in Attributes.
260:            frmOutlookAlert = New fOutlookAlert
270:            frmOutlookAlert.pb.Maximum = intTotalRecords
280:            frmOutlookAlert.pb.Minimum = 0
290:            frmOutlookAlert.pb.Visible = True
300:            frmOutlookAlert.Show()

                ' Built for each record, in separate mode only.
                Dim strParamters As String

310:            For intCount = 0 To intTotalRecords - 1
                    'User Cancels Progress - exit progress.
320:                Application.DoEvents()
330:                If blnCancelProcessing Then Exit For
340:                frmOutlookAlert.pb.Value = intCount
350:                frmOutlookAlert.lblMessage.Text = "Processing (" & (intCount + 1) & " of " & intTotalRecords & "). Please wait..."

360:                intConvertFileProgress = objNodeList.Item(intCount).ChildNodes.Item(0).ChildNodes.Item(0).InnerText
370:                On Error Resume Next
380:                strConvertedDocumentsFiles = objNodeList.Item(intCount).ChildNodes.Item(1).ChildNodes.Item(0).InnerText
390:                strEmailTempFolderPath = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & "\"
400:                If Not My.Computer.FileSystem.DirectoryExists(strEmailTempFolderPath) Then
410:                    On Error Resume Next
420:                    My.Computer.FileSystem.CreateDirectory(strEmailTempFolderPath)
430:                    If Err.Number <> 0 Then
440:                        Err.Clear()
450:                        Exit Sub
460:                    End If
470:                End If

480:                strAttachmentsFolder = objNodeList.Item(intCount).ChildNodes.Item(4).ChildNodes.Item(0).InnerText
490:                strEmailEntryID = objNodeList.Item(intCount).ChildNodes.Item(2).ChildNodes.Item(0).InnerText
500:                strEmailStoreID = objNodeList.Item(intCount).ChildNodes.Item(3).ChildNodes.Item(0).InnerText

510:                If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_STICKY_PDF Then
520:                    strConvertedEmail = fncClearEndSlash(strEmailTempFolderPath) & "\" & GetValidNameEmbeddedPDF(enPDFExportMode.LINK_BODY_STICKY_PDF)
530:                    strConvertedEmail = fncConvertRTF2WordDocuments(strConvertedDocumentsFiles, strConvertedEmail, 17, False)

540:                    strPDFLockFilePath = strConvertedEmail & "_LockToken"

550:                    If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
560:                        On Error Resume Next
570:                        My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
580:                        Err.Clear()
590:                    End If

600:                End If

610:                strMergedPDF1 = ConvertAttachmentsToStickyPDF(strAttachmentsFolder, strEmailTempFolderPath, strConvertedEmail, strEmailEntryID, strEmailStoreID)

620:                If My.Computer.FileSystem.FileExists(strPDFLockFilePath) Then
630:                    On Error Resume Next
640:                    My.Computer.FileSystem.DeleteFile(strPDFLockFilePath)
650:                    Err.Clear()
660:                End If

                    ' In the other modes ConvertAttachmentsToStickyPDF or the merger has sent it.
665:                If intChosenPDFStickyFile = enPDFExportMode.LINK_BODY_SEPARATE_PDF Then
                        'Create Xml inner string
670:                    strXMLIndexContent = strMergedPDF1 & "|" & strEmailEntryID & "|" & strEmailStoreID & "|"

680:                    strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
690:                    My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strXMLIndexContent, False)

700:                    strParamters = "ATTACH_FILES_TO_ORIGINAL_MAIL" & "|" & strXMLIndexFile & "|"
710:                    subSendMessage(strParamters)
715:                End If

720:            Next

730:            frmOutlookAlert = Nothing
740:        End If
750:    End If
760:    objXmlDoc = Nothing

770:    objNodeList = Nothing

        'Delete the mapping files
780:    On Error Resume Next
790:    My.Computer.FileSystem.DeleteFile(strXMLPath)
800:    Err.Clear()
810:    Exit Sub

' Only errors that come before the first record's Resume Next land here: loading the XML, showing
' the form, or reading the first format code. That Resume Next is never reset, so later failures
' are passed over and the loop continues.
ErrHandler:
820:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DocumentProcess.ProcessStickyXML")
    End Sub
#End Region

End Module
