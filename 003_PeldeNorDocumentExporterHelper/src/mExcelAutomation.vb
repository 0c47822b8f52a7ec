' Converts a workbook to PDF through Excel COM automation, keeping one Excel instance in
' objExcelApp so that successive conversions reuse it. fncConvertExcelDocumentsToPDF checks the
' cached instance, creates one through GetExcelObject when needed, opens the workbook, exports it,
' and falls back to SaveAs when export fails. Error numbers left after the attempt choose between
' a user prompt, a retry with a shorter name, a blank result or the shared error handler.
' ShutdownExcel, or the blnShutdownWord flag, quits the instance; otherwise it stays alive between
' calls.
Imports System.Runtime.InteropServices

Public Module mExcelAutomation

    ''' <summary>
    ''' Late-bound Excel application shared by all calls; Nothing means a new instance must be
    ''' created.
    ''' </summary>
    Public objExcelApp As Object

    ''' <summary>
    ''' Errors from Quit are ignored, so the reference is still dropped even when Excel has already
    ''' exited.
    ''' </summary>
    Public Sub ShutdownExcel()
10:     On Error Resume Next
20:     If objExcelApp IsNot Nothing Then
30:         objExcelApp.Quit()
40:         objExcelApp = Nothing
        End If
60:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Tries version-specific ProgIDs from 16 down to 12, then the version-independent one,
    ''' stopping at the first that creates an object; returns Nothing when none succeeds.
    ''' </summary>
    Public Function GetExcelObject() As Object
20:     On Error Resume Next
        Dim objExcel As Object

30:     objExcel = CreateObject("Excel.Application.16")
40:     Err.Clear()

50:     If objExcel Is Nothing Then
60:         On Error Resume Next
70:         objExcel = CreateObject("Excel.Application.15")
80:         Err.Clear()
90:         If objExcel Is Nothing Then
100:            On Error Resume Next
110:            objExcel = CreateObject("Excel.Application.14")
120:            Err.Clear()
130:            If objExcel Is Nothing Then
140:                On Error Resume Next
150:                objExcel = CreateObject("Excel.Application.12")
160:                Err.Clear()
170:                If objExcel Is Nothing Then
180:                    On Error Resume Next
190:                    objExcel = CreateObject("Excel.Application")
200:                    Err.Clear()
                    End If
                End If
            End If
        End If
