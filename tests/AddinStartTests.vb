Imports System.Windows.Forms
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterAddin
Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in's start inside the host, its ribbon state and its end of the pipe.
''' </summary>
Public Class AddinStartTests

    ''' <summary>
    ''' Looks up the control by its field name in the shared session and reads Visible as the last
    ''' raised event left it; the cast to ADXRibbonItem means only ribbon controls may be named
    ''' here.
    ''' </summary>
    Private Function Visible(ByVal objSession As AddinSession, ByVal strName As String) As Boolean
        Return CType(objSession.Control(strName), ADXRibbonItem).Visible
    End Function

    <Fact>
    Public Sub Start_RunsInTrialWithItsTabAndCaptions()
        ' Current() builds the session on first use, so these asserts check the state left by the
        ' start events its constructor raised, whichever test runs first.
        Dim objSession As AddinSession = AddinSession.Current()

        Assert.True(mGlobal.blnAddinMode)
        Assert.NotEqual("", mGlobal.objGlobalSettings.strLicenseXML)
        Assert.True(mLicense.blnEval)
        ' A trial start is expected to have at least one day left and never more than the full
        ' trial length.
        Assert.InRange(mLicense.intRemainingdays, 1, mLicense.intTotalTrialDays)
        Assert.True(Visible(objSession, "objExplorerRibbonTab"))
        ' The expected caption is built from fncAppVersion, so the test follows the version rather
        ' than fixing one.
        Assert.Equal("Email to PDF (" & mFunctions.fncAppVersion() & ")", CType(objSession.Control("objExplorerRibbonTabGroup"), ADXRibbonGroup).Caption)
        Assert.Equal(mLanguages.LANG_EXPORT_AS, CType(objSession.Control("dnExportPopup"), ADXRibbonItem).Caption)
        Assert.True(Visible(objSession, "dnExportPopup"))
    End Sub

    <Fact>
    Public Sub RibbonState_FollowsSelectionAndFolder()
        Dim objSession As AddinSession = AddinSession.Current()
        ' The mails are written into the mailbox folder before OpenFolder, which looks the folder
        ' up by name below Inbox and makes it current.
        Dim strInbox As String = Path.Combine(objSession.strMailbox, "Inbox", "Ribbon")
        TestFiles.WriteMail(strInbox, "a", "First", "one")
        TestFiles.WriteMail(strInbox, "b", "Second", "two")
        objSession.OpenFolder("Ribbon")

        ' With no positions the selection is empty. The multi-format buttons are expected hidden
        ' then and shown for one item, while the merge buttons need two or more.
        objSession.SelectItems()
        Assert.False(Visible(objSession, "cmdExportRibbonXPS_multi"))
        Assert.False(Visible(objSession, "cmdForwardRibbonXPS_multi"))
        objSession.SelectItems(1)
        Assert.True(Visible(objSession, "cmdExportRibbonXPS_multi"))
        Assert.True(Visible(objSession, "cmdForwardRibbonXPS_multi"))
        Assert.False(Visible(objSession, "cmdExportRibbonMergeAllPDF"))
        Assert.False(Visible(objSession, "cmdForwardRibbonMergeAllPDF"))
        objSession.SelectItems(1, 2)
        Assert.True(Visible(objSession, "cmdExportRibbonMergeAllPDF"))
        Assert.True(Visible(objSession, "cmdForwardRibbonMergeAllPDF"))

        ' Each case raises FolderSwitch itself. The _A tab is expected only in Calendar, the _T
        ' tab only in Tasks, and the main tab in all three; Inbox comes last, so the shared
        ' explorer ends on a mail folder.
        For Each objCase In {New With {.Folder = Outlook.OlDefaultFolders.olFolderCalendar, .A = True, .T = False},
                             New With {.Folder = Outlook.OlDefaultFolders.olFolderTasks, .A = False, .T = True},
                             New With {.Folder = Outlook.OlDefaultFolders.olFolderInbox, .A = False, .T = False}}
            ' CurrentFolder is set directly because OpenFolder only finds folders below Inbox.
            objSession.objExplorer.CurrentFolder = objSession.objApp.Session.GetDefaultFolder(objCase.Folder)
            objSession.Events.RaiseExplorerFolderSwitch(objSession.objExplorer)
            Assert.Equal(objCase.A, Visible(objSession, "objExplorerRibbonTab_A"))
            Assert.Equal(objCase.T, Visible(objSession, "objExplorerRibbonTab_T"))
            Assert.True(Visible(objSession, "objExplorerRibbonTab"))
        Next
    End Sub

    <Fact>
    Public Sub RibbonPlacement_FollowsTheSettings()
        Dim objSession As AddinSession = AddinSession.Current()
        ' Tab and group are fetched once and read again after each RaiseOnRibbonBeforeCreate, so
        ' the handler is expected to change these same instances.
        Dim objGroup As ADXRibbonGroup = CType(objSession.Control("objExplorerRibbonTabGroup"), ADXRibbonGroup)
        Dim objTab As ADXRibbonTab = CType(objSession.Control("objExplorerRibbonTab"), ADXRibbonTab)
        Try
            ' Each placement is written, then OnRibbonBeforeCreate is raised again. LAST placement
            ' is expected to put the group into the built-in TabMail with nothing to insert
            ' before.
            mGlobal.objGlobalSettings.ExplorerRibbonPlacement = mGlobal.enExplorerRibbonPlacement.EXPLORER_LAST_PLACEMENT
            mGlobal.objGlobalSettings.WriteSettings()
            objSession.objModule.RaiseOnRibbonBeforeCreate("Microsoft.Outlook.Explorer")
            Assert.Equal("TabMail", objTab.IdMso)
            Assert.Equal("", objGroup.InsertBeforeIdMso)

            ' With a dedicated tab and FIRST placement, the tab is expected to be its own, with an
            ' empty IdMso, and to sit before TabMail.
            mGlobal.objGlobalSettings.intUseDedicatedRibbonTabExplorer = 1
            mGlobal.objGlobalSettings.ExplorerRibbonPlacement = mGlobal.enExplorerRibbonPlacement.EXPLORER_FIRST_PLACEMENT
            mGlobal.objGlobalSettings.WriteSettings()
            objSession.objModule.RaiseOnRibbonBeforeCreate("Microsoft.Outlook.Explorer")
            Assert.Equal("", objTab.IdMso)
            Assert.Equal("TabMail", objTab.InsertBeforeIdMso)
        Finally
            ' The dedicated tab is switched off and the ribbon rebuilt so later tests see the
            ' usual ribbon. With placement left at FIRST, the group is then expected before
            ' GroupMailNew.
            mGlobal.objGlobalSettings.intUseDedicatedRibbonTabExplorer = 0
            mGlobal.objGlobalSettings.WriteSettings()
            objSession.objModule.RaiseOnRibbonBeforeCreate("Microsoft.Outlook.Explorer")
        End Try
        Assert.Equal("GroupMailNew", objGroup.InsertBeforeIdMso)
    End Sub

    <Fact>
    Public Sub Outlook2007_ShowsTheToolbar_WhoseHTMLButtonExportsTheSelectedMail()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim objToolbar As ADXOlExplorerCommandBar = CType(objSession.Control("objExplorerToolbar"), ADXOlExplorerCommandBar)
        Dim strFile As String = Path.Combine(TestFiles.NewFolder(), "Toolbar2007.htm")
        Try
            'the version read as at the add-in's start, and the bar as Outlook 2007 creates it: shown
            Environment.SetEnvironmentVariable("OUTLOOK_STUB_VERSION", "12")
            ' OutlookVersion2 reads the version again after the variable is set. The Finally block
            ' clears the variable and reads it once more, so the rest of the session runs at the
            ' default version.
            mOutlookCode.OutlookVersion2(objSession.objModule.OutlookApp)
            objToolbar.Visible = True
            ExportTests.OpenMails(objSession, "Toolbar", 1)
            Assert.True(objToolbar.Visible)
            ' ClickAndWait clicks the toolbar's HTML button and waits for a popup that names the
            ' file.
            ExportTests.ClickAndWait(objSession, "cmdHTML", Function() AddinSession.PopupText().Contains("Toolbar2007"), strFile)
            Assert.Contains("Body text 1", File.ReadAllText(strFile))
        Finally
            Environment.SetEnvironmentVariable("OUTLOOK_STUB_VERSION", Nothing)
            mOutlookCode.OutlookVersion2(objSession.objModule.OutlookApp)
            ' After the version is restored, a folder switch is raised; the last assert expects
            ' that switch to hide the toolbar again.
            objSession.Events.RaiseExplorerFolderSwitch(objSession.objExplorer)
        End Try
        Assert.False(objToolbar.Visible)
    End Sub

    <Fact>
    Public Sub Pipe_DocumentMessageShowsThePopup()
        AddinSession.Current()
        ' The message is split at "|" into kind, format and path. The popup is expected to show
        ' both the path and the format.
        mInterProcess.subSendMessage("DOC_GENERATED|PDF|/home/user/Report.pdf")
        Assert.True(AddinSession.WaitFor(Function() AddinSession.PopupText().Contains("/home/user/Report.pdf"), 20))
        Assert.Contains("PDF", AddinSession.PopupText())
        'each message is shown for its own ten seconds, also one that comes near the end of the one before's
        AddinSession.Pump(9.5)
        ' At 9.5 s the first message is still shown, so the second one arrives half a second
        ' before the first would end.
        Assert.Contains("Report.pdf", AddinSession.PopupText())
        mInterProcess.subSendMessage("DOC_GENERATED|PDF|/home/user/Second.pdf")
        Assert.True(AddinSession.WaitFor(Function() AddinSession.PopupText().Contains("Second.pdf"), 20))
        ' One second later the first message's ten seconds are over, yet the second is still
        ' shown, so its time began when it arrived.
        AddinSession.Pump(1)
        Assert.Contains("Second.pdf", AddinSession.PopupText())
    End Sub

    <Fact>
    Public Sub Pipe_ExceptionShowsTheReportWhoseButtonDraftsAMailToSupport()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strReport As String = ""
        ' A Forms timer ticks on the UI thread while WaitFor runs DoEvents, so it can reach the
        ' error report form. It stops itself on the first visible report, keeps the report's text
        ' and clicks the button that drafts the mail.
        Dim objTimer As New Timer With {.Interval = 200}
        AddHandler objTimer.Tick, Sub()
                                      Dim objForm As Form = Application.OpenForms.OfType(Of frmErrorReport)().FirstOrDefault(Function(f) f.Visible)
                                      If objForm Is Nothing Then Exit Sub
                                      objTimer.Stop()
                                      strReport = objForm.Controls.Find("txtReport", True)(0).Text
                                      CType(objForm.Controls.Find("cmdOpenEmail", True)(0), Button).PerformClick()
                                  End Sub
        Dim objDrafts As Outlook.MAPIFolder = objSession.objApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts)
        ' The draft count is taken before the message is sent, so a new draft shows up as a higher
        ' count.
        Dim intDrafts As Integer = objDrafts.Items.Count
        objTimer.Start()
        ' The [APP_VERSION] token is expected to be replaced by fncAppVersion in the report text,
        ' as the assert on strReport checks.
        mInterProcess.subSendMessage("SHOW_EXCEPTION|Email to PDF for Outlook: [APP_VERSION]" & vbNewLine & "Exception Description: disk full")

        Assert.True(AddinSession.WaitFor(Function() objDrafts.Items.Count > intDrafts, 20))
        'the draft is shown: closed, so that later jobs take the selection again
        objSession.objApp.ActiveInspector().Close()
        objTimer.Dispose()
        Assert.Contains("Email to PDF for Outlook: " & mFunctions.fncAppVersion(), strReport)
        ' The newest draft is taken as the last item by count.
        Dim objMail As Object = objDrafts.Items(objDrafts.Items.Count)
        Assert.Equal("errors@support.example", objMail.To)
        Assert.Contains("disk full", objMail.Body)
    End Sub

    <Fact>
    Public Sub HostExample_StartsShowsTheRibbonAndEndsTheAddin()
        Dim strMailbox As String = TestFiles.NewFolder()
        TestFiles.WriteMail(Path.Combine(strMailbox, "Inbox"), "a", "First", "one")
        Dim strPipeFolder As String = TestFiles.NewFolder()
        ' The host gets the mailbox path, "--select 1" and "--exit-after 3". Its output is
        ' redirected so the ribbon and closing lines can be checked. TMPDIR points the host at a
        ' fresh folder of its own.
        Dim objStart As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OutlookHost.exe"), """" & strMailbox & """ --select 1 --exit-after 3") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        objStart.EnvironmentVariables("TMPDIR") = strPipeFolder

        Using objHost As Process = Process.Start(objStart)
            ' All output is read before WaitForExit. Waiting first could stall the host on a full
            ' output pipe; ReadToEnd returns when the host closes its output.
            Dim strOutput As String = objHost.StandardOutput.ReadToEnd()
            Assert.True(objHost.WaitForExit(60000))
            Assert.Equal(0, objHost.ExitCode)
            Assert.Contains("Ribbon tab: Email to PDF", strOutput)
            Assert.Contains("[cmdExportRibbonXPS_multi]", strOutput)
            Assert.Contains("Closed: Quit and AddinFinalize raised", strOutput)
        End Using
    End Sub

End Class
