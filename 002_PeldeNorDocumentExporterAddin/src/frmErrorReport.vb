''' <summary>
''' Dialog showing an error report: Cancel only hides it, while the email button hides it and passes
''' the report box's current text to subOpenEmail.
''' </summary>
Public Class frmErrorReport
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
    End Sub

    Private Sub cmdOpenEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenEmail.Click
        Me.Hide()
        ' Passes the text as it is when clicked, including any edits made in the report box.
        subOpenEmail(txtReport.Text)
    End Sub

    Private Sub frmErrorReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = "Email to PDF for Outlook"
    End Sub
End Class