250:    GetExcelObject = objExcel
260:    Err.Clear()
    End Function

    ''' <summary>
    ''' Returns strOutputFile plus ".pdf" as the PDF path, or "" when Excel cannot open the
    ''' workbook. wdSaveFormat is used only by the SaveAs fallback. If Excel cannot be created, the
    ''' source workbook is deleted and "" is returned at once.
    ''' </summary>
    Public Function fncConvertExcelDocumentsToPDF(ByVal strExcelDocPath As String, _
        ByVal strOutputFile As String, ByVal wdSaveFormat As Integer, _
        Optional ByVal blnShutdownWord As Boolean = False) As String

        ' PDFFileName becomes the return value; the paths that detect no output blank it.
        Dim PDFFileName, strExtension As String
        Dim objWordDoc As Object
        Dim intVersion As Integer
        Dim CloseOption As Long

        Dim saveFormat As String

        Dim intMsgBoxResult As MsgBoxResult
        Dim strPrompt As String
        Dim strVersion, strMajorVersion As String
10:     Dim blnUseAdvancedPDFConversion As Boolean = False

20:     Dim blnUseISO As Boolean = True
30:     Dim blnOptimizeForMinSize As Boolean = True

40:     If objExcelApp IsNot Nothing Then
50:         On Error Resume Next
60:         objExcelApp.Visible = False
70:         If Err.Number <> 0 Then
80:             objExcelApp = Nothing
90:             Err.Clear()
            End If
        End If


120:    On Error Resume Next
130:    If objExcelApp Is Nothing Then
140:        objExcelApp = GetExcelObject()
        End If
160:    If Err.Number = 429 Or objExcelApp Is Nothing Then
170:        My.Computer.FileSystem.DeleteFile(strExcelDocPath)
180:        fncConvertExcelDocumentsToPDF = ""
190:        Err.Clear()
200:        Exit Function
        End If
220:    strExtension = ".pdf"
230:    On Error GoTo lblErrorHandler
        ' This overrides the handler set just before, so a failure while reading the version is
        ' skipped rather than reported.
        On Error Resume Next
240:    strVersion = objExcelApp.version
250:    strMajorVersion = Mid(strVersion, 1, InStr(strVersion, ".") - 1)
        ' For "16.0" the major part is "16" and intVersion is 16; a version without a dot makes
        ' Mid fail, and under Resume Next intVersion then stays 0.
        intVersion = CType(strMajorVersion, Integer)
260:    If My.Computer.FileSystem.FileExists(strExcelDocPath) Then
270:        On Error Resume Next
280:        objWordDoc = objExcelApp.Workbooks.Open(strExcelDocPath)

290:        PDFFileName = strOutputFile & strExtension
300:        If objWordDoc IsNot Nothing Then
' Export uses type 0 (PDF) and quality 0 (standard) with the ISO and minimum-size flags set; a
' failed export is tried once more through SaveAs in the caller's wdSaveFormat.
lblRetry:
360:            On Error Resume Next
                '  http://msdn.microsoft.com/en-us/library/ff197681.aspx
370:            objWordDoc.ExportAsFixedFormat(0, PDFFileName, 0, blnUseISO, blnOptimizeForMinSize, , , blnUseAdvancedPDFConversion)
380:            If Err.Number <> 0 Then
390:                Err.Clear()
400:                On Error Resume Next
410:                objWordDoc.SaveAs(PDFFileName, wdSaveFormat)
                End If
            ' Only a written PDF clears the error; a missing one goes to the checks below.
430:            If My.Computer.FileSystem.FileExists(PDFFileName) Then Err.Clear()
440:            If My.Computer.FileSystem.FileExists(PDFFileName) = False Then
450:                If Err.Number = 4198 And (strExtension = ".pdf" Or strExtension = ".xps") Then
460:                    If intVersion = 12 Then
470:                        intMsgBoxResult = MsgBox("To save to PDF/XPS format, you need to download and install the " & _
                                    vbNewLine & "'Microsoft Save as PDF or XPS for 2007 Microsoft Office add-in' to your system!" & _
                                    vbNewLine & vbNewLine & "Do you want to download it now from Microsoft website?", _
                                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Email to PDF for Outlook")
480:                        If intMsgBoxResult = MsgBoxResult.Yes Then
490:                            mFileHandling.subExecute("http://www.microsoft.com/downloads/details.aspx?familyid=4D951911-3E7E-4AE6-B059-A2E79ED87041&displaylang=en", "", "")
                            End If
                        Else
520:                        strPrompt = "You need to have Microsoft Excel installed to support PDF/XPS format!"
                            MsgBox(strPrompt, MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Email to PDF for Outlook")
                        End If
540:                    GoTo exitHere
                    Else
                        ' Error 9105 rebuilds strOutputFile from its folder and the first eight
                        ' characters of its name, so "C:\Out\QuarterlyReport" becomes
                        ' "C:\Out\Quarterl", and jumps back to lblRetry; an empty name ends the
                        ' attempt instead.
                        If Err.Number = 9105 Then
550:                        Err.Clear()
560:                        Dim strFolderPath As String = mFileHandling.fncGetFolderPath(strOutputFile)
570:                        Dim strShortFileName As String = mFileHandling.fncGetFileName(strOutputFile)
580:                        If Len(strShortFileName) > 8 Then
590:                            strShortFileName = Left(strShortFileName, 8)
                            End If
610:                        If strShortFileName <> "" Then
620:                            strOutputFile = mFileHandling.fncClearEndSlash(strFolderPath) & "\" & strShortFileName
630:                            GoTo lblRetry
                            Else
650:                            GoTo exitHere
                            End If
                        ElseIf Err.Number = 5 Then
660:                        Err.Clear()
670:                        If My.Computer.FileSystem.FileExists(PDFFileName) = False Then
680:                            PDFFileName = ""
                            End If
                        ElseIf Err.Number <> 0 Then
710:                        If My.Computer.FileSystem.FileExists(PDFFileName) = False Then
720:                            GoTo lblErrorHandler
                            Else
740:                            Err.Clear()
                            End If
                        End If
' Reached by fall-through and from the 4198 and empty-name branches; clears whatever error is left
' so the later steps start clean.
exitHere:
760:                    Err.Clear()
                    End If
                Else
780:                Err.Clear()
                End If
                ' Close(0) closes the workbook without saving it; failures are ignored so cleanup
                ' still runs.
                On Error Resume Next
820:            objWordDoc.Close(0)

            Else
                ' Excel could not open the workbook: nothing was converted.
825:            PDFFileName = ""
            End If
        Else
            ' A missing source file leaves at once, skipping temp-file cleanup and returning no
            ' path.
            GoTo lblExit
        End If

' Reached normally and by Resume from lblErrorHandler, so the workbook reference is released and
' temp files are removed after failures too.
lblContinue:
        On Error Resume Next
830:    objWordDoc = Nothing
840:    If blnShutdownWord = True Then
            ' Excel is quit only when the caller asks; otherwise the instance stays in objExcelApp
            ' for the next call.
            objExcelApp.Quit()
            objExcelApp = Nothing
        End If
850:    mWordAutomation.subDeleteTempFilesFolder(strExcelDocPath)
860:    fncConvertExcelDocumentsToPDF = PDFFileName
lblExit:
880:    Exit Function

' Reports the failure, then resumes at lblContinue so the function still returns whatever
' PDFFileName holds.
lblErrorHandler:
890:    mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.fncConvertExcelDocumentsToPDF")
900:    Err.Clear()
910:    Resume lblContinue
    End Function

End Module
