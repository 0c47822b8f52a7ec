' Stand-in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), written for this
' project: Application, NameSpace, Explorer(s), Selection and Inspector, over a mailbox kept in a folder.
'
' The mailbox: `New Application(strMailboxFolder)` opens a folder on disk (created when missing); its
' name is the store's name (e.g. "Mailbox - Alice"). Each subfolder is an Outlook folder and nested
' subfolders are subfolders; GetDefaultFolder finds "Inbox", "Sent Items", "Drafts", "Outbox",
' "Deleted Items", "Calendar", "Contacts" and "Tasks" (by name, any case) and creates the one missing.
' Folders below Calendar, Contacts and Tasks hold appointments, contacts and tasks; all others mail.
' Each item is a UTF-8 text file `*.txt`: header lines `Name: value` (Subject, From (`Name <address>`),
' To, CC, BCC, Received, Sent, Start, End, Location, Due, StartDate, Categories, BillingInformation,
' Importance, Organizer, RequiredAttendees, Status, FullName, Email1Address… - any property of the
' item by its name; MessageClass (IPM.Note, IPM.Appointment, IPM.Task, IPM.Contact, IPM.Post) or
' Class (mail, appointment, task, contact, post) overrides the folder's item type; `UserProperty.Name:
' type|value` holds user properties), a blank line, then the body: HTML when it starts with "<"
' (HTMLBody; Body is its text), plain text otherwise. Dates are read in any usual form and written as
' yyyy-MM-dd HH:mm:ss. An item's attachments are the files in the folder `<item file>.attachments`
' beside it (an image whose name appears in the HTML body as `cid:name` is an inline one). Save writes
' the item back (new items go to Drafts, Calendar, Tasks or Contacts by type); item files that appear
' in a watched folder while the program runs raise Items.ItemAdd. EntryIDs are the hex of the path
' below the mailbox folder and the StoreID the hex of the mailbox folder's path, so they stay valid
' across processes. `New Application()` opens the mailbox opened last in this process (sharing its
' explorers and inspectors) or else the folder named by the environment variable OUTLOOK_STUB_MAILBOX.
' NameSpace.PickFolder shows a small folder list; OUTLOOK_STUB_PICKFOLDER (a folder path such as
' "Inbox/Reports") answers it without a window. Version is 16, or the major version in
' OUTLOOK_STUB_VERSION ("12" for Outlook 2007). Item.Display opens an inspector on the item, shows a
' plain window (To, Subject, body, attachment names) and writes the same lines to standard output.
Imports System.IO

Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>What an Add-in host hands over as its application object.</summary>
    Public Interface _Application
    End Interface

    ''' <summary>The state that every Application object on one mailbox shares.</summary>
    Friend Class AppState
        Friend ReadOnly Mb As Mailbox
        Friend ReadOnly ExplorerList As Explorers
        Friend ReadOnly Inspectors As New List(Of Inspector)
        Friend Active As Object
        Friend Shared Last As AppState

        Friend Sub New(mb As Mailbox)
            Me.Mb = mb
            ExplorerList = New Explorers(Me)
            Last = Me
            mb.State = Me
        End Sub
    End Class

    <System.Runtime.InteropServices.ProgId("Outlook.Application")>
    Public Class Application
        Implements _Application

        Friend ReadOnly St As AppState

        ''' <summary>Opens the mailbox kept in the folder strMailboxFolder.</summary>
        Public Sub New(strMailboxFolder As String)
            St = New AppState(Mailbox.Open(strMailboxFolder))
        End Sub

        ''' <summary>Joins the mailbox opened last in this process, else opens OUTLOOK_STUB_MAILBOX.</summary>
        Public Sub New()
            If AppState.Last IsNot Nothing Then
                St = AppState.Last
            ElseIf Mailbox.Current() IsNot Nothing Then
                St = New AppState(Mailbox.Current())
            Else
                Throw New InvalidOperationException("No mailbox folder: open one with New Application(folder) or set OUTLOOK_STUB_MAILBOX.")
            End If
        End Sub

        Public ReadOnly Property Version As String
            Get
                Return If(Environment.GetEnvironmentVariable("OUTLOOK_STUB_VERSION"), "16") & ".0.0.0"
            End Get
        End Property

        Public ReadOnly Property Session As [NameSpace]
            Get
                Return St.Mb.Session
            End Get
        End Property

        Public Function GetNamespace(Type As String) As [NameSpace]
            Return St.Mb.Session
        End Function

        Public ReadOnly Property Explorers As Explorers
            Get
                Return St.ExplorerList
            End Get
        End Property

        ''' <summary>The explorer last activated, else the first one, else Nothing.</summary>
        Public Function ActiveExplorer() As Explorer
            Dim e = TryCast(St.Active, Explorer)
            If e IsNot Nothing AndAlso St.ExplorerList.List.Contains(e) Then Return e
            Return St.ExplorerList.List.FirstOrDefault()
        End Function

        ''' <summary>The inspector opened last and still open, else Nothing.</summary>
        Public Function ActiveInspector() As Inspector
            Return St.Inspectors.LastOrDefault()
        End Function

        ''' <summary>The explorer or inspector activated last.</summary>
        Public Function ActiveWindow() As Object
            If St.Active IsNot Nothing Then Return St.Active
            Return ActiveExplorer()
        End Function

        ''' <summary>A new unsaved item; Save puts it in Drafts (mail), Calendar, Tasks or Contacts.</summary>
        Public Function CreateItem(ItemType As OlItemType) As Object
            Dim it As OutlookItem = OutlookItem.Create(ItemType)
            it.Mb = St.Mb
            Return it
        End Function

        Public Function CreateObject(ObjectName As String) As Object
            Return Interaction.CreateObject(ObjectName)
        End Function
    End Class

    ''' <summary>The session: one store (the mailbox folder) and lookups by EntryID.</summary>
    Public Class [NameSpace]
        Friend ReadOnly Mb As Mailbox

        Friend Sub New(mb As Mailbox)
            Me.Mb = mb
        End Sub

        ''' <summary>The stores: one, whose root holds the mailbox's folders.</summary>
        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders({Mb.RootFolder()})
            End Get
        End Property

        ''' <summary>What an RDO session attaches to.</summary>
        Public ReadOnly Property MAPIOBJECT As Object
            Get
                Return Mb
            End Get
        End Property

        Public ReadOnly Property CurrentUser As Recipient
            Get
                Dim own = Mb.Owner()
                Return New Recipient(Mb, own(0), own(1))
            End Get
        End Property

        Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder
            Return Mb.DefaultFolder(FolderType)
        End Function

        Private Function StoreOf(store As Object) As Mailbox
            If store Is Nothing OrElse CStr(store) = "" Then Return Mb
            Return Mailbox.Open(Mailbox.FromHex(CStr(store)), False)
        End Function

        Public Function GetItemFromID(EntryIDItem As String, Optional EntryIDStore As Object = Nothing) As Object
            Return StoreOf(EntryIDStore).ItemFromEntryID(EntryIDItem)
        End Function

        Public Function GetFolderFromID(EntryIDFolder As String, Optional EntryIDStore As Object = Nothing) As MAPIFolder
            Return StoreOf(EntryIDStore).FolderFromEntryID(EntryIDFolder)
        End Function

        Public Function CreateRecipient(RecipientName As String) As Recipient
            Return New Recipient(Mb, RecipientName, "")
        End Function

        Public Function GetAddressEntryFromID(ID As String) As AddressEntry
            Dim s As String = Mailbox.FromHex(ID)
            If Not s.StartsWith("AB:") Then Throw New ArgumentException("Not an address entry ID.")
            Dim p = Recipient.SplitAddress(s.Substring(3))
            Return New AddressEntry(Mb, p(0), p(1))
        End Function

        ''' <summary>
        ''' Another person's folder: the mailbox folder beside this one that has the recipient's name
        ''' (or this mailbox, for its owner or its own name).
        ''' </summary>
        Public Function GetSharedDefaultFolder(Recip As Recipient, FolderType As OlDefaultFolders) As MAPIFolder
            Dim strName As String = Recip.Name
            If String.Equals(strName, Mb.Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(strName, Mb.Owner()(0), StringComparison.OrdinalIgnoreCase) Then Return Mb.DefaultFolder(FolderType)
            For Each other In Mb.Siblings()
                If String.Equals(strName, other.Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(strName, other.Owner()(0), StringComparison.OrdinalIgnoreCase) Then Return other.DefaultFolder(FolderType)
            Next
            Throw New ArgumentException("No mailbox of '" & strName & "' was found.")
        End Function

        ''' <summary>A modal list of the mailbox's folders; Nothing when cancelled.</summary>
        Public Function PickFolder() As MAPIFolder
            Return PickFolderOf(Mb, -1)
        End Function

        ''' <summary>Used by PickFolder here and by the RDO session's PickFolder (limited to one item type unless -1).</summary>
        Friend Shared Function PickFolderOf(mb As Mailbox, intType As Integer) As MAPIFolder
            Dim strPreset As String = Environment.GetEnvironmentVariable("OUTLOOK_STUB_PICKFOLDER")
            If strPreset <> "" Then
                Dim f As New MAPIFolder(mb, strPreset.Replace("\"c, "/"c).Trim("/"c))
                Return If(Directory.Exists(f.Dir), f, Nothing)
            End If
            Dim lst As New List(Of MAPIFolder)
            Dim walk As Action(Of MAPIFolder) = Nothing
            walk = Sub(fld)
                       For Each s As MAPIFolder In fld.Folders
                           If intType = -1 OrElse CInt(s.DefaultItemType) = intType Then lst.Add(s)
                           walk(s)
                       Next
                   End Sub
            walk(mb.RootFolder())
            Dim i As Integer = StubWindows.PickFromList("Select Folder", lst.Select(Function(f) New String(" "c, 4 * f.Rel.Count(Function(c) c = "/"c)) & f.Name).ToList())
            Return If(i < 0, Nothing, lst(i))
        End Function
    End Class

    Public Class Explorers
        Inherits StubCollection(Of Explorer)

        Private ReadOnly St As AppState

        Friend Sub New(st As AppState)
            Me.St = st
        End Sub

        Public Function Add(Folder As Object, Optional DisplayMode As OlFolderDisplayMode = OlFolderDisplayMode.olFolderDisplayNormal) As Explorer
            Dim e As New Explorer(St) With {.CurrentFolder = CType(Folder, MAPIFolder)}
            List.Add(e)
            Return e
        End Function
    End Class

    ''' <summary>
    ''' A folder window. The host program shows it: it sets CurrentFolder and calls SetSelection as
    ''' the user moves about, and Activate when its window gets the focus.
    ''' </summary>
    Public Class Explorer
        Private ReadOnly St As AppState
        Private mFolder As MAPIFolder
        Private mSelection As New List(Of Object)

        Friend Sub New(st As AppState)
            Me.St = st
        End Sub

        ''' <summary>Setting it (the host's folder switch) empties the selection.</summary>
        Public Property CurrentFolder As MAPIFolder
            Get
                Return mFolder
            End Get
            Set(value As MAPIFolder)
                mFolder = value
                mSelection = New List(Of Object)
            End Set
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(mSelection)
            End Get
        End Property

        ''' <summary>Host: the items now selected, in order.</summary>
        Public Sub SetSelection(Items As IEnumerable)
            mSelection = Items.Cast(Of Object)().ToList()
        End Sub

        Public ReadOnly Property Caption As String
            Get
                Return If(mFolder Is Nothing, "", mFolder.Name & " - ") & "Outlook"
            End Get
        End Property

        ''' <summary>There are no command bars here: Nothing.</summary>
        Public ReadOnly Property CommandBars As Object
            Get
                Return Nothing
            End Get
        End Property

        Public Sub Activate()
            St.Active = Me
        End Sub

        ''' <summary>Makes it the active explorer; the window itself is the host's.</summary>
        Public Sub Display()
            Activate()
        End Sub

    End Class

    Public Class Selection
        Inherits StubCollection(Of Object)

        Friend Sub New(lst As IEnumerable(Of Object))
            MyBase.New(lst)
        End Sub
    End Class

    ''' <summary>An item window, opened by the item's Display and shut by Close (or by closing its window); Activate when it gets the focus.</summary>
    Public Class Inspector
        Private ReadOnly St As AppState
        Private ReadOnly mItem As Object
        Friend Form As System.Windows.Forms.Form

        Friend Sub New(st As AppState, item As Object)
            Me.St = st
            mItem = item
        End Sub

        Public ReadOnly Property CurrentItem As Object
            Get
                Return mItem
            End Get
        End Property

        Public ReadOnly Property Caption As String
            Get
                Return CStr(CallByName(mItem, "Subject", CallType.Get))
            End Get
        End Property

        ''' <summary>There are no command bars here: Nothing.</summary>
        Public ReadOnly Property CommandBars As Object
            Get
                Return Nothing
            End Get
        End Property

        Public Sub Activate()
            St.Active = Me
        End Sub

        Public Sub Close(Optional SaveMode As Object = Nothing)
            St.Inspectors.Remove(Me)
            If St.Active Is Me Then St.Active = Nothing
            Dim f = Form
            Form = Nothing
            If f IsNot Nothing AndAlso Not f.IsDisposed Then StubWindows.OnUi(Sub() f.Close())
        End Sub
    End Class

End Namespace
