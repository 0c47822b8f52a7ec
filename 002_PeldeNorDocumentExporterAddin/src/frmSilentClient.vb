Imports PeldeNor.DocumentExporterHelper

Public Class frmSilentClient
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetDesktopLocation(My.Computer.Screen.WorkingArea.Width - Me.Width, My.Computer.Screen.WorkingArea.Height - Me.Height)
    End Sub

    ''' <summary>
    ''' The pipe name and owner are set before the thread starts, so createPipeServer finds them
    ''' ready. Any error jumps to errExit, where Erl reports the numbered line that failed.
    ''' </summary>
    Private Sub frmSilentClient_Load(sender As Object, e As EventArgs) Handles Me.Load
10:     On Error GoTo errExit
20:     Dim strText As String = ""

30:     strText = String.Format("Version {0}", My.Application.Info.Version.ToString)
40:     strText = String.Concat(strText, vbCrLf, My.Application.Info.ProductName)
50:     strText = String.Concat(strText, vbCrLf, My.Application.Info.Copyright)

60:     lblInfo.Text = strText

70:     PipeServer.pipeName = "PeldeNor.EPO"
80:     PipeServer.owner = Me
        ' Start the named pipe server thread
90:     Dim ts As New Threading.ThreadStart(AddressOf PipeServer.createPipeServer)
100:    Dim t As New Threading.Thread(ts)
110:    t.SetApartmentState(Threading.ApartmentState.STA)
120:    t.IsBackground = True
130:    t.Start()

140:    Exit Sub
errExit:
        mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.frmSilentClient_Load")
    End Sub

    ''' <summary>
    ''' Disabling the timer before hiding makes the hide run only once.
    ''' </summary>
    Private Sub timerSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerStartup.Tick
        timerStartup.Enabled = False
        Me.Hide()
    End Sub

    Private Sub LinkLabelWwwpeldenorcom_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelWwwpeldenorcom.LinkClicked
        mFileHandling.ExecuteShell("http://www.peldenor.example")
    End Sub
End Class
