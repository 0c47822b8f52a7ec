''' <summary>
''' Holds the toolbar name constant and an empty end routine.
''' </summary>
Module mMain
    Public Const TOOLBARNAME As String = "Email to PDF for Outlook"

    Public Sub subEnd()

    End Sub
End Module
