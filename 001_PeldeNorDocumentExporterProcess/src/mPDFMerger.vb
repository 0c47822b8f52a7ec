#Region "Imports"
Imports System.IO
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PeldeNor.DocumentExporterHelper
Imports PeldeNor.DocumentExporterHelper.mGlobal
Imports PeldeNor.DocumentExporterHelper.mErrorHandling
Imports PeldeNor.DocumentExporterHelper.mFileHandling
Imports PeldeNor.DocumentExporterHelper.mInterProcess
#End Region

''' <summary>
''' Joins PDF files into one with PDFsharp. The Process calls it from three places, each with a
''' "|"-separated field string read here by position:
''' 0 the inputs, newline-joined, "[WS]" for a space, ".PASSWORD" after an input that was a PDF
''' attachment; 1 the target; 2 intEmailAtEnd; 3 forward (-1 or 0); 4 the target's own pages:
''' 1 when the target is the mail PDF (sticky), -1 when appending to an existing PDF, 0 when a new
''' file is made; 5 intAppendPDFOption; 6 the mail PDF the inputs were attachments of (empty from
''' ProcessXML, which sends only six fields); 7 entry ID, 8 store ID, 9 "1" to hand the result back
''' to that item (ConvertAttachmentsToStickyPDF only). Field 6 adds no pages: the merged
''' attachments file holds the attachments only, because Main hands it back beside the mail PDF
''' (a forward attaches both) and its one-file shortcut copies the attachment alone; the mail and
''' its attachments are joined in one file only through the sticky flag.
''' </summary>
Public Module mPDFMerger

    ''' <summary>
    ''' Writes the merged file and returns its path, or "" when no page could be read. Page order:
    ''' the inputs in the order given. With the sticky flag (1) the target is the mail PDF and its
    ''' pages come first, or after the inputs when intEmailAtEnd is 1. With the append flag (-1) the
    ''' existing target's pages come first and the inputs follow; APPEND_EXISTING writes into the
    ''' target, APPEND_NEWFILE into a new file beside it ("Name_1.pdf", the first free number).
    ''' An input that is missing or cannot be opened (corrupt, or protected by a password) is left
    ''' out and the others are merged. Inputs converted into the temp folder are deleted after a
    ''' merge; ".PASSWORD" inputs are the user's own PDFs and stay. Hand-back: with field 9 set,
    ''' ATTACH_FILES_TO_ORIGINAL_MAIL (the result for the item of fields 7 and 8); from ProcessXML
    ''' (six fields), ATTACH_FILES_TO_NEW_MAIL when forwarding and PDF_GENERATED otherwise; from
    ''' ConvertAttachmentsToPDF nothing, because Main hands its result back.
    ''' </summary>
    Public Function PerformPDFMerger(ByVal strFields As String) As String

10:     On Error GoTo ErrHandler
        Dim arrFields() As String
        Dim arrInputs() As String
        Dim strEntry As String
20:     Dim strInput As String = ""
30:     Dim strTarget As String = ""
40:     Dim strOutputFile As String = ""
50:     Dim intEmailAtEnd As Integer = 0
60:     Dim blnForward As Boolean = False
70:     Dim intTargetPages As Integer = 0
80:     Dim intAppendOption As Integer = enAppendPDF.APPEND_EXISTING
90:     Dim strEntryID As String = ""
100:    Dim strStoreID As String = ""
110:    Dim blnHandBackToItem As Boolean = False
120:    Dim blnFromProcessXML As Boolean = False
130:    Dim objOutputPDF As PdfDocument = Nothing
140:    Dim objTargetPDF As PdfDocument = Nothing
150:    Dim objInputPDF As PdfDocument = Nothing
160:    Dim lstInputPDFs As New List(Of PdfDocument)
170:    Dim lstConvertedInputs As New List(Of String)
180:    Dim strXMLIndexFile As String = ""
190:    Dim intCount As Integer = 0

200:    arrFields = Split(strFields, "|")
        ' ProcessXML ends after the append option: six fields and the empty one after the last "|".
210:    blnFromProcessXML = (UBound(arrFields) <= 6)
        ' Missing trailing fields keep the defaults above.
220:    ReDim Preserve arrFields(Math.Max(UBound(arrFields), 9))
230:    For intCount = 0 To UBound(arrFields)
240:        If arrFields(intCount) Is Nothing Then arrFields(intCount) = ""
250:    Next

260:    strTarget = Replace(arrFields(1), "[WS]", " ")
270:    If IsNumeric(arrFields(2)) Then intEmailAtEnd = CInt(arrFields(2))
280:    If IsNumeric(arrFields(3)) Then blnForward = (CInt(arrFields(3)) <> 0)
290:    If IsNumeric(arrFields(4)) Then intTargetPages = CInt(arrFields(4))
300:    If IsNumeric(arrFields(5)) Then intAppendOption = CInt(arrFields(5))
310:    strEntryID = arrFields(7)
320:    strStoreID = arrFields(8)
330:    blnHandBackToItem = (arrFields(9) = "1" And strEntryID <> "")

340:    If strTarget = "" Then Return ""

        '--- Read the inputs; one that cannot be opened is left out
350:    arrInputs = Split(Replace(Replace(arrFields(0), "[WS]", " "), vbCrLf, vbLf), vbLf)
360:    For Each strEntry In arrInputs
370:        strInput = Trim(Replace(strEntry, ".PASSWORD", ""))
380:        If strInput <> "" Then
390:            objInputPDF = OpenPDFForImport(strInput)
400:            If objInputPDF IsNot Nothing Then
410:                lstInputPDFs.Add(objInputPDF)
                    ' Only files the Process converted are removed after the merge.
