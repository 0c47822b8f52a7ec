' Stand-in for Microsoft Word's automation object ("Word.Application"), written for this project from
' the late-bound calls in mWordAutomation (fncConvertRTF2WordDocuments, EmbedImages, ShutdownWord):
' Documents.Open reads a file's text, PageSetup keeps paper size and orientation, and
' ExportAsFixedFormat / SaveAs write that text as PDF, RTF, HTML or plain text (mOfficeFiles).
' CreateObject("Word.Application") finds it by its ProgId; the versioned ProgIds are not registered.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace OfficeStandIns

    ''' <summary>
    ''' One Word instance. After Quit every member raises an error, as a Word that has gone would,
    ''' so callers that keep an instance can see that it no longer answers.
    ''' </summary>
    <ProgId("Word.Application")>
    Public Class WordApplication

        Private blnVisible As Boolean
        Private intDisplayAlerts As Integer = -1
        Private blnQuit As Boolean
        Private ReadOnly objDocuments As New WordDocuments(Me)

        Friend Sub CheckRunning()
            If blnQuit Then Throw New COMException("This Word instance has quit.")
        End Sub

        ''' <summary>Kept; the stand-in never shows a window.</summary>
        Public Property Visible As Boolean
            Get
                CheckRunning()
                Return blnVisible
            End Get
            Set(value As Boolean)
                CheckRunning()
                blnVisible = value
            End Set
        End Property

        ''' <summary>Kept; the stand-in never shows an alert.</summary>
        Public Property DisplayAlerts As Integer
            Get
                CheckRunning()
                Return intDisplayAlerts
            End Get
            Set(value As Integer)
                CheckRunning()
                intDisplayAlerts = value
            End Set
        End Property

        Public ReadOnly Property Documents As WordDocuments
            Get
                CheckRunning()
                Return objDocuments
            End Get
        End Property

        ''' <summary>Closes the open documents without saving them and ends the instance.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            CheckRunning()
            objDocuments.lstOpen.Clear()
            blnQuit = True
        End Sub

    End Class

    ''' <summary>The open documents of one WordApplication.</summary>
    Public Class WordDocuments

        Private ReadOnly objApplication As WordApplication
        Friend ReadOnly lstOpen As New List(Of WordDocument)

        Friend Sub New(objOwner As WordApplication)
            objApplication = objOwner
        End Sub

        ''' <summary>
        ''' Reads the file's text (see mOfficeFiles.ReadDocumentText) and returns it as an open
        ''' document. The file itself is never written. A missing file raises an error.
        ''' </summary>
        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional AddToRecentFiles As Object = Nothing) As WordDocument
            objApplication.CheckRunning()
            Dim strPath As String = CStr(FileName)
            If Not File.Exists(strPath) Then Throw New FileNotFoundException("Word cannot find the file.", strPath)
            Dim objDocument As New WordDocument(Me, strPath, ReadDocumentText(strPath))
            lstOpen.Add(objDocument)
            Return objDocument
        End Function

        Friend Sub CheckRunning()
            objApplication.CheckRunning()
        End Sub

    End Class

    ''' <summary>An open document: the text read from its file and its page setup.</summary>
    Public Class WordDocument

        Private ReadOnly objDocuments As WordDocuments
        Private ReadOnly strText As String
        Private ReadOnly objPageSetup As New WordPageSetup()

        Friend Sub New(objOwner As WordDocuments, strPath As String, strDocumentText As String)
            objDocuments = objOwner
            strText = strDocumentText
        End Sub

        Private Sub CheckOpen()
            objDocuments.CheckRunning()
            If Not objDocuments.lstOpen.Contains(Me) Then Throw New COMException("The document has been closed.")
        End Sub

        Public ReadOnly Property PageSetup As WordPageSetup
            Get
                CheckOpen()
                Return objPageSetup
            End Get
        End Property

        ''' <summary>A document read from a file's text holds no fields.</summary>
        Public ReadOnly Property Fields As List(Of Object)
            Get
                CheckOpen()
                Return New List(Of Object)
            End Get
        End Property

        ''' <summary>A document read from a file's text holds no shapes.</summary>
        Public ReadOnly Property Shapes As List(Of Object)
            Get
                CheckOpen()
                Return New List(Of Object)
            End Get
        End Property

        ''' <summary>Nothing to clear: the stand-in keeps no undo history.</summary>
        Public Sub UndoClear()
            CheckOpen()
        End Sub

        ''' <summary>
        ''' Writes the text to OutputFileName: format 17 as a PDF in the page size of PageSetup,
        ''' 18 (XPS) as plain text. Any other format raises an error.
        ''' </summary>
        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As Integer, Optional OpenAfterExport As Object = Nothing,
                                       Optional OptimizeFor As Object = Nothing)
            CheckOpen()
            Select Case ExportFormat
                Case 17 : WriteDocument(OutputFileName, strText, enOutputKind.PDF, objPageSetup.PageWidth, objPageSetup.PageHeight)
                Case 18 : WriteDocument(OutputFileName, strText, enOutputKind.PlainText, 0, 0)
                Case Else : Throw New ArgumentException("The export format is not valid.", NameOf(ExportFormat))
            End Select
        End Sub

        ''' <summary>
        ''' Writes the text to FileName in the save format the callers use: 17 PDF, 6 RTF, 9 (MHT)
        ''' and 10 (HTML) a minimal HTML page, 0, 16, 18 and 23 plain text; with no format the
        ''' file name's extension decides.
        ''' </summary>
        Public Sub SaveAs(FileName As String, Optional FileFormat As Object = Nothing)
            CheckOpen()
            Dim intKind As enOutputKind
            Select Case If(FileFormat Is Nothing, -1, CInt(FileFormat))
                Case 17 : intKind = enOutputKind.PDF
                Case 6 : intKind = enOutputKind.RTF
                Case 9, 10 : intKind = enOutputKind.HTML
                Case 0, 16, 18, 23 : intKind = enOutputKind.PlainText
                Case Else : intKind = KindFromExtension(FileName)
            End Select
            WriteDocument(FileName, strText, intKind, objPageSetup.PageWidth, objPageSetup.PageHeight)
        End Sub

        ''' <summary>Closes the document; its file is never written back.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            CheckOpen()
            objDocuments.lstOpen.Remove(Me)
        End Sub

    End Class

    ''' <summary>Paper size and orientation as the callers set them (the wdPaper and wdOrient numbers of mWordAutomation).</summary>
    Public Class WordPageSetup

        ''' <summary>2 Letter (the default), 23 Tabloid, 19 Ledger, 4 Legal, 5 Executive, 6 A3, 7 A4, 1 11x17, 0 10x14.</summary>
        Public Property PaperSize As Integer = 2

        ''' <summary>0 portrait, 1 landscape.</summary>
        Public Property Orientation As Integer = 0

        ''' <summary>Portrait width and height in points of PaperSize; an unknown size is Letter.</summary>
        Private Function PortraitSize() As Integer()
            Select Case PaperSize
                Case 23, 1 : Return {792, 1224}
                Case 19 : Return {1224, 792}
                Case 4 : Return {612, 1008}
                Case 5 : Return {522, 756}
                Case 6 : Return {842, 1191}
                Case 7 : Return {595, 842}
                Case 0 : Return {720, 1008}
                Case Else : Return {612, 792}
            End Select
        End Function

        Friend ReadOnly Property PageWidth As Integer
            Get
                Return PortraitSize()(If(Orientation = 1, 1, 0))
            End Get
        End Property

        Friend ReadOnly Property PageHeight As Integer
            Get
                Return PortraitSize()(If(Orientation = 1, 0, 1))
            End Get
        End Property

    End Class

End Namespace
