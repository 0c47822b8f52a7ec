' Lets the rest of the program send, display, delete and inspect Outlook items and look up
' addresses through objects supplied by the cELREVANLibLoader instance instead of Outlook's own
' object model. Two shared objects are created on first use and then reused: objRdoSession, built
' by StartRdoSession, and objRedemption, built by funcStartRedemption. Many routines call one of
' these starters first and give up when it fails. Items are either reopened in the session by
' EntryID (plus the parent folder's StoreID when it can be read), or wrapped in Safe* objects that
' receive the Outlook item through their Item property. Most errors are absorbed with On Error
' Resume Next; the rest go to subGlobalErrorHandler together with the Erl line number.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Runtime.InteropServices

Public Module mRedemption

    ''' <summary>
    ''' Assigned to the AuthKey of both RDO sessions, the utilities object and several Safe*
    ''' wrappers right after each is created.
    ''' </summary>
    Public Const REDEMPTIONKEY As String = "YOUR_REDEMPTION_AUTH_KEY"

    ''' <summary>
    ''' Shared session. Nothing means it has not been started yet or its startup failed.
    ''' StartRdoSession fills it, and subShutdownRdoSession clears it so that the next call builds a
    ''' new one.
    ''' </summary>
    Public objRdoSession As Object = Nothing
    ''' <summary>
    ''' Created when the module loads and used as the factory for sessions, the utilities object and
    ''' every Safe* wrapper. StartRdoSession recreates it if it has been set to Nothing.
    ''' </summary>
    Public RedemptionLoaded As New cELREVANLibLoader
    ''' <summary>
    ''' Utilities object returned by MAPIUtils. funcStartRedemption fills it, CreateRecipient and
    ''' DeliverNow use it, and subShutdownRedemption cleans it up and clears it.
    ''' </summary>
    Public objRedemption As Object = Nothing
    Public Bit64App As Boolean = False


    ''' <summary>
    ''' Cache filled by GetOutlookCurrentUser. While it is non-empty, that routine does no lookup at
    ''' all.
    ''' </summary>
    Public OutlookCurrentUserName As String
    ''' <summary>
    ''' Holds the current user's SMTPAddress, or the entry's Address when the SMTP value is empty.
    ''' </summary>
    Public OutlookCurrentUserEmail As String

    Public Enum enOutlookCurrentUserInfo
        UserName
        Email
    End Enum


    ''' <summary>
    ''' Reopens an Outlook item in the RDO session, applies the optional sender override, then sends
    ''' the reopened message. The StoreID is read from the item's parent folder. If that read fails,
    ''' the string stays empty and the lookup uses the EntryID alone. The result is True once the
    ''' message is found and Send does not end with the RPC failure code. It stays False when the
    ''' session cannot start or the message cannot be found.
    ''' </summary>
    Public Function SendOutgoingMailRDO2(ByRef ouiOutGoingEmail As Object, Optional ByVal strFromAddress As String = "") As Boolean
10:     On Error GoTo L2
20:     Dim objMsg As Object = Nothing
30:     Dim strMailStoreID As String = ""
40:     Dim blnOK As Boolean = False

50:     If StartRdoSession() = False Then
            ' Leaving here returns the Boolean default, False.
            Exit Function
        End If

60:     On Error Resume Next
70:     strMailStoreID = ouiOutGoingEmail.Parent.StoreID

80:     Err.Clear()
90:     On Error Resume Next
100:    If strMailStoreID <> "" Then
110:        objMsg = objRdoSession.GetMessageFromID(ouiOutGoingEmail.EntryID, strMailStoreID)
120:    Else
130:        objMsg = objRdoSession.GetMessageFromID(ouiOutGoingEmail.EntryID)
140:    End If
150:    Err.Clear()

160:    On Error GoTo L2
170:    If objMsg IsNot Nothing Then
180:        subAssignCommonEmailAddressRDO(objMsg, strFromAddress)

190:        On Error Resume Next
200:        objMsg.Send()
210:        If Err.Number = -2147467259 Then
                'RPC - call failed
220:            Err.Clear()

230:            Exit Function
240:        End If

250:        blnOK = True
260:    End If

270:    ReleaseCOM(objMsg)
280:    objMsg = Nothing

290:    Return blnOK
300:    Exit Function
' Any error not absorbed above is reported here, and the function then returns False.
L2:
310:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.SendOutgoingMailRDO2")
    End Function

    ''' <summary>
    ''' Reopens the item in the RDO session and calls Delete on that RDO message, not on the Outlook
    ''' item. The EntryID and the parent StoreID are read under Resume Next. An unreadable or empty
    ''' EntryID skips the lookup entirely, and a missing StoreID falls back to the EntryID-only
    ''' overload. Returns True only when a message was found and Delete raised no error.
    ''' </summary>
    Public Function DeleteItemFromOutlookPermanently(ByVal ouiOutlookItem As Object) As Boolean

10:     On Error GoTo L1

20:     Dim blnOK As Boolean = False

30:     Dim objMail As Object = Nothing

40:     If StartRdoSession() = False Then
            ' Returns False without touching the item.
            Exit Function
        End If

50:     Dim msgStore As String = ""
60:     Dim msgEntryID As String = ""

70:     On Error Resume Next
80:     msgEntryID = ouiOutlookItem.EntryID
90:     msgStore = ouiOutlookItem.Parent.StoreID
100:    Err.Clear()

110:    On Error Resume Next
120:    If msgEntryID <> "" Then
130:        If msgStore <> "" Then
140:            objMail = objRdoSession.GetMessageFromID(msgEntryID, msgStore)
150:        Else
160:            objMail = objRdoSession.GetMessageFromID(msgEntryID)
170:        End If
180:    End If

190:    If objMail IsNot Nothing Then
200:        On Error Resume Next
210:        objMail.Delete()

220:        If Err.Number = 0 Then
230:            blnOK = True
240:        End If

250:        Err.Clear()
260:    End If

        ' Runs on both the found and the not-found path, so the RDO message reference is always
        ' released before returning.
        ReleaseCOM(objMail)
270:    objMail = Nothing

280:    Return blnOK

290:    Exit Function
L1:
300:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.DeleteItemFromOutlookPermanently")
    End Function

    ''' <summary>
    ''' Same send path as SendOutgoingMailRDO2, but it takes the IDs directly and passes no sender,
    ''' so subAssignCommonEmailAddressRDO receives its empty default and leaves the message
    ''' unchanged. An empty strMailStoreID selects the EntryID-only lookup.
    ''' </summary>
    Public Function SendOutgoingMailRDO(ByVal strMailEntryID As String, ByVal strMailStoreID As String) As Boolean