420:                If InStr(strEntry, ".PASSWORD") = 0 Then lstConvertedInputs.Add(strInput)
430:            End If
440:        End If
450:    Next

        '--- The target's own pages: the mail PDF (sticky) or the PDF appended to
460:    strOutputFile = strTarget
470:    If intTargetPages <> 0 And My.Computer.FileSystem.FileExists(strTarget) Then
480:        objTargetPDF = OpenPDFForImport(strTarget)
490:        If intTargetPages <> 1 And intAppendOption = enAppendPDF.APPEND_NEWFILE Then
500:            strOutputFile = GetFreeNumberedFileName(strTarget)
510:        End If
520:    End If

530:    If lstInputPDFs.Count = 0 And objTargetPDF Is Nothing Then Return ""

540:    objOutputPDF = New PdfDocument
550:    If objTargetPDF IsNot Nothing And Not (intTargetPages = 1 And intEmailAtEnd = 1) Then
560:        AddAllPages(objOutputPDF, objTargetPDF)
570:    End If
580:    For Each objInputPDF In lstInputPDFs
590:        AddAllPages(objOutputPDF, objInputPDF)
600:    Next
610:    If objTargetPDF IsNot Nothing And (intTargetPages = 1 And intEmailAtEnd = 1) Then
620:        AddAllPages(objOutputPDF, objTargetPDF)
630:    End If

640:    objOutputPDF.Save(strOutputFile)
650:    objOutputPDF.Dispose()

        '--- Converted inputs in the temp folder were only steps on the way
660:    For Each strInput In lstConvertedInputs
670:        If IsInTempFolder(strInput) And strInput <> strOutputFile Then
680:            On Error Resume Next
690:            My.Computer.FileSystem.DeleteFile(strInput)
700:            Err.Clear()
710:            On Error GoTo ErrHandler
720:        End If
730:    Next

        '--- Hand-back, in the formats mMain uses for its own
760:    If blnHandBackToItem Then
770:        strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
780:        My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strOutputFile & "|" & strEntryID & "|" & strStoreID & "|", False)
790:        subSendMessage("ATTACH_FILES_TO_ORIGINAL_MAIL" & "|" & strXMLIndexFile & "|")
800:    ElseIf blnFromProcessXML Then
810:        If blnForward Then
820:            strXMLIndexFile = fncClearEndSlash(GetWindowsTempFolder()) & "\" & GenerateGUID() & ".xml"
830:            My.Computer.FileSystem.WriteAllText(strXMLIndexFile, strOutputFile, False)
840:            subSendMessage("ATTACH_FILES_TO_NEW_MAIL" & "|" & strXMLIndexFile & "|")
850:        Else
860:            subSendMessage("PDF_GENERATED" & "|" & strOutputFile)
870:        End If
880:    End If

890:    Return strOutputFile

900:    Exit Function

' After the handler the function returns Nothing, which the callers' checks treat as "".
ErrHandler:
910:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.PerformPDFMerger")
    End Function

    ''' <summary>
    ''' Opens a PDF from a copy of its bytes, so the file itself stays free to be overwritten (the
    ''' sticky and append targets are written to while their pages are read). Nothing when the file
    ''' is missing, is no PDF, or needs a password.
    ''' </summary>
    Private Function OpenPDFForImport(ByVal strPDFFile As String) As PdfDocument
10:     On Error GoTo ErrHandler
20:     If Not My.Computer.FileSystem.FileExists(strPDFFile) Then Return Nothing
30:     Return PdfReader.Open(New MemoryStream(File.ReadAllBytes(strPDFFile)), PdfDocumentOpenMode.Import)
ErrHandler:
        ' Not reported: the caller leaves the file out and merges the rest.
40:     Err.Clear()
50:     Return Nothing
    End Function

    ''' <summary>
    ''' Copies every page of objSource, in order, to the end of objTarget.
    ''' </summary>
    Private Sub AddAllPages(ByVal objTarget As PdfDocument, ByVal objSource As PdfDocument)
        Dim objPage As PdfPage
10:     For Each objPage In objSource.Pages
20:         objTarget.AddPage(objPage)
30:     Next
    End Sub

    ''' <summary>
    ''' "C:\Out\All.pdf" gives "C:\Out\All_1.pdf", or the first higher number not taken yet.
    ''' </summary>
    Private Function GetFreeNumberedFileName(ByVal strFile As String) As String
        Dim strBase As String = Left(strFile, Len(strFile) - Len(GetExtensionNameFromFileName(strFile)))
        Dim strExtension As String = GetExtensionNameFromFileName(strFile)
        Dim intNumber As Integer = 1
10:     Do While My.Computer.FileSystem.FileExists(strBase & "_" & intNumber & strExtension)
20:         intNumber = intNumber + 1
30:     Loop
40:     Return strBase & "_" & intNumber & strExtension
    End Function

    ''' <summary>
    ''' True for a file below the temp folder, where the Process writes its intermediate PDFs.
    ''' </summary>
    Private Function IsInTempFolder(ByVal strFile As String) As Boolean
        Dim strTempFolder As String = LCase(Replace(fncClearEndSlash(fncGetTempPath()), "/", "\"))
10:     Return InStr(LCase(Replace(strFile, "/", "\")), strTempFolder & "\") = 1
    End Function

End Module
