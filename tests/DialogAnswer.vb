Imports System.Windows.Forms

''' <summary>
''' Answers the modal windows that a click opens (message boxes, file dialogs, the add-in's forms),
''' one answer each, in the order they come, from a timer on the test's thread. Under Mono these
''' windows are managed forms, found through Application.OpenForms. An answer is a String: for a
''' file dialog the path to enter ("" dismisses it), for any other window the text of the button to
''' click ("Yes", "No", "Cancel", "OK"); or an Action(Of Form) that works the window itself. A modal
''' window that comes when no answer is left is closed, and its text is kept in Unexpected, so a
''' test fails instead of hanging. Start it before the click:
''' <code>Using objAnswer As DialogAnswer = DialogAnswer.Start(strPath, "No", "")</code>
''' </summary>
Public Class DialogAnswer
    Implements IDisposable

    Private ReadOnly objTimer As New Timer With {.Interval = 200}
    Private ReadOnly colAnswers As New Queue(Of Object)
    Private objLast As Form

    ''' <summary>Each window that came when no answer was left: its caption and its controls' texts.</summary>
    Public ReadOnly Unexpected As New List(Of String)

    Public Shared Function Start(ParamArray arrAnswers() As Object) As DialogAnswer
        Dim objAnswer As New DialogAnswer
        For Each objItem As Object In arrAnswers
            objAnswer.colAnswers.Enqueue(objItem)
        Next
        AddHandler objAnswer.objTimer.Tick, AddressOf objAnswer.Answer
        objAnswer.objTimer.Start()
        Return objAnswer
    End Function

    ''' <summary>True once every answer was given.</summary>
    Public ReadOnly Property Done As Boolean
        Get
            Return colAnswers.Count = 0
        End Get
    End Property

    ''' <summary>The newest modal window that is shown and was not answered while it stays shown.</summary>
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        If objLast IsNot Nothing AndAlso Not objLast.Visible Then objLast = Nothing
        Dim objForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot objLast)
        If objForm Is Nothing Then Return
        objLast = objForm
        If colAnswers.Count = 0 Then
            Unexpected.Add(objForm.Text & ": " & String.Join(" | ", AllControls(objForm).Select(Function(c) c.Text)))
            objForm.Close()
        ElseIf TypeOf colAnswers.Peek() Is Action(Of Form) Then
            CType(colAnswers.Dequeue(), Action(Of Form))(objForm)
        ElseIf objForm.GetType().Name = "DialogForm" Then
            ' A file dialog: the name box is its one ComboBox that can be typed into.
            Dim strPath As String = CStr(colAnswers.Dequeue())
            If strPath = "" Then
                ClickButton(objForm, "Cancel")
            Else
                AllControls(objForm).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
                ClickButton(objForm, If(objForm.Text = "Open", "Open", "Save"))
            End If
        Else
            ClickButton(objForm, CStr(colAnswers.Dequeue()))
        End If
    End Sub

    ''' <summary>Clicks the button of that text (an "&amp;" in its text is ignored).</summary>
    Public Shared Sub ClickButton(ByVal objForm As Form, ByVal strText As String)
        AllControls(objForm).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = strText).PerformClick()
    End Sub

    ''' <summary>The control of that name on the form, at any depth.</summary>
    Public Shared Function Find(ByVal objForm As Form, ByVal strName As String) As Control
        Return objForm.Controls.Find(strName, True)(0)
    End Function

    Private Shared Function AllControls(ByVal objParent As Control) As IEnumerable(Of Control)
        Return objParent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        objTimer.Dispose()
    End Sub

End Class
