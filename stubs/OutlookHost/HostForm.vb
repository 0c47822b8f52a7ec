' Host example, written for this project: stands in for Outlook's own part - the program that loads
' the add-in through Add-in Express - and does that part only. It opens a mailbox folder with the
' Outlook stand-in, creates DEOAddinModule as the loader would (HostApplication, then
' AddinInitialize, OnRibbonBeforeCreate and AddinStartupComplete), and shows one plain window: the
' folders, the items of the current folder (selecting raises ExplorerSelectionChange, switching
' raises ExplorerFolderSwitch), buttons to open the selected item in an inspector and to reply inline
' (ExplorerInlineResponse / ExplorerInlineResponseClose), and the add-in's shown ribbon tabs, the
' ribbon tabs of the open inspector, its item context menu and its Outlook 2007 toolbar as plain
' buttons and menus (a click calls the control's DoClick). Closing raises Quit and AddinFinalize.
'
' Usage: OutlookHost.exe <mailbox folder> [step]... [--exit-after SECONDS]
'   steps, run in the given order after the start: --folder NAME (name or path such as Inbox\Sub),
'   --select N[,N...] (1-based items of the current folder), --open N (item N in an inspector),
'   --reply (inline reply to the selected item), --click CONTROLNAME (the add-in's field name of a
'   shown ribbon, menu, context menu or toolbar control).
' Standard output gets one line per step ("Folder:", "Selected:", "Clicked:", "Error:"...) followed by
' what the window shows of the add-in: "Ribbon tab:", "Inspector tab:", "Context menu:" and
' "Toolbar:" lines, each with its controls indented below ("Button: caption [fieldname]").
Imports AddinExpress.MSO
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Module HostProgram

    <STAThread>
    Public Sub Main(args As String())
        Dim steps As New List(Of KeyValuePair(Of String, String))
        Dim intExitAfter As Integer = 0
        Dim blnUsage As Boolean = args.Length = 0 OrElse args(0).StartsWith("--")
        Dim i As Integer = 1
        While i < args.Length
            Dim strOpt As String = args(i).ToLowerInvariant()
            If strOpt = "--reply" Then
                steps.Add(New KeyValuePair(Of String, String)(strOpt, ""))
            ElseIf {"--folder", "--select", "--open", "--click", "--exit-after"}.Contains(strOpt) AndAlso i + 1 < args.Length Then
                i += 1
                If strOpt = "--exit-after" Then intExitAfter = CInt(args(i)) Else steps.Add(New KeyValuePair(Of String, String)(strOpt, args(i)))
            Else
                blnUsage = True
            End If
            i += 1
        End While
        If blnUsage Then
            Console.Error.WriteLine("Usage: OutlookHost.exe <mailbox folder> [--folder NAME] [--select N[,N...]] [--open N] [--reply] [--click CONTROLNAME]... [--exit-after SECONDS]")
            Environment.Exit(2)
        End If

        Application.EnableVisualStyles()
        Dim app As New Outlook.Application(args(0))
        Dim exp As Outlook.Explorer = app.Explorers.Add(app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox))
        exp.Activate()
        Dim frm As New HostForm(app, exp, steps, intExitAfter)

        'what the Add-in Express loader does
        Dim mdl As New PeldeNor.DocumentExporterAddin.DEOAddinModule()
        mdl.HostApplication = app
        mdl.RaiseAddinInitialize()
        mdl.RaiseOnRibbonBeforeCreate("Microsoft.Outlook.Explorer")
        mdl.RaiseAddinStartupComplete()
        HostForm.Say("Started: " & mdl.GetType().FullName & " on " & app.Session.Folders(1).Name)
        frm.Attach(mdl)

        Application.Run(frm)
        Environment.Exit(0) 'the add-in's threads do not hold the program open
    End Sub

End Module