10:     On Error GoTo L2
20:     Dim objMsg As Object = Nothing
30:     Dim blnOK As Boolean = False

40:     If StartRdoSession() = False Then
            Exit Function
        End If

50:     On Error Resume Next
60:     If strMailStoreID <> "" Then
70:         objMsg = objRdoSession.GetMessageFromID(strMailEntryID, strMailStoreID)
80:     Else
90:         objMsg = objRdoSession.GetMessageFromID(strMailEntryID)
100:    End If
110:    Err.Clear()

120:    On Error GoTo L2
130:    If objMsg IsNot Nothing Then
140:        subAssignCommonEmailAddressRDO(objMsg)

150:        On Error Resume Next
160:        objMsg.Send()
170:        If Err.Number = -2147467259 Then
                'RPC - call failed
180:            Err.Clear()

190:            Exit Function
200:        End If

210:        blnOK = True
220:    End If

230:    objMsg = Nothing

240:    Return blnOK
250:    Exit Function
L2:
260:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.SendOutgoingMailRDO")
    End Function

    ''' <summary>
    ''' Sets the on-behalf-of sender on an RDO message. It first looks for an exact address-book
    ''' match for strFrom and, if one is found, assigns that entry to SentOnBehalfOf. Otherwise it
    ''' falls back to plain text: a value containing "@" goes to SentOnBehalfOfEmailAddress, and
    ''' anything else goes to SentOnBehalfOfName. An empty strFrom leaves the message untouched. The
    ''' String result is never set, so callers use this only for its effect on ouiNewMail.
    ''' </summary>
    Public Function subAssignCommonEmailAddressRDO(ByRef ouiNewMail As Object, Optional ByVal strFrom As String = "") As String
10:     Dim strUser As String = ""
40:     Dim objRDOAddressEntry As Object = Nothing
50:     On Error GoTo L0

110:    strUser = strFrom
130:    If strUser <> "" Then
140:        objRDOAddressEntry = getRDOAddressEntryOfThisUser(strUser)
150:    End If

160:    If objRDOAddressEntry IsNot Nothing Then
170:        With ouiNewMail
180:            .SentOnBehalfOf = objRDOAddressEntry
190:        End With
        Else
200:        If strUser <> "" Then
210:            With ouiNewMail
220:                If InStr(strUser, "@") > 0 Then
230:                    .SentOnBehalfOfEmailAddress = strUser
240:                Else
250:                    .SentOnBehalfOfName = strUser
260:                End If
270:            End With
            End If
280:    End If

290:    objRDOAddressEntry = Nothing
300:    Exit Function
L0:
310:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.subAssignCommonEmailAddressRDO")
    End Function
    ''' <summary>
    ''' Resolves strUser in the session's address book and returns the first returned entry whose
    ''' Name or SMTPAddress equals strUser, ignoring case. Loose matches are discarded: if a search
    ''' for "sales" returns only an entry named "Sales Team", the result is Nothing. The result is
    ''' also Nothing when the session cannot start or the resolve call raises.
    ''' </summary>
    Public Function getRDOAddressEntryOfThisUser(ByVal strUser As String) As Object
10:     On Error GoTo L2
20:     Dim rdoUser As Object = Nothing
30:     Dim rdoAEntries As Object = Nothing
40:     Dim rdoAEntry As Object = Nothing

50:     If StartRdoSession() = True Then
            ' A failing ResolveNameEx leaves rdoAEntries as Nothing instead of jumping to the
            ' handler.
            On Error Resume Next
60:         rdoAEntries = objRdoSession.AddressBook.ResolveNameEx(strUser)
            Err.Clear()

            ' Restores the handler so that errors while reading entry properties in the loop are
            ' reported.
            On Error GoTo L2
70:         If rdoAEntries IsNot Nothing Then
80:             If rdoAEntries.Count > 0 Then
90:                 For Each rdoAEntry In rdoAEntries
100:                    If LCase(rdoAEntry.Name) = LCase(strUser) Or LCase(rdoAEntry.SMTPAddress) = LCase(strUser) Then
110:                        rdoUser = rdoAEntry
120:                        Exit For
130:                    End If
140:                Next rdoAEntry
150:            End If
160:        End If
170:    End If

180:    Return rdoUser
190:    Exit Function
L2:
200:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.getRDOAddressEntryOfThisUser")
    End Function

    ''' <summary>
    ''' Uses the same exact-match rule as getRDOAddressEntryOfThisUser, but when resolving in the
    ''' whole address book yields Nothing it retries in the GAL and then in the PAB. Resume Next is
    ''' still active during both retries, so a failure there just leaves the collection Nothing and
    ''' the result Nothing.
    ''' </summary>
    Public Function GetRDOAddressEntryFromSenderMail(ByVal strUserOrEmail As String) As Object
20:     Dim rdoAEntry As Object = Nothing
        ' Stays Nothing unless the loop finds an exact match, which makes Nothing the "not found"
        ' result.
        Dim rdoMatch As Object = Nothing
40:     Dim rdoAEntries As Object = Nothing

50:     On Error GoTo L2
60:     If StartRdoSession() = True Then
100:        On Error Resume Next
110:        rdoAEntries = objRdoSession.AddressBook.ResolveNameEx(strUserOrEmail)

120:        Err.Clear()

130:        If rdoAEntries Is Nothing Then
140:            On Error Resume Next
150:            rdoAEntries = objRdoSession.AddressBook.GAL.ResolveNameEx(strUserOrEmail)
160:        End If

170:        If rdoAEntries Is Nothing Then
180:            rdoAEntries = objRdoSession.AddressBook.PAB.ResolveNameEx(strUserOrEmail)
190:        End If

200:        Err.Clear()

210:        On Error GoTo L2
220:        If rdoAEntries IsNot Nothing Then
230:            If rdoAEntries.Count > 0 Then
240:                For Each rdoAEntry In rdoAEntries
250:                    If LCase(rdoAEntry.Name) = LCase(strUserOrEmail) Or LCase(rdoAEntry.SMTPAddress) = LCase(strUserOrEmail) Then
                            ' The first entry whose Name or SMTPAddress matches wins, so a later
                            ' entry with the same name is never returned.
                            rdoMatch = rdoAEntry
320:                        Exit For
350:                    End If
360:                Next rdoAEntry
390:            End If
420:        End If
430:    End If
        rdoAEntries = Nothing

        Return rdoMatch
440:    Exit Function
L2:
450:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetAddressEntryFromSenderMail")
    End Function

    ''' <summary>
    ''' Same lookup and sender override as SendOutgoingMailRDO2, but the message is shown with
    ''' display instead of being sent. Returns True only when display raised no error, and False
    ''' when the session or message is unavailable.
    ''' </summary>
    Public Function DisplayOutgoingMailRDO(ByRef ouiOutGoingEmail As Object, Optional ByVal strFromAddress As String = "") As Boolean
