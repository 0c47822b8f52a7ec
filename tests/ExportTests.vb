Imports System.Drawing
Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterAddin
Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Export and forward of the selected items and of the open item, one document each or merged,
''' through the add-in's buttons as the host example starts it.
''' </summary>
Public Class ExportTests

    ''' <summary>
    ''' Writes intCount mails ("Mail i of &lt;folder&gt;", body "Body text i") into a new folder below
    ''' Inbox, a real image for chart.png, opens the folder and selects them all; returns the item files.
    ''' </summary>
    Friend Shared Function OpenMails(ByVal objSession As AddinSession, ByVal strFolder As String, ByVal intCount As Integer, ParamArray arrAttachments() As String) As String()
        ' The folder is created below the session mailbox's Inbox directory, and WriteMail runs
        ' once for each index from 1 to intCount, with the same attachment names each time; the
        ' returned item paths keep that order.
        Dim strDir As String = Path.Combine(objSession.strMailbox, "Inbox", strFolder)
        Dim arrItems As String() = Enumerable.Range(1, intCount).Select(Function(i) TestFiles.WriteMail(strDir, "m" & i, "Mail " & i & " of " & strFolder, "Body text " & i, arrAttachments)).ToArray()
        ' Each item's ".attachments" folder gets chart.png replaced by a 60 by 40 PNG, which
        ' Bitmap.Save writes over the file at that path, so image conversion has a readable
        ' bitmap; other attachment names keep what WriteMail wrote.
        If arrAttachments.Contains("chart.png") Then
            For Each strItem As String In arrItems
                Using objImage As New Bitmap(60, 40)
                    objImage.Save(Path.Combine(strItem & ".attachments", "chart.png"), Imaging.ImageFormat.Png)
                End Using
            Next
        End If
        ' The folder is opened before the selection is made, and then positions 1 to intCount are
        ' selected; for intCount = 3 that is SelectItems({1, 2, 3}).
        objSession.OpenFolder(strFolder)
        objSession.SelectItems(Enumerable.Range(1, intCount).ToArray())
        Return arrItems
    End Function

    ''' <summary>The number of pages of a PDF file.</summary>
    Friend Shared Function PageCount(ByVal strFile As String) As Integer
        ' The raw file text is scanned for "/Type /Page" objects, and the lookahead rejects "/Type
        ' /Pages" tree nodes, so only leaf page entries are counted.
        Return System.Text.RegularExpressions.Regex.Matches(File.ReadAllText(strFile), "/Type\s*/Page\b(?!s)").Count
    End Function

    ''' <summary>Clicks the control with the dialogs' answers ready and waits until blnDone holds.</summary>
    Friend Shared Sub ClickAndWait(ByVal objSession As AddinSession, ByVal strControl As String, ByVal blnDone As Func(Of Boolean), ParamArray arrAnswers() As Object)
        ' The popup left from an earlier click is hidden before the next click.
        mMain.fPopupMessage.Hide()
        ' The dialog answers are in force only inside this Using block, so one call's leftover
        ' answers cannot reach the next call's dialogs.
        Using objAnswer As DialogAnswer = DialogAnswer.Start(arrAnswers)
            objSession.Click(strControl)
            ' Unexpected dialogs are asserted before the timeout, so a dialog that blocked the
            ' button shows its own text rather than a bare "did not finish".
            Dim blnFinished As Boolean = AddinSession.WaitFor(blnDone, 120)
            Assert.True(objAnswer.Unexpected.Count = 0, String.Join(vbLf, objAnswer.Unexpected))
            Assert.True(blnFinished, strControl & " did not finish; popup: " & AddinSession.PopupText())
        End Using
    End Sub

    ''' <summary>Clicks the control and returns the new mail it displays; closes its window.</summary>
    Friend Shared Function ForwardedMail(ByVal objSession As AddinSession, ByVal strControl As String, ParamArray arrAnswers() As Object) As Object
        ' Completion is detected when ActiveInspector is a different object from the one captured
        ' here, meaning a new mail window has appeared.
        Dim objBefore As Outlook.Inspector = objSession.objApp.ActiveInspector()
        ClickAndWait(objSession, strControl, Function() objSession.objApp.ActiveInspector() IsNot objBefore, arrAnswers)
        Dim objInspector As Outlook.Inspector = objSession.objApp.ActiveInspector()
        ' The window is closed before its item is returned, so the next ForwardedMail call
        ' captures whatever is active after it.
        objInspector.Close()
        Return objInspector.CurrentItem
    End Function

    ''' <summary>The batch form's answer: a folder (unless forwarding), generic names "Doc1"… or the items' fields.</summary>
    Friend Shared Function FillBatchForm(ByVal strFolder As String, ByVal blnGeneric As Boolean) As Action(Of Form)
        ' The returned Action fills the batch form when it shows. An empty strFolder leaves the
        ' destination box untouched, which is what forwarding uses. The generic name is always
        ' "Doc", so with the generic option the files come out as Doc1, Doc2, and so on, and then
        ' cmdProcess is pressed.
        Return Sub(objForm As Form)
                   If strFolder <> "" Then DialogAnswer.Find(objForm, "txtDestinationFolder").Text = strFolder
                   CType(DialogAnswer.Find(objForm, If(blnGeneric, "optNamingGeneric", "optNamingMetadata")), RadioButton).Checked = True
                   DialogAnswer.Find(objForm, "txtGenericName").Text = "Doc"
                   CType(DialogAnswer.Find(objForm, "cmdProcess"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' In each case the first entry is the button, and the second is the save dialog's answer and
    ''' the first expected file. The wait looks for that name without its extension in the popup,
    ''' for example "Merged". Individual mode adds notes.pdf and chart.pdf beside Single.pdf, and
    ''' merged attachments add Merged_AttachmentsMerged.pdf.
    ''' </summary>
    <Fact>
    Public Sub OneMail_IsExportedInEachPDFModeAndEachFormat()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strOut As String = TestFiles.NewFolder()
        OpenMails(objSession, "ExportOne", 1, "notes.txt", "chart.png")
        For Each arrCase As String() In {({"cmdExportRibbonPDF_Individual", "Single.pdf", "notes.pdf", "chart.pdf"}),
                                         ({"cmdExportRibbonPDF_MergedAttachments", "Merged.pdf", "Merged_AttachmentsMerged.pdf"}),
                                         ({"cmdExportRibbonPDF_MergedEmailAttachments", "All.pdf"}),
                                         ({"cmdExportRibbonXPS_multi", "Single.xps"}), ({"cmdExportRibbonDOCX_multi", "Single.docx"}),
                                         ({"cmdExportRibbonDOC_multi", "Single.doc"}), ({"cmdExportRibbonMHT_multi", "Single.mht"}),
                                         ({"cmdExportRibbonRTF_multi", "Single.rtf"}), ({"cmdExportRibbonODT_multi", "Single.odt"})}
            ClickAndWait(objSession, arrCase(0), Function() AddinSession.PopupText().Contains(Path.GetFileNameWithoutExtension(arrCase(1))), Path.Combine(strOut, arrCase(1)))
            Assert.All(arrCase.Skip(1), Sub(strFile) Assert.True(File.Exists(Path.Combine(strOut, strFile)), strFile))
        Next
        ' The two counts differ by one, because All.pdf holds the mail's page besides the pages
        ' that the merged attachments file holds.
        Assert.Equal(2, PageCount(Path.Combine(strOut, "Merged_AttachmentsMerged.pdf")))
        Assert.Equal(3, PageCount(Path.Combine(strOut, "All.pdf")))
    End Sub

    <Fact>
    Public Sub ThreeMails_AreExportedThroughTheBatchForm_WithGenericAndFieldNames()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim objSettings As cSettings = mGlobal.objGlobalSettings
        ' These three batch settings are changed by the form; the Finally block writes them back
        ' so that later tests see the former values.
        Dim arrKept As Object() = {objSettings.strBatchFolderPath, objSettings.intBatchNamingOption, objSettings.strGenericName}
        Dim strOut As String = TestFiles.NewFolder()
        OpenMails(objSession, "Batch", 3)
        Try
            ' Generic naming gives Doc1 to Doc3, and "?" matches exactly one character, so the
            ' wait ends at three such files.
            ClickAndWait(objSession, "cmdExportRibbonPDF_Individual", Function() Directory.GetFiles(strOut, "Doc?.pdf").Length = 3, FillBatchForm(strOut, True))
            ' Field naming takes the subjects, "Mail 1 of Batch" and so on, which gives the
            ' pattern "Mail ? of Batch*.docx".
            ClickAndWait(objSession, "cmdDOCX", Function() Directory.GetFiles(strOut, "Mail ? of Batch*.docx").Length = 3, FillBatchForm(strOut, False))
            'subjects far beyond 255 characters: the names are cut until the paths fit
            For i As Integer = 1 To 2
                ' Each subject is the index followed by a 27-character phrase repeated 12 times,
                ' which makes 1 + 324 = 325 characters, far past what fits in a path.
                TestFiles.WriteMail(Path.Combine(objSession.strMailbox, "Inbox", "BatchLong"), "m" & i, i & String.Concat(Enumerable.Repeat(" quarterly planning minutes", 12)), "Body text " & i)
            Next
            objSession.OpenFolder("BatchLong")
            objSession.SelectItems(1, 2)
            ClickAndWait(objSession, "cmdDOCX", Function() Directory.GetFiles(strOut, "? quarterly*.docx").Length = 2, FillBatchForm(strOut, False))
            ' Every written path must be at most 260 characters, the classic Windows path limit.
            Assert.All(Directory.GetFiles(strOut, "? quarterly*.docx"), Sub(strFile) Assert.True(strFile.Length <= 260, strFile))
        Finally
            ' The settings are restored in the Finally block even when an assertion fails; arrKept
            ' holds Objects, so each value is converted back on assignment.
            objSettings.strBatchFolderPath = arrKept(0) : objSettings.intBatchNamingOption = arrKept(1) : objSettings.strGenericName = arrKept(2)
            objSettings.WriteSettings()
        End Try
    End Sub

    <Fact>
    Public Sub AppointmentAndTaskFields_OfferedForNames_GiveTheirValues()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim arrItems As New List(Of Object)
        ' Each case writes an item as a text file in the default folder's mailbox directory, with
        ' header lines of the form "Name: value", a blank line and a body, and then finds the item
        ' by its subject "Named".
        For Each objCase In {New With {.Folder = Outlook.OlDefaultFolders.olFolderCalendar, .Fields = "To: Bob Example <bob@example.org>; carol@example.org" & vbCrLf & "IsRecurring: True"},
                             New With {.Folder = Outlook.OlDefaultFolders.olFolderTasks, .Fields = "PercentComplete: 50" & vbCrLf & "ResponseState: 2"}}
            Dim objFolder As Outlook.MAPIFolder = objSession.objApp.Session.GetDefaultFolder(objCase.Folder)
            File.WriteAllText(Path.Combine(objSession.strMailbox, objFolder.Name, "Named.txt"), "Subject: Named" & vbCrLf & objCase.Fields & vbCrLf & vbCrLf & "Details")
            arrItems.Add(objFolder.Items.Cast(Of Object).First(Function(o) o.Subject = "Named"))
        Next
        ' The Recipients field is expected to join the To entries with "; ", giving the display
        ' name where one is present and the bare address otherwise; "IsRecurring: True" is
        ' expected to come back as olApptMaster's number as text.
        Assert.Equal("Bob Example; carol@example.org", mDeriveNameFromOutlookItem.GetValueFromItem(arrItems(0), "Recipients"))
        Assert.Equal(CStr(CInt(Outlook.OlRecurrenceState.olApptMaster)), mDeriveNameFromOutlookItem.GetValueFromItem(arrItems(0), "RecurrenceState"))
        ' The task fields come back as their numbers, written as text.
        Assert.Equal("50", mDeriveNameFromOutlookItem.GetValueFromItem(arrItems(1), "PercentComplete"))
        Assert.Equal("2", mDeriveNameFromOutlookItem.GetValueFromItem(arrItems(1), "ResponseState"))
    End Sub

    <Fact>
    Public Sub ThreeMails_AreMergedIntoOneDocument()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strOut As String = TestFiles.NewFolder()
        OpenMails(objSession, "Merge", 3)
        ' The merged PDF is expected to hold one page per selected mail, which makes 3 pages.
        ClickAndWait(objSession, "cmdExportRibbonMergeAllPDF", Function() AddinSession.PopupText().Contains("Three.pdf"), Path.Combine(strOut, "Three.pdf"))
        Assert.Equal(3, PageCount(Path.Combine(strOut, "Three.pdf")))
        ' The RTF file can exist before all three bodies are in it, so its text is polled for up
        ' to 5 more.
        ClickAndWait(objSession, "cmdMergeAllRTF", Function() File.Exists(Path.Combine(strOut, "Three.rtf")), Path.Combine(strOut, "Three.rtf"))
        Assert.True(AddinSession.WaitFor(Function() {"Body text 1", "Body text 2", "Body text 3"}.All(Function(s) File.ReadAllText(Path.Combine(strOut, "Three.rtf")).Contains(s)), 5))
    End Sub

    <Fact>
    Public Sub SelectedMails_AreForwardedOneEachAndMerged()
        Dim objSession As AddinSession = AddinSession.Current()
        OpenMails(objSession, "Fwd", 3)
        ' The merged forward attaches a single PDF, named after the first selected mail's subject.
        Dim objMail As Object = ForwardedMail(objSession, "cmdForwardRibbonMergeAllPDF")
        Assert.Equal({"Mail 1 of Fwd.pdf"}, CType(objMail.Attachments, IEnumerable).Cast(Of Object).Select(Function(a) CStr(a.FileName)))
        ' An empty folder is passed because a forward needs no destination; the names are sorted
        ' because attachment order is not checked.
        objMail = ForwardedMail(objSession, "cmdForwardRibbonDOCX_multi", FillBatchForm("", True))
        Assert.Equal({"Doc1.docx", "Doc2.docx", "Doc3.docx"}, CType(objMail.Attachments, IEnumerable).Cast(Of Object).Select(Function(a) CStr(a.FileName)).OrderBy(Function(s) s))
        ' With only item 2 selected, cmdForwardPDF attaches just that mail's PDF.
        objSession.SelectItems(2)
        objMail = ForwardedMail(objSession, "cmdForwardPDF")
        Assert.Equal({"Mail 2 of Fwd.pdf"}, CType(objMail.Attachments, IEnumerable).Cast(Of Object).Select(Function(a) CStr(a.FileName)))
        ' the forwarded document lies in the temp folder: no popup for it
        Assert.Equal("", AddinSession.PopupText())
    End Sub

    <Fact>
    Public Sub OpenMail_AppointmentAndTask_AreExportedFromTheirButtons()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strOut As String = TestFiles.NewFolder()
        OpenMails(objSession, "Open", 1)
        ' The mail is opened in an inspector by a late-bound Display call, so the inspector
        ' buttons act on it.
        CallByName(objSession.objExplorer.Selection.Item(1), "Display", CallType.Method)
        ClickAndWait(objSession, "cmdExportInspectorDOCX", Function() AddinSession.PopupText().Contains("Opened.docx"), Path.Combine(strOut, "Opened.docx"))
        Dim objMail As Object = ForwardedMail(objSession, "cmdForwardInspectorPDF_Individual")
        Assert.Equal("Mail 1 of Open.pdf", CStr(objMail.Attachments(1).FileName))
        ' With the forward window closed, the original mail's window is the active inspector, and
        ' it is closed here.
        objSession.objApp.ActiveInspector().Close()

        ' Each case writes the item into the default folder's directory. It then sets the
        ' explorer's folder and selection and raises the matching event after each change, so the
        ' add-in's handlers see them before the button is clicked.
        For Each objCase In {New With {.Folder = Outlook.OlDefaultFolders.olFolderCalendar, .Field = "Start: 2026-12-02 10:00:00", .Button = "cmdExportRibbonPDF_Individual_A", .Name = "Meeting"},
                             New With {.Folder = Outlook.OlDefaultFolders.olFolderTasks, .Field = "Due: 2026-12-03 00:00:00", .Button = "cmdExportRibbonPDF_Individual_T", .Name = "Task"}}
            Dim objFolder As Outlook.MAPIFolder = objSession.objApp.Session.GetDefaultFolder(objCase.Folder)
            File.WriteAllText(Path.Combine(objSession.strMailbox, objFolder.Name, objCase.Name & ".txt"), "Subject: " & objCase.Name & vbCrLf & objCase.Field & vbCrLf & vbCrLf & "Details")
            objSession.objExplorer.CurrentFolder = objFolder
            objSession.Events.RaiseExplorerFolderSwitch(objSession.objExplorer)
            objSession.objExplorer.SetSelection(objFolder.Items.Cast(Of Object).Where(Function(o) o.Subject = objCase.Name).ToList())
            objSession.Events.RaiseExplorerSelectionChange(objSession.objExplorer)
            ClickAndWait(objSession, objCase.Button, Function() AddinSession.PopupText().Contains(objCase.Name & ".pdf"), Path.Combine(strOut, objCase.Name & ".pdf"))
        Next
    End Sub

    <Fact>
    Public Sub DismissedDialogAndExistingTarget_WriteNothing()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strOut As String = TestFiles.NewFolder()
        Dim strExisting As String = Path.Combine(strOut, "Existing.pdf")
        File.WriteAllText(strExisting, "old")
        OpenMails(objSession, "Overwrite", 1)
        ' Three dialog runs: "" dismisses the save dialog; the existing path, then "No" to
        ' overwriting, then "" to dismiss again; and the existing path, then "Cancel".
        For Each arrAnswers As Object() In {({""}), ({strExisting, "No", ""}), ({strExisting, "Cancel"})}
            Using objAnswer As DialogAnswer = DialogAnswer.Start(arrAnswers)
                objSession.Click("cmdExportRibbonPDF_Individual")
                ' Messages are pumped for a fixed time rather than waited on, because nothing is
                ' expected to appear.
                AddinSession.Pump(3)
                Assert.True(objAnswer.Done)
                Assert.Empty(objAnswer.Unexpected)
            End Using
        Next
        ' Only the file written beforehand remains, and its content is unchanged.
        Assert.Equal({strExisting}, Directory.GetFiles(strOut))
        Assert.Equal("old", File.ReadAllText(strExisting))
    End Sub

End Class
