''' <summary>
''' Derives display names from folder paths and tells the user which folders went unmonitored for
''' lack of an enterprise license, offering to open the purchase page. Each routine reports failures
''' to mErrorHandling.subGlobalErrorHandler with Erl, the last numeric line label reached, and then
''' leaves by its exit label.
''' </summary>
Public Module mEnterpriseLicenseCheck
    ''' <summary>
    ''' Removes every doubled backslash, then keeps the text before the first remaining backslash;
    ''' for example "\\Mailbox - Jane\Inbox" becomes "Mailbox - Jane\Inbox" and then "Mailbox -
    ''' Jane".
    ''' </summary>
    Private Function GetRootParentName(strFolderPathTemp As String) As String
10:     On Error GoTo lblErrorHandler

        Dim strTemp As String

20:     strTemp = Replace(strFolderPathTemp, "\\", "")
30:     Dim intPos As String = InStr(strTemp, "\")
40:     If intPos > 0 Then
50:         strTemp = Left(strTemp, intPos - 1)
        End If
70:     GetRootParentName = strTemp
lblExit:
80:     Exit Function

lblErrorHandler:
90:     Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "EnterpriseLicenseCheck.GetRootParentName")
        GoTo lblExit
    End Function

    Public Function GetFilteredMailboxName(ByVal strRootMailboxName As String) As String
10:     On Error GoTo lblErrorHandler

        ' InStr returns 0 when " - " is absent, so intPos is then exactly 3 and the test fails,
        ' returning the input unchanged; "Mailbox - Jane" gives 8 + 3 = 11, which yields "Jane".
        Dim intPos As Integer
20:     intPos = InStr(1, strRootMailboxName, " - ", vbTextCompare) + 3
30:     If intPos > 3 Then
40:         GetFilteredMailboxName = Trim(Mid(strRootMailboxName, intPos))
        Else
60:         GetFilteredMailboxName = strRootMailboxName
        End If

lblExit:
90:     Exit Function

lblErrorHandler:
100:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "EnterpriseLicenseCheck.GetMailbox")
        GoTo lblExit
    End Function

    Public Sub FoldersMonitoredFailed(ByVal strApplicationCode As String, ByVal strFolders As String)
10:     On Error GoTo lblErrorHandler

        ' An unrecognised code leaves strApplication empty, so the page path is built without an
        ' application segment.
        Dim strApplication As String
20:     Select Case strApplicationCode
            Case "DEO"
30:             strApplication = "EmailToPDF"
            Case "AMO"
50:             strApplication = "AttachmentManager"
            Case "OSO"
70:             strApplication = "OLAPStatistics"
            Case "DBEO"
90:             strApplication = "DatabaseExporter"
            Case "DPOS"
                strApplication = "DataPublisherSP"
            Case Else

        End Select

110:    Dim strPrompt As String = "The following folders/mailboxes were not monitored because they require an enterprise license:" & _
            vbNewLine & vbNewLine & _
            strFolders & _
            vbNewLine & vbNewLine & _
            "Do you want to upgrade to an enterprise license now?"

        ' Only a Yes answer opens the purchase page for the mapped application through
        ' mFileHandling.subExecute.
        Dim intMsgBoxResult As MsgBoxResult = MsgBox(strPrompt, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Email to PDF for Outlook")
120:    If intMsgBoxResult = MsgBoxResult.Yes Then
130:        mFileHandling.subExecute("https://www.peldenor.net/" & strApplication & "/purchase.asp", "", "")
        End If

lblExit:
150:    Exit Sub

lblErrorHandler:
160:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "EnterpriseLicenseCheck.FoldersMonitoredFailed")
        GoTo lblExit
    End Sub

End Module
