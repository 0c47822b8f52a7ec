''' <summary>
''' Holds the one shared PowerPoint instance that the conversion and the shutdown routine both work
''' with.
''' </summary>
Public Module mPowerPointAutomation

    ''' <summary>
    ''' This instance is kept between calls so that later conversions reuse it. It is reset to
    ''' Nothing on Quit, or when it no longer answers.
    ''' </summary>
    Public objPowerPointApp As Object

    ''' <summary>
    ''' All errors are ignored here, so a PowerPoint instance that has already gone cannot raise
    ''' one. The reference is cleared even when Quit fails.
    ''' </summary>
    Public Sub ShutdownPowerPoint()
10:     On Error Resume Next
20:     If objPowerPointApp IsNot Nothing Then
30:         objPowerPointApp.Quit()
40:         objPowerPointApp = Nothing
        End If
60:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Tries the versioned ProgIDs from newest to oldest, then the version-independent one. Each
    ''' failure is cleared so the next attempt still runs. Returns Nothing when none of them can be
    ''' created.
    ''' </summary>
    Public Function GetPowerPointObject() As Object
20:     On Error Resume Next
        Dim objPowerPoint As Object

30:     objPowerPoint = CreateObject("PowerPoint.Application.16")
40:     Err.Clear()

50:     If objPowerPoint Is Nothing Then
60:         On Error Resume Next
70:         objPowerPoint = CreateObject("PowerPoint.Application.15")
80:         Err.Clear()
90:         If objPowerPoint Is Nothing Then
100:            On Error Resume Next
110:            objPowerPoint = CreateObject("PowerPoint.Application.14")
120:            Err.Clear()
130:            If objPowerPoint Is Nothing Then
140:                On Error Resume Next
150:                objPowerPoint = CreateObject("PowerPoint.Application.12")
160:                Err.Clear()
170:                If objPowerPoint Is Nothing Then
180:                    On Error Resume Next
190:                    objPowerPoint = CreateObject("PowerPoint.Application")
200:                    Err.Clear()
                    End If
                End If
            End If
        End If
250:    GetPowerPointObject = objPowerPoint
260:    Err.Clear()
    End Function

    ''' <summary>
    ''' Writes the presentation at strPowerPointDocPath as strOutputFile plus ".pdf" and returns
    ''' that path, or "" when nothing was written: a missing source, no PowerPoint, a presentation
    ''' it cannot open, or a failed save. The output is always a PDF; wdSaveFormat is taken only so
    ''' that the call matches fncConvertExcelDocumentsToPDF. An existing output file is replaced and
    ''' the source is never changed. PowerPoint stays in objPowerPointApp for the next call unless
    ''' blnShutdownPowerPoint is True.
    ''' </summary>
    Public Function fncConvertPowerPointDocumentsToPDF(ByVal strPowerPointDocPath As String, _
        ByVal strOutputFile As String, ByVal wdSaveFormat As Integer, _
        Optional ByVal blnShutdownPowerPoint As Boolean = False) As String

        Const msoTrue As Integer = -1
        Const msoFalse As Integer = 0
        Const ppSaveAsPDF As Integer = 32

        Dim strPDFFileName As String = ""
        Dim objPresentation As Object = Nothing
        Dim strVersion As String

10:     fncConvertPowerPointDocumentsToPDF = ""
20:     If My.Computer.FileSystem.FileExists(strPowerPointDocPath) = False Then Exit Function

        ' A kept instance that no longer answers is dropped. PowerPoint does not let its window be
        ' hidden, so reading Version is the test instead of setting Visible.
30:     If objPowerPointApp IsNot Nothing Then
40:         On Error Resume Next
50:         strVersion = objPowerPointApp.Version
60:         If Err.Number <> 0 Then
70:             objPowerPointApp = Nothing
80:             Err.Clear()
            End If
        End If

90:     On Error Resume Next
100:    If objPowerPointApp Is Nothing Then
110:        objPowerPointApp = GetPowerPointObject()
        End If
120:    If objPowerPointApp Is Nothing Then
130:        Err.Clear()
140:        Exit Function
        End If

150:    On Error GoTo lblErrorHandler
160:    strPDFFileName = mFileHandling.fncClearEndSlash(strOutputFile) & ".pdf"

        ' An older file of the same name must not pass for this conversion's output.
170:    On Error Resume Next
180:    If My.Computer.FileSystem.FileExists(strPDFFileName) Then
190:        My.Computer.FileSystem.DeleteFile(strPDFFileName)
        End If
200:    Err.Clear()

        ' Read-only, under its own name, without a window.
210:    objPresentation = objPowerPointApp.Presentations.Open(strPowerPointDocPath, msoTrue, msoFalse, msoFalse)
220:    If objPresentation IsNot Nothing Then
230:        Err.Clear()
240:        objPresentation.SaveAs(strPDFFileName, ppSaveAsPDF)
            ' A failed save is reported only when PowerPoint gave a reason; the caller gets ""
            ' either way.
250:        If My.Computer.FileSystem.FileExists(strPDFFileName) = False And Err.Number <> 0 Then
260:            mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.fncConvertPowerPointDocumentsToPDF")
            End If
        End If
270:    Err.Clear()

' Reached both by normal flow and by Resume from the error handler, so cleanup and the return
' value always run.
lblContinue:
        On Error Resume Next
280:    If objPresentation IsNot Nothing Then
290:        objPresentation.Close()
300:        objPresentation = Nothing
        End If
310:    If blnShutdownPowerPoint = True Then
320:        ShutdownPowerPoint()
        End If
330:    Err.Clear()
        ' Only a file that exists now is handed back.
340:    If strPDFFileName <> "" And My.Computer.FileSystem.FileExists(strPDFFileName) Then
350:        fncConvertPowerPointDocumentsToPDF = strPDFFileName
        End If
360:    Exit Function

' Reports the error, then resumes at lblContinue so the presentation is closed.
lblErrorHandler:
370:    mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "MSOffice.fncConvertPowerPointDocumentsToPDF")
380:    Err.Clear()
390:    Resume lblContinue
    End Function

End Module
