' Stand-in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), written for this
' project: the mailbox on disk (Mailbox, friend), its folders (MAPIFolder, Folders) and the items of a
' folder (Items, with ItemAdd for item files that appear while the program runs).
Imports System.IO
Imports System.Text
Imports System.Threading

Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>
    ''' A mailbox folder on disk. Folder and item EntryIDs are the hex of their path below the root
    ''' ("/Inbox", "/Inbox/Hello.txt"), the StoreID is the hex of the root path, so both stay the
    ''' same across processes.
    ''' </summary>
    Friend Class Mailbox
        Friend ReadOnly Root As String
        Friend ReadOnly Session As [NameSpace]
        Private Shared ReadOnly Opened As New Dictionary(Of String, Mailbox)
        Friend Shared LastOpened As Mailbox
        ''' <summary>The state of the Application opened on this mailbox last, where its items display.</summary>
        Friend State As AppState

        Private Sub New(root As String)
            Me.Root = root
            Session = New [NameSpace](Me)
        End Sub

        ''' <summary>Opens (creating it when missing) the mailbox at strPath; one object per root.</summary>
        Friend Shared Function Open(strPath As String, Optional blnRemember As Boolean = True) As Mailbox
            Dim strRoot As String = Path.GetFullPath(NormPath(strPath)).TrimEnd(Path.DirectorySeparatorChar)
            Dim mb As Mailbox = Nothing
            SyncLock Opened
                If Not Opened.TryGetValue(strRoot, mb) Then
                    mb = New Mailbox(strRoot)
                    Opened(strRoot) = mb
                End If
            End SyncLock
            Directory.CreateDirectory(strRoot)
            If blnRemember Then LastOpened = mb
            Return mb
        End Function

        ''' <summary>The mailbox last opened in this process, else the one in OUTLOOK_STUB_MAILBOX.</summary>
        Friend Shared Function Current() As Mailbox
            If LastOpened Is Nothing AndAlso Environment.GetEnvironmentVariable("OUTLOOK_STUB_MAILBOX") <> "" Then
                Open(Environment.GetEnvironmentVariable("OUTLOOK_STUB_MAILBOX"))
            End If
            Return LastOpened
        End Function

        ''' <summary>Backslashes are path separators in the callers' paths.</summary>
        Friend Shared Function NormPath(p As String) As String
            Return p.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
        End Function

        Friend Shared Function ToHex(s As String) As String
            Return BitConverter.ToString(Encoding.UTF8.GetBytes(s)).Replace("-", "")
        End Function

        Friend Shared Function FromHex(s As String) As String
            Dim b(s.Length \ 2 - 1) As Byte
            For i = 0 To b.Length - 1
                b(i) = Convert.ToByte(s.Substring(i * 2, 2), 16)
            Next
            Return Encoding.UTF8.GetString(b)
        End Function

        Friend ReadOnly Property Name As String
            Get
                Return Path.GetFileName(Root)
            End Get
        End Property

        Friend ReadOnly Property StoreID As String
            Get
                Return ToHex(Root)
            End Get
        End Property

        ''' <summary>Path below the root with "/" separators, or Nothing when outside the mailbox.</summary>
        Friend Function RelOf(strFull As String) As String
            Dim f As String = Path.GetFullPath(NormPath(strFull))
            If f = Root Then Return ""
            If Not f.StartsWith(Root & Path.DirectorySeparatorChar) Then Return Nothing
            Return f.Substring(Root.Length + 1).Replace(Path.DirectorySeparatorChar, "/"c)
        End Function

        Friend Function FullOf(strRel As String) As String
            Return If(strRel = "", Root, Path.Combine(Root, NormPath(strRel)))
        End Function

        Friend Function RootFolder() As MAPIFolder
            Return New MAPIFolder(Me, "")
        End Function

        Friend Function DefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder
            Dim strName As String
            Select Case FolderType
                Case OlDefaultFolders.olFolderDeletedItems : strName = "Deleted Items"
                Case OlDefaultFolders.olFolderOutbox : strName = "Outbox"
                Case OlDefaultFolders.olFolderSentMail : strName = "Sent Items"
                Case OlDefaultFolders.olFolderInbox : strName = "Inbox"
                Case OlDefaultFolders.olFolderCalendar : strName = "Calendar"
                Case OlDefaultFolders.olFolderContacts : strName = "Contacts"
                Case OlDefaultFolders.olFolderTasks : strName = "Tasks"
                Case OlDefaultFolders.olFolderDrafts : strName = "Drafts"
                Case Else
                    Throw New InvalidOperationException("This mailbox has no folder of type " & CInt(FolderType) & ".")
            End Select
            For Each d In Directory.GetDirectories(Root)
                If String.Equals(Path.GetFileName(d), strName, StringComparison.OrdinalIgnoreCase) Then Return New MAPIFolder(Me, Path.GetFileName(d))
            Next
            Directory.CreateDirectory(FullOf(strName))
            Return New MAPIFolder(Me, strName)
        End Function

        ''' <summary>The default folder an unsaved item of this type is saved into.</summary>
        Friend Function FolderForType(t As OlItemType) As MAPIFolder
            Select Case t
                Case OlItemType.olAppointmentItem : Return DefaultFolder(OlDefaultFolders.olFolderCalendar)
                Case OlItemType.olTaskItem : Return DefaultFolder(OlDefaultFolders.olFolderTasks)
                Case OlItemType.olContactItem : Return DefaultFolder(OlDefaultFolders.olFolderContacts)
                Case Else : Return DefaultFolder(OlDefaultFolders.olFolderDrafts)
            End Select
        End Function

        ''' <summary>Decodes an EntryID: "/..." is below this root, anything else a full path.</summary>
        Friend Function PathOfEntryID(strEntryID As String) As String
            Dim s As String = FromHex(strEntryID)
            Return If(s.StartsWith("/"), FullOf(s.Substring(1)), s)
        End Function

        Friend Function ItemFromEntryID(strEntryID As String) As OutlookItem
            Dim f As String = PathOfEntryID(strEntryID)
            If Not File.Exists(f) Then Throw New ArgumentException("The item with this EntryID could not be found.")
            Return LoadItem(f)
        End Function

        Friend Function FolderFromEntryID(strEntryID As String) As MAPIFolder
            Dim f As String = PathOfEntryID(strEntryID)
            If Not Directory.Exists(f) OrElse RelOf(f) Is Nothing Then Throw New ArgumentException("The folder with this EntryID could not be found.")
            Return New MAPIFolder(Me, RelOf(f))
        End Function

        ''' <summary>Loads an item file of this mailbox; its class defaults to its folder's item type.</summary>
        Friend Function LoadItem(strFile As String) As OutlookItem
            Dim strRel As String = RelOf(Path.GetDirectoryName(Path.GetFullPath(NormPath(strFile))))
            Dim fld As MAPIFolder = If(strRel Is Nothing, Nothing, New MAPIFolder(Me, strRel))
            Return OutlookItem.Load(strFile, Me, If(fld Is Nothing, OlItemType.olMailItem, fld.DefaultItemType))
        End Function

        ''' <summary>All item files of all folders, depth first.</summary>
        Friend Iterator Function AllItems(Optional fld As MAPIFolder = Nothing) As IEnumerable(Of OutlookItem)
            If fld Is Nothing Then fld = RootFolder()
            For Each f In fld.Items.Files()
                Yield LoadItem(f)
            Next
            For Each sub1 In fld.Folders
                For Each x In AllItems(sub1)
                    Yield x
                Next
            Next
        End Function

        ''' <summary>
        ''' The mailbox's owner: the sender of the first item in Sent Items that has one, else the
        ''' store name (the part after " - " when it has one) with no address.
        ''' </summary>
        Friend Function Owner() As String()
            Dim sent As New MAPIFolder(Me, "Sent Items")
            If Directory.Exists(sent.Dir) Then
                For Each f In sent.Items.Files()
                    Dim it As OutlookItem = LoadItem(f)
                    If it.SenderEmailAddress <> "" OrElse it.SenderName <> "" Then Return {If(it.SenderName <> "", it.SenderName, it.SenderEmailAddress), it.SenderEmailAddress}
                Next
            End If
            Dim i As Integer = Name.IndexOf(" - ")
            Return {If(i >= 0, Name.Substring(i + 3), Name), ""}
        End Function

        ''' <summary>
        ''' Every name and address the mailbox knows: its owner, the contacts (Email1 to Email3) and
        ''' the senders and recipients of its items, each address once.
        ''' </summary>
        Friend Function AddressList() As List(Of String())
            Dim lst As New List(Of String())
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim add = Sub(strName As String, strAddress As String)
                          Dim strKey As String = If(strAddress <> "", strAddress, strName)
                          If strKey <> "" AndAlso seen.Add(strKey) Then lst.Add({If(strName <> "", strName, strAddress), strAddress})
                      End Sub
            Dim own = Owner()
            add(own(0), own(1))
            For Each it In AllItems()
                Dim c = TryCast(it, ContactItem)
                If c IsNot Nothing Then
                    For Each a In {c.Email1Address, c.Email2Address, c.Email3Address}
                        If a <> "" Then add(c.FullName, a)
                    Next
                Else
                    add(it.SenderName, it.SenderEmailAddress)
                    For Each r As Recipient In it.Recipients
                        add(r.Name, r.Address)
                    Next
                End If
            Next
            Return lst
        End Function

        ''' <summary>Other mailboxes: folders beside this root that hold an Inbox.</summary>
        Friend Function Siblings() As List(Of Mailbox)
            Dim lst As New List(Of Mailbox)
            Dim strParent As String = Path.GetDirectoryName(Root)
            If strParent Is Nothing Then Return lst
            For Each d In Directory.GetDirectories(strParent)
                If d <> Root AndAlso Directory.Exists(Path.Combine(d, "Inbox")) Then lst.Add(Open(d, False))
            Next
            Return lst
        End Function

        ''' <summary>A free file name in strDir made from strName, adding " (2)", " (3)"… when taken.</summary>
        Friend Shared Function FreeName(strDir As String, strName As String) As String
            Dim strBase As String = Path.GetFileNameWithoutExtension(strName), strExt As String = Path.GetExtension(strName)
            Dim p As String = Path.Combine(strDir, strName), n As Integer = 1
            While File.Exists(p) OrElse Directory.Exists(p)
                n += 1
                p = Path.Combine(strDir, strBase & " (" & n & ")" & strExt)
            End While
            Return p
        End Function

        ''' <summary>Removes the characters a file name cannot hold.</summary>
        Friend Shared Function SafeName(s As String) As String
            For Each c In Path.GetInvalidFileNameChars().Concat({"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c})
                s = s.Replace(c, "_"c)
            Next
            Return s.Trim()
        End Function
    End Class

    ''' <summary>A folder of the mailbox: a directory below its root (the root itself is the store).</summary>
    Public Class MAPIFolder
        Friend ReadOnly Mb As Mailbox
        Friend ReadOnly Rel As String

        Friend Sub New(mb As Mailbox, strRel As String)
            Me.Mb = mb
            Rel = strRel
        End Sub

        Friend ReadOnly Property Dir As String
            Get
                Return Mb.FullOf(Rel)
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(Rel = "", Mb.Name, Rel.Substring(Rel.LastIndexOf("/"c) + 1))
            End Get
        End Property

        Public ReadOnly Property EntryID As String
            Get
                Return Mailbox.ToHex("/" & Rel)
            End Get
        End Property

        Public ReadOnly Property StoreID As String
            Get
                Return Mb.StoreID
            End Get
        End Property

        ''' <summary>The parent folder; for the store's root folder, the NameSpace.</summary>
        Public ReadOnly Property Parent As Object
            Get
                If Rel = "" Then Return Mb.Session
                Return New MAPIFolder(Mb, If(Rel.Contains("/"), Rel.Substring(0, Rel.LastIndexOf("/"c)), ""))
            End Get
        End Property

        ''' <summary>"\\Store\Inbox\Sub".</summary>
        Public ReadOnly Property FolderPath As String
            Get
                Return "\\" & Mb.Name & If(Rel = "", "", "\" & Rel.Replace("/"c, "\"c))
            End Get
        End Property

        ''' <summary>Follows the top folder's name: Calendar, Contacts and Tasks (and their subfolders); mail otherwise.</summary>
        Public ReadOnly Property DefaultItemType As OlItemType
            Get
                Select Case Rel.Split("/"c)(0).ToLowerInvariant()
                    Case "calendar" : Return OlItemType.olAppointmentItem
                    Case "contacts" : Return OlItemType.olContactItem
                    Case "tasks" : Return OlItemType.olTaskItem
                    Case Else : Return OlItemType.olMailItem
                End Select
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Dim lst As New List(Of MAPIFolder)
                If Directory.Exists(Dir) Then
                    For Each d In Directory.GetDirectories(Dir).OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                        Dim n As String = Path.GetFileName(d)
                        If Not n.EndsWith(".attachments", StringComparison.OrdinalIgnoreCase) AndAlso Not n.StartsWith(".") Then
                            lst.Add(New MAPIFolder(Mb, If(Rel = "", n, Rel & "/" & n)))
                        End If
                    Next
                End If
                Return New Folders(lst)
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                Return New Items(Me)
            End Get
        End Property
    End Class

    Public Class Folders
        Inherits StubCollection(Of MAPIFolder)

        Friend Sub New(lst As IEnumerable(Of MAPIFolder))
            MyBase.New(lst)
        End Sub

        Friend Overrides Function KeyOf(x As MAPIFolder) As String
            Return x.Name
        End Function
    End Class

    ''' <summary>
    ''' The items of a folder: its *.txt files, sorted by name, read when asked for. ItemAdd is raised
    ''' for each item file that appears in the folder after the first handler is attached (the folder
    ''' is checked every second; a file counts once its size stayed the same for one check), on the
    ''' SynchronizationContext that was current when this object was made.
    ''' </summary>
    Public Class Items
        Implements IEnumerable

        Friend ReadOnly Fld As MAPIFolder
        Private ReadOnly Ctx As SynchronizationContext = SynchronizationContext.Current
        Private Handlers As ItemAddEventHandler
        Private Watch As Timer
        Private Known As HashSet(Of String)
        Private ReadOnly Sizes As New Dictionary(Of String, Long)
        Private Busy As Integer

        Public Delegate Sub ItemAddEventHandler(Item As Object)

        Friend Sub New(fld As MAPIFolder)
            Me.Fld = fld
        End Sub

        Public Custom Event ItemAdd As ItemAddEventHandler
            AddHandler(value As ItemAddEventHandler)
                Handlers = CType([Delegate].Combine(Handlers, value), ItemAddEventHandler)
                If Watch Is Nothing Then
                    Known = New HashSet(Of String)(Files())
                    Watch = New Timer(AddressOf Poll, Nothing, 1000, 1000)
                End If
            End AddHandler
            RemoveHandler(value As ItemAddEventHandler)
                Handlers = CType([Delegate].Remove(Handlers, value), ItemAddEventHandler)
                If Handlers Is Nothing AndAlso Watch IsNot Nothing Then
                    Watch.Dispose()
                    Watch = Nothing
                End If
            End RemoveHandler
            RaiseEvent(Item As Object)
                If Handlers IsNot Nothing Then Handlers.Invoke(Item)
            End RaiseEvent
        End Event

        Private Sub Poll(state As Object)
            If Interlocked.Exchange(Busy, 1) = 1 Then Return
            Try
                For Each f In Files()
                    If Known.Contains(f) Then Continue For
                    Dim lngSize As Long = New FileInfo(f).Length, lngOld As Long
                    If Sizes.TryGetValue(f, lngOld) AndAlso lngOld = lngSize Then
                        Known.Add(f)
                        Sizes.Remove(f)
                        Dim it As Object = Fld.Mb.LoadItem(f)
                        If Ctx IsNot Nothing Then
                            Ctx.Post(Sub(x) RaiseEvent ItemAdd(x), it)
                        Else
                            RaiseEvent ItemAdd(it)
                        End If
                    Else
                        Sizes(f) = lngSize
                    End If
                Next
            Catch ex As Exception
                Console.Error.WriteLine("Outlook stand-in: ItemAdd check failed: " & ex.Message)
            Finally
                Busy = 0
            End Try
        End Sub

        Friend Function Files() As List(Of String)
            If Not Directory.Exists(Fld.Dir) Then Return New List(Of String)
            Return Directory.GetFiles(Fld.Dir, "*.txt").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase).ToList()
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Files().Count
            End Get
        End Property

        ''' <summary>The item at a 1-based position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Return Fld.Mb.LoadItem(Files()(CInt(Index) - 1))
            End Get
        End Property

        ''' <summary>A new unsaved item of the folder's type (or the given one), saved into this folder.</summary>
        Public Function Add(Optional Type As Object = Nothing) As Object
            Dim it As OutlookItem = OutlookItem.Create(If(Type Is Nothing, Fld.DefaultItemType, CType(CInt(Type), OlItemType)))
            it.Mb = Fld.Mb
            it.Target = Fld
            Return it
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Files().Select(Function(f) Fld.Mb.LoadItem(f)).GetEnumerator()
        End Function
    End Class

End Namespace
