Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' The progress window of the Process. mMain makes a new one before every Show, sets lblMessage
''' and the range of pb, and moves pb along as records are done. Cancel only raises
''' mMain.blnCancelProcessing: the loops check it after Application.DoEvents, so the record in
''' progress still finishes and what was collected so far is still merged or handed back.
''' </summary>
Public Class fOutlookAlert

    Private Sub fOutlookAlert_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
10:     On Error GoTo L0
20:     Me.Text = mMain.TOOLBARNAME
        ' The phrases stay empty when the phrase table could not be read; the designer's English
        ' text is kept then.
30:     If LANG_CANCEL <> "" Then Me.cmdCancel.Text = LANG_CANCEL
40:     Exit Sub
L0:
50:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fOutlookAlert.Load")
    End Sub

    ''' <summary>
    ''' Asks the running loop to stop after the record in progress. The button is disabled so a
    ''' second click does nothing, and the label says that the run is stopping.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
10:     On Error GoTo L0
20:     mMain.blnCancelProcessing = True
30:     Me.cmdCancel.Enabled = False
40:     If LANG_PLEASE_WAIT <> "" Then Me.lblMessage.Text = LANG_PLEASE_WAIT
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fOutlookAlert.cmdCancel_Click")
    End Sub

End Class
