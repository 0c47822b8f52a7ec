Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterAddin
Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Embedding PDF versions of the attachments into the items, and appending items to an existing
''' PDF, through the add-in's buttons as the host example starts it.
''' </summary>
Public Class EmbedTests

    ''' <summary>A PDF of intLines numbered lines of strText (about 50 lines a page), made by the Word stand-in.</summary>
    Private Shared Sub WritePdf(ByVal strFileWithoutExtension As String, ByVal intLines As Integer, ByVal strText As String)
        File.WriteAllText(strFileWithoutExtension & ".txt", String.Join(vbLf, Enumerable.Range(1, intLines).Select(Function(i) strText & " " & i)))
        ' The output has the given name with a .pdf extension; the append test reads Existing.pdf
        ' after passing "Existing".
        mWordAutomation.fncConvertRTF2WordDocuments(strFileWithoutExtension & ".txt", strFileWithoutExtension, 17, True)
        ' The text file sits in the attachments folder when called from OpenMailsToEmbed, so
        ' removing it keeps Attachments to the mail's own files.
        File.Delete(strFileWithoutExtension & ".txt")
    End Sub

    ''' <summary>Mails with notes.txt, chart.png and report.pdf, all selected; returns the item files.</summary>
    Private Shared Function OpenMailsToEmbed(ByVal objSession As AddinSession, ByVal strFolder As String, ByVal intCount As Integer) As String()
        Dim arrItems As String() = ExportTests.OpenMails(objSession, strFolder, intCount, "notes.txt", "chart.png", "report.pdf")
        For Each strItem As String In arrItems
            ' Each item's report.pdf is written as a real three-line PDF, so a merge has a
            ' readable PDF to take in.
            WritePdf(Path.Combine(strItem & ".attachments", "report"), 3, "Report line")
        Next
        Return arrItems
    End Function

    ''' <summary>The attachments an item file has now.</summary>
    Private Shared Function Attachments(ByVal strItem As String) As String()
        ' An item that never had attachments has no folder, which counts as no attachments rather
        ' than an error.
        If Not Directory.Exists(strItem & ".attachments") Then Return {}
        ' File names only, sorted, so two lists can be compared as arrays whatever order the
        ' directory returns.
        Return Directory.GetFiles(strItem & ".attachments").Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub Mail_GetsThePDFVersionsOfItsAttachments_InEachModeAndIsFlagged()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim arrItems As String() = OpenMailsToEmbed(objSession, "Embed", 4)
        ' the fourth mail's only attachment is a PDF
        File.Delete(Path.Combine(arrItems(3) & ".attachments", "notes.txt"))
        File.Delete(Path.Combine(arrItems(3) & ".attachments", "chart.png"))
        ' Takes a 1-based item number and returns the files added beyond the three originals;
        ' after the Individual button item 1 gives "chart_Converted.pdf notes_Converted.pdf", and
        ' report.pdf gets no converted copy.
        Dim fncAdded As Func(Of Integer, String()) = Function(intItem) Attachments(arrItems(intItem - 1)).Except({"chart.png", "notes.txt", "report.pdf"}).ToArray()
        Dim intFlag As Integer = mGlobal.objGlobalSettings.intStickyMailFlag
        Try
            ' Set to COMPLETED so that each processed item file shows "FlagStatus: 1", and
            ' restored in Finally.
            mGlobal.objGlobalSettings.intStickyMailFlag = mGlobal.enFlag.COMPLETED
            ' The number in brackets follows the attachment count of the mail: items 2 and 3 have
            ' three and give (3), while item 4 keeps only report.pdf and gives
            ' All_Attachments(1).pdf.
            For Each objCase In {New With {.Item = 1, .Button = "cmdStickyPDFRibbon_Individual", .Added = "chart_Converted.pdf notes_Converted.pdf"},
                                 New With {.Item = 2, .Button = "cmdStickyPDFRibbon_MergedAttachments", .Added = "All_Attachments(3).pdf"},
                                 New With {.Item = 3, .Button = "cmdStickyPDFRibbon_MergedEmailAttachments", .Added = "All_Attachments_and_Email(3).pdf"},
                                 New With {.Item = 4, .Button = "cmdStickyPDFRibbon_MergedAttachments", .Added = "All_Attachments(1).pdf"}}
                objSession.SelectItems(objCase.Item)
                ' The wait needs both a new file and the success popup, so the assertions do not
                ' run while the file is still being written.
                ClickAndWait(objSession, objCase.Button, Function() fncAdded(objCase.Item).Any() AndAlso AddinSession.PopupText() = mLanguages.LANG_PDF_VERSION_EMBEDED_SUCCESS)
                Assert.Equal(objCase.Added, String.Join(" ", fncAdded(objCase.Item)))
                Assert.Contains("FlagStatus: 1", File.ReadAllText(arrItems(objCase.Item - 1)))
            Next
        Finally
            mGlobal.objGlobalSettings.intStickyMailFlag = intFlag
        End Try
    End Sub

    <Fact>
    Public Sub SameMailAgain_IsReportedAsProcessed_AndNothingIsAdded()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strItem As String = OpenMailsToEmbed(objSession, "Again", 1)(0)
        ClickAndWait(objSession, "cmdStickyPDFRibbon_Individual", Function() Attachments(strItem).Contains("notes_Converted.pdf") AndAlso AddinSession.PopupText() = mLanguages.LANG_PDF_VERSION_EMBEDED_SUCCESS)
        ' The files after the first embed are the baseline that the second click must leave
        ' unchanged.
        Dim arrBefore As String() = Attachments(strItem)
        objSession.SelectItems(1)
        ClickAndWait(objSession, "cmdStickyPDFRibbon_Individual", Function() AddinSession.PopupText().Contains("already been processed"))
        ' The extra pumping gives a late write time to show before the files are compared.
        AddinSession.Pump(3)
        Assert.Equal(arrBefore, Attachments(strItem))
    End Sub

    <Fact>
    Public Sub MailWithoutAttachments_IsLeftAsItIs()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strItem As String = ExportTests.OpenMails(objSession, "Bare", 1)(0)
        ' The popup is hidden first, so the empty PopupText at the end shows that this click
        ' produced none.
        mMain.fPopupMessage.Hide()
        ' No answers are queued, so any window the click opens is closed and recorded in
        ' Unexpected.
        Using objAnswer As DialogAnswer = DialogAnswer.Start()
            objSession.Click("cmdEmbedPDF")
            AddinSession.Pump(3)
            Assert.Empty(objAnswer.Unexpected)
        End Using
        Assert.Empty(Attachments(strItem))
        Assert.Equal("", AddinSession.PopupText())
    End Sub

    <Fact>
    Public Sub ThreeMails_AreEmbeddedThroughTheBatchForm()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim arrItems As String() = OpenMailsToEmbed(objSession, "EmbedBatch", 3)
        ' The batch form is the one modal window here, and the action starts its processing; the
        ' wait ends when every mail has its converted notes.
        ClickAndWait(objSession, "cmdEmbedPDF", Function() arrItems.All(Function(s) Attachments(s).Contains("notes_Converted.pdf")),
                     New Action(Of Form)(Sub(f) CType(DialogAnswer.Find(f, "cmdProcess"), Button).PerformClick()))
    End Sub

    <Fact>
    Public Sub InlineReply_IsEmbeddedThroughTheContextualButton()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strItem As String = OpenMailsToEmbed(objSession, "Inline", 1)(0)
        ' The inline response is raised for the first selected mail, and Finally closes it so the
        ' contextual state does not carry into other tests.
        objSession.Events.RaiseExplorerInlineResponse(objSession.objExplorer.Selection.Item(1), objSession.objExplorer)
        Try
            ClickAndWait(objSession, "cmdEmbedContextualPDF_Individual", Function() Attachments(strItem).Contains("chart_Converted.pdf"))
        Finally
            objSession.Events.RaiseExplorerInlineResponseClose(objSession.objExplorer)
        End Try
    End Sub

    <Fact>
    Public Sub TwoMails_AreAppendedToAnExistingPDF_WithEachAppendOption()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strOut As String = TestFiles.NewFolder()
        Dim strPdf As String = Path.Combine(strOut, "Existing.pdf")
        WritePdf(Path.Combine(strOut, "Existing"), 80, "Old line")
        ' The 80 lines, at about 50 lines a page, make two pages, the base for the page counts
        ' below.
        Assert.Equal(2, ExportTests.PageCount(strPdf))
        ExportTests.OpenMails(objSession, "Append", 2)
        Dim intOption As Integer = mGlobal.objGlobalSettings.intAppendPDFOption
        Try
            mGlobal.objGlobalSettings.intAppendPDFOption = mGlobal.enAppendPDF.APPEND_EXISTING
            ' Each append option is also written to storage, and Finally writes the old option
            ' back the same way.
            mGlobal.objGlobalSettings.WriteSettings()
            ' The file dialog gets strPath as its answer, so the mails go into the existing file.
            ClickAndWait(objSession, "cmdAddToExistingPDFRibbon", Function() AddinSession.PopupText().Contains("Existing.pdf"), strPdf)
            ' The two old pages plus two mails, one page each, give four pages.
            Assert.Equal(4, ExportTests.PageCount(strPdf))
            Dim strText As String = File.ReadAllText(strPdf)
            Assert.True(strText.IndexOf("Old line 1") < strText.IndexOf("Body text 1") And strText.IndexOf("Body text 1") < strText.IndexOf("Body text 2"))

            mGlobal.objGlobalSettings.intAppendPDFOption = mGlobal.enAppendPDF.APPEND_NEWFILE
            mGlobal.objGlobalSettings.WriteSettings()
            ClickAndWait(objSession, "cmdAddToExistingPDFRibbon", Function() AddinSession.PopupText().Contains("Existing_1.pdf"), strPdf)
            ' The new file holds the four pages that Existing.pdf now has plus two new ones, so
            ' six, while Existing.pdf stays at four.
            Assert.Equal(6, ExportTests.PageCount(Path.Combine(strOut, "Existing_1.pdf")))
            Assert.Equal(4, ExportTests.PageCount(strPdf))
        Finally
            mGlobal.objGlobalSettings.intAppendPDFOption = intOption
            mGlobal.objGlobalSettings.WriteSettings()
        End Try
    End Sub

    Private Shared Sub ClickAndWait(ByVal objSession As AddinSession, ByVal strControl As String, ByVal blnDone As Func(Of Boolean), ParamArray arrAnswers() As Object)
        ' The ParamArray array is passed on as it is, so the answers reach ExportTests in the same
        ' order.
        ExportTests.ClickAndWait(objSession, strControl, blnDone, arrAnswers)
    End Sub

End Class
