' Formats a runtime failure into a multi-line report and hands it to another process as a
' SHOW_EXCEPTION message through mInterProcess.subSendMessage.
Imports System.Security

Public Module mErrorHandling

    Public Sub subGlobalErrorHandler(ByVal strErrorDescription As String, ByVal intErrorNumber As Long, ByVal intErrorLine As Integer, ByVal strSubRoutine As String)
        ' Err.Source is captured before Err.Clear wipes it; the description and number come in as
        ' arguments for the same reason.
        Dim strErrSource As String = Err.Source
20:     On Error GoTo lblErrorHandler
30:     Err.Clear()
        Dim strMsg As String
40:     strMsg = "Email to PDF for Outlook: [APP_VERSION]" & vbNewLine
50:     strMsg = strMsg & "In Outlook version: [OUTLOOK_VERSION]" & vbNewLine
60:     strMsg = strMsg & "At Line: " & CStr(intErrorLine) & vbNewLine
70:     strMsg = strMsg & "In Function: " & strSubRoutine & vbNewLine
80:     strMsg = strMsg & "Source: " & strErrSource & vbNewLine
90:     strMsg = strMsg & "Exception Number: " & CStr(intErrorNumber) & vbNewLine
100:    strMsg = strMsg & "Exception Description: " & strErrorDescription & vbNewLine
110:    strMsg = strMsg & "OS:" & My.Computer.Info.OSVersion & " (" & My.Computer.Info.OSPlatform & ")" & vbNewLine


120:    Dim strNewMessage As String = ""
130:    strNewMessage = "SHOW_EXCEPTION" & "|" & strMsg
140:    mInterProcess.subSendMessage(strNewMessage)
lblExit:
150:    Exit Sub
' Any failure while reporting is cleared and dropped, so the handler never raises back into the
' routine that called it.
lblErrorHandler:
160:    Err.Clear()
170:    Resume lblExit
    End Sub
End Module