''' <summary>The explorer window with the add-in's controls.</summary>
Public Class HostForm
    Inherits Form

    Private ReadOnly App As Outlook.Application
    Private ReadOnly Exp As Outlook.Explorer
    Private ReadOnly Steps As List(Of KeyValuePair(Of String, String))
    Private ReadOnly ExitAfter As Integer
    Private Mdl As ADXAddinModule
    Private AppEvents As ADXOutlookAppEvents
    Private ReadOnly CtlNames As New Dictionary(Of Object, String)

    Private ReadOnly tvFolders As New TreeView With {.Dock = DockStyle.Left, .Width = 220, .HideSelection = False}
    Private ReadOnly lstItems As New ListBox With {.Dock = DockStyle.Fill, .SelectionMode = SelectionMode.MultiExtended, .IntegralHeight = False}
    Private ReadOnly pnlRibbon As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoScroll = True, .Height = 200}
    Private ReadOnly cmdOpen As New Button With {.Text = "Open item", .AutoSize = True}
    Private ReadOnly cmdReply As New Button With {.Text = "Reply inline", .AutoSize = True}
    Private ReadOnly cmdEndReply As New Button With {.Text = "End inline reply", .AutoSize = True, .Enabled = False}
    Private ReadOnly lblStatus As New Label With {.AutoSize = True, .Padding = New Padding(0, 8, 0, 0)}
    Private ReadOnly tmrPoll As New Timer With {.Interval = 1000}
    Private ReadOnly tmrExit As New Timer

    Private CurItems As New List(Of Object)
    Private InlineItem As Object
    Private Loading, Exiting, Ended As Boolean
    ''' <summary>Each control the window shows now, with the window (explorer or inspector) it is in.</summary>
    Private ShownIn As New Dictionary(Of Object, Object)
    Private ShownText As String = Nothing

    Public Sub New(app As Outlook.Application, exp As Outlook.Explorer, steps As List(Of KeyValuePair(Of String, String)), intExitAfter As Integer)
        Me.App = app
        Me.Exp = exp
        Me.Steps = steps
        ExitAfter = intExitAfter
        Text = "Outlook host example - " & app.Session.Folders(1).Name
        Size = New Size(1200, 800)
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        pnlButtons.Controls.AddRange({cmdOpen, cmdReply, cmdEndReply, lblStatus})
        'docking takes the controls added last first
        Controls.AddRange({lstItems, tvFolders, pnlButtons, pnlRibbon})
        AddFolders(tvFolders.Nodes, app.Session.Folders(1))
        tvFolders.ExpandAll()

        AddHandler tvFolders.AfterSelect, Sub(s, e) If Not Loading Then ShowFolder(CType(e.Node.Tag, Outlook.MAPIFolder))
        AddHandler lstItems.SelectedIndexChanged, Sub() If Not Loading Then SelectionChanged()
        AddHandler lstItems.DoubleClick, Sub() OpenItem()
        AddHandler cmdOpen.Click, Sub() OpenItem()
        AddHandler cmdReply.Click, Sub() ReplyInline()
        AddHandler cmdEndReply.Click, Sub() EndInline()
        AddHandler Activated, Sub() Exp.Activate()
        AddHandler tmrPoll.Tick, Sub() Poll()
        AddHandler tmrExit.Tick, Sub() ExitNow()
    End Sub

    Public Sub Attach(mdl As ADXAddinModule)
        Me.Mdl = mdl
        AppEvents = mdl.GetContainer().Components.OfType(Of ADXOutlookAppEvents)().First()
        For Each kv In mdl.NamedControls()
            If Not CtlNames.ContainsKey(kv.Value) Then CtlNames.Add(kv.Value, kv.Key)
        Next
    End Sub

    Public Shared Sub Say(strLine As String)
        Console.WriteLine(strLine)
        Console.Out.Flush()
    End Sub

    Private Sub AddFolders(nodes As TreeNodeCollection, fld As Outlook.MAPIFolder)
        For Each f As Outlook.MAPIFolder In fld.Folders
            Dim n As TreeNode = nodes.Add(f.Name)
            n.Tag = f
            AddFolders(n.Nodes, f)
        Next
    End Sub

    Private Function FindNode(nodes As TreeNodeCollection, test As Func(Of TreeNode, Boolean)) As TreeNode
        For Each n As TreeNode In nodes
            If test(n) Then Return n
            Dim found = FindNode(n.Nodes, test)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

