Imports Microsoft.Office.Interop

Public Module mWordAutomation

    ''' <summary>
    ''' Adding a member needs a matching Case in GetExtensionFromFormatIndex. If the new extension
    ''' should also be stripped, it needs an entry in the list in GetFilePathWithoutExtension.
    ''' </summary>
    Public Enum typExportToFile
        wdFormatDocument = 0
        wdFormatFilteredHTML = 10
        wdFormatPDF = 17
        wdFormatMHT = 9
        wdFormatXPS = 18
        wdFormatRTF = 6
        wdFormatDocumentDefault = 16
        wdFormatOpenDocumentText = 23
    End Enum

    Public Enum typHTMLBodyCopy
        copyBOF = 0
        copyEOF = 1
        copyPlaceHolder = 2
    End Enum

    Public Const wdPaperLetter = 2
    Const wdPaperTabloid = 23
    Const wdPaperLedger = 19
    Const wdPaperLegal = 4
    Const wdPaperExecutive = 5
    Const wdPaperA3 = 6
    Const wdPaperA4 = 7
    Const wdPaper11x17 = 1
    Const wdOrientPortrait = 0
    Const wdOrientLandscape = 1
    Public objWordApplication As Object

    Public Const PDF_XPS_ADDON_SETUP_URL As String = "http://www.microsoft.com/downloads/details.aspx?familyid=4D951911-3E7E-4AE6-B059-A2E79ED87041&displaylang=en"

#Region "    ...BOF OF WORD AUTO MATION ROUTINES..."

    Sub ShutdownWord()
10:
        ' Errors from Quit are ignored, so shutdown always goes on to clear the reference.
        On Error Resume Next
20:
        If objWordApplication IsNot Nothing Then
30:
            objWordApplication.Quit(0)
40:
            ' Cleared so that later Nothing checks see Word as gone.
            objWordApplication = Nothing
50:
        End If
60:
        Err.Clear()
    End Sub

    Function GetWordObject() As Object
10:
        Dim objWordApp As Object
20:
        On Error Resume Next
30:
        ' Versioned names are tried newest first (16, 15, 14, 12), then the version-independent
        ' name, and the first one that creates an object wins. The function returns Nothing when
        ' none can be created, and no error is left set.
        objWordApp = CreateObject("Word.Application.16")
40:
        Err.Clear()

50:
        If objWordApp Is Nothing Then
60:
            On Error Resume Next

70:
            objWordApp = CreateObject("Word.Application.15")
80:
            Err.Clear()

90:
            If objWordApp Is Nothing Then
100:
                On Error Resume Next

110:
                objWordApp = CreateObject("Word.Application.14")

120:
                Err.Clear()

130:
                If objWordApp Is Nothing Then
140:
                    On Error Resume Next

150:
                    objWordApp = CreateObject("Word.Application.12")
160:
                    Err.Clear()

170:
                    If objWordApp Is Nothing Then
180:
                        On Error Resume Next

190:
                        objWordApp = CreateObject("Word.Application")

200:
                        Err.Clear()

210:
                    End If

220:
                End If

230:
            End If

240:
        End If

250:
        GetWordObject = objWordApp

260:
        Err.Clear()

    End Function

    'Name: GetAttachmentForwardName
    '
    'Called from ProcessDocument
    '
    'Description:
    'Makes attachment name for forward
    '
    'Parameters:
    '
    'Returns:
    '
    'Modification history:
    '
    '   Date        Reason
    '10. 09/02/2016  #128 - 5.6.2016 - Usability Improvements
    '******************************************************************

    Function GetAttachmentForwardName(ouiItem As Object) As String
        ' Builds a file name from the subject. If the subject is empty or GetValidWindowsFileName
        ' leaves nothing, "Attachment" plus a number from GetRandom(100, 999) is used, e.g.
        ' "Attachment472". On an error the result is Nothing.
        Dim sReturn As String

10:
        On Error GoTo PROC_ERR

20:
        sReturn = ouiItem.Subject

30:
        If sReturn <> "" Then
40:
            sReturn = GetValidWindowsFileName(sReturn)
50:
        End If

60:
        If sReturn = "" Then
            sReturn = "Attachment" & GetRandom(100, 999)
        End If

70:
        GetAttachmentForwardName = sReturn

80:
PROC_EXIT:
        Exit Function

PROC_ERR:
90:
        Call subGlobalErrorHandler(Err.Description,
                                   Err.Number,
                                   Erl, "MSOffice.GetAttachmentForwardName")
        Resume PROC_EXIT
    End Function

#Region "    ...FILE EXTENTION UTILITIES..."

    '****************************************************************

    'Name: GetExtentionFromFormatIndex

    'Called From:
    '           GetFilePathWithoutExtension

    'Description:
#End Region

    'Gets you extension name based on format index.

    'Parameters:
    'Takes format index

    'Returns:
    'returns string

    'Modification history:

    ' Date      Reason
    '**************************************************************/
    Function GetExtensionFromFormatIndex(intFormatIndex As Integer) As String

        ' An index not listed here returns Nothing.
        Select Case intFormatIndex
            Case typExportToFile.wdFormatDocument : GetExtensionFromFormatIndex = ".doc"
            Case typExportToFile.wdFormatFilteredHTML : GetExtensionFromFormatIndex = ".htm"
            Case typExportToFile.wdFormatMHT : GetExtensionFromFormatIndex = ".mht"
            Case typExportToFile.wdFormatPDF : GetExtensionFromFormatIndex = ".pdf"
            Case typExportToFile.wdFormatXPS : GetExtensionFromFormatIndex = ".xps"
            Case typExportToFile.wdFormatRTF : GetExtensionFromFormatIndex = ".rtf"
            Case typExportToFile.wdFormatDocumentDefault : GetExtensionFromFormatIndex = ".docx"
            Case typExportToFile.wdFormatOpenDocumentText : GetExtensionFromFormatIndex = ".odt"
        End Select

    End Function

#Region "    ...FILE EXTENTION UTILITIES..."

    '****************************************************************

    'Name: GetFilePathWithoutExtension

    'Called From:
    '           GetSafeName

    'Description:
#End Region

    'Gets you file path to be without extension

    'Parameters:
    'gets you string strFilePath, filepath
    'format index

    'Returns:
    'returns string

    'Modification history:

    ' Date      Reason
    '**************************************************************/
    Function GetFilePathWithoutExtension(strFilePath As String, intFormatIndex As Integer) As String
