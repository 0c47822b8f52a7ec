' Stand-in for Redemption (the outside MAPI library the Helper reaches through cELREVANLibLoader),
' written for this project: the Safe items, the RDO session, messages, address book and MAPIUtils,
' all working over the Outlook stand-in's mailbox and item files (stubs/Outlook). A Safe item or RDO
' message answers the members it does not define itself with the wrapped Outlook item's members.
Imports System.Dynamic
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Ol = Microsoft.Office.Interop.Outlook

''' <summary>Hands out the Safe items, the RDO session, MAPIUtils and the folder wrapper.</summary>
Public Class cELREVANLibLoader
    Public Function SafeMailItem() As Object
        Return New SafeItem
    End Function

    Public Function SafePostItem() As Object
        Return New SafeItem
    End Function

    Public Function SafeContactItem() As Object
        Return New SafeItem
    End Function

    Public Function SafeAppointmentItem() As Object
        Return New SafeItem
    End Function

    Public Function SafeMeetingItem() As Object
        Return New SafeItem
    End Function

    Public Function SafeTaskItem() As Object
        Return New SafeItem
    End Function

    Public Function SafeJournalItem() As Object
        Return New SafeItem
    End Function

    ''' <summary>The owner of the current mailbox (see RDOSession.CurrentUser), or Nothing without one.</summary>
    Public Function SafeCurrentUser() As Object
        Return RedemptionCommon.OwnerOf(Ol.Mailbox.Current())
    End Function

    Public Function new_RDOSession() As Object
        Return New RDOSession
    End Function

    Public Function MAPIUtils() As Object
        Return New MAPIUtils
    End Function

    Public Function MAPIFolder() As Object
        Return New SafeMAPIFolder
    End Function
End Class

