' Looks up embedded resource text by identifier, ignoring case; unrecognised identifiers give an
' empty string.
Option Explicit On

Public Module mResources

    Public Function ExtractResourceTextContent(ByVal strRescID As String) As String
10:     Dim strTempt As String = ""
20:     On Error GoTo L0
30:     Select Case UCase(strRescID)
            Case "LANG"
40:             strTempt = My.Resources.LANG.DEO.ToString()
            Case Else
50:     End Select
60:     Return strTempt
' On any error, the shared handler is called and the function then ends, returning Nothing.
L0:
80:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "mResources.ExtractResourceTextContent")
    End Function
End Module
