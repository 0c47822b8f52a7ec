' Stand-in for Microsoft Excel's automation object ("Excel.Application"), written for this project from
' the late-bound calls in mExcelAutomation (fncConvertExcelDocumentsToPDF, ShutdownExcel):
' Workbooks.Open reads a workbook's text (.csv as it is, .xlsx one line per row), and
' ExportAsFixedFormat / SaveAs write that text as a PDF on Letter pages or as the file name asks
' (mOfficeFiles). CreateObject("Excel.Application") finds it by its ProgId; the versioned ProgIds
' are not registered.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace OfficeStandIns

    ''' <summary>
    ''' One Excel instance. After Quit every member raises an error, as an Excel that has gone
    ''' would, so callers that keep an instance can see that it no longer answers.
    ''' </summary>
    <ProgId("Excel.Application")>
    Public Class ExcelApplication

        Private blnVisible As Boolean
        Private blnQuit As Boolean
        Private ReadOnly objWorkbooks As New ExcelWorkbooks(Me)

        Friend Sub CheckRunning()
            If blnQuit Then Throw New COMException("This Excel instance has quit.")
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

        ''' <summary>"major.minor", the form the caller splits at the first dot.</summary>
        Public ReadOnly Property Version As String
            Get
                CheckRunning()
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property Workbooks As ExcelWorkbooks
            Get
                CheckRunning()
                Return objWorkbooks
            End Get
        End Property

        ''' <summary>Closes the open workbooks without saving them and ends the instance.</summary>
        Public Sub Quit()
            CheckRunning()
            objWorkbooks.lstOpen.Clear()
            blnQuit = True
        End Sub

    End Class

    ''' <summary>The open workbooks of one ExcelApplication.</summary>
    Public Class ExcelWorkbooks

        Private ReadOnly objApplication As ExcelApplication
        Friend ReadOnly lstOpen As New List(Of ExcelWorkbook)

        Friend Sub New(objOwner As ExcelApplication)
            objApplication = objOwner
        End Sub

        ''' <summary>Reads the workbook's text and returns it open; the file is never written. A missing file raises an error.</summary>
        Public Function Open(Filename As Object) As ExcelWorkbook
            objApplication.CheckRunning()
            Dim strPath As String = CStr(Filename)
            If Not File.Exists(strPath) Then Throw New FileNotFoundException("Excel cannot find the file.", strPath)
            Dim objWorkbook As New ExcelWorkbook(Me, ReadDocumentText(strPath))
            lstOpen.Add(objWorkbook)
            Return objWorkbook
        End Function

        Friend Sub CheckRunning()
            objApplication.CheckRunning()
        End Sub

    End Class

    ''' <summary>An open workbook: the text read from its file.</summary>
    Public Class ExcelWorkbook

        Private Const PAGE_WIDTH As Integer = 612
        Private Const PAGE_HEIGHT As Integer = 792

        Private ReadOnly objWorkbooks As ExcelWorkbooks
        Private ReadOnly strText As String

        Friend Sub New(objOwner As ExcelWorkbooks, strWorkbookText As String)
            objWorkbooks = objOwner
            strText = strWorkbookText
        End Sub

        Private Sub CheckOpen()
            objWorkbooks.CheckRunning()
            If Not objWorkbooks.lstOpen.Contains(Me) Then Throw New COMException("The workbook has been closed.")
        End Sub

        ''' <summary>
        ''' Type 0 writes the text to strFileName as a PDF on Letter pages, 1 (XPS) as plain text;
        ''' any other type raises an error. The other arguments the caller passes are accepted and
        ''' change nothing in a text-only PDF.
        ''' </summary>
        Public Sub ExportAsFixedFormat(intType As Integer, Optional strFileName As Object = Nothing, Optional intQuality As Object = Nothing,
                                       Optional blnUseISO As Object = Nothing, Optional blnOptimizeForMinSize As Object = Nothing,
                                       Optional objFrom As Object = Nothing, Optional objTo As Object = Nothing,
                                       Optional blnUseAdvancedPDFConversion As Object = Nothing)
            CheckOpen()
            Select Case intType
                Case 0 : WriteDocument(CStr(strFileName), strText, enOutputKind.PDF, PAGE_WIDTH, PAGE_HEIGHT)
                Case 1 : WriteDocument(CStr(strFileName), strText, enOutputKind.PlainText, 0, 0)
                Case Else : Throw New ArgumentException("The fixed format type is not valid.", NameOf(intType))
            End Select
        End Sub

        ''' <summary>Writes the text to strFileName in the kind its extension names (.pdf, .rtf, .htm..., else plain text).</summary>
        Public Sub SaveAs(strFileName As String, Optional objFileFormat As Object = Nothing)
            CheckOpen()
            WriteDocument(strFileName, strText, KindFromExtension(strFileName), PAGE_WIDTH, PAGE_HEIGHT)
        End Sub

        ''' <summary>Closes the workbook; its file is never written back.</summary>
        Public Sub Close(Optional objSaveChanges As Object = Nothing)
            CheckOpen()
            objWorkbooks.lstOpen.Remove(Me)
        End Sub

    End Class

End Namespace