''' <summary>Passes every member it does not define to the wrapped object (Target).</summary>
Public MustInherit Class RedemptionWrapper
    Inherits DynamicObject

    Friend Target As Object
    Public Property AuthKey As String = ""

    Public Sub Cleanup()
    End Sub

    Public Overrides Function TryGetMember(binder As GetMemberBinder, ByRef result As Object) As Boolean
        result = CallByName(Target, binder.Name, CallType.Get)
        Return True
    End Function

    Public Overrides Function TrySetMember(binder As SetMemberBinder, value As Object) As Boolean
        CallByName(Target, binder.Name, CallType.Let, value)
        Return True
    End Function

    Public Overrides Function TryInvokeMember(binder As InvokeMemberBinder, args() As Object, ByRef result As Object) As Boolean
        result = CallByName(Target, binder.Name, CallType.Method, args)
        Return True
    End Function
End Class

''' <summary>A Safe*Item: set Item to an Outlook item; Sender, Recipients and Attachments come as RDO objects.</summary>
Public Class SafeItem
    Inherits RedemptionWrapper

    Public Property Item As Object
        Get
            Return Target
        End Get
        Set(value As Object)
            Target = value
        End Set
    End Property

    ''' <summary>The item's sender, or Nothing when it has none.</summary>
    Public ReadOnly Property Sender As Object
        Get
            Dim it = CType(Target, Ol.OutlookItem)
            If it.SenderName = "" AndAlso it.SenderEmailAddress = "" Then Return Nothing
            Return New RDOAddressEntry(it.Mb, it.SenderName, it.SenderEmailAddress, "SMTP")
        End Get
    End Property

    Public ReadOnly Property Recipients As Object
        Get
            Return RedemptionCommon.RecipientsOf(CType(Target, Ol.OutlookItem))
        End Get
    End Property

    Public ReadOnly Property Attachments As Object
        Get
            Return RedemptionCommon.AttachmentsOf(CType(Target, Ol.OutlookItem))
        End Get
    End Property

    Public Sub Send()
        RedemptionCommon.SendItem(CType(Target, Ol.OutlookItem))
    End Sub
End Class

''' <summary>An item opened by the RDO session (by EntryID or from a message file).</summary>
Public Class RDOMail
    Inherits RedemptionWrapper

    Private mOnBehalf As Object

    Friend Sub New(it As Ol.OutlookItem)
        Target = it
    End Sub

    Public ReadOnly Property Attachments As Object
        Get
            Return RedemptionCommon.AttachmentsOf(CType(Target, Ol.OutlookItem))
        End Get
    End Property

    Public Sub Send()
        RedemptionCommon.SendItem(CType(Target, Ol.OutlookItem))
    End Sub

    ''' <summary>Removes the item's file and attachments for good.</summary>
    Public Sub Delete()
        CType(Target, Ol.OutlookItem).DeleteFiles()
    End Sub

    ''' <summary>An address entry; the item's SentOnBehalfOfName becomes its name.</summary>
    Public Property SentOnBehalfOf As Object
        Get
            Return mOnBehalf
        End Get
        Set(value As Object)
            mOnBehalf = value
            CType(Target, Ol.OutlookItem).SentOnBehalfOfName = CStr(value.Name)
        End Set
    End Property

    Public Property SentOnBehalfOfEmailAddress As String
        Get
            Return CType(Target, Ol.OutlookItem).SentOnBehalfOfName
        End Get
        Set(value As String)
            CType(Target, Ol.OutlookItem).SentOnBehalfOfName = value
        End Set
    End Property

    ''' <summary>Reads an .eml (MIME) file into the message: its headers, body and attachments.</summary>
    Public Sub Import(Path As String, Optional Type As Object = Nothing)
        MimeImport.Read(CType(Target, Ol.OutlookItem), Path)
    End Sub
End Class

''' <summary>An attachment seen through Redemption, with its MAPI Fields.</summary>
Public Class RDOAttachment
    Private ReadOnly Att As Ol.Attachment

    Friend Sub New(a As Ol.Attachment)
        Att = a
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return Att.FileName
        End Get
    End Property

    Public Sub SaveAsFile(Path As String)
        Att.SaveAsFile(Path)
    End Sub

    ''' <summary>&amp;H3712001E content ID (the name an inline image has in the HTML body), &amp;H7FFE000B hidden (True for inline images).</summary>
    Public ReadOnly Property Fields(PropTag As Object) As Object
        Get
            Select Case CInt(PropTag)
                Case &H3712001E : Return Att.ContentID()
                Case &H7FFE000B : Return Att.ContentID() <> ""
                Case Else : Return Nothing
            End Select
        End Get
    End Property
End Class

''' <summary>A person (sender, recipient, address book entry or current user). Type "EX" marks another mailbox beside this one.</summary>
Public Class RDOAddressEntry
    Friend ReadOnly Mb As Ol.Mailbox
    Public Property Name As String
    Public Property Address As String
    Public ReadOnly Property Type As String

    Friend Sub New(mb As Ol.Mailbox, strName As String, strAddress As String, strType As String)
        Me.Mb = mb
        Name = strName
        Address = strAddress
        Type = strType
    End Sub

    Public ReadOnly Property SMTPAddress As String
        Get
            Return If(Address.Contains("@"), Address, "")
        End Get
    End Property

    Public ReadOnly Property AddressEntry As Object
        Get
            Return Me
        End Get
    End Property

    ''' <summary>&amp;H39FE001E: the SMTP address.</summary>
    Public ReadOnly Property Fields(PropTag As Object) As Object
        Get
            Return If(CInt(PropTag) = &H39FE001E, SMTPAddress, Nothing)
        End Get
    End Property

    ''' <summary>Finds the name (or address) in the address book and takes that entry's name and address.</summary>
    Public Function Resolve(Optional ShowDialog As Object = Nothing, Optional ParentWindow As Object = Nothing) As Boolean
        For Each e In RedemptionCommon.EntriesOf(Mb)
            If String.Equals(e.Name, Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(e.Address, Name, StringComparison.OrdinalIgnoreCase) Then
                Name = e.Name
                Address = e.Address
                Return True
            End If
        Next
        If Name.Contains("@") Then Address = Name
        Return Address <> ""
    End Function

    Public Sub Cleanup()
    End Sub
End Class

Public Class RDOAddressBook
    Private ReadOnly Mb As Ol.Mailbox

    Friend Sub New(mb As Ol.Mailbox)
        Me.Mb = mb
    End Sub

    ''' <summary>The entries whose name or address contains Name (any case).</summary>
    Public Function ResolveNameEx(Name As String) As Object
        Return New Ol.StubCollection(Of Object)(RedemptionCommon.EntriesOf(Mb).Where(Function(e) e.Name.IndexOf(Name, StringComparison.OrdinalIgnoreCase) >= 0 OrElse e.Address.IndexOf(Name, StringComparison.OrdinalIgnoreCase) >= 0))
    End Function

    ''' <summary>One list serves as the whole book, the GAL and the personal book.</summary>
    Public ReadOnly Property GAL As RDOAddressBook
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property PAB As RDOAddressBook
        Get
            Return Me
        End Get
    End Property
End Class

''' <summary>
''' An RDO session. MAPIOBJECT takes the Outlook NameSpace's MAPIOBJECT; Logon takes the current
''' mailbox (see Application.vb). Message files (GetMessageFromMsgFile, CreateMessageFromMsgFile)
''' are item files as the Outlook stand-in writes them and need no mailbox.
''' </summary>
Public Class RDOSession
    Private Mb As Ol.Mailbox
    Public Property AuthKey As String = ""

    Public Property MAPIOBJECT As Object
        Get
            Return Mb
        End Get
        Set(value As Object)
            Mb = CType(value, Ol.Mailbox)
        End Set
    End Property

    Public Sub Logon(Optional ProfileName As Object = Nothing, Optional Password As Object = Nothing, Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing, Optional ParentWindowHandle As Object = Nothing, Optional NoMail As Object = Nothing)
        Mb = Ol.Mailbox.Current()
    End Sub

    Private Function StoreOf(store As Object) As Ol.Mailbox
        If store IsNot Nothing AndAlso CStr(store) <> "" Then Return Ol.Mailbox.Open(Ol.Mailbox.FromHex(CStr(store)), False)
        If Mb Is Nothing Then Throw New InvalidOperationException("The RDO session has no mailbox.")
        Return Mb
    End Function

    Public Function GetMessageFromID(EntryID As String, Optional EntryIDStore As Object = Nothing, Optional Flags As Object = Nothing) As Object
        Return New RDOMail(StoreOf(EntryIDStore).ItemFromEntryID(EntryID))
    End Function

    Public Function GetFolderFromID(EntryID As String, Optional EntryIDStore As Object = Nothing, Optional Flags As Object = Nothing) As Object
        Return StoreOf(EntryIDStore).FolderFromEntryID(EntryID)
    End Function

    Public Function GetMessageFromMsgFile(FileName As String, Optional CreateNew As Object = Nothing) As Object
        Return New RDOMail(Ol.OutlookItem.Load(FileName, Nothing, Ol.OlItemType.olMailItem))
    End Function

    ''' <summary>A new mail kept in FileName once saved.</summary>
    Public Function CreateMessageFromMsgFile(FileName As String, Optional MessageClass As Object = Nothing, Optional Format As Object = Nothing) As Object
        Dim it = Ol.OutlookItem.Create(Ol.OlItemType.olMailItem)
        it.FilePath = Path.GetFullPath(Ol.Mailbox.NormPath(FileName))
        Return New RDOMail(it)
    End Function

    Public ReadOnly Property AddressBook As Object
        Get
            Return New RDOAddressBook(Mb)
        End Get
    End Property

    Public ReadOnly Property CurrentUser As Object
        Get
            Return RedemptionCommon.OwnerOf(Mb)
        End Get
    End Property

    ''' <summary>One account holding this mailbox and the mailboxes beside it.</summary>
    Public ReadOnly Property Accounts As Object
        Get
            Return New Ol.StubCollection(Of Object)({New RDOAccount(StoreOf(Nothing))})
        End Get
    End Property

    ''' <summary>The folder list of the Outlook stand-in, limited to folders of item type AllowedType unless it is missing or -1.</summary>
    Public Function PickFolder(Optional ParentWindow As Object = Nothing, Optional Caption As Object = Nothing, Optional Unused1 As Object = Nothing, Optional Unused2 As Object = Nothing, Optional AllowedType As Object = Nothing) As Object
        Return Ol.NameSpace.PickFolderOf(StoreOf(Nothing), If(AllowedType Is Nothing, -1, CInt(AllowedType)))
    End Function
End Class

Public Class RDOAccount
    Private ReadOnly Mb As Ol.Mailbox

    Friend Sub New(mb As Ol.Mailbox)
        Me.Mb = mb
    End Sub

    ''' <summary>3, the account type whose stores the callers list.</summary>
    Public ReadOnly Property AccountType As Integer
        Get
            Return 3
        End Get
    End Property

    ''' <summary>There are no public folders: Nothing.</summary>
    Public ReadOnly Property PublicFoldersStore As Object
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property AllStores As Object
        Get
            Return New Ol.StubCollection(Of Object)({Mb}.Concat(Mb.Siblings()).Select(Function(m) CObj(New RDOStore(m))))
        End Get
    End Property
End Class

Public Class RDOStore
    Private ReadOnly Mb As Ol.Mailbox

    Friend Sub New(mb As Ol.Mailbox)
        Me.Mb = mb
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Mb.Name
        End Get
    End Property

    ''' <summary>The Outlook stand-in's default folder (5 Sent Items, 6 Inbox…).</summary>
    Public Function GetDefaultFolder(FolderType As Integer) As Object
        Return Mb.DefaultFolder(CType(FolderType, Ol.OlDefaultFolders))
    End Function
End Class

''' <summary>MAPIUtils: recipients, the address book dialog, and sending (which Send already did).</summary>
Public Class MAPIUtils
    Public Property AuthKey As String = ""

    Public Function CreateRecipient(Name As String, Optional ShowDialog As Object = Nothing, Optional ParentWndHandle As Object = Nothing) As Object
        Return New RDOAddressEntry(Ol.Mailbox.Current(), Name, "", "SMTP")
    End Function

    ''' <summary>A list of the address book's entries; the chosen one (in a collection), or Nothing when cancelled.</summary>
    Public Function AddressBook(Optional Recipients As Object = Nothing, Optional Title As Object = Nothing, Optional OneAddress As Object = Nothing, Optional ForceResolution As Object = Nothing, Optional RecipLists As Object = Nothing, Optional ToLabel As Object = Nothing, Optional CcLabel As Object = Nothing, Optional BccLabel As Object = Nothing, Optional ParentWindow As Object = Nothing) As Object
        Dim lst = RedemptionCommon.EntriesOf(Ol.Mailbox.Current())
        Dim i As Integer = Ol.StubWindows.PickFromList(If(Title Is Nothing, "Address Book", CStr(Title)), lst.Select(Function(e) Ol.Recipient.FormatAddress(e.Name, e.Address)).ToList())
        If i < 0 Then Return Nothing
        Return New Ol.StubCollection(Of Object)({lst(i)})
    End Function

    ''' <summary>Nothing is queued: Send delivers at once.</summary>
    Public Sub DeliverNow(Optional Flags As Object = Nothing, Optional ParentWndHandle As Object = Nothing)
    End Sub

    Public Sub Cleanup()
    End Sub
End Class

''' <summary>RedemptionLoaded.MAPIFolder: set Item to an Outlook folder; Fields(&amp;H30070040) is its creation time.</summary>
Public Class SafeMAPIFolder
    Inherits RedemptionWrapper

    Public Property Item As Object
        Get
            Return Target
        End Get
        Set(value As Object)
            Target = value
        End Set
    End Property

    Public ReadOnly Property Fields(PropTag As Object) As Object
        Get
            If CInt(PropTag) = &H30070040 Then Return Directory.GetCreationTime(CType(Target, Ol.MAPIFolder).Dir)
            Return Nothing
        End Get
    End Property
End Class

Friend Module RedemptionCommon
    Friend Function OwnerOf(mb As Ol.Mailbox) As RDOAddressEntry
        If mb Is Nothing Then Return Nothing
        Dim own = mb.Owner()
        Return New RDOAddressEntry(mb, own(0), own(1), "SMTP")
    End Function

    ''' <summary>The mailbox's known names and addresses ("SMTP"), then the mailboxes beside it ("EX").</summary>
    Friend Function EntriesOf(mb As Ol.Mailbox) As List(Of RDOAddressEntry)
        Dim lst As New List(Of RDOAddressEntry)
        If mb Is Nothing Then Return lst
        lst.AddRange(mb.AddressList().Select(Function(a) New RDOAddressEntry(mb, a(0), a(1), "SMTP")))
        For Each other In mb.Siblings()
            Dim own = other.Owner()
            lst.Add(New RDOAddressEntry(other, own(0), own(1), "EX"))
        Next
        Return lst
    End Function

    Friend Function RecipientsOf(it As Ol.OutlookItem) As Object
        Return New Ol.StubCollection(Of Object)(it.Recipients.List.Select(Function(r) CObj(New RDOAddressEntry(it.Mb, r.Name, r.Address, "SMTP"))))
    End Function

    Friend Function AttachmentsOf(it As Ol.OutlookItem) As Object
        Return New Ol.StubCollection(Of Object)(it.Attachments.List.Select(Function(a) CObj(New RDOAttachment(a))))
    End Function

    Friend Sub SendItem(it As Ol.OutlookItem)
        If TypeOf it Is Ol.MailItem Then CType(it, Ol.MailItem).Send() Else it.Save()
    End Sub
End Module

''' <summary>Reads a MIME (.eml) file: headers, text and HTML parts, attachments (inline ones keep their cid).</summary>
Friend Module MimeImport
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Friend Sub Read(it As Ol.OutlookItem, strPath As String)
        Dim parts As New Dictionary(Of String, String) From {{"text", ""}, {"html", ""}}
        Dim cids As New Dictionary(Of String, String)
        ReadPart(Latin1.GetString(File.ReadAllBytes(Ol.Mailbox.NormPath(strPath))).Replace(vbCrLf, vbLf), it, True, parts, cids)
        If parts("html") <> "" Then
            Dim s As String = parts("html")
            For Each kv In cids
                s = s.Replace("cid:" & kv.Key, "cid:" & kv.Value)
            Next
            it.HTMLBody = s
        Else
            it.Body = parts("text").Replace(vbLf, vbCrLf)
        End If
    End Sub

    Private Sub ReadPart(raw As String, it As Ol.OutlookItem, blnTop As Boolean, parts As Dictionary(Of String, String), cids As Dictionary(Of String, String))
        Dim i As Integer = raw.IndexOf(vbLf & vbLf)
        Dim strHead As String = If(i < 0, raw, raw.Substring(0, i)), strBody As String = If(i < 0, "", raw.Substring(i + 2))
        Dim h As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line In Regex.Replace(strHead, "\n[ \t]+", " ").Split(ChrW(10))
            Dim c As Integer = line.IndexOf(":"c)
            If c > 0 AndAlso Not h.ContainsKey(line.Substring(0, c).Trim()) Then h(line.Substring(0, c).Trim()) = line.Substring(c + 1).Trim()
        Next
        Dim hd = Function(n As String) If(h.ContainsKey(n), h(n), "")
        If blnTop Then
            it.Subject = Words(hd("Subject"))
            Dim a = Ol.Recipient.SplitAddress(Words(hd("From")))
            it.SenderName = a(0)
            it.SenderEmailAddress = a(1)
            it.To = AddressList(hd("To"))
            it.CC = AddressList(hd("Cc"))
            If hd("Date") <> "" Then
                it.SentOn = Ol.OutlookItem.ParseDate(hd("Date"))
                it.ReceivedTime = it.SentOn
            End If
        End If
        Dim strType As String = If(hd("Content-Type") = "", "text/plain", hd("Content-Type"))
        Dim strMime As String = strType.Split(";"c)(0).Trim().ToLowerInvariant()
        If strMime.StartsWith("multipart/") Then
            Dim strSep As String = "--" & Param(strType, "boundary")
            For Each sec In strBody.Split({strSep}, StringSplitOptions.None).Skip(1)
                If sec.StartsWith("--") Then Exit For
                ReadPart(sec.Substring(sec.IndexOf(vbLf) + 1), it, False, parts, cids)
            Next
            Return
        End If
        Dim strEnc As String = hd("Content-Transfer-Encoding").ToLowerInvariant()
        Dim data As Byte() = If(strEnc = "base64", Convert.FromBase64String(Regex.Replace(strBody, "\s", "")), If(strEnc = "quoted-printable", QuotedPrintable(strBody), Latin1.GetBytes(strBody)))
        Dim strName As String = Words(If(Param(hd("Content-Disposition"), "filename") <> "", Param(hd("Content-Disposition"), "filename"), Param(strType, "name")))
        If strName <> "" OrElse Not strMime.StartsWith("text/") Then
            If strName = "" Then strName = If(strMime = "message/rfc822", "Attached message.eml", "attachment.bin")
            Dim att = it.Attachments.AddData(Ol.Mailbox.SafeName(strName), data)
            If hd("Content-ID") <> "" Then cids(hd("Content-ID").Trim("<"c, ">"c, " "c)) = att.FileName
        Else
            Dim enc As Encoding
            Try
                enc = Encoding.GetEncoding(If(Param(strType, "charset") = "", "us-ascii", Param(strType, "charset")))
            Catch ex As ArgumentException
                enc = Encoding.UTF8
            End Try
            parts(If(strMime = "text/html", "html", "text")) &= enc.GetString(data).Replace(vbCrLf, vbLf)
        End If
    End Sub

    ''' <summary>A header parameter (boundary, charset, name, filename), unquoted; "" when absent.</summary>
    Private Function Param(strHeader As String, strName As String) As String
        Dim m As Match = Regex.Match(strHeader, "(?:^|;)\s*" & strName & "\s*=\s*(?:""([^""]*)""|([^;\s]*))", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value & m.Groups(2).Value, "")
    End Function

    ''' <summary>Decodes =?charset?B|Q?text?= words.</summary>
    Private Function Words(s As String) As String
        s = Regex.Replace(s, "\?=\s+=\?", "?==?")
        Return Regex.Replace(s, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=", Function(m)
                                                                       Dim b As Byte() = If(m.Groups(2).Value.ToUpperInvariant() = "B", Convert.FromBase64String(m.Groups(3).Value), QuotedPrintable(m.Groups(3).Value.Replace("_", " ")))
                                                                       Try
                                                                           Return Encoding.GetEncoding(m.Groups(1).Value).GetString(b)
                                                                       Catch ex As ArgumentException
                                                                           Return Encoding.UTF8.GetString(b)
                                                                       End Try
                                                                   End Function)
    End Function

    Private Function QuotedPrintable(s As String) As Byte()
        s = Regex.Replace(s, "=\r?\n", "")
        Dim lst As New List(Of Byte)
        Dim i As Integer = 0
        While i < s.Length
            If s(i) = "="c AndAlso i + 2 < s.Length AndAlso Uri.IsHexDigit(s(i + 1)) AndAlso Uri.IsHexDigit(s(i + 2)) Then
                lst.Add(Convert.ToByte(s.Substring(i + 1, 2), 16))
                i += 3
            Else
                lst.Add(CByte(AscW(s(i)) And 255))
                i += 1
            End If
        End While
        Return lst.ToArray()
    End Function

    ''' <summary>A comma-separated address header as a ";"-separated list (commas inside quotes kept).</summary>
    Private Function AddressList(s As String) As String
        Return String.Join("; ", Regex.Split(Words(s), ",(?=(?:[^""]*""[^""]*"")*[^""]*$)").Select(Function(x) x.Trim()).Where(Function(x) x <> ""))
    End Function
End Module
