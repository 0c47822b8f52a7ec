Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterAddin
Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' Automatic export and automatic embedding for monitored folders, set up in fAuto and
''' fAutoStickyPDF from the ribbon of the add-in as the host starts it; the modal forms are answered
''' by timers. Each test puts the monitored folders back.
''' </summary>
Public Class AutomationTests

    ''' <summary>
    ''' Holds the text of every error report the Answer timers close. WithFolders empties it first
    ''' and expects it still empty at the end.
    ''' </summary>
    Private Shared strErrorReport As String = ""

    Private Shared Function Ctl(ByVal frm As Form, ByVal strName As String) As Object
        ' Searches child controls too and takes the first match; a missing name throws. The result
        ' is returned as Object, so callers set Checked, Text or SelectedIndex and call
        ' PerformClick late-bound.
        Return frm.Controls.Find(strName, True)(0)
    End Function

    ''' <summary>
    ''' When the form of type T shows, runs objAnswer on it once; an error report shown meanwhile is
    ''' closed and its text kept.
    ''' </summary>
    Private Shared Function Answer(Of T As Form)(ByVal objAnswer As Action(Of T)) As Timer
        ' A Forms timer ticks on the UI thread, including inside the modal loop a ribbon click
        ' starts, which is how dialogs are answered while Click has not yet returned.
        Dim objTimer As New Timer With {.Interval = 100}
        AddHandler objTimer.Tick, Sub()
                                      ' Reports are handled on every tick before the target form,
                                      ' so a report shown above that form is closed and its text
                                      ' kept first.
                                      Dim frmReport As frmErrorReport = Application.OpenForms.OfType(Of frmErrorReport)().FirstOrDefault(Function(f) f.Visible)
                                      If frmReport IsNot Nothing Then
                                          strErrorReport = strErrorReport & frmReport.Controls.Find("txtReport", True)(0).Text
                                          frmReport.Close()
                                      End If
                                      Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                      If frm Is Nothing OrElse objAnswer Is Nothing Then Return
                                      ' objAnswer is cleared before it runs, so a tick that comes
                                      ' during objRun, for instance while cmdSave opens another
                                      ' modal form, can't answer the same form twice. The timer
                                      ' keeps ticking for reports. Passing Nothing makes a
                                      ' report-only timer.
                                      Dim objRun As Action(Of T) = objAnswer
                                      objAnswer = Nothing
                                      objRun(frm)
                                  End Sub
        objTimer.Start()
        Return objTimer
    End Function

    ''' <summary>
    ''' Picks Inbox\strFolder in the form (through the Outlook stand-in's PickFolder).
    ''' </summary>
    Private Shared Sub PickFolder(ByVal frm As Form, ByVal strFolder As String)
        ' The variable must be set before the click that picks the folder; WithFolders clears it
        ' afterwards.
        Environment.SetEnvironmentVariable("OUTLOOK_STUB_PICKFOLDER", "Inbox/" & strFolder)
        Ctl(frm, "cmdPickFolder").PerformClick()
    End Sub

    ''' <summary>
    ''' Opens fAuto from the ribbon and runs objEdit on it, then saves; the prompt for the existing
    ''' items of new folders is answered with blnProcessExisting.
    ''' </summary>
    Private Shared Sub EditAutoExport(ByVal objEdit As Action(Of fAuto), Optional ByVal blnProcessExisting As Boolean = False)
        ' tmrPrompt is only created when the fAuto answer runs, so it stays Nothing if the form
        ' never showed; hence the check after Click.
        Dim tmrPrompt As Timer = Nothing
        Dim tmrForm As Timer = Answer(Of fAuto)(Sub(f)
                                                    objEdit(f)
                                                    ' The prompt timer is started before cmdSave, which
                                                    ' brings up fProcessAllItems. optNew1 answers for
                                                    ' processing the existing items, optNew2 for leaving
                                                    ' them.
                                                    tmrPrompt = Answer(Of fProcessAllItems)(Sub(p)
                                                                                                Ctl(p, If(blnProcessExisting, "optNew1", "optNew2")).Checked = True
                                                                                                Ctl(p, "cmdProceed").PerformClick()
                                                                                            End Sub)
                                                    Ctl(f, "cmdSave").PerformClick()
                                                End Sub)
        ' Click runs the ribbon handler and returns only after the forms it shows are answered;
        ' both timers are stopped then so they don't answer later forms.
        AddinSession.Current().Click("cmdAutomationExportRibbon")
        tmrForm.Stop()
        If tmrPrompt IsNot Nothing Then tmrPrompt.Stop()
    End Sub

    ''' <summary>
    ''' Adds Inbox\strFolder for automatic export into strDestination: PDF named Subject_ReceivedTime,
    ''' or all in one All.pdf.
    ''' </summary>
    Private Shared Sub AddFolder(ByVal strFolder As String, ByVal strDestination As String, Optional ByVal blnSinglePDF As Boolean = False, Optional ByVal intFormat As Integer = 0, Optional ByVal blnProcessExisting As Boolean = False)
        EditAutoExport(Sub(f)
                           PickFolder(f, strFolder)
                           ' intFormat is the combo index. The tests use 0 and expect *.pdf, and
                           ' use 3 and expect *.docx.
                           Ctl(f, "cmbFormat").SelectedIndex = intFormat
                           Ctl(f, "txtDestinationFolder").Text = strDestination
                           If blnSinglePDF Then
                               Ctl(f, "chkSinglePDFFile").Checked = True
                               Ctl(f, "txtPDFFileName").Text = "All.pdf"
                           Else
                               ' The name is built from Subject, "_" and ReceivedTime, so mail
                               ' "Alpha" becomes "Alpha_" followed by its received time and
                               ' ".pdf".
                               Ctl(f, "cboMail1").Text = "Subject"
                               Ctl(f, "cboSeparatorMail").Text = "Under Score (_)"
                               Ctl(f, "cboMail2").Text = "ReceivedTime"
                           End If
                           ' cmdAddFolder adds the folder in the form; the cmdSave click in
                           ' EditAutoExport saves it.
                           Ctl(f, "cmdAddFolder").PerformClick()
                       End Sub, blnProcessExisting)
    End Sub

    ''' <summary>
    ''' Runs objTest with an empty test folder below Inbox and a destination folder; afterwards the
    ''' monitored folders and the flag setting are put back; no error report may have shown.
    ''' </summary>
    Private Shared Sub WithFolders(ByVal objTest As Action(Of String, String))
        Dim objSession As AddinSession = AddinSession.Current()
        ' The monitored folders are kept as string values so the Finally block can restore them
        ' with FromString.
        Dim strOld As String = mGlobal.objGlobalSettings.objMonitoredFolders.ToStringValues()
        Dim strOldSticky As String = mGlobal.objGlobalSettings.objMonitoredFoldersStickyPDF.ToStringValues()
        Dim intOldFlag As Integer = mGlobal.objGlobalSettings.intAutoFlag
        ' Each test gets a random six-character folder name, so items from tests sharing the one
        ' mailbox never meet. The folder is created on disk as a mail folder below Inbox.
        Dim strName As String = "Auto" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Directory.CreateDirectory(Path.Combine(objSession.strMailbox, "Inbox", strName))
        strErrorReport = ""
        ' A report-only timer runs for the whole test, to catch reports shown outside any form
        ' answer.
        Dim tmrReports As Timer = Answer(Of frmErrorReport)(Nothing)
        Try
            objTest(strName, TestFiles.NewFolder())
        Finally
            tmrReports.Stop()
            Environment.SetEnvironmentVariable("OUTLOOK_STUB_PICKFOLDER", Nothing)
            mGlobal.objGlobalSettings.objMonitoredFolders.FromString(strOld)
            mGlobal.objGlobalSettings.objMonitoredFoldersStickyPDF.FromString(strOldSticky)
            mGlobal.objGlobalSettings.intAutoFlag = intOldFlag
            mGlobal.objGlobalSettings.WriteSettings()
            ' The refresh happens after the settings are written, so watchers are rebuilt from the
            ' restored list and the test folder is no longer monitored.
            mMain.RefreshMonitorMailFolders()
            mMain.RefreshMonitorMailFoldersStickyPDF()
        End Try
        ' The assert comes after the Finally block, so the settings are put back even when a
        ' report showed.
        Assert.Equal("", strErrorReport)
    End Sub

    Private Shared Function InboxFolder(ByVal strName As String) As String
        Return Path.Combine(AddinSession.Current().strMailbox, "Inbox", strName)
    End Function

    Private Shared Function Documents(ByVal strFolder As String, ByVal strPattern As String) As String()
        ' Only file names are returned, sorted, so array comparisons don't depend on the order the
        ' directory lists them in.
        Return Directory.GetFiles(strFolder, strPattern).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub NewItems_EachExportedAsPDFNamedFromTheirFieldsAndFlagged()
        WithFolders(Sub(strFolder, strOut)
                        AddFolder(strFolder, strOut)
                        ' The flag is set in memory after the folder is added and before any mail
                        ' arrives; WithFolders puts the old value back.
                        mGlobal.objGlobalSettings.intAutoFlag = mGlobal.enFlag.COMPLETED
                        Dim strItem As String = TestFiles.WriteMail(InboxFolder(strFolder), "a", "Alpha", "first")
                        TestFiles.WriteMail(InboxFolder(strFolder), "b", "Beta", "second")
                        Assert.True(AddinSession.WaitFor(Function() Documents(strOut, "*.pdf").Length = 2, 90))
                        ' The first mail's file is expected to record a flag status once it has
                        ' been exported.
                        Assert.Contains("FlagStatus: 1", File.ReadAllText(strItem))
                        ' The expected name part goes through CStr and GetValidWindowsFileName, as
                        ' the add-in is expected to build it, so it follows the current culture's
                        ' date format.
                        Dim strReceived As String = mFileHandling.GetValidWindowsFileName(CStr(New Date(2026, 12, 1, 9, 30, 0)))
                        Assert.Equal({"Alpha_" & strReceived & ".pdf", "Beta_" & strReceived & ".pdf"}, Documents(strOut, "*.pdf"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SinglePDFMode_NewItemsEndUpInTheOneNamedPDF()
        WithFolders(Sub(strFolder, strOut)
                        ' In single-PDF mode the second mail is expected to be added to All.pdf,
                        ' giving two pages and no other file in the folder.
                        AddFolder(strFolder, strOut, True)
                        Dim strTarget As String = Path.Combine(strOut, "All.pdf")
                        TestFiles.WriteMail(InboxFolder(strFolder), "a", "Alpha", "first")
                        Assert.True(AddinSession.WaitFor(Function() File.Exists(strTarget), 90))
                        TestFiles.WriteMail(InboxFolder(strFolder), "b", "Beta", "second")
                        Assert.True(AddinSession.WaitFor(Function() ExportTests.PageCount(strTarget) = 2, 90))
                        Assert.Equal({"All.pdf"}, Documents(strOut, "*"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub OnSave_ExistingItemsProcessedWhenAnswered()
        WithFolders(Sub(strFolder, strOut)
                        TestFiles.WriteMail(InboxFolder(strFolder), "a", "Alpha", "first")
                        TestFiles.WriteMail(InboxFolder(strFolder), "b", "Beta", "second")
                        ' The mails exist before the folder is added, and the prompt is answered
                        ' to process them. Format index 3 yields .docx files, which sort with
                        ' Alpha first.
                        AddFolder(strFolder, strOut, False, 3, True)
                        Assert.True(AddinSession.WaitFor(Function() Documents(strOut, "*.docx").Length = 2, 90))
                        Assert.StartsWith("Alpha_", Documents(strOut, "*.docx")(0))
                    End Sub)
    End Sub

    <Fact>
    Public Sub AutomaticEmbedding_NewMailGetsPDFVersionsOfItsAttachments()
        WithFolders(Sub(strFolder, strOut)
                        Dim tmrPrompt As Timer = Nothing
                        Dim tmrForm As Timer = Answer(Of fAutoStickyPDF)(Sub(f)
                                                                             ' The embedding form takes no destination. Its
                                                                             ' prompt timer is started after cmdAddFolder and
                                                                             ' before cmdSave, and optNew2 leaves the existing
                                                                             ' items alone.
                                                                             PickFolder(f, strFolder)
                                                                             Ctl(f, "cmdAddFolder").PerformClick()
                                                                             tmrPrompt = Answer(Of fProcessAllItems)(Sub(p)
                                                                                                                         Ctl(p, "optNew2").Checked = True
                                                                                                                         Ctl(p, "cmdProceed").PerformClick()
                                                                                                                     End Sub)
                                                                             Ctl(f, "cmdSave").PerformClick()
                                                                         End Sub)
                        AddinSession.Current().Click("cmdAutomationStickyPDFRibbon")
                        tmrForm.Stop()
                        tmrPrompt.Stop()
                        ' Exactly one embedding monitor is expected: the one just saved.
                        Assert.Single(mVariables.colFolderMonitorsStickyPDF)
                        ' The mail carries notes.txt; a PDF version of it is expected in the
                        ' item's ".attachments" folder.
                        Dim strItem As String = TestFiles.WriteMail(InboxFolder(strFolder), "a", "With files", "see attached", "notes.txt")
                        Assert.True(AddinSession.WaitFor(Function() Documents(strItem & ".attachments", "*.pdf").Length = 1, 90))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SavedFolderWatchedAfterRestart_RemovedFolderLeftAlone()
        WithFolders(Sub(strFolder, strOut)
                        AddFolder(strFolder, strOut)
                        'a restart: a new start with no watchers yet, reading the saved folders
                        For Each objMonitor As cMonitoringFolder In mVariables.colFolderMonitors
                            objMonitor.ouiMailItems = Nothing
                        Next
                        mVariables.colFolderMonitors = Nothing
                        mMain.subMain()
                        TestFiles.WriteMail(InboxFolder(strFolder), "a", "Alpha", "first")
                        Assert.True(AddinSession.WaitFor(Function() Documents(strOut, "*.pdf").Length = 1, 90))

                        EditAutoExport(Sub(f)
                                           ' The saved key ending in the test folder's name is
                                           ' found in dicList and its entry selected in the list
                                           ' before removal.
                                           Ctl(f, "lvFolders").SelectedIndex = Ctl(f, "lvFolders").Items.IndexOf(mGlobal.objGlobalSettings.objMonitoredFolders.dicList.Keys.First(Function(k) k.EndsWith(strFolder)))
                                           Ctl(f, "cmdRemoveFolder").PerformClick()
                                       End Sub)
                        Assert.False(mGlobal.objGlobalSettings.objMonitoredFolders.dicList.Keys.Any(Function(k) k.EndsWith(strFolder)))
                        TestFiles.WriteMail(InboxFolder(strFolder), "b", "Beta", "second")
                        ' This check is negative, so a short pump is enough: after five seconds
                        ' there must still be only the one PDF from before the removal.
                        AddinSession.Pump(5)
                        Assert.Single(Documents(strOut, "*.pdf"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub MissingOrEmptyDestination_WarnsAndAddsNothing()
        WithFolders(Sub(strFolder, strOut)
                        Dim arrWarnings As New List(Of String)
                        EditAutoExport(Sub(f)
                                           PickFolder(f, strFolder)
                                           ' A folder that doesn't exist and an empty path are
                                           ' each tried. The warning is cleared before each click,
                                           ' so each read is that click's own warning. Afterwards
                                           ' nothing may be added and the missing folder may not
                                           ' be created.
                                           For Each strDestination As String In {Path.Combine(strOut, "missing"), ""}
                                               Ctl(f, "lblWarning").Text = ""
                                               Ctl(f, "txtDestinationFolder").Text = strDestination
                                               Ctl(f, "cmdAddFolder").PerformClick()
                                               arrWarnings.Add(Ctl(f, "lblWarning").Text)
                                           Next
                                       End Sub)
                        Assert.Equal({mLanguages.LANG_CHOOSE_VALID_FOLDER, mLanguages.LANG_CHOOSE_VALID_FOLDER}, arrWarnings)
                        Assert.False(mGlobal.objGlobalSettings.objMonitoredFolders.dicList.Keys.Any(Function(k) k.EndsWith(strFolder)))
                        Assert.False(Directory.Exists(Path.Combine(strOut, "missing")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Quit_EndsTheRunningProcessPrograms()
        'without a command line the Process waits at its message box
        mFileHandling.subExecute("PeldeNor.DocumentExporterProcess")
        ' The Process program must be seen running before Quit is raised, and is then expected to
        ' be gone within ten seconds.
        Assert.True(AddinSession.WaitFor(Function() ProcessRuns(), 30))
        AddinSession.Current().Events.RaiseQuit()
        Assert.True(AddinSession.WaitFor(Function() Not ProcessRuns(), 10))
    End Sub

    ''' <summary>
    ''' Whether the add-in's Process program runs: under Mono its command line names it.
    ''' </summary>
    Private Shared Function ProcessRuns() As Boolean
        ' Each /proc entry's cmdline is searched for the program's full path. Entries whose
        ' cmdline can't be read, including processes that have ended, count as not matching.
        Return Directory.GetDirectories("/proc").Any(Function(d)
                                                         Try
                                                             Return File.ReadAllText(Path.Combine(d, "cmdline")).Contains(Path.Combine(mFileHandling.GetAppFolderPath(), "PeldeNor.DocumentExporterProcess.exe"))
                                                         Catch
                                                             Return False
                                                         End Try
                                                     End Function)
    End Function

End Class