10:
        Dim strNameWithoutExtension As String
20:
        Dim lngPeriod As Long
30:
        Dim strExtension As String
40:
        Dim blnFileExtensionFound As Boolean

50:
        strNameWithoutExtension = strFilePath

60:
        strExtension = GetExtensionNameFromFileName(strFilePath)

70:
        ' Only a known export extension that matches the given format's extension is removed. For
        ' example, "C:\out\report.pdf" with wdFormatPDF gives "C:\out\report", and with
        ' wdFormatRTF it comes back unchanged. The comparison ignores case. Because the list holds
        ' dotted names, a match needs GetExtensionNameFromFileName to return the leading dot.
        If strExtension <> "" Then
80:
            blnFileExtensionFound = False

90:
            Select Case LCase(strExtension)
                Case ".pdf", ".doc", ".htm", ".mht", ".xps", ".rtf", ".docx", ".odt"

110:
                    If LCase(GetExtensionFromFormatIndex(intFormatIndex)) = LCase(strExtension) Then
120:
                        blnFileExtensionFound = True
130:
                    End If

140:
            End Select

150:
            If blnFileExtensionFound = True Then
160:
                lngPeriod = InStrRev(strFilePath, ".")
170:
                If lngPeriod <> 0 Then
180:
                    lngPeriod = lngPeriod - 1
190:
                    strNameWithoutExtension = Left(strFilePath, lngPeriod)
200:
                End If
210:
            End If
220:
        End If

230:
        GetFilePathWithoutExtension = strNameWithoutExtension

    End Function

    'Name: GetParentFolderFromChildFolderPath
    '
    'Called From:
    '           GetSafeName
    '
    'Description:
    'It will get parent folder path from child folder path
    'Parameters:
    'folderpath
    '
    'Returns:
    'Returns parent folder path
    '
    'Modification history:
    ' Date      Reason
    '11. 17/10/2016  #consistencyPlan, taskcount#50 findfile
    Function GetParentFolderFromChildFolderPath(strFolderPath As String) As String
        Dim strParentFolder As String

10:
        strParentFolder = fncClearEndSlash(strFolderPath)

20:

        Dim lngSlash As Long

