' Fills the About dialog from assembly information and licence globals when it loads; OK closes
' it, and the link label passes a fixed address to subExecute.
Imports PeldeNor.DocumentExporterHelper

Public Class fAbout
    Private Sub fAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LabelVersion.Text = "Build " + fncAppVersion()
        Me.Text = LANG_ABOUT
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Version {0} ({1})", My.Application.Info.Version.ToString, LabelVersion.Text)
        LabelCopyright.Text = My.Application.Info.Copyright
        TextBoxDescription.Text = My.Application.Info.Description
        ' Registration labels appear only outside domain deploy mode, and an empty registered
        ' email shows "[Evaluation]".
        If blnDomainDeployMode = False Then
            lblregisteredName.Visible = True
            lblRegisteredlabel.Visible = True
            If strRegisteredEmail <> "" Then
                lblregisteredName.Text = strRegisteredEmail
            Else
                lblregisteredName.Text = "[Evaluation]"
            End If
        Else
            lblregisteredName.Visible = False
            lblRegisteredlabel.Visible = False
        End If

        ' Runs after the branch above, so an enterprise licence hides the registration labels in
        ' every mode.
        If blnEnterpriseLicense = True Then
            lblregisteredName.Visible = False
            lblRegisteredlabel.Visible = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call subExecute("https://www.peldenor.net")
    End Sub

End Class