10:     On Error GoTo L1
20:     Dim objMsg As Object = Nothing
30:     Dim strMailStoreID As String = ""
40:     Dim blnOK As Boolean = False


50:     If StartRdoSession() = False Then
            Exit Function
        End If

60:     On Error Resume Next
70:     strMailStoreID = ouiOutGoingEmail.Parent.StoreID

80:     On Error Resume Next
90:     If strMailStoreID <> "" Then
100:        objMsg = objRdoSession.GetMessageFromID(ouiOutGoingEmail.EntryID, strMailStoreID)
110:    Else
120:        objMsg = objRdoSession.GetMessageFromID(ouiOutGoingEmail.EntryID)
130:    End If
140:    Err.Clear()

150:    On Error GoTo L1
160:    If objMsg IsNot Nothing Then
170:        subAssignCommonEmailAddressRDO(objMsg, strFromAddress)

180:        On Error Resume Next
190:        objMsg.display()
200:        If Err.Number = 0 Then
210:            blnOK = True
220:        End If
230:        Err.Clear()
240:    End If

250:    objMsg = Nothing

260:    Return blnOK

270:    Exit Function
L1:
280:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.DisplayOutgoingMailRDO")
    End Function

    ''' <summary>
    ''' Reopens any Outlook item in the RDO session and shows it with display, without changing the
    ''' sender. Returns True only when display raised no error. The StoreID falls back to an
    ''' EntryID-only lookup when the parent folder cannot be read.
    ''' </summary>
    Public Function DisplayOutlookItemViaRDO(ByVal ouiItem As Object) As Boolean
10:     On Error GoTo L1
20:     Dim objMsg As Object = Nothing
30:     Dim strMailStoreID As String = ""
40:     Dim blnOK As Boolean = False


50:     If StartRdoSession() = False Then
            Exit Function
        End If

60:     On Error Resume Next
70:     strMailStoreID = ouiItem.Parent.StoreID

80:     On Error Resume Next
90:     If strMailStoreID <> "" Then
100:        objMsg = objRdoSession.GetMessageFromID(ouiItem.EntryID, strMailStoreID)
110:    Else
120:        objMsg = objRdoSession.GetMessageFromID(ouiItem.EntryID)
130:    End If
140:    Err.Clear()

150:    On Error GoTo L1
160:    If objMsg IsNot Nothing Then

180:        On Error Resume Next
190:        objMsg.display()
200:        If Err.Number = 0 Then
210:            blnOK = True
220:        End If
230:        Err.Clear()
240:    End If

250:    objMsg = Nothing

260:    Return blnOK

270:    Exit Function
L1:
280:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.DisplayOutlookItemViaRDO")
    End Function

    ''' <summary>
    ''' Builds the shared session once and reuses it afterwards. A new session gets the key and is
    ''' then either attached to the current Outlook namespace's MAPIOBJECT, when blnAddinMode is
    ''' set, or logged on by itself. An existing session returns True at once and is not checked.
    ''' Creation and logon run under Resume Next, so the L1 handler sees only errors raised before
    ''' that point, such as while recreating the loader; in that case the function returns False.
    ''' </summary>
    Public Function StartRdoSession() As Boolean
10:     On Error GoTo L1

20:     Dim blnOK As Boolean = False

30:     If RedemptionLoaded Is Nothing Then
            ' Guards against another routine having set the loader to Nothing.
            RedemptionLoaded = New cELREVANLibLoader
        End If

40:     If objRdoSession Is Nothing Then
50:         On Error Resume Next
60:         objRdoSession = RedemptionLoaded.new_RDOSession()
70:         If objRdoSession IsNot Nothing Then
80:             objRdoSession.AuthKey = REDEMPTIONKEY
90:             If blnAddinMode Then
100:                objRdoSession.MAPIOBJECT = ounCurrNameSpace.MAPIOBJECT
110:            Else
120:                objRdoSession.logon()
130:            End If
140:            If Err.Number <> 0 Then
150:                blnOK = False
                    ' Discards the partly set-up session, so the next call starts from scratch
                    ' instead of reusing it.
                    objRdoSession = Nothing
160:            Else
170:                blnOK = True
180:            End If
190:        End If
200:    Else
            'already created...
210:        blnOK = True
220:    End If