30:
        lngSlash = Math.Max(InStrRev(strParentFolder, "\"), InStrRev(strParentFolder, "/"))    '' Only change InStr routines to use InStrRev

40:
        ' The result keeps its trailing separator ("\" or "/"): "C:\a\b\" gives "C:\a\". A path
        ' with neither gives an empty string.
        strParentFolder = Left(strFolderPath, lngSlash)

50:
        GetParentFolderFromChildFolderPath = strParentFolder
    End Function
#End Region

    Public Function GetFriendlyCommandParameterString(strParameter As String) As String
10:
        Dim strFriendlyString As String
20:
        ' Every space becomes "[WS]", e.g. "My File" gives "My[WS]File". Whatever reads the
        ' parameter must turn "[WS]" back into a space.
        strFriendlyString = Replace(strParameter, " ", "[WS]")
30:
        GetFriendlyCommandParameterString = strFriendlyString
    End Function

#Region "    ...BOF OF PDF XPS TXT CSV RELATED UTILITIES..."

    '****************************************************************

    'Name: ReplaceinlineImageCIDToFilePath
    '
    'Called From:
    '           CreateInlineAttachmentFolder
    '
    'Description:
    '
    '

#End Region

    'Foer embedding images into actual body we need to use this, Replace inline image to their respective file path and returns inline attached file path.
    'Parameters:
    'object and string
    '
    'Returns:
    'return string
    '
    'Modification history:
    ' Date      Reason
    '****************************************************************
    Function ReplaceinlineImageCIDToFilePath(ouiItem As Object, Optional strFilePath As String = "") As String

10:
        ' Saves the item to a path ending ".htm", so strFilePath is given without that extension.
        ' With no path, a GUID name in the temp folder avoids clashes. Returns the path when the
        ' file exists afterwards, otherwise Nothing.
        Dim strTempPathFolder As String
20:
        Dim strInlineHTMLPath As String
30:
        Dim strHTMLFileName As String
40:
50:
        On Error GoTo PROC_ERR

60:
        If strFilePath = "" Then
70:
            strTempPathFolder = fncClearEndSlash(fncGetTempPath())

80:
            strHTMLFileName = GenerateGUID()

90:
            strInlineHTMLPath = strTempPathFolder & "\" & strHTMLFileName & ".htm"
100:
        Else
110:
            strInlineHTMLPath = strFilePath & ".htm"
120:
        End If

130:
        On Error Resume Next
140:
        ' Save errors are ignored. The existence check below is the only success test.
        ouiItem.SaveAs(strInlineHTMLPath, 5) 'saves files

150:
        Err.Clear()

160:
        If My.Computer.FileSystem.FileExists(strInlineHTMLPath) Then
170:
            Return strInlineHTMLPath
180:
        End If

190:
        Exit Function

PROC_ERR:
200:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.ReplaceinlineImageCIDToFilePath")

    End Function

    'This routine deletes html and images
    'accepts the path and returns you clear path of no folder
    'Parameters:
    'string
    '
    'Returns:
    'Returns Nothing
    '
    'Modification history:
    ' Date      Reason
    '****************************************************************
    Sub subDeleteTempFilesFolder(strHTMLRawPath As String)
10:
        ' Removes an HTML file and its image folders. Every delete ignores its own error, so parts
        ' that are already gone do not stop the rest. For "C:\Temp\abc.htm" it deletes the file
        ' "C:\Temp\abc.htm", the folder "C:\Temp\abc.htm_files" and any folder named
        ' "C:\Temp\abc.htm".
        Dim strImageFolder As String
20:
        Dim strHTMLFileName As String = ""
30:
        Dim strDefaultImageFolder As String

40:
        Dim objFileInfo As System.IO.FileInfo
50:

60:
        On Error Resume Next

70:
        objFileInfo = My.Computer.FileSystem.GetFileInfo(strHTMLRawPath)

80:
        If objFileInfo IsNot Nothing Then
90:
            strHTMLFileName = objFileInfo.Name
100:
        End If

110:
        ' The image folder name is the full file name, extension included, followed by "_files".
        strDefaultImageFolder = strHTMLFileName & "_files"


120:
        strImageFolder = fncClearEndSlash(Left(strHTMLRawPath, InStrRev(strHTMLRawPath, "\"))) & "\" & strDefaultImageFolder

130:
        strHTMLFileName = fncClearEndSlash(Left(strHTMLRawPath, InStrRev(strHTMLRawPath, "\"))) & "\" & strHTMLFileName

        'code for delete html file
140:
        On Error Resume Next
150:
        My.Computer.FileSystem.DeleteFile(strHTMLRawPath)
160:
        Err.Clear()

        'code for image folder
170:
        On Error Resume Next
180:
        My.Computer.FileSystem.DeleteDirectory(strImageFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
190:
        Err.Clear()

        'code for image folder
200:
        On Error Resume Next
210:
        My.Computer.FileSystem.DeleteDirectory(strHTMLFileName, FileIO.DeleteDirectoryOption.DeleteAllContents)
220:
        Err.Clear()

    End Sub

    Private Sub EmbedImages(ByRef ActiveDocument As Object)
10:
        On Error Resume Next


        Dim objfieldShape As Object
20:
        For Each objfieldShape In ActiveDocument.fields
30:
            If objfieldShape.Type = 67 Then
40:
                ' The picture is set to be stored in the document before the link is broken, so
                ' the image stays in the document. UndoClear follows each change.
                objfieldShape.LinkFormat.SavePictureWithDocument = True
50:
                objfieldShape.LinkFormat.BreakLink()
60:
                ActiveDocument.UndoClear
70:
            End If
80:
        Next

        Dim objShape As Object
90:
        For Each objShape In ActiveDocument.Shapes
100:
            If objShape.LinkFormat IsNot Nothing Then
110:
                objShape.LinkFormat.SavePictureWithDocument = True
120:
                objShape.LinkFormat.BreakLink()
130:
                ActiveDocument.UndoClear
140:
            End If
150:
        Next
160:
        Err.Clear()


170:
        objfieldShape = Nothing
180:
        objShape = Nothing
190:
        Exit Sub

PROC_ERR:
200:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.EmbedImages")

    End Sub
    Function AttachFilesFromFolderToOutlookItem(ByRef ouiItem As Object, strFolderPath As String, Optional blnDeleteFolder As Boolean = True) As Object

10:
        On Error GoTo PROC_ERR
20:
        Dim objFSO As System.IO.DirectoryInfo
30:
        Dim strAttachmentName As String
40:
        Dim objFSOFile As System.IO.FileInfo
50:
        Dim lngCount As Integer

60:
        If My.Computer.FileSystem.DirectoryExists(strFolderPath) = True Then
70:
            objFSO = My.Computer.FileSystem.GetDirectoryInfo(strFolderPath)

80:
            If objFSO Is Nothing = False Then
90:
                If objFSO.GetFiles.Length > 0 Then
100:
                    ' Only files directly in the folder are attached, not those in subfolders.
                    ' Each file's name is used as its display name.
                    For Each objFSOFile In objFSO.GetFiles
110:
                        lngCount += 1
120:
                        strAttachmentName = "TeamKB" & lngCount

130:
                        ouiItem.Attachments.Add(objFSOFile.FullName, olByValue, , objFSOFile.Name)
140:
                    Next
150:
                End If
160:
            End If

170:
            objFSOFile = Nothing

180:
            objFSO = Nothing
190:
        End If

200:
PROC_EXIT:
        Exit Function

PROC_ERR:
210:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.AttachFilesFromFolderToOutlookItem")
        Resume PROC_EXIT

    End Function

#Region "    ...SAVE ATTACHMENTS..."

    '****************************************************************
    'Name: subSaveAttachmentsToFolder

    'Called from ProcessDocument

    'Description:
    '
    'Parameters:
    '
    'Returns:
    '
    'Modification history:
    '
    '   Date        Reason


    'List of changes
    'Gives you the path of the folder where attachments are to be processed

    'parameters:
    'folderpath, object of item, folder name, blnexcludeinline, blnexcudehidden

    'returns:
    'returns the folderpatebnth location for the folder of attachments created inside the folder
    ' Date      Reason
    '**************************************************************

#End Region

    '******************************************************************
    Public Function subSaveAttachmentsToFolder(objItem As Object,
                                                  strFolderPath As String,
                                                  strFolderName As String,
                                                  blnExcludeInline As Boolean,
                                                  blnExcludeHidden As Boolean,
                                                  Optional blnMultipleMode As Boolean = False,
                                                  Optional blnDeleteExistingAttachmentFolder As Boolean = False,
                                                  Optional blnEmbedMode As Boolean = False) As String

10:
        ' Saves an item's attachments into "<strFolderPath>\<strFolderName>_Attachments" and
        ' returns that folder; for example, "C:\Out" and "Report" give
        ' "C:\Out\Report_Attachments". It returns Nothing when the item has no attachments, the
        ' count cannot be read, the folder cannot be made, or an error reaches PROC_ERR.
        On Error GoTo PROC_ERR
20:
        Dim varSafeItem As Object = Nothing
30:
        Dim varAttachment As Object = Nothing
40:
        Dim strAttachmentFilename As String
50:
        Dim IsAttachmentInline As Boolean
60:
        Dim strAttachmentFolder As String
70:
        Dim strActualAttachmentName As String
80:
        Dim strAttachmentPath As String
90:
        Dim blnAdd As Boolean
100:
110:
        Dim strBody As String = ""

        'Checks that there are attachments
120:
        On Error Resume Next

130:
        If objItem.Attachments.Count = 0 Then Exit Function

140:
        If Err.Number <> 0 Then Exit Function

150:
        strAttachmentFolder = fncClearEndSlash(strFolderPath) & "\" & strFolderName & "_Attachments"

        'If existing
160:
        ' In multiple mode an existing folder is reused as it is, so attachments from several
        ' items collect in one folder.
        If blnMultipleMode = False Then
170:
            If My.Computer.FileSystem.DirectoryExists(strAttachmentFolder) Then
180:
                If blnDeleteExistingAttachmentFolder = True Then
190:
                    On Error Resume Next
200:
                    My.Computer.FileSystem.DeleteDirectory(fncClearEndSlash(strAttachmentFolder),
                                                           FileIO.DeleteDirectoryOption.DeleteAllContents)
210:
                    Err.Clear()
220:
                Else
230:
                    ' An existing folder that is not to be deleted is kept, and a random
                    ' four-digit suffix gives a new folder, e.g. "C:\Out\Report_Attachments4821\".
                    ' Unlike the default, this path ends with a backslash.
                    strAttachmentFolder = fncClearEndSlash(strFolderPath) & "\" & strFolderName & "_Attachments" & GetRandom(1000, 9999) & "\"
240:
                End If
250:
            End If
260:
        End If

        'Create attachment folder and makes file name free
270:
        On Error GoTo PROC_ERR
280:
        If My.Computer.FileSystem.DirectoryExists(strAttachmentFolder) = False Then
            'Make directory
290:
            On Error Resume Next
300:
            My.Computer.FileSystem.CreateDirectory(strAttachmentFolder)
310:
            If Err.Number <> 0 Then
320:
                Err.Clear()
330:
                Exit Function
340:
            End If
350:
        End If

360:
        On Error GoTo PROC_ERR

370:
        varSafeItem = GetSafeObject(objItem)

380:
        ' The body is read before the attachments are walked because the inline test below looks
        ' for each attachment's value in it.
        strBody = GetSafeBody(varSafeItem)

390:
        If varSafeItem Is Nothing Then Exit Function

400:
        If My.Computer.FileSystem.DirectoryExists(strAttachmentFolder) Then

410:
            If Not varSafeItem.Attachments Is Nothing Then
420:
                On Error Resume Next

430:
                If varSafeItem.Attachments.Count > 0 Then
440:
                    On Error Resume Next

450:
                    For Each varAttachment In varSafeItem.Attachments
460:
                        If Err.Number <> 0 Then
                            Exit For
                        End If

                        'Includes Attachment
470:
                        On Error GoTo PROC_ERR

480:
                        ' blnAdd = True means the attachment is saved. It starts True for each
                        ' attachment, and only the inline and hidden rules below set it to False.
                        blnAdd = True

490:
                        ' The value read here is searched for as text in the body. An image
                        ' attachment whose value appears there counts as inline. Attachments that
                        ' are not images are never excluded as inline, whatever this value holds.
                        Dim strid As String = Trim(varAttachment.fields(&H3712001E))

500:
                        If strid <> "" And IsImageFile(varAttachment.filename) Then
510:
                            If InStr(strBody, strid) > 0 Then
520:
                                If blnExcludeInline = True Then
530:
                                    blnAdd = False
540:
                                End If
550:
                            End If
560:
                        End If

                        'Check whether attachment is hidden
570:
                        If varAttachment.fields(&H7FFE000B) = True Then
580:
                            If blnExcludeHidden Then
590:
                                blnAdd = False
600:
                            End If
610:
                        End If

620:
                        If blnAdd = True Then
630:
                            strActualAttachmentName = GetAttachmentFileName(varAttachment.filename)
640:
                            If strActualAttachmentName <> "" Then 'To Avoid text Error
650:
                                strAttachmentPath = fncClearEndSlash(strAttachmentFolder) & "\" & strActualAttachmentName
660:
                                ' For a path over 255 characters, the last four characters of the
                                ' name, or every character beyond 255 if that is more, are dropped
                                ' and the rest passes through
                                ' GetValidWindowsFileName. For example, "minutes.pdf" becomes
                                ' "minutes".
                                If Len(strAttachmentPath) > 255 Then
670:
                                    Dim strNewFileName As String
680:
                                    strNewFileName = GetAttachmentFileName(varAttachment.filename)
690:
                                    strActualAttachmentName = Left(strNewFileName, Math.Max(0, Len(strNewFileName) - Math.Max(4, Len(strAttachmentPath) - 255)))
700:
                                    strAttachmentPath = fncClearEndSlash(strAttachmentFolder) & "\" & GetValidWindowsFileName(strActualAttachmentName)
710:
                                End If
720:
                                ' On a name clash, the existing file is deleted when overwrite is
                                ' set. If overwrite is off or the delete fails, "_" and a number
                                ' from GetRandom(1000, 9999) go before the extension, e.g. "a.pdf"
                                ' becomes "a_4821.pdf".
                                If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
                                    Dim blnAttachmentName As Boolean

730:
                                    blnAttachmentName = True

740:
                                    If objGlobalSettings.intOverwriteAttachments Then
750:
                                        blnAttachmentName = False
760:
                                        On Error Resume Next
770:
                                        My.Computer.FileSystem.DeleteFile(strAttachmentPath)
780:
                                        If Err.Number Then
                                            blnAttachmentName = True
                                        End If
790:
                                        Err.Clear()
800:
                                    End If

810:
                                    If blnAttachmentName Then
                                        Dim strExtension As String

820:
                                        strExtension = GetExtensionNameFromFileName(GetAttachmentFileName(varAttachment.filename))
830:
                                        strActualAttachmentName = GetFileNameWithoutExtension(GetAttachmentFileName(varAttachment.FileName))
840:
                                        strActualAttachmentName = strActualAttachmentName & "_" & GetRandom(1000, 9999) & strExtension
850:
                                        strAttachmentPath = fncClearEndSlash(strAttachmentFolder) & "\" & strActualAttachmentName

860:
                                    End If
870:
                                End If

880:
                                On Error Resume Next
890:
                                ' Save errors are ignored. The existence check below decides
                                ' whether the file is unpacked further.
                                varAttachment.SaveAsFile(strAttachmentPath)
900:
                                On Error GoTo PROC_ERR
                                If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
                                    ' strActualAttachmentName carries any suffix added above, and
                                    ' its extension picks MSG, EML or ZIP handling.
                                    ExtractFilesFromMsgEmlZipAttachment(strActualAttachmentName, strAttachmentPath, strAttachmentFolder, blnEmbedMode)
                                End If
980:
                                Err.Clear()

990:
                            End If
1000:
                        End If

1010:
                    Next
1020:
                End If
1030:
            End If
1040:
        End If


1050:
        varSafeItem = Nothing
1060:
        varAttachment = Nothing
1070:
        Return strAttachmentFolder

1080:
PROC_EXIT:
        Exit Function

PROC_ERR:
1090:
        Call subGlobalErrorHandler(Err.Description,
                                   Err.Number,
                                   Erl(), "Main.subSaveAttachmentsToFolder")
        Resume PROC_EXIT

    End Function

#Region "    ...EMBED ZIP MSG AND EML FILES..."


    '****************************************************************
    'Name: subExtractFilesFromMsgEmlZipAttachment

    'Called from ProcessDocument

    'Description:
    'It will extract files from Msg, Zip and Eml file
    'Parameters:
    'Attachment Name, Attachment Path, Attachment Folder Path and EmbedMode
    '
    'Returns:
    'Nothing.
    '
    'Modification history:
    ' Date      Reason
    '
    '**************************************************************/
#End Region
    ''' <summary>
    ''' Unpacks a saved attachment, choosing by its file name's extension. Files it produces go into
    ''' the same folder and come back through here, so a mail inside a ZIP inside a mail is unpacked
    ''' at every level.
    ''' </summary>
    Private Sub ExtractFilesFromMsgEmlZipAttachment(strAttachmentName As String,
                                                   strAttachmentPath As String,
                                                   strAttachmentFolderPath As String,
                                                   blnEmbedMode As Boolean)

10:
        On Error GoTo PROC_ERR

20:
        Dim blnSettingMSG As Boolean = False
30:
        Dim blnSettingEML As Boolean = False
40:
        Dim blnSettingZIP As Boolean = False

50:
        ' These flags are exclusions: True means that file type is not unpacked. Embed mode reads
        ' its own set of three settings.
        If blnEmbedMode = False Then
60:
            blnSettingMSG = objGlobalSettings.intExcludeMSG
70:
            blnSettingEML = objGlobalSettings.intExcludeEML
80:
            blnSettingZIP = objGlobalSettings.intExcludeZIP
90:
        Else
100:
            blnSettingMSG = objGlobalSettings.intExcludeMSGEmbed
110:
            blnSettingEML = objGlobalSettings.intExcludeEMLEmbed
120:
            blnSettingZIP = objGlobalSettings.intExcludeZIPEmbed
130:
        End If

140:
        ' The type tests are exclusive and go by name only. The first matching type is handled and
        ' the rest are not tried.
        If IsMsgFile(strAttachmentName) = True And blnSettingMSG = False Then
150:
            ExtractMSGFile(strAttachmentPath, strAttachmentFolderPath, blnEmbedMode)
160:
        ElseIf IsEmlFile(strAttachmentName) = True And blnSettingEML = False Then
170:
            ExtractEmlFile(strAttachmentPath, strAttachmentFolderPath, blnEmbedMode)
180:
        ElseIf IsZipFile(strAttachmentName) = True And blnSettingZIP = False Then
190:
            Dim blnExtracted As Boolean = ExtractZipFile(strAttachmentPath, strAttachmentFolderPath, blnEmbedMode)
            On Error Resume Next
200:
            ' Only a ZIP source is deleted once its contents are out. Extracted MSG and EML files
            ' stay in the folder beside their contents.
            If blnExtracted Then My.Computer.FileSystem.DeleteFile(strAttachmentPath)
            Err.Clear()
210:
        End If

230:
PROC_EXIT:
        Exit Sub

PROC_ERR:
240:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ExtractFilesFromMsgEmlZipAttachment")
        Resume PROC_EXIT

    End Sub

#Region "    ...EMBED ZIP MSG AND EML FILES..."


    '****************************************************************
    'Name: ExtractEmlFile

    'Called from HandleAttachments

    'Description:
    'It will extract attachment and embed This bypass method enables extraction of message attachments, and is called if PrepareData fails.
    'parameters:
    'eml file, output folder, embed mode
    '
    'returns:
    'nothing
    '
    'Modification history:
    ' Date      Reason
    '****************************************************************

#End Region
    Private Sub ExtractEmlFile(strEmlFile As String, strOutputFolder As String, blnEmbedMode As Boolean)
10:
        On Error GoTo PROC_ERR

20:
        Dim objAttachments As Object = Nothing
30:
        Dim strAttachmentPath As String = ""
40:
        Dim blnPathExists As Boolean = False
50:
        Dim blnAttachmentName As Boolean = False
60:
        Dim strExtension As String = ""
70:
        Dim strAttachmentName As String = ""
80:
        ' The EML is imported into a temporary message file with a GUID name, so it cannot take
        ' the name of an attachment in the same folder. That file is deleted at the end even when
        ' the import fails.
        Dim strMSGFile As String = fncClearEndSlash(strOutputFolder) & "\" & GenerateGUID() & ".msg"
90:
        ' The HTML copy is named after the EML file, e.g. "note.eml" gives "<output>\note.htm".
        Dim strHTMLFile As String = fncClearEndSlash(strOutputFolder) & "\" & GetFileNameWithoutExtension(strEmlFile) & ".htm"
100:
        ' Without a started session nothing is extracted and no error is raised.
        If StartRdoSession() = False Then Exit Sub
110:
        Dim objEmlFile As Object = Nothing
120:
        On Error Resume Next
130:
        objEmlFile = objRdoSession.CreateMessageFromMsgFile(strMSGFile)
140:
        ' Errors after this check are resumed. A failed import, save or attachment leaves the rest
        ' of the steps and the loop running.
        If Err.Number = 0 Then
150:
            objEmlFile.Import(strEmlFile, 1024)
160:
            ' The imported message is saved before the HTML copy is written and before its
            ' attachments are read.
            objEmlFile.Save()
170:
            objEmlFile.SaveAs(strHTMLFile, 5)
180:
            objAttachments = objEmlFile.Attachments

190:
            If objAttachments.Count > 0 Then
200:
                For Each objAttachment In objAttachments
210:
                    strAttachmentName = GetAttachmentFileName(objAttachment.FileName)
220:
                    strAttachmentPath = fncClearEndSlash(strOutputFolder) & "\" & strAttachmentName
230:
                    If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
240:
                        blnAttachmentName = True

250:
                        If objGlobalSettings.intOverwriteAttachments Then
260:
                            blnAttachmentName = False

270:
                            On Error Resume Next
280:
                            My.Computer.FileSystem.DeleteFile(strAttachmentPath)

290:
                            If Err.Number <> 0 Then
                                blnAttachmentName = True
                            End If

300:
                            Err.Clear()
310:
                        End If

320:
                        If blnAttachmentName Then
330:
                            strExtension = GetExtensionNameFromFileName(GetAttachmentFileName(objAttachment.FileName))
340:
                            strAttachmentName = GetFileNameWithoutExtension(GetAttachmentFileName(objAttachment.FileName))
350:
                            strAttachmentName = strAttachmentName & "_" & GetRandom(1000, 9999) & strExtension
360:
                            strAttachmentPath = fncClearEndSlash(strOutputFolder) & "\" & strAttachmentName
370:
                        End If
380:
                    End If

390:
                    On Error Resume Next

400:
                    objAttachment.SaveAsFile(strAttachmentPath)
410:
                    If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
                        Call ExtractFilesFromMsgEmlZipAttachment(strAttachmentName, strAttachmentPath, strOutputFolder, blnEmbedMode)
500:
                    End If
510:
                    Err.Clear()

520:
                    ' Each attachment is released before the next one is taken.
                    Call ReleaseCOM(objAttachment)
530:
                Next
540:
            End If

550:
            Call ReleaseCOM(objAttachments)

560:
            objAttachments = Nothing
570:
            On Error Resume Next
580:
            objEmlFile.Delete()
590:
            Call ReleaseCOM(objEmlFile)
600:
            objEmlFile = Nothing
610:
            Err.Clear()
620:
        End If

        'deleting TempFiles
630:
        On Error Resume Next
640:
        My.Computer.FileSystem.DeleteFile(strMSGFile)
650:
        Err.Clear()

660:
PROC_EXIT:
        Exit Sub

PROC_ERR:
670:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.ExtractEmlFile")
680:
        Err.Clear()

    End Sub

#Region "    ...EMBED ZIP MSG AND EML FILES..."


    '****************************************************************
    'Name: ExtractMSGFile
    'Called from HandleAttachments
    'Description:
    'It will extract attachment and embed This bypass method enables extraction of message attachments, and is called if attachment extraction fails.
    'parameters:
    'msg file, output folder, embed mode
    '
    'returns:
    'nothing
    '
    'Modification history:
    ' Date      Reason
    '01. 04/01/2016  Initial Version
    '****************************************************************

#End Region
    Private Sub ExtractMSGFile(strMSGFile As String, strOutputFolder As String, blnEmbedMode As Boolean)
10:
        On Error GoTo PROC_ERR

20:
        Dim objAttachments As Object = Nothing
30:
        Dim strAttachmentPath As String = ""
40:
        Dim blnPathExists As Boolean = False
50:
        Dim blnAttachmentName As Boolean = False
60:
        Dim strExtension As String = ""
70:
        Dim strAttachmentName As String = ""
80:
        ' The HTML copy is named after the MSG file, e.g. "thread.msg" gives
        ' "<output>\thread.htm".
        Dim strHTMLFile As String = fncClearEndSlash(strOutputFolder) & "\" & GetFileNameWithoutExtension(strMSGFile) & ".htm"
90:
        If StartRdoSession() = False Then Exit Sub
100:
        Dim objMsgFile As Object = Nothing
110:
        On Error Resume Next
120:
        objMsgFile = objRdoSession.GetMessageFromMsgFile(strMSGFile)
130:
        If Err.Number = 0 Then
140:
            objMsgFile.SaveAs(strHTMLFile, 5)
150:
            objAttachments = objMsgFile.Attachments

160:
            If objAttachments.Count > 0 Then
170:
                For Each objAttachment In objAttachments
180:
                    strAttachmentName = GetAttachmentFileName(objAttachment.FileName)
190:
                    strAttachmentPath = fncClearEndSlash(strOutputFolder) & "\" & strAttachmentName

200:
                    If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
210:
                        blnAttachmentName = True

220:
                        If objGlobalSettings.intOverwriteAttachments Then
230:
                            blnAttachmentName = False

240:
                            On Error Resume Next
250:
                            My.Computer.FileSystem.DeleteFile(strAttachmentPath)

260:
                            If Err.Number <> 0 Then
                                blnAttachmentName = True
                            End If

270:
                            Err.Clear()
280:
                        End If

290:
                        If blnAttachmentName Then
300:
                            strExtension = GetExtensionNameFromFileName(GetAttachmentFileName(objAttachment.FileName))
310:
                            strAttachmentName = GetFileNameWithoutExtension(GetAttachmentFileName(objAttachment.FileName))
320:
                            strAttachmentName = strAttachmentName & "_" & GetRandom(1000, 9999) & strExtension
330:
                            strAttachmentPath = fncClearEndSlash(strOutputFolder) & "\" & strAttachmentName
340:
                        End If
350:
                    End If

360:
                    On Error Resume Next
370:
                    ' Save errors are ignored. Only a file that exists afterwards is unpacked
                    ' further.
                    objAttachment.SaveAsFile(strAttachmentPath)

380:
                    If My.Computer.FileSystem.FileExists(strAttachmentPath) Then
                        Call ExtractFilesFromMsgEmlZipAttachment(strAttachmentName, strAttachmentPath, strOutputFolder, blnEmbedMode)
470:
                    End If
480:
                    Call ReleaseCOM(objAttachment)
490:
                    Err.Clear()
500:
                Next
510:
            End If

520:
            Call ReleaseCOM(objAttachments)

530:
            objAttachments = Nothing
540:
            On Error Resume Next
550:
            objMsgFile.Delete()
560:
            Call ReleaseCOM(objMsgFile)
570:
            objMsgFile = Nothing
580:
            Err.Clear()
590:
        End If

        Err.Clear()

600:
PROC_EXIT:
        Exit Sub

PROC_ERR:
610:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.ExtractMSGFile")
620:
        Err.Clear()

    End Sub

#Region "    ...EMBED ZIP MSG AND EML FILES..."


    '****************************************************************
    'Name: ExtractZipFile
    'Called From HandleAttachments
    'Description:
    'It will extract attachment and embed [bypass method], @ This bypass method enables extraction of message attachments, and is called if attachment extraction fails. 
    'parameters:
    'zip file located, output folderpath, embed mode with boolean type
    '
    'returns:
    'Nothing
    '
    'Modification history:
    ' Date      Reason
    '****************************************************************

#End Region
    Public Function ExtractZipFile(strZipFile As String, strOutputFolder As String, blnEmbedMode As Boolean) As Boolean

10:
        ' Any error inside the archive ends extraction without raising it and returns False, so
        ' the archive is kept. Entries already written stay in the folder.
        On Error GoTo PROC_ERR
        Dim strFileName As String = "" 'clear string
        Dim strOutPutFile As String = "" 'clear string
30:
        Using objZip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(strZipFile)

40:
            For Each objZipEntry As IO.Compression.ZipArchiveEntry In objZip.Entries
                strFileName = objZipEntry.Name
50:
                ' Folder entries have an empty Name and are skipped here.
                If strFileName <> "" Then 'to avoid null char error
60:
                    ' Only the entry's own name is used, so folders inside the archive are
                    ' flattened. For example, "a/readme.txt" and "b/readme.txt" both map to
                    ' "<output>\readme.txt", and with overwrite on the later entry replaces the
                    ' earlier one.
                    strOutPutFile = IO.Path.Combine(strOutputFolder, (strFileName))
                    If My.Computer.FileSystem.FileExists(strOutPutFile) Then
                        If Not CBool(objGlobalSettings.intOverwriteAttachments) Then
                            strFileName = GetFileNameWithoutExtension(strFileName) & "_" & GetRandom(1000, 9999) & GetExtensionNameFromFileName(strFileName)
                            strOutPutFile = IO.Path.Combine(strOutputFolder, (strFileName))
                        End If
                    End If

70:
                    IO.Compression.ZipFileExtensions.ExtractToFile(objZipEntry, strOutPutFile, True)

80:
                    If My.Computer.FileSystem.FileExists(strOutPutFile) Then
                        Call ExtractFilesFromMsgEmlZipAttachment(strFileName, strOutPutFile, strOutputFolder, blnEmbedMode)
140:
                    End If
150:
                End If
160:
            Next
170:
        End Using

180:
        Return True
PROC_ERR:
        Err.Clear()
190:
200:
        Err.Clear()
    End Function

    'Name: IsMsgFile
    'Called From:
    '           ProcessDocument
    'Description:
    'Checks whether attachment extracted from source file is .MSG file type or not
    'Parameters:
    'string msg file path
    'return:
    'boolean
    'Modification history:
    ' Date Reason
    '***************************************************************
    Private Function GetAttachmentFileName(strFileName As String) As String
        ' Keeps the text after the last "\" or "/", e.g. "dir/sub\file.txt" gives "file.txt". A
        ' name with no slash comes back whole.
        Dim intSlash As Integer = Math.Max(InStrRev(strFileName, "\"), InStrRev(strFileName, "/"))
        Return Mid(strFileName, intSlash + 1)
    End Function

    Public Function IsMsgFile(strFile As String) As Boolean
10:
        Dim strExtension As String

20:
        strExtension = GetExtensionNameWithoutDotFromFileName(strFile)

        ' The test ignores case and uses the extension without its dot, so "Mail.MSG" counts.
        ' IsZipFile and IsEmlFile follow the same rule.
        Select Case LCase(strExtension)
            Case "msg" : IsMsgFile = True
40:
            Case Else : IsMsgFile = False
50:
        End Select
60:
    End Function

    'Name: IsZipFile
    'Called From:
    '           ProcessDocument
    'Description:
    'Checks whether attachment extracted from source file is .zip file type or not
    'Parameters:
    'getting string file path of zip file
    'Return:
    'gives you boolean type output
    'Modification history:
    ' Date Reason
    '***************************************************************
    Public Function IsZipFile(strFile As String) As Boolean
10:
        Dim strExtension As String

20:
        strExtension = GetExtensionNameWithoutDotFromFileName(strFile)

        Select Case LCase(strExtension)
            Case "zip" : IsZipFile = True
40:
            Case Else : IsZipFile = False
50:
        End Select
60:
    End Function
    'Name: IsEmlFile
    'Called From:
    '           ProcessDocument

    'Description:
    'Checks whether attachment extracted from source file is .Eml file type or not

    'Parameters:
    'getting Eml path with string type

    'Return:
    'gives you boolean type return

    'Modification history:
    ' Date Reason
    '***************************************************************

    Public Function IsEmlFile(strFile As String) As Boolean
10:
        Dim strExtension As String

20:
        strExtension = GetExtensionNameWithoutDotFromFileName(strFile)

        Select Case LCase(strExtension)
            Case "eml" : IsEmlFile = True
40:
            Case Else : IsEmlFile = False
50:
        End Select
60:
    End Function

    'Name: HasAttachment
    'Called From:
    '           ProcessDocument
    'Description:
    'Checks whether item has attachment or not
    'Parameters:
    'getting object
    '
    'returns:
    'boolean

    '
    'Modification history:
    ' Date Reason
    '***************************************************************
    Function hasAttachments(ouiItem As Object) As Boolean

10:
        ' Nothing gives False, and so does an item whose attachments cannot be read.
        On Error GoTo PROC_ERR

20:
        If ouiItem Is Nothing Then
            Exit Function
        End If
30:
        On Error Resume Next

40:
        If ouiItem.Attachments.Count > 0 Then
50:
            hasAttachments = True
60:
        End If

70:
PROC_EXIT:
        Exit Function

PROC_ERR:
80:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.hasAttachments")

    End Function

#Region "    ...CHECK WHETHER STICKYPDF HAS CONVERTED SELECTED ATTACHMENTS..."

    'Name: IsStickyPDFied

    'Called From:
    '           ProcessDocument

    'Description:
    'check whether selected attachment are converted to PDF by STICKYPDF or not

    'Parameters:
    'getting object as mail type and return boolen as yes or not.

    'Return:
    'returns you that item was STICKY PDFIED or not

    'Modification history:
    ' Date      Reason
    '09. 19/09/2016  #15822#Sticky: inconsistent CONVERTED header field logic
#End Region

    ''' <summary>
    ''' Returns True only when BillingInformation is "DEO" and an attachment name contains
    ''' "_converted.pdf" in any case, e.g. "Invoice_Converted.PDF". The match is by containment, so
    ''' "x_converted.pdf.zip" also counts. Errors are resumed, so an item without these properties
    ''' gives False.
    ''' </summary>
    Function IsStickyPDFied(ouiItem As Object) As Boolean
10:
        On Error GoTo PROC_ERR
        Dim objAttachment As Outlook.Attachment
        Dim blnStickyPDFied As Boolean = False

20:
        If ouiItem IsNot Nothing Then
30:
            On Error Resume Next
40:
            If ouiItem.BillingInformation = "DEO" Then
50:
                If ouiItem.Attachments.Count > 0 Then
60:
                    For Each objAttachment In ouiItem.Attachments
70:
                        If InStr(LCase(objAttachment.FileName), LCase("_Converted") & ".pdf") > 0 Then
80:
                            blnStickyPDFied = True
90:
                            Exit For
100:
                        End If
110:
                    Next
120:
                End If
130:
            End If
150:
            objAttachment = Nothing
        End If
140:
        Return blnStickyPDFied
160:
        Exit Function
PROC_ERR:
170:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.IsStickyPDFied")

    End Function

    ''' <summary>
    ''' Converts strSource (the saved HTML of a mail, an RTF or text file, or any attachment Word can
    ''' open) into strOutputFileWithoutExtension plus the extension GetExtensionFromFormatIndex gives
    ''' for wdSaveFormat, and returns that path. "" is returned when nothing was written: an unknown
    ''' format, a missing source, no Word, a source Word cannot open, or a failed save. The paper
    ''' size and orientation from the settings are applied first. PDF (17) and XPS (18) are written
    ''' by ExportAsFixedFormat with the settings' optimisation, falling back to SaveAs; every other
    ''' format by SaveAs, after linked pictures are stored in the document. An existing output file
    ''' is replaced, and the source is never changed. Word stays in objWordApplication for the next
    ''' call unless blnShutdownWord is True.
    ''' </summary>
    Public Function fncConvertRTF2WordDocuments(ByVal strSource As String, ByVal strOutputFileWithoutExtension As String, _
        ByVal wdSaveFormat As Integer, Optional ByVal blnShutdownWord As Boolean = False) As String

        Const wdAlertsNone As Integer = 0
        Const wdDoNotSaveChanges As Integer = 0
        Const wdExportOptimizeForPrint As Integer = 0
        Const wdExportOptimizeForOnScreen As Integer = 1

        Dim strExtension As String
        Dim strOutputFile As String = ""
        Dim objWordDoc As Object = Nothing
        Dim intPaperSize As Integer = wdPaperLetter
        Dim intOrientation As Integer = wdOrientPortrait
        Dim intOptimizeFor As Integer = wdExportOptimizeForPrint

10:     fncConvertRTF2WordDocuments = ""
20:     strExtension = GetExtensionFromFormatIndex(wdSaveFormat)
30:     If strExtension = "" Or strOutputFileWithoutExtension = "" Then Exit Function
40:     If My.Computer.FileSystem.FileExists(strSource) = False Then Exit Function

        ' A kept instance that no longer answers is dropped and a new one is made.
50:     If objWordApplication IsNot Nothing Then
60:         On Error Resume Next
70:         objWordApplication.Visible = False
80:         If Err.Number <> 0 Then
90:             objWordApplication = Nothing
100:            Err.Clear()
            End If
        End If

110:    On Error Resume Next
120:    If objWordApplication Is Nothing Then
130:        objWordApplication = GetWordObject()
        End If
140:    If objWordApplication Is Nothing Then
150:        Err.Clear()
160:        Exit Function
        End If
        ' No dialog may stop a conversion that nobody watches.
170:    objWordApplication.DisplayAlerts = wdAlertsNone
180:    Err.Clear()

190:    On Error GoTo lblErrorHandler
        ' Without settings the page stays Letter portrait and the PDF is made for print quality.
200:    If objGlobalSettings IsNot Nothing Then
210:        intPaperSize = objGlobalSettings.intPaperSize
220:        If objGlobalSettings.intPaperOrientation = enPaperOrientation.LANDSCAPE Then
230:            intOrientation = wdOrientLandscape
            End If
240:        If objGlobalSettings.intPDFOptimizedFor <> enPDFOptimizedFor.QUALITY Then
250:            intOptimizeFor = wdExportOptimizeForOnScreen
            End If
        End If
260:    strOutputFile = fncClearEndSlash(strOutputFileWithoutExtension) & strExtension

        ' Opened read-only, without conversion prompts and outside the recent files list.
270:    On Error Resume Next
280:    objWordDoc = objWordApplication.Documents.Open(strSource, False, True, False)
290:    If objWordDoc Is Nothing Then
300:        Err.Clear()
310:        GoTo lblContinue
        End If
320:    Err.Clear()

        ' A paper size or orientation that Word refuses leaves its default in place.
330:    objWordDoc.PageSetup.PaperSize = intPaperSize
340:    objWordDoc.PageSetup.Orientation = intOrientation
350:    Err.Clear()

        ' An older file of the same name must not pass for this conversion's output.
360:    If My.Computer.FileSystem.FileExists(strOutputFile) Then
370:        My.Computer.FileSystem.DeleteFile(strOutputFile)
        End If
380:    Err.Clear()

390:    If wdSaveFormat = typExportToFile.wdFormatPDF Or wdSaveFormat = typExportToFile.wdFormatXPS Then
            ' The export formats for PDF and XPS carry the same numbers as the save formats.
400:        objWordDoc.ExportAsFixedFormat(strOutputFile, wdSaveFormat, False, intOptimizeFor)
410:        If Err.Number <> 0 Then
420:            Err.Clear()
430:            objWordDoc.SaveAs(strOutputFile, wdSaveFormat)
            End If
        Else
            ' Linked pictures are stored in the document first, so the saved file does not depend
            ' on the temporary image folder of the source.
440:        EmbedImages(objWordDoc)
450:        Err.Clear()
460:        objWordDoc.SaveAs(strOutputFile, wdSaveFormat)
        End If

        ' A failed save is reported only when Word gave a reason; the caller gets "" either way.
470:    If My.Computer.FileSystem.FileExists(strOutputFile) = False And Err.Number <> 0 Then
480:        mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.fncConvertRTF2WordDocuments")
        End If
490:    Err.Clear()

' Reached by normal flow, by a source that did not open and by Resume from the error handler.
lblContinue:
        On Error Resume Next
500:    If objWordDoc IsNot Nothing Then
510:        objWordDoc.Close(wdDoNotSaveChanges)
520:        objWordDoc = Nothing
        End If
530:    If blnShutdownWord = True Then
540:        ShutdownWord()
        End If
550:    Err.Clear()
        ' Only a file that exists now is handed back.
560:    If strOutputFile <> "" And My.Computer.FileSystem.FileExists(strOutputFile) Then
570:        fncConvertRTF2WordDocuments = strOutputFile
        End If
580:    Exit Function

' Reports the error, then resumes at lblContinue so the document is closed.
lblErrorHandler:
590:    mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.fncConvertRTF2WordDocuments")
600:    Err.Clear()
610:    Resume lblContinue
    End Function

End Module
