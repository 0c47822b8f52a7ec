Public Class frmPopupMessage
    Dim nTimes As Long
    ''' <summary>
    ''' The size is only known after InitializeComponent; a 1920x1040 working area and a 413x110
    ''' form place the popup at 1507,930.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetDesktopLocation(My.Computer.Screen.WorkingArea.Width - Me.Width, My.Computer.Screen.WorkingArea.Height - Me.Height)
    End Sub
    Public Sub PopupSystrayBalloonInteractive(ByVal strOpenMSG As String, _
                                              ByVal strTitle As String)
10:     On Error GoTo L0
20:         Me.lblInfo.Text = strOpenMSG
30:         Me.lblTitle.Text = strTitle
40:         Me.Show()
            System.Media.SystemSounds.Beep.Play()
            'a new message gets its own time: the running timer of the one before starts again
45:         Me.timerPopup.Enabled = False
50:         Me.timerPopup.Enabled = True
60:         Exit Sub
' Erl reports the numbered line that failed, so keep the line labels on every statement.
L0:

330:        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "frmPopupMessage.PopupSystrayBalloonInteractive")
    End Sub

    Private Sub timerPopup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerPopup.Tick
        Me.timerPopup.Enabled = False
        Me.Hide()
    End Sub

    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        Me.Hide()
    End Sub

    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click
        Me.Hide()
    End Sub
End Class