230:    Return blnOK
240:    Exit Function
' For the 32/64-bit mismatch code, the user is offered a help page, which opens through
' mFileHandling.ExecuteShell only if they click OK. Any other code goes to the global handler.
L1:
250:    If Err.Number = &H800401FA Then 'Installed version does not match the Outlook version (32bit or 64bit)
260:        Dim msgR = MsgBox("It seems like you have installed the wrong setup (meant for 64 bit Outlook) on your system." & vbCrLf & "To fix this error, refer to KB article #224. Click OK to open this KB article in your web browser", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Email to PDF for Outlook")
270:        If msgR = MsgBoxResult.Ok Then
                Dim strWebpage As String
280:            strWebpage = "http://kb.example/KB/index.php?option=com_content&view=article&id=224"

290:            mFileHandling.ExecuteShell(strWebpage)
300:        End If
310:    ElseIf Err.Number <> 0 Then
320:        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Helper.StartRdoSession")
330:    End If

    End Function

    ''' <summary>
    ''' Only drops the shared reference. The next StartRdoSession call creates the session again and
    ''' attaches it or logs it on.
    ''' </summary>
    Public Sub subShutdownRdoSession()
        objRdoSession = Nothing
    End Sub

    ''' <summary>
    ''' Turns a display name into an address by creating a recipient on the utilities object and
    ''' resolving it. The SmtpAddress of the resulting entry is used when it contains "@". Otherwise
    ''' the entry's property field read by tag is used instead. Returns an empty result when the
    ''' utilities object is unavailable or no address entry comes back.
    ''' </summary>
    Public Function GetSMTPAddressFromUserName(ByVal SenderName As String) As String
        'returns "" if unable to find Email Address
10:     Dim objMapiRecipient As Object = Nothing
20:     Dim strEmailAddress As String = ""
30:     Dim objAddressEntry As Object = Nothing
40:     On Error GoTo L1

50:     funcStartRedemption()
60:     If objRedemption IsNot Nothing Then
70:         objMapiRecipient = objRedemption.CreateRecipient(SenderName)
80:     End If

90:     If objMapiRecipient IsNot Nothing Then

100:        objMapiRecipient.Resolve()

110:        '--- Retrieve information from the address entry
120:        On Error Resume Next
130:        objAddressEntry = objMapiRecipient.AddressEntry
140:        If objAddressEntry IsNot Nothing Then
150:            strEmailAddress = objAddressEntry.SmtpAddress
160:            If strEmailAddress = "" Or InStr(strEmailAddress, "@") = 0 Then
170:                strEmailAddress = objAddressEntry.Fields(&H39FE001E)
180:            End If
190:        End If
250:    End If

260:    Return strEmailAddress

270:    Exit Function
L1:
280:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetSMTPAddressFromUserName")
    End Function

    ''' <summary>
    ''' Fills OutlookCurrentUserName and OutlookCurrentUserEmail once per process. It prefers the
    ''' loader's SafeCurrentUser and falls back to the session's CurrentUser. If the session has not
    ''' been started, that fallback fails silently under Resume Next. When both sources fail, the
    ''' name stays empty, so the next call tries again. Cleanup is called only on the object that
    ''' came from the loader, not on the session-owned user.
    ''' </summary>
    Public Sub GetOutlookCurrentUser()

20:     If OutlookCurrentUserName = "" Then
30:         Dim objSafeCurrUser As Object = Nothing
40:         Dim blnObjNewlycreated As Boolean = False

50:         On Error Resume Next
60:         blnObjNewlycreated = False
70:         objSafeCurrUser = RedemptionLoaded.SafeCurrentUser

80:         Err.Clear()

90:         If objSafeCurrUser Is Nothing Then
100:            On Error Resume Next
110:            blnObjNewlycreated = True
120:            objSafeCurrUser = objRdoSession.CurrentUser

130:            Err.Clear()
140:        End If

150:        On Error Resume Next

160:        If objSafeCurrUser IsNot Nothing Then
170:            OutlookCurrentUserName = fncNZ(objSafeCurrUser.Name, VariantType.Char)
180:            OutlookCurrentUserEmail = fncNZ(objSafeCurrUser.SMTPAddress, VariantType.Char)


190:            If OutlookCurrentUserEmail = "" Then
200:                OutlookCurrentUserEmail = fncNZ(objSafeCurrUser.Address, VariantType.Char)
210:            End If

220:            If Not blnObjNewlycreated Then
230:                objSafeCurrUser.Cleanup()
240:            End If

250:        End If

260:        Err.Clear()

270:        ReleaseCOMObject(objSafeCurrUser)
280:        objSafeCurrUser = Nothing

290:    End If

360:    Exit Sub
370:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetCurrentUser")
    End Sub

    ''' <summary>
    ''' Formats a date as "year-MM-dd" plus a fixed time: midnight when blnStart is True, or
    ''' 23:59:00 for the end of the day. Month and day are padded to two digits. For example, month
    ''' 3 and day 7 give "...-03-07 00:00:00". The year is not padded. No return type is declared,
    ''' so the result is an Object holding the string.
    ''' </summary>
    Public Function GetRedemptionFriendlyDate(ByVal dtDate As Date, ByVal blnStart As Boolean)

40:     On Error GoTo L0
        Dim strTime As String

50:     If blnStart Then
60:         strTime = "00:00:00"
70:     Else
80:         strTime = "23:59:00"
90:     End If

        ' Month returns a number, which is converted to text here so that Len counts its digits; 3
        ' becomes "3", which has length 1.
        Dim strMonth As String
100:    strMonth = Month(dtDate)

110:    If Len(strMonth) = 1 Then
            ' Padding a single digit keeps the text sortable and in the shape the date filters
            ' expect.
            strMonth = "0" & strMonth
        End If

        Dim strDay As String
120:    strDay = Day(dtDate)
130:    If Len(strDay) = 1 Then
            strDay = "0" & strDay
        End If

140:    Return Year(dtDate) & "-" & strMonth & "-" & strDay & " " & strTime

150:    Exit Function
L0:
160:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetRedemptionFriendlyDate")

    End Function

    ''' <summary>
    ''' Same layout as GetRedemptionFriendlyDate, but it uses the date's own hour and minute, with
    ''' seconds always "00". For example, 9:05 is written as "09:05:00".
    ''' </summary>
    Public Function GetRedemptionFriendlyDateTime(ByVal dtDate As Date)

60:     On Error GoTo L0

        Dim strHour As String
70:     strHour = Hour(dtDate)
80:     If Len(strHour) = 1 Then
            strHour = "0" & strHour
        End If

        Dim strMinute As String
90:     strMinute = Minute(dtDate)
100:    If Len(strMinute) = 1 Then
            strMinute = "0" & strMinute
        End If

        ' Seconds are fixed at 00, so two times within the same minute produce identical text.
        Dim strTime As String
110:    strTime = strHour & ":" & strMinute & ":00"

        Dim strMonth As String
120:    strMonth = Month(dtDate)

130:    If Len(strMonth) = 1 Then
            strMonth = "0" & strMonth
        End If

        Dim strDay As String
140:    strDay = Day(dtDate)
150:    If Len(strDay) = 1 Then
            strDay = "0" & strDay
        End If

160:    Return Year(dtDate) & "-" & strMonth & "-" & strDay & " " & strTime

170:    Exit Function
L0:
180:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetRedemptionFriendlyDateTime")

    End Function

    ''' <summary>
    ''' Calls Cleanup before dropping the reference. funcStartRedemption then creates a new
    ''' utilities object on its next call.
    ''' </summary>
    Public Sub subShutdownRedemption()
        If objRedemption IsNot Nothing Then
            objRedemption.Cleanup()
        End If
        objRedemption = Nothing
    End Sub

    ''' <summary>
    ''' Creates the shared utilities object once and sets its key. Returns False when MAPIUtils
    ''' returns Nothing or raises. The error path shows the same 32/64-bit mismatch prompt as
    ''' StartRdoSession.
    ''' </summary>
    Public Function funcStartRedemption() As Boolean
10:     On Error GoTo L0
20:     Dim blnOK As Boolean = False
30:     If objRedemption Is Nothing Then
40:         objRedemption = RedemptionLoaded.MAPIUtils()
50:         If objRedemption IsNot Nothing Then
60:             objRedemption.AuthKey = REDEMPTIONKEY
70:             blnOK = True
80:         End If
90:     Else
100:        blnOK = True
110:    End If
120:    Return blnOK
        Exit Function
' The handler exits with the Boolean default, so any error ends in False.
L0:
140:    If Err.Number = &H800401FA Then 'Installed version does not match the Outlook version (32bit or 64bit)
150:        Dim msgR = MsgBox("It seems like you have installed the wrong setup (meant for 64 bit Outlook) on your system." & vbCrLf & "To fix this error, refer to KB article #224. Click OK to open this KB article in your web browser", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Email to PDF for Outlook")
160:        If msgR = MsgBoxResult.Ok Then
                Dim strWebpage As String
170:            strWebpage = "http://kb.example/KB/index.php?option=com_content&view=article&id=224"

180:            mFileHandling.ExecuteShell(strWebpage)
190:        End If
200:    ElseIf Err.Number <> 0 Then
210:        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Helper.StartRedemption")
220:    End If

    End Function

    ''' <summary>
    ''' Wraps the Outlook folder in a MAPIFolder object and reads a date property by tag. A year
    ''' after 1900 is taken as a real value. Otherwise, when strFileToCheck names an existing file,
    ''' the file's creation time is used. In any other case the raw property value is returned.
    ''' There is no error handler here, so failures reach the caller.
    ''' </summary>
    Public Function fncGetFolderCreationDate(ByRef oufFolder As Outlook.MAPIFolder, Optional ByVal strFileToCheck As String = "") As Date
        funcStartRedemption()

        ' A new wrapper is made on each call, and assigning Item binds it to the given Outlook
        ' folder.
        Dim objMAPIFold As Object = RedemptionLoaded.MAPIFolder
        objMAPIFold.Item = oufFolder
        Dim dtCreated As Date
        dtCreated = objMAPIFold.Fields(&H30070040)
        Dim fi As System.IO.FileInfo

        ' Years of 1900 or earlier are treated as "not set"; a property that comes back with the
        ' minimum date is one example.
        If Year(dtCreated) > 1900 Then
            fncGetFolderCreationDate = dtCreated
        ElseIf strFileToCheck <> "" Then
            If My.Computer.FileSystem.FileExists(strFileToCheck) Then
                fi = My.Computer.FileSystem.GetFileInfo(strFileToCheck)
                dtCreated = fi.CreationTime
            End If
        End If

        ' Sets the result for all three outcomes. The earlier assignment holds the same value.
        fncGetFolderCreationDate = dtCreated

        objMAPIFold = Nothing
        fi = Nothing
    End Function

    ''' <summary>
    ''' Wraps the item in a SafeMailItem, or a SafePostItem when blnPost is True, and returns the
    ''' sender's Name. Everything runs under Resume Next, so a missing sender or a failing wrapper
    ''' leaves the result empty instead of raising.
    ''' </summary>
    Public Function fncGetSenderName(ByRef ouiOutlookItem As Object, Optional ByVal blnPost As Boolean = False) As String
30:     On Error Resume Next
        Dim ousSender As Object

40:     funcStartRedemption()

        Dim objMail As Object
50:     If Not blnPost Then
60:         objMail = RedemptionLoaded.SafeMailItem()
70:     Else
80:         objMail = RedemptionLoaded.SafePostItem()
90:     End If

100:    objMail.Item = ouiOutlookItem

110:    ousSender = objMail.Sender

120:    fncGetSenderName = ousSender.Name

130:    objMail = Nothing
140:    ousSender = Nothing
    End Function

    ''' <summary>
    ''' Wraps the item in a SafeMailItem and returns the sender's SMTPAddress. If reading it raises
    ''' or returns "", the sender's Address is used instead. Every other error is absorbed, which
    ''' leaves the result empty.
    ''' </summary>
    Public Function fncGetSenderEmail(ByRef ouiOutlookItem As Object) As String
40:     On Error Resume Next
        Dim ousSender As Object

50:     funcStartRedemption()
60:     Dim objMail As Object = RedemptionLoaded.SafeMailItem
70:     objMail.Item = ouiOutlookItem

80:     ousSender = objMail.Sender

90:     On Error Resume Next
        Dim strSMTPAddress As String

100:    strSMTPAddress = ousSender.SMTPAddress

110:    If Err.Number <> 0 Or strSMTPAddress = "" Then
120:        strSMTPAddress = ousSender.Address
130:        Err.Clear()
140:    End If

150:    fncGetSenderEmail = strSMTPAddress

160:    objMail = Nothing
170:    ousSender = Nothing
    End Function

    ''' <summary>
    ''' Returns the trimmed text before the first "(", so "A B (C)" becomes "A B". Text without "("
    ''' is returned unchanged. Text that starts with "(" gives "". The result is an Object because
    ''' no return type is declared.
    ''' </summary>
    Public Function fncFullNameFromDisplayName(ByVal strDisplay As String)
20:     On Error Resume Next
        'from a string, eg: "Justin Case (My Company)" extracts out the contact name "Justin Case"
30:     Dim intPos As Integer = InStr(1, strDisplay, "(")
40:     If intPos > 0 Then
50:         fncFullNameFromDisplayName = Trim(Left(strDisplay, intPos - 1))
60:     Else
70:         fncFullNameFromDisplayName = strDisplay
80:     End If

90:     Err.Clear()
    End Function

    ''' <summary>
    ''' Collects a contact's up to three non-empty email addresses into a dictionary whose keys and
    ''' values are the same. The ContainsKey checks drop exact duplicates. These comparisons are
    ''' case-sensitive, so two spellings that differ only in case are both kept. On an error, the
    ''' handler reports it and resumes at L0, so the function returns Nothing rather than a partly
    ''' filled dictionary.
    ''' </summary>
    Public Function fncGetEmailsFromContact(ByVal objContact As Outlook.ContactItem) As Generic.Dictionary(Of String, String)
        Dim objCnt As Object

20:     Dim dicEmails As New Generic.Dictionary(Of String, String)
30:     On Error GoTo L1

40:     objCnt = RedemptionLoaded.SafeContactItem
50:     objCnt.AuthKey = REDEMPTIONKEY
60:     objCnt.Item = objContact

70:     objCnt.AuthKey = REDEMPTIONKEY

80:     If objCnt.Email1Address <> "" Then
90:         dicEmails.Add(objCnt.Email1Address, objCnt.Email1Address)
100:    End If
110:    If objCnt.Email2Address <> "" AndAlso Not dicEmails.ContainsKey(objCnt.Email2Address) Then
120:        dicEmails.Add(objCnt.Email2Address, objCnt.Email2Address)
130:    End If
140:    If objCnt.Email3Address <> "" AndAlso Not dicEmails.ContainsKey(objCnt.Email3Address) Then
150:        dicEmails.Add(objCnt.Email3Address, objCnt.Email3Address)
160:    End If

170:    Return dicEmails

' Common exit; it is reached after the handler through Resume L0.
L0:
180:    Exit Function
L1:
190:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.fncGetEmailsFromContact")

200:    Resume L0
    End Function

    ''' <summary>
    ''' Sends an Outlook item through a SafeMailItem wrapper, then calls DeliverNow on the utilities
    ''' object and ClickSendReceiveButtonInOutlook. The Item is assigned once before
    ''' funcStartRedemption and again afterwards inside the With block. All steps run under Resume
    ''' Next.
    ''' </summary>
    Public Function SendEmailDirectly(ByRef ouiCurrItem As Object) As Boolean
20:     On Error Resume Next
        Dim SafeMsg As Object

30:     SafeMsg = RedemptionLoaded.SafeMailItem
40:     SafeMsg.Item = ouiCurrItem

50:     funcStartRedemption()

60:     With SafeMsg
70:         .Item = ouiCurrItem
80:         .AuthKey = REDEMPTIONKEY

90:         .Send()
            ' Nothing clears Err before this point, so an error from any earlier step in this
            ' routine also makes the result False.
            SendEmailDirectly = (Err.Number = 0)
100:    End With

        SafeMsg = Nothing

110:    objRedemption.DeliverNow()

120:    ClickSendReceiveButtonInOutlook()

130:    SafeMsg = Nothing


140:    Exit Function
150:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.SendEmailDirectly")
    End Function

    ''' <summary>
    ''' Chooses a Safe* wrapper by searching the upper-cased MessageClass for known prefixes, in the
    ''' order checked, and then binds the item to it, setting AuthKey both before and after Item.
    ''' Example: "IPM.Schedule.Meeting.Request" becomes "IPM.SCHEDULE.MEETING.REQUEST". It matches
    ''' none of the NOTE, POST, APPOINTMENT, MEETING or TASK tests, but it contains "IPM.SCHEDULE",
    ''' so it gets a SafeMeetingItem. Because the tests look for substrings anywhere in the class,
    ''' "IPM.NOTE.SMIME" becomes a mail wrapper. Unknown classes and a Nothing item both return
    ''' Nothing.
    ''' </summary>
    Public Function GetSafeObject(ByRef ouiOutlookItem As Object) As Object
10:     Dim objSafe As Object = Nothing

30:     On Error GoTo L1

40:     If ouiOutlookItem IsNot Nothing Then

            ' An unreadable MessageClass leaves this empty, so no test matches and the result is
            ' Nothing.
            Dim strMessageClass As String

50:         On Error Resume Next
60:         strMessageClass = UCase(ouiOutlookItem.MessageClass)
70:         Err.Clear()

80:         On Error GoTo L1

90:         If InStr(strMessageClass, "IPM.NOTE") > 0 Then
100:            objSafe = RedemptionLoaded.SafeMailItem
110:        ElseIf InStr(strMessageClass, "IPM.POST") > 0 Then
120:            objSafe = RedemptionLoaded.SafePostItem
130:        ElseIf InStr(strMessageClass, "IPM.APPOINTMENT") > 0 Or InStr(strMessageClass, "IPM.OLE.CLASS.{00061055-0000-0000-C000-000000000046}") > 0 Then
140:            objSafe = RedemptionLoaded.SafeAppointmentItem
150:        ElseIf InStr(strMessageClass, "IPM.MEETING") > 0 Then
160:            objSafe = RedemptionLoaded.SafeMeetingItem
170:        ElseIf InStr(strMessageClass, "IPM.TASK") > 0 Then
180:            objSafe = RedemptionLoaded.SafeTaskItem
190:        ElseIf InStr(strMessageClass, "IPM.SCHEDULE") > 0 Then
200:            objSafe = RedemptionLoaded.SafeMeetingItem
210:        ElseIf InStr(strMessageClass, "IPM.ACTIVITY") > 0 Then
220:            objSafe = RedemptionLoaded.SafeJournalItem
230:        ElseIf InStr(strMessageClass, "IPM.CONTACT") > 0 Then
240:            objSafe = RedemptionLoaded.SafeContactItem
250:        Else
260:            objSafe = Nothing
270:        End If

280:        If objSafe IsNot Nothing Then
290:            objSafe.AuthKey = REDEMPTIONKEY
300:            objSafe.Item = ouiOutlookItem

310:            objSafe.AuthKey = REDEMPTIONKEY
320:        End If
330:    End If

340:    Return objSafe

360:    Exit Function
L1:
370:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Redemption.GetSafeObject")
    End Function

    ''' <summary>
    ''' Returns the wrapper's HTMLBody, or its plain Body when the HTML is empty. A Nothing wrapper
    ''' gives "".
    ''' </summary>
    Public Function GetSafeBody(ByVal objSafeItem As Object) As String
10:     On Error GoTo L0
20:     Dim strBody As String = ""

30:     If objSafeItem IsNot Nothing Then
40:         strBody = objSafeItem.HTMLBody
50:         If strBody = "" Then
60:             strBody = objSafeItem.Body
70:         End If
80:     End If

90:     Return strBody
100:    Exit Function
L0:
110:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "getSafeBody")
    End Function

    ''' <summary>
    ''' Builds the wrapper with GetSafeObject and reads the HTML body with a plain-text fallback, or
    ''' only the plain Body when blnPlainBody is True. Errors are absorbed, so item classes that
    ''' GetSafeObject does not map give "".
    ''' </summary>
    Public Function GetSafeBodyFromOutlookItem(ByVal ouiOutlookItem As Object, Optional ByVal blnPlainBody As Boolean = False) As String
10:     On Error Resume Next

20:     Dim strBody As String = ""

40:     Dim objSafeItem As Object = GetSafeObject(ouiOutlookItem)

50:     If objSafeItem IsNot Nothing Then
60:         If Not blnPlainBody Then
70:             strBody = objSafeItem.HTMLBody
80:             If strBody = "" Then
90:                 strBody = objSafeItem.Body

100:            End If
110:        Else
120:            strBody = objSafeItem.Body
130:        End If
140:    End If

150:    objSafeItem = Nothing

160:    Return strBody

170:    Err.Clear()

180:    Exit Function

190:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetSafeBodyFromOutlookItem")
    End Function




    ''' <summary>
    ''' Gets an address from a sender or recipient object in three steps: AddressEntry.SMTPAddress,
    ''' then Address when that is empty, then the property field read by tag when the value still
    ''' has no "@". Resume Next stays active after the first step, so a failing field read leaves
    ''' the earlier value in place.
    ''' </summary>
    Public Function GetEmailAddressFromSafeSender(ByVal objSafeSender As Object) As String
10:     Dim strEmailAddress As String = ""
20:     On Error GoTo L1

30:     If objSafeSender IsNot Nothing Then
40:         On Error Resume Next
50:         strEmailAddress = objSafeSender.AddressEntry.SMTPAddress
60:         Err.Clear()

70:         If strEmailAddress = "" Then
                'try another way
80:             On Error Resume Next
90:             strEmailAddress = objSafeSender.Address
100:            Err.Clear()
110:        End If

120:        If InStr(1, strEmailAddress, "@") = 0 Then
130:            strEmailAddress = objSafeSender.Fields(&H39FE001E)
140:        End If
150:    End If

160:    Return strEmailAddress
170:    Exit Function
L1:
180:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "EmailManager.GetEmailAddressFromSafeSender")
    End Function

    ''' <summary>
    ''' Returns the address of the first entry in Recipients, whatever its recipient type. The
    ''' counter is still 0 on the first pass, so the loop always stops after one item. No recipients
    ''' gives "".
    ''' </summary>
    Public Function GetToEmailAddress(ByVal objsafeItem As Object) As String
10:     On Error GoTo L0
20:     Dim strEmail As String = ""
30:     Dim oRecipient As Object = Nothing

40:     Dim currentRecipi As Integer = 0


50:     If objsafeItem.Recipients.Count > 0 Then
60:         For Each oRecipient In objsafeItem.Recipients
70:             If currentRecipi = 0 Then
                    'TO address
80:                 strEmail = GetEmailAddressFromSafeSender(oRecipient)
90:                 Exit For
100:            End If
110:            currentRecipi = currentRecipi + 1
120:        Next oRecipient
130:    End If

        oRecipient = Nothing

140:    Return strEmail

        Exit Function
L0:
160:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetToEmailAddress")

    End Function

    ''' <summary>
    ''' Joins the address of each recipient with ";" and skips recipients whose lookup gives "". For
    ''' example, three recipients where the second yields nothing produce "first;third". Duplicates
    ''' are kept.
    ''' </summary>
    Public Function GetRecipientsEmails(ByVal objsafeItem As Object) As String
10:     On Error GoTo L0
20:     Dim strEmails As String = ""

30:     Dim oRecipient As Object = Nothing
40:     Dim strEachEmail As String = ""

60:     If objsafeItem.Recipients.Count > 0 Then
70:         For Each oRecipient In objsafeItem.Recipients
80:             strEachEmail = GetEmailAddressFromSafeSender(oRecipient)
90:             If strEachEmail <> "" Then
100:                If strEmails <> "" Then
110:                    strEmails = strEmails & ";" & strEachEmail
120:                Else
130:                    strEmails = strEachEmail
140:                End If
150:            End If
160:        Next oRecipient
170:    End If
190:    oRecipient = Nothing

180:    Return strEmails

        Exit Function
L0:
210:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetRecipientsEmails")

    End Function


    ''' <summary>
    ''' Wraps a mail item in a SafeMailItem and gets the sender's address with the same SMTP, then
    ''' Address, then field fallback as GetEmailAddressFromSafeSender. Returns "" when
    ''' funcStartRedemption fails or there is no sender. Both COM objects are released before
    ''' returning.
    ''' </summary>
    Public Function GetEmailAddressFromMailItem(ByVal ouiEmail As Object) As String
10:     Dim objSender As Object = Nothing
20:     Dim objMsg As Object = Nothing
30:     Dim strEmail As String = ""

40:     On Error GoTo L1

50:     If funcStartRedemption() Then
60:         objMsg = RedemptionLoaded.SafeMailItem
70:         objMsg.AuthKey = REDEMPTIONKEY
80:         objMsg.Item = ouiEmail
90:         objMsg.AuthKey = REDEMPTIONKEY


100:        objSender = objMsg.Sender
110:    End If

120:    If objSender IsNot Nothing Then
130:        On Error Resume Next
140:        strEmail = objSender.SmtpAddress
150:        Err.Clear()
160:        If strEmail = "" Then
170:            On Error Resume Next
180:            strEmail = objSender.Address
190:            Err.Clear()
200:        End If

210:        If InStr(1, strEmail, "@") = 0 Then
220:            strEmail = objSender.Fields(&H39FE001E)
230:        End If
240:    End If

250:    ReleaseCOMObject(objSender)
260:    objSender = Nothing
270:    ReleaseCOMObject(objMsg)
280:    objMsg = Nothing

290:    Return strEmail

300:    Exit Function
L1:
310:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ELREVANLib.GetEmailAddressFromMailItem")
    End Function


    ''' <summary>
    ''' Returns the sender's Name when it is set. Otherwise it tries SMTPAddress and then Address. A
    ''' fallback value without "@" is replaced by the property field read by tag. An empty Name with
    ''' no usable fallback returns "".
    ''' </summary>
    Private Function GetNameFromSafeSender(ByVal objSafeSender As Object) As String
10:     Dim strName As String = ""
20:     On Error GoTo L1

30:     If objSafeSender IsNot Nothing Then
40:         strName = objSafeSender.Name
50:         If strName = "" Then
                'try another way
60:             On Error Resume Next
70:             strName = objSafeSender.SMTPAddress
80:             Err.Clear()

90:             If strName = "" Then
                    'try another way
100:                On Error Resume Next
110:                strName = objSafeSender.Address
120:                Err.Clear()
130:            End If

140:            If strName <> "" Then
150:                If InStr(1, strName, "@") = 0 Then
160:                    strName = objSafeSender.Fields(&H39FE001E)
170:                End If
180:            End If
190:        End If
200:    End If

210:    Return strName
220:    Exit Function
L1:
230:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "EmailManager.GetSenderNameFromMailItem")
    End Function

    ''' <summary>
    ''' Saves the Outlook item, sends it through a SafeMailItem wrapper, then calls DeliverNow and
    ''' ClickSendReceiveButtonInOutlook. Because the parameter is ByRef, the caller's variable is
    ''' set to Nothing after sending. No result is ever assigned, so the function returns Nothing.
    ''' </summary>
    Public Function SendAutoEmail(ByRef objOutlookMsg)

20:     On Error GoTo L0

30:     funcStartRedemption()

40:     objOutlookMsg.save()

50:     With RedemptionLoaded.SafeMailItem
60:         .Item = objOutlookMsg
80:         .AuthKey = REDEMPTIONKEY
90:         .Send()
100:    End With

110:    objOutlookMsg = Nothing

120:    objRedemption.DeliverNow()

130:    ClickSendReceiveButtonInOutlook()


140:    Exit Function
L0:
150:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "KB.SendAutoEmail")
    End Function

    ''' <summary>
    ''' Opens its own RDO session on the Outlook application's MAPIOBJECT. For every account of type
    ''' 3, it visits each store whose name is non-empty and differs from that account's public
    ''' folders store. From each store it takes default folder 5 when blnSentFolder is True and 6
    ''' otherwise, and joins the trimmed FolderPath values with CRLF. This separate session is
    ''' released at the end, and the shared session is left alone.
    ''' </summary>
    Public Function GetAllMailboxesPaths(ByVal blnSentFolder As Boolean) As String
10:     On Error GoTo L1

        Dim objSession As Object
30:     Dim objFolder As Object = Nothing
60:     Dim objAccount As Object = Nothing

70:     Dim objStore As Object = Nothing

        Dim objAccounts As Object
80:     Dim strMailboxName As String = ""

90:     Dim strOutput As String = ""
100:    Dim strEachPath As String = ""
110:    Dim strPublicFolderName As String = ""

120:    objSession = RedemptionLoaded.new_RDOSession()
130:    objSession.AuthKey = REDEMPTIONKEY
140:    objSession.MAPIOBJECT = oua.Session.MAPIOBJECT

150:    objAccounts = objSession.Accounts
160:    For Each objAccount In objAccounts
170:        If objAccount.AccountType = 3 Then
180:            If objAccount.PublicFoldersStore IsNot Nothing Then
190:                strPublicFolderName = objAccount.PublicFoldersStore.Name
200:            End If
210:            For Each objStore In objAccount.AllStores
220:                On Error Resume Next
230:                strMailboxName = objStore.Name


240:                If strMailboxName <> strPublicFolderName And strMailboxName <> "" Then
260:                    On Error Resume Next
270:                    If blnSentFolder = False Then
280:                        objFolder = objStore.GetDefaultFolder(6)
290:                    Else
300:                        objFolder = objStore.GetDefaultFolder(5)
310:                    End If
320:                    Err.Clear()

330:                    On Error GoTo L1
340:                    If objFolder IsNot Nothing Then
350:                        On Error Resume Next
360:                        strEachPath = Trim(objFolder.FolderPath)

370:                        If strOutput = "" Then
380:                            strOutput = strEachPath
390:                        Else
400:                            strOutput = strOutput & vbCrLf & strEachPath
410:                        End If
420:                    End If
430:                    objFolder = Nothing
440:                End If

450:            Next objStore
460:        End If
470:    Next objAccount

480:    ReleaseCOMObject(objAccounts)
490:    objAccounts = Nothing


500:    ReleaseCOMObject(objSession)
510:    objSession = Nothing

520:    Return strOutput

530:    Exit Function
' Errors reported here make the function return Nothing instead of a partial list.
L1:
540:    subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetAllMailboxesPaths")

    End Function




    ''' <summary>
    ''' Starts the shared session if needed and shows its folder picker. When AllowedFolderType is
    ''' not -1, it is passed as the fifth argument to restrict the choice. Afterwards it brings the
    ''' Outlook explorer, and then frmToReactiveate if given, back to the foreground by caption. The
    ''' chosen RDO folder is converted to an Outlook MAPIFolder through the namespace's
    ''' GetFolderFromID using its EntryID and StoreID. A cancelled picker or any absorbed error
    ''' returns Nothing.
    ''' </summary>
    Public Function PickOutlookFolder(ByRef frmToReactiveate As Object, Optional ByVal AllowedFolderType As Integer = -1) As Outlook.MAPIFolder
10:     Dim objFolder As Object = Nothing
20:     Dim oufNewFolder As Outlook.MAPIFolder = Nothing

30:     On Error Resume Next
40:     If objRdoSession Is Nothing Then
50:         StartRdoSession()
60:     End If

70:     If AllowedFolderType <> -1 Then
80:         objFolder = objRdoSession.PickFolder(, , , , AllowedFolderType)
90:     Else
100:        objFolder = objRdoSession.PickFolder
110:    End If

120:    Dim objExp As Object = Nothing
130:    objExp = oua.ActiveExplorer()
140:    objExp.Activate()
150:    AppActivate(oua.ActiveWindow.caption)

160:    If frmToReactiveate IsNot Nothing Then
170:        AppActivate(frmToReactiveate.Text)
180:        frmToReactiveate.Focus()
190:    End If

200:    If intOutlookVersion > 14 Then
            ' The explorer reference is released explicitly only when intOutlookVersion is above
            ' 14.
            ReleaseCOM(objExp)
        End If

210:    objExp = Nothing

220:    Err.Clear()
230:    If objFolder IsNot Nothing Then
240:        On Error Resume Next
250:        oufNewFolder = ounCurrNameSpace.GetFolderFromID(objFolder.EntryID, objFolder.StoreID)
260:        Err.Clear()

270:        Return oufNewFolder
280:    End If

290:    objFolder = Nothing
    End Function

End Module
