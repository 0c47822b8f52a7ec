' Lets the user export the items selected in the active Outlook explorer as PDFs, in the mode held
' in ePDFStickyType. Clicking Process reads the selection and the current folder's store ID. It
' then hides Process, shows Cancel and disables Exit. It runs ProcessItemsStickyPDF with the
' progress bar pb, and afterwards restores the buttons and closes the form. Cancel sets the shared
' blnStopProcessing flag.
Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class fBatchStickyPDF
    ''' <summary>
    ''' Starts at -1 and is passed unchanged to ProcessItemsStickyPDF.
    ''' </summary>
    Public ePDFStickyType As mGlobal.enPDFExportMode = -1
    Private Sub subEnableControls(ByVal blnEnable As Boolean)
        Me.cmdExit.Enabled = blnEnable
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        blnStopProcessing = True
        Me.cmdProcess.Visible = True
        Me.cmdCancel.Visible = False
    End Sub
    ''' <summary>
    ''' Errors are suppressed, so a missing explorer, selection or folder leaves values as Nothing,
    ''' and an empty store ID skips the export. The selection is always released, but the explorer
    ''' is released only when intOutlookVersion exceeds 14.
    ''' </summary>
    Private Sub cmdProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcess.Click
10:     Dim olItems As Object = Nothing
20:     Dim olFolder As Outlook.MAPIFolder = Nothing
30:     Dim olExplorer As Outlook.Explorer = Nothing
40:
50:     On Error Resume Next
60:     olExplorer = oua.ActiveExplorer()
70:     olItems = olExplorer.Selection
80:     Err.Clear()
90:     If Not olItems Is Nothing Then
100:        On Error Resume Next
110:        olFolder = olExplorer.CurrentFolder
120:        If olFolder Is Nothing Then GoTo 280
130:        Dim strOutlookStoreID As String = olFolder.StoreID
140:        Err.Clear()
150:        If strOutlookStoreID <> "" Then
160:            Me.lblWarning.Visible = False
170:            Me.cmdProcess.Visible = False
180:            Me.cmdCancel.Visible = True
190:            subEnableControls(False)
200:            Me.Cursor = Cursors.WaitCursor
210:            ProcessItemsStickyPDF(olItems, strOutlookStoreID, pb, ePDFStickyType)
220:            Me.Cursor = Cursors.Default
230:            subEnableControls(True)
240:            Me.cmdProcess.Visible = True
250:            Me.cmdCancel.Visible = False
260:        End If
270:    End If
280:    ReleaseCOM(olItems)
290:    olItems = Nothing
300:    olFolder = Nothing
310:    If intOutlookVersion > 14 Then ReleaseCOM(olExplorer)
320:    olExplorer = Nothing
330:    Me.Close()
    End Sub

    Private Sub fBatchStickyPDF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions come from shared language constants.
        Me.lblContinue.Text = LANG_PROCESS_CONTINUE
        Me.cmdProcess.Text = LANG_PROCESS
        Me.cmdExit.Text = LANG_EXIT
    End Sub
End Class
