' Stand-in for Microsoft PowerPoint's automation object ("PowerPoint.Application"), written for this
' project from the late-bound calls in mPowerPointAutomation (fncConvertPowerPointDocumentsToPDF,
' ShutdownPowerPoint): Presentations.Open reads a presentation's text (.pptx: the slides in order),
' and SaveAs with 32 writes it as a PDF on landscape slide-sized pages (mOfficeFiles).
' CreateObject("PowerPoint.Application") finds it by its ProgId; the versioned ProgIds are not
' registered.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace OfficeStandIns

    ''' <summary>
    ''' One PowerPoint instance. After Quit every member raises an error, as a PowerPoint that has
    ''' gone would, so callers that keep an instance can see that it no longer answers.
    ''' </summary>
    <ProgId("PowerPoint.Application")>
    Public Class PowerPointApplication

        Private blnQuit As Boolean
        Private ReadOnly objPresentations As New PowerPointPresentations(Me)

        Friend Sub CheckRunning()
            If blnQuit Then Throw New COMException("This PowerPoint instance has quit.")
        End Sub

        ''' <summary>"major.minor"; the caller reads it to see that the instance still answers.</summary>
        Public ReadOnly Property Version As String
            Get
                CheckRunning()
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property Presentations As PowerPointPresentations
            Get
                CheckRunning()
                Return objPresentations
            End Get
        End Property

        ''' <summary>Closes the open presentations without saving them and ends the instance.</summary>
        Public Sub Quit()
            CheckRunning()
            objPresentations.lstOpen.Clear()
            blnQuit = True
        End Sub

    End Class

    ''' <summary>The open presentations of one PowerPointApplication.</summary>
    Public Class PowerPointPresentations

        Private ReadOnly objApplication As PowerPointApplication
        Friend ReadOnly lstOpen As New List(Of PowerPointPresentation)

        Friend Sub New(objOwner As PowerPointApplication)
            objApplication = objOwner
        End Sub

        ''' <summary>
        ''' Reads the presentation's text and returns it open; the file is never written, and no
        ''' window is shown whatever the flags say. A missing file raises an error.
        ''' </summary>
        Public Function Open(FileName As Object, Optional [ReadOnly] As Object = Nothing, Optional Untitled As Object = Nothing,
                             Optional WithWindow As Object = Nothing) As PowerPointPresentation
            objApplication.CheckRunning()
            Dim strPath As String = CStr(FileName)
            If Not File.Exists(strPath) Then Throw New FileNotFoundException("PowerPoint cannot find the file.", strPath)
            Dim objPresentation As New PowerPointPresentation(Me, ReadDocumentText(strPath))
            lstOpen.Add(objPresentation)
            Return objPresentation
        End Function

        Friend Sub CheckRunning()
            objApplication.CheckRunning()
        End Sub

    End Class

    ''' <summary>An open presentation: the text read from its file.</summary>
    Public Class PowerPointPresentation

        ' A 10 x 7.5 inch slide, in points.
        Private Const PAGE_WIDTH As Integer = 720
        Private Const PAGE_HEIGHT As Integer = 540

        Private ReadOnly objPresentations As PowerPointPresentations
        Private ReadOnly strText As String

        Friend Sub New(objOwner As PowerPointPresentations, strPresentationText As String)
            objPresentations = objOwner
            strText = strPresentationText
        End Sub

        Private Sub CheckOpen()
            objPresentations.CheckRunning()
            If Not objPresentations.lstOpen.Contains(Me) Then Throw New COMException("The presentation has been closed.")
        End Sub

        ''' <summary>Format 32 writes the text to FileName as a PDF; with another or no format the file name's extension decides.</summary>
        Public Sub SaveAs(FileName As String, Optional FileFormat As Object = Nothing)
            CheckOpen()
            Dim intKind As enOutputKind = If(FileFormat IsNot Nothing AndAlso CInt(FileFormat) = 32, enOutputKind.PDF, KindFromExtension(FileName))
            WriteDocument(FileName, strText, intKind, PAGE_WIDTH, PAGE_HEIGHT)
        End Sub

        ''' <summary>Closes the presentation; its file is never written back.</summary>
        Public Sub Close()
            CheckOpen()
            objPresentations.lstOpen.Remove(Me)
        End Sub

    End Class

End Namespace
