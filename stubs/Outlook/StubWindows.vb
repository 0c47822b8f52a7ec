' Stand-in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), written for this
' project: the plain windows it shows (an item's lines, a pick list for PickFolder and the RDO
' address book).
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Outlook

    Friend Module StubWindows

        ''' <summary>Runs action on the thread of the program's first open window, if it has one.</summary>
        Friend Sub OnUi(action As Action)
            Dim owner As Form = If(System.Windows.Forms.Application.OpenForms.Count > 0, System.Windows.Forms.Application.OpenForms(0), Nothing)
            If owner IsNot Nothing AndAlso owner.InvokeRequired Then
                owner.BeginInvoke(action)
            Else
                action()
            End If
        End Sub

        ''' <summary>A window listing lines; closing it closes insp. Errors (no display) are only reported.</summary>
        Friend Sub ShowLines(strTitle As String, lines As List(Of String), insp As Inspector, blnModal As Boolean)
            OnUi(Sub()
                     Try
                         Dim f As New Form With {.Text = strTitle, .Width = 600, .Height = 400}
                         f.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = String.Join(vbCrLf, lines)})
                         If insp IsNot Nothing Then
                             insp.Form = f
                             AddHandler f.FormClosed, Sub() insp.Close()
                             AddHandler f.Activated, Sub() insp.Activate()
                         End If
                         If blnModal Then f.ShowDialog() Else f.Show()
                     Catch ex As Exception
                         Console.Error.WriteLine("Outlook stand-in: cannot show a window: " & ex.Message)
                     End Try
                 End Sub)
        End Sub

        ''' <summary>A modal list; the index chosen, or -1 when cancelled.</summary>
        Friend Function PickFromList(strTitle As String, lines As List(Of String)) As Integer
            Using f As New Form With {.Text = strTitle, .Width = 400, .Height = 450, .StartPosition = FormStartPosition.CenterScreen}
                Dim lst As New ListBox With {.Dock = DockStyle.Fill}
                lst.Items.AddRange(lines.Cast(Of Object).ToArray())
                Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
                Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                pnl.Controls.AddRange({cmdCancel, cmdOK})
                f.Controls.Add(lst)
                f.Controls.Add(pnl)
                f.AcceptButton = cmdOK
                f.CancelButton = cmdCancel
                AddHandler lst.DoubleClick, Sub() f.DialogResult = DialogResult.OK
                If f.ShowDialog() <> DialogResult.OK Then Return -1
                Return lst.SelectedIndex
            End Using
        End Function

    End Module

End Namespace