#Region "Start, steps and end"
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If ExitAfter > 0 Then
            tmrExit.Interval = ExitAfter * 1000
            tmrExit.Start()
            'a last resort for runs without a user, should the add-in block the message loop
            Dim t As New Threading.Thread(Sub()
                                              Threading.Thread.Sleep((ExitAfter + 20) * 1000)
                                              Say("Error: still running 20 s after --exit-after; ending")
                                              Environment.Exit(1)
                                          End Sub) With {.IsBackground = True}
            t.Start()
        End If
        tmrPoll.Start()
        'Outlook raises FolderSwitch when the explorer first shows its folder
        GoToFolder(FindNode(tvFolders.Nodes, Function(n) CType(n.Tag, Outlook.MAPIFolder).EntryID = Exp.CurrentFolder.EntryID))
        For Each s In Steps
            If Exiting OrElse Ended Then Exit For
            RunStep(s.Key, s.Value)
        Next
    End Sub

    Private Sub RunStep(strOpt As String, strValue As String)
        Select Case strOpt
            Case "--folder"
                Dim strPath As String = strValue.Replace("/"c, "\"c).Trim("\"c)
                Dim node = FindNode(tvFolders.Nodes, Function(n) String.Equals(n.FullPath, strPath, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(n.Text, strPath, StringComparison.OrdinalIgnoreCase))
                If node Is Nothing Then Say("Error: no folder " & strValue) Else GoToFolder(node)
            Case "--select"
                Dim idx = strValue.Split(","c).Select(Function(x) CInt(x.Trim())).ToList()
                If idx.Any(Function(x) x < 1 OrElse x > CurItems.Count) Then
                    Say("Error: --select " & strValue & ": the folder has " & CurItems.Count & " items")
                    Return
                End If
                Loading = True
                lstItems.ClearSelected()
                For Each x In idx
                    lstItems.SetSelected(x - 1, True)
                Next
                Loading = False
                SelectionChanged()
            Case "--open"
                Dim n As Integer = CInt(strValue)
                If n < 1 OrElse n > CurItems.Count Then Say("Error: --open " & strValue & ": the folder has " & CurItems.Count & " items") Else OpenItem(CurItems(n - 1))
            Case "--reply"
                ReplyInline()
            Case "--click"
                Dim ctl As Object = Nothing
                If Not Mdl.NamedControls().TryGetValue(strValue, ctl) Then
                    Say("Error: the add-in has no control " & strValue)
                ElseIf Not ShownIn.ContainsKey(ctl) Then
                    Say("Error: " & NameOfCtl(ctl) & " is not shown now")
                Else
                    ClickCtl(ctl, ShownIn(ctl))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' --exit-after: closes the add-in's dialogs first (looking again every half second, so that
    ''' their callers have returned), then this window.
    ''' </summary>
    Private Sub ExitNow()
        If Not Exiting Then Say("Closing after " & ExitAfter & " s")
        Exiting = True
        tmrExit.Interval = 500
        Dim modals = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Me AndAlso f.Modal).ToList()
        If modals.Count > 0 Then
            modals.ForEach(Sub(f) f.Close())
        Else
            tmrExit.Stop()
            Close()
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        If Ended OrElse Mdl Is Nothing Then Return
        Ended = True
        tmrPoll.Stop()
        EndInline()
        Raise(Sub() AppEvents.RaiseQuit(), "Quit")
        Raise(Sub() Mdl.RaiseAddinFinalize(), "AddinFinalize")
        Say("Closed: Quit and AddinFinalize raised")
    End Sub

    ''' <summary>Raises an event of the add-in; what it throws is reported, as Outlook would survive it.</summary>
    Private Sub Raise(a As Action, strWhat As String)
        Try
            a()
        Catch ex As Exception
            Say("Error in " & strWhat & ": " & ex.GetType().Name & ": " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Folders, items and the inline reply"
    Private Sub GoToFolder(node As TreeNode)
        Loading = True
        tvFolders.SelectedNode = node
        Loading = False
        ShowFolder(CType(node.Tag, Outlook.MAPIFolder))
    End Sub

    Private Sub ShowFolder(f As Outlook.MAPIFolder)
        EndInline()
        Exp.CurrentFolder = f
        LoadItems()
        Say("Folder: " & f.FolderPath & " (" & CurItems.Count & " items)")
        Raise(Sub() AppEvents.RaiseExplorerFolderSwitch(Exp), "ExplorerFolderSwitch")
        'setting CurrentFolder emptied the selection
        Raise(Sub() AppEvents.RaiseExplorerSelectionChange(Exp), "ExplorerSelectionChange")
        ShowAddin(True)
    End Sub

    ''' <summary>Reads the current folder's items; with blnKeep the same items stay selected.</summary>
    Private Sub LoadItems(Optional blnKeep As Boolean = False)
        Dim ids As New List(Of String)
        If blnKeep Then ids = Exp.Selection.Cast(Of Object)().Select(Function(x) CStr(x.EntryID)).ToList()
        Loading = True
        CurItems = Exp.CurrentFolder.Items.Cast(Of Object)().ToList()
        lstItems.BeginUpdate()
        lstItems.Items.Clear()
        For Each it In CurItems
            lstItems.Items.Add(ItemText(it))
            If ids.Contains(CStr(it.EntryID)) Then lstItems.SetSelected(lstItems.Items.Count - 1, True)
        Next
        lstItems.EndUpdate()
        Loading = False
    End Sub

    Private Shared Function ItemText(it As Object) As String
        Dim s As String = it.Subject
        If TypeOf it Is Outlook.AppointmentItem Then
            s &= "  (" & Format(it.Start, "yyyy-MM-dd HH:mm") & ")"
        ElseIf TypeOf it Is Outlook.TaskItem Then
            If it.DueDate.Year < 4000 Then s &= "  (due " & Format(it.DueDate, "yyyy-MM-dd") & ")"
        Else
            s &= "  - " & it.SenderName
        End If
        If it.Attachments.Count > 0 Then s &= "  [" & it.Attachments.Count & " attachment(s)]"
        Return s
    End Function

    Private Function SelectedItems() As List(Of Object)
        Return lstItems.SelectedIndices.Cast(Of Integer)().Select(Function(i) CurItems(i)).ToList()
    End Function

    Private Sub SelectionChanged()
        Exp.SetSelection(SelectedItems())
        Say("Selected: " & String.Join(",", lstItems.SelectedIndices.Cast(Of Integer)().Select(Function(i) CStr(i + 1))))
        Raise(Sub() AppEvents.RaiseExplorerSelectionChange(Exp), "ExplorerSelectionChange")
        ShowAddin(True)
    End Sub

    Private Sub OpenItem(Optional it As Object = Nothing)
        If it Is Nothing Then it = SelectedItems().FirstOrDefault()
        If it Is Nothing Then Return
        Say("Opened: " & it.Subject)
        it.Display()
        ShowAddin(True)
    End Sub

    Private Sub ReplyInline()
        Dim sel = SelectedItems()
        If sel.Count <> 1 OrElse Not TypeOf sel(0) Is Outlook.MailItem Then
            Say("Error: select one mail to reply inline")
            Return
        End If
        EndInline()
        InlineItem = sel(0)
        Say("Inline reply: " & InlineItem.Subject)
        lblStatus.Text = "Inline reply open: " & InlineItem.Subject
        cmdEndReply.Enabled = True
        Raise(Sub() AppEvents.RaiseExplorerInlineResponse(InlineItem, Exp), "ExplorerInlineResponse")
        ShowAddin(True)
    End Sub

    Private Sub EndInline()
        If InlineItem Is Nothing Then Return
        InlineItem = Nothing
        lblStatus.Text = ""
        cmdEndReply.Enabled = False
        Say("Inline reply closed")
        Raise(Sub() AppEvents.RaiseExplorerInlineResponseClose(Exp), "ExplorerInlineResponseClose")
        If Not Ended Then ShowAddin(True)
    End Sub

    ''' <summary>Every second: items that came or went, an inspector closed, a handler that changed the ribbon.</summary>
    Private Sub Poll()
        If Exp.CurrentFolder.Items.Count <> CurItems.Count Then
            Dim intSelected As Integer = Exp.Selection.Count
            LoadItems(True)
            Say("Folder: " & Exp.CurrentFolder.FolderPath & " (" & CurItems.Count & " items)")
            If lstItems.SelectedIndices.Count <> intSelected Then SelectionChanged()
        End If
        ShowAddin(False)
    End Sub
#End Region

#Region "The add-in's ribbon, context menu and toolbar"
    ''' <summary>
    ''' Reads what the add-in shows now; when it changed, rebuilds the buttons and prints it (always
    ''' printed when blnPrint).
    ''' </summary>
    Private Sub ShowAddin(blnPrint As Boolean)
        Dim lines As New List(Of String)
        Dim shown As New Dictionary(Of Object, Object)
        Walk(Nothing, lines, shown)
        Dim strText As String = String.Join(vbLf, lines)
        ShownIn = shown
        If strText <> ShownText Then
            ShownText = strText
            blnPrint = True
            pnlRibbon.SuspendLayout()
            For Each c In pnlRibbon.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            Dim cms As New ContextMenuStrip
            Walk(cms, New List(Of String), New Dictionary(Of Object, Object))
            lstItems.ContextMenuStrip = If(cms.Items.Count > 0, cms, Nothing)
            For Each grp In pnlRibbon.Controls.OfType(Of GroupBox)()
                Dim flp = grp.Controls(0)
                Dim sz = flp.GetPreferredSize(New Size(Math.Max(200, pnlRibbon.ClientSize.Width - 40), 0))
                flp.Size = sz
                grp.Size = New Size(Math.Max(sz.Width + 12, TextRenderer.MeasureText(grp.Text, grp.Font).Width + 20), sz.Height + 26)
            Next
            pnlRibbon.ResumeLayout()
            pnlRibbon.Height = Math.Min(pnlRibbon.GetPreferredSize(New Size(pnlRibbon.Width, 0)).Height + 4, ClientSize.Height \ 2)
        End If
        If blnPrint Then
            If lines.Count = 0 Then lines.Add("Ribbon tab: (none)")
            lines.ForEach(AddressOf Say)
        End If
    End Sub

    ''' <summary>
    ''' One pass over the add-in's controls that the window shows. With cms given it also builds
    ''' them: group boxes of buttons in pnlRibbon, and the item context menu into cms.
    ''' </summary>
    Private Sub Walk(cms As ContextMenuStrip, lines As List(Of String), shown As Dictionary(Of Object, Object))
        Dim blnBuild As Boolean = cms IsNot Nothing
        Dim comps = Mdl.GetContainer().Components.Cast(Of Object)().ToList()
        Dim wins As New List(Of Object) From {Exp}
        Dim insp As Outlook.Inspector = App.ActiveInspector()
        If insp IsNot Nothing Then wins.Add(insp)
        For Each win In wins
            Dim intBit As Integer = WindowBit(win)
            For Each rtab In comps.OfType(Of ADXRibbonTab)()
                If Not (Shows(rtab, intBit) AndAlso ContextShown(rtab.Context, win) AndAlso BuiltInTabShown(rtab.IdMso, win)) Then Continue For
                Dim strTab As String = rtab.Caption & If(rtab.IdMso <> "", " (in " & rtab.IdMso & ")", "")
                If win Is Exp Then lines.Add("Ribbon tab: " & strTab) Else lines.Add("Inspector tab: " & strTab & " - " & insp.Caption)
                For Each grp In rtab.Controls.OfType(Of ADXRibbonGroup)()
                    If Not Shows(grp, intBit) Then Continue For
                    lines.Add("  Group: " & grp.Caption)
                    Dim flp = If(blnBuild, NewBox(If(win Is Exp, "", "Inspector: ") & rtab.Caption & " | " & grp.Caption), Nothing)
                    For Each c In grp.Controls
                        AddCtl(c, intBit, win, flp, "    ", lines, shown)
                    Next
                Next
            Next
        Next

        'the context menu of the selected items
        Dim sel = Exp.Selection.Cast(Of Object)().FirstOrDefault()
        If sel IsNot Nothing Then
            Dim strMenu As String = "Outlook.Explorer.ContextMenu" & If(TypeOf sel Is Outlook.AppointmentItem, "CalendarItem", If(TypeOf sel Is Outlook.TaskItem, "TaskItem", If(TypeOf sel Is Outlook.ContactItem, "ContactItem", "MailItem")))
            For Each cm In comps.OfType(Of ADXRibbonContextMenu)()
                If Not (Shows(cm, ADXRibbons.msrOutlookExplorer) AndAlso cm.ContextMenuNames.Contains(strMenu)) Then Continue For
                lines.Add("Context menu: " & strMenu)
                For Each c In cm.Controls
                    AddCtl(c, ADXRibbons.msrOutlookExplorer, Exp, If(blnBuild, cms.Items, Nothing), "  ", lines, shown)
                Next
            Next
        End If

        'the Outlook 2007 toolbar, for the folder types it is made for
        Dim intType As Integer
        Select Case Exp.CurrentFolder.DefaultItemType
            Case Outlook.OlItemType.olAppointmentItem : intType = ADXOlExplorerItemTypes.olAppointmentItem
            Case Outlook.OlItemType.olTaskItem : intType = ADXOlExplorerItemTypes.olTaskItem
            Case Outlook.OlItemType.olMailItem : intType = ADXOlExplorerItemTypes.olMailItem
            Case Outlook.OlItemType.olPostItem : intType = ADXOlExplorerItemTypes.olPostItem
        End Select
        For Each bar In comps.OfType(Of ADXOlExplorerCommandBar)()
            If Not bar.Visible OrElse (bar.ItemTypes And intType) = 0 Then Continue For
            lines.Add("Toolbar: " & bar.CommandBarName)
            Dim flp = If(blnBuild, NewBox("Toolbar: " & bar.CommandBarName), Nothing)
            For Each c In bar.Controls
                AddCtl(c, 0, Exp, flp, "  ", lines, shown)
            Next
        Next
    End Sub

    ''' <summary>The ADXRibbons bit of a window: the explorer, or a reading inspector of the item's kind.</summary>
    Private Function WindowBit(win As Object) As Integer
        If win Is Exp Then Return ADXRibbons.msrOutlookExplorer
        Dim it As Object = CType(win, Outlook.Inspector).CurrentItem
        If TypeOf it Is Outlook.AppointmentItem Then Return ADXRibbons.msrOutlookAppointment
        If TypeOf it Is Outlook.TaskItem Then Return ADXRibbons.msrOutlookTask
        If TypeOf it Is Outlook.MailItem OrElse TypeOf it Is Outlook.PostItem Then Return ADXRibbons.msrOutlookMailRead
        Return 0
    End Function

    ''' <summary>Contextual tabs: Compose Tools while an inline reply is open, Appointment while an appointment is selected.</summary>
    Private Function ContextShown(strContext As String, win As Object) As Boolean
        If strContext = "" Then Return True
        If win IsNot Exp Then Return False
        If strContext = "Outlook.TabComposeTools" Then Return InlineItem IsNot Nothing
        If strContext = "Outlook.TabSetAppointment" Then Return Exp.Selection.Count > 0 AndAlso TypeOf Exp.Selection(1) Is Outlook.AppointmentItem
        Return False
    End Function

    ''' <summary>
    ''' A tab that joins a built-in tab (IdMso) shows where Outlook has that tab: the Home tabs of
    ''' mail, calendar and task folders; Insert in the editable (appointment and task) inspectors.
    ''' The contextual ones (TabAppointment, TabMessage...) follow their Context.
    ''' </summary>
    Private Function BuiltInTabShown(strIdMso As String, win As Object) As Boolean
        Dim t As Outlook.OlItemType = Exp.CurrentFolder.DefaultItemType
        Select Case strIdMso
            Case "TabMail" : Return win Is Exp AndAlso (t = Outlook.OlItemType.olMailItem OrElse t = Outlook.OlItemType.olPostItem)
            Case "TabCalendar", "TabCalendarTableView" : Return win Is Exp AndAlso t = Outlook.OlItemType.olAppointmentItem
            Case "TabTasks" : Return win Is Exp AndAlso t = Outlook.OlItemType.olTaskItem
            Case "TabInsert" : Return win IsNot Exp AndAlso WindowBit(win) <> ADXRibbons.msrOutlookMailRead
            Case Else : Return True
        End Select
    End Function

    Private Shared Function Shows(c As Object, intBit As Integer) As Boolean
        Dim r = TryCast(c, ADXRibbonItem)
        If r IsNot Nothing Then Return r.Visible AndAlso (CInt(r.Ribbons) And intBit) <> 0
        Return DirectCast(c, ADXCommandBarControl).Visible
    End Function

    Private Function NameOfCtl(c As Object) As String
        Dim s As String = Nothing
        Return If(CtlNames.TryGetValue(c, s), s, "?")
    End Function

    ''' <summary>A group box in the ribbon area; its flow panel takes the buttons.</summary>
    Private Function NewBox(strTitle As String) As FlowLayoutPanel
        Dim grp As New GroupBox With {.Text = strTitle}
        Dim flp As New FlowLayoutPanel With {.Location = New Point(6, 20)}
        grp.Controls.Add(flp)
        pnlRibbon.Controls.Add(grp)
        Return flp
    End Function

    ''' <summary>
    ''' One shown control: a line, and when building a button (parent a panel) or menu entry (parent
    ''' a menu's items); menus, split buttons and popups drop down their shown children.
    ''' </summary>
    Private Sub AddCtl(c As Object, intBit As Integer, win As Object, parent As Object, strIndent As String, lines As List(Of String), shown As Dictionary(Of Object, Object), Optional blnInSplit As Boolean = False)
        If Not Shows(c, intBit) Then Return
        Dim menu = TryCast(parent, ToolStripItemCollection)
        If TypeOf c Is ADXRibbonMenu AndAlso blnInSplit Then 'a split button's menu shows as the split button's drop-down
            shown(c) = win
            For Each k In c.Controls
                AddCtl(k, intBit, win, parent, strIndent, lines, shown)
            Next
            Return
        End If
        If TypeOf c Is ADXRibbonSeparator OrElse TypeOf c Is ADXRibbonMenuSeparator Then
            If menu IsNot Nothing AndAlso menu.Count > 0 Then menu.Add(New ToolStripSeparator())
            Return
        End If
        If TypeOf c Is ADXCommandBarControl AndAlso menu IsNot Nothing AndAlso menu.Count > 0 AndAlso CBool(c.BeginGroup) Then menu.Add(New ToolStripSeparator())
        Dim strCaption As String = c.Caption
        Dim blnHasKids As Boolean = TypeOf c Is ADXRibbonMenu OrElse TypeOf c Is ADXRibbonSplitButton OrElse TypeOf c Is ADXCommandBarPopup
        Dim strKind As String = If(TypeOf c Is ADXRibbonMenu OrElse TypeOf c Is ADXCommandBarPopup, "Menu", If(TypeOf c Is ADXRibbonSplitButton, "Split button", "Button"))
        shown(c) = win
        lines.Add(strIndent & strKind & ": " & strCaption & " [" & NameOfCtl(c) & "]")
        If parent Is Nothing Then
            If blnHasKids Then
                For Each k In c.Controls
                    AddCtl(k, intBit, win, Nothing, strIndent & "  ", lines, shown, TypeOf c Is ADXRibbonSplitButton)
                Next
            End If
            Return
        End If

        Dim onClick As EventHandler = Sub() BeginInvoke(New Action(Sub() ClickCtl(c, win)))
        Dim kids As ToolStripItemCollection
        If menu IsNot Nothing Then
            Dim mi As New ToolStripMenuItem(strCaption)
            menu.Add(mi)
            If Not blnHasKids Then AddHandler mi.Click, onClick : Return
            kids = mi.DropDownItems
        Else
            Dim cmd As New Button With {.Text = strCaption & If(blnHasKids, " ▾", ""), .AutoSize = True}
            CType(parent, Control).Controls.Add(cmd)
            If Not blnHasKids Then AddHandler cmd.Click, onClick : Return
            Dim cms As New ContextMenuStrip
            AddHandler cmd.Click, Sub() cms.Show(cmd, 0, cmd.Height)
            kids = cms.Items
        End If
        If TypeOf c Is ADXRibbonSplitButton Then
            kids.Add(strCaption, Nothing, onClick)
            kids.Add(New ToolStripSeparator())
        End If
        For Each k In c.Controls
            AddCtl(k, intBit, win, kids, strIndent & "  ", lines, shown, TypeOf c Is ADXRibbonSplitButton)
        Next
    End Sub

    ''' <summary>A click in a window: the window becomes the active one, then the control's event is raised.</summary>
    Private Sub ClickCtl(c As Object, win As Object)
        If Ended Then Return
        Say("Clicked: " & NameOfCtl(c))
        win.Activate()
        If TypeOf c Is ADXRibbonButton Then
            Raise(Sub() DirectCast(c, ADXRibbonButton).DoClick(win), NameOfCtl(c))
        ElseIf TypeOf c Is ADXRibbonSplitButton Then
            Raise(Sub() DirectCast(c, ADXRibbonSplitButton).DoClick(win), NameOfCtl(c))
        ElseIf TypeOf c Is ADXCommandBarButton Then
            Raise(Sub() DirectCast(c, ADXCommandBarButton).DoClick(), NameOfCtl(c))
        Else
            Say("Error: " & NameOfCtl(c) & " is a menu; click one of its entries")
        End If
        If Not Ended Then ShowAddin(True)
    End Sub
#End Region

End Class
