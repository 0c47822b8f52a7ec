Imports System.Drawing
Imports System.IO.Compression
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' The Process program, started as the add-in starts it: PeldeNor.DocumentExporterProcess.exe
''' beside the Helper, with a "|" command line whose paths went through GetFriendlyCommandParameterString,
''' on inputs made here. Its hand-back reaches the pipe server of the test's add-in session, which shows
''' the popup, attaches to the mailbox item or displays a new mail.
''' </summary>
Public Class ProcessTests

    ''' <summary>
    ''' Starts the Process on these fields and runs the add-in's message loop until it ended and
    ''' fncDone (if given) holds; a modal window meanwhile (an error report for SHOW_EXCEPTION) is
    ''' closed and fails the test.
    ''' </summary>
    Private Shared Sub RunProcess(ByVal fncDone As Func(Of Boolean), ParamArray arrFields() As Object)
        AddinSession.Current()
        Dim strArguments As String = String.Join("|", arrFields.Select(Function(o) mWordAutomation.GetFriendlyCommandParameterString(CStr(o)))) & "|"
        Using objAnswer As DialogAnswer = DialogAnswer.Start()
            Dim objProcess As Process = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PeldeNor.DocumentExporterProcess.exe"), strArguments) With {.UseShellExecute = False})
            Dim blnDone As Boolean = AddinSession.WaitFor(Function() objProcess.HasExited AndAlso (fncDone Is Nothing OrElse fncDone()), 120)
            AddinSession.Pump(0.5)
            Assert.Empty(objAnswer.Unexpected)
            Assert.True(blnDone, "The Process did not end, or its result did not show: " & strArguments)
        End Using
    End Sub

    ''' <summary>True once the add-in's popup has shown strText (paths compared with "/").</summary>
    Private Shared Function Popup(ByVal strText As String) As Func(Of Boolean)
        Dim blnShown As Boolean = False
        Return Function()
                   blnShown = blnShown OrElse AddinSession.PopupText().Replace("\", "/").Contains(strText)
                   Return blnShown
               End Function
    End Function

    ''' <summary>A saved mail body: an HTML file holding strText.</summary>
    Private Shared Function WriteBody(ByVal strFolder As String, ByVal strName As String, ByVal strText As String) As String
        Dim strFile As String = Path.Combine(strFolder, strName & ".htm")
        File.WriteAllText(strFile, "<html><body><p>" & strText & "</p></body></html>")
        Return strFile
    End Function

    ''' <summary>A PDF of intPages blank pages.</summary>
    Private Shared Sub WritePdf(ByVal strFile As String, ByVal intPages As Integer)
        Using objPDF As New PdfDocument()
            For i As Integer = 1 To intPages
                objPDF.AddPage()
            Next
            objPDF.Save(strFile)
        End Using
    End Sub

    ''' <summary>
    ''' A new attachments folder in strFolder (one per run: the Excel route deletes its source, as
    ''' the add-in's attachments are temporary copies) of one file per route: Word (.txt), Excel
    ''' (.csv), PowerPoint (.pptx), image (.png), twelve-frame TIFF and a PDF of two blank pages,
    ''' and a workbook whose packed data is lost, which Excel cannot open.
    ''' </summary>
    Private Shared Function WriteAttachments(ByVal strFolder As String) As String
        Dim strAttachments As String = Path.Combine(strFolder, Guid.NewGuid().ToString("N"))
        Dim strPackage As String = Path.Combine(strAttachments & "pptx", "ppt", "slides")
        Directory.CreateDirectory(strAttachments)
        Directory.CreateDirectory(strPackage)
        File.WriteAllText(Path.Combine(strAttachments, "notes.txt"), "Notes text")
        File.WriteAllText(Path.Combine(strAttachments, "data.csv"), "a,b" & vbCrLf & "1,2")
        File.WriteAllText(Path.Combine(strPackage, "slide1.xml"), "<p:sld><a:p><a:t>Slide text</a:t></a:p></p:sld>")
        ZipFile.CreateFromDirectory(strAttachments & "pptx", Path.Combine(strAttachments, "slides.pptx"))
        Dim bytLost As Byte() = File.ReadAllBytes(Path.Combine(strAttachments, "slides.pptx"))
        Array.Clear(bytLost, 30 + BitConverter.ToUInt16(bytLost, 26), BitConverter.ToInt32(bytLost, 18))
        File.WriteAllBytes(Path.Combine(strAttachments, "lost.xlsx"), bytLost)
        Using objImage As New Bitmap(60, 40)
            objImage.Save(Path.Combine(strAttachments, "pic.png"), Imaging.ImageFormat.Png)
        End Using
        TestFiles.WriteTiff(Path.Combine(strAttachments, "scan.tif"), 12)
        WritePdf(Path.Combine(strAttachments, "doc.pdf"), 2)
        Return strAttachments
    End Function

    ''' <summary>An XML batch as the add-in writes it: an optional PDFFilePath, then the records' fields in order.</summary>
    Private Shared Function WriteBatch(ByVal strFolder As String, ByVal strTarget As String, ParamArray arrRecords()() As String) As String
        Dim strFile As String = Path.Combine(strFolder, Guid.NewGuid().ToString("N") & ".xml")
        Dim arrNames As String() = If(arrRecords(0).Length = 5, {"Format", "SourceFile", "EntryID", "StoreID", "AttachmentTempFolder"}, {"Format", "SourceFile", "DestinationFile", "AttachmentTempFolder"})
        Dim xRoot As New XElement("DocumentProcess", If(strTarget Is Nothing, Nothing, New XElement("PDFFilePath", strTarget)))
        For Each arrRecord As String() In arrRecords
            xRoot.Add(New XElement("ConvertFile", arrRecord.Select(Function(s, i) New XElement(arrNames(i), s))))
        Next
        xRoot.Save(strFile)
        Return strFile
    End Function

    ''' <summary>The text shown on each page of a PDF ("" for a blank page).</summary>
    Private Shared Function PageTexts(ByVal strFile As String) As String()
        Using objPDF As PdfDocument = PdfReader.Open(strFile, PdfDocumentOpenMode.Import)
            Return objPDF.Pages.Cast(Of PdfPage)().Select(Function(p) If(p.Contents.Elements.Count = 0, "", System.Text.Encoding.GetEncoding(28591).GetString(p.Contents.CreateSingleContent().Stream.UnfilteredValue))).ToArray()
        End Using
    End Function

    ''' <summary>The attachment names of the mail the add-in displays now.</summary>
    Private Shared Function ShownMailAttachments() As String()
        Dim objInspector As Object = AddinSession.Current().objApp.ActiveInspector()
        If objInspector Is Nothing Then Return {}
        Return CType(objInspector.CurrentItem.Attachments, IEnumerable).Cast(Of Object)().Select(Function(a) CStr(a.FileName)).ToArray()
    End Function

    <Fact>
    Public Sub MailBody_IsConvertedToEachFormat()
        Dim strOut As String = Path.Combine(TestFiles.NewFolder(), "out dir")
        Directory.CreateDirectory(strOut)
        Dim strBody As String = WriteBody(strOut, "mail", "Mail body")
        For Each intFormat As Integer In {17, 18, 16, 0, 9, 6, 23}
            Dim strFile As String = Path.Combine(strOut, "Body" & intFormat) & mWordAutomation.GetExtensionFromFormatIndex(intFormat)
            RunProcess(Popup(Path.GetFileName(strFile)), strBody, Path.Combine(strOut, "Body" & intFormat), intFormat, 0, 0, "")
            Assert.True(File.Exists(strFile), strFile)
        Next
        Assert.Contains("Mail body", PageTexts(Path.Combine(strOut, "Body17.pdf")).Single())
    End Sub

    <Fact>
    Public Sub Attachments_AreConvertedInEachPDFMode()
        Dim strDir As String = TestFiles.NewFolder()
        Dim strBody As String = WriteBody(strDir, "mail", "Mail body")
        Dim arrOut As String() = {0, 1, 2}.Select(Function(i) Directory.CreateDirectory(Path.Combine(strDir, "mode" & i)).FullName).ToArray()
        For intMode As Integer = 0 To 2
            ' The popup names the mail's PDF, the merged attachments' PDF or the mail's PDF holding them.
            RunProcess(Popup("mode" & intMode & "/" & If(intMode = 1, "Mail_AttachmentsMerged.pdf", "Mail.pdf")), strBody, Path.Combine(arrOut(intMode), "Mail"), 17, 0, intMode, WriteAttachments(strDir))
        Next
        ' -1: the mode the settings hold, separate PDFs by default.
        Dim strNotes As String = Directory.CreateDirectory(Path.Combine(strDir, "notes")).FullName
        File.WriteAllText(Path.Combine(strNotes, "notes.txt"), "Notes text")
        RunProcess(Popup("notes/Mail.pdf"), strBody, Path.Combine(strNotes, "Mail"), 17, 0, -1, strNotes)
        Assert.True(File.Exists(Path.Combine(strNotes, "notes.pdf")))
        ' Separate: one PDF per attachment beside the mail's.
        Assert.Equal({"Mail", "data", "doc", "notes", "pic", "scan", "slides"}, Directory.GetFiles(arrOut(0), "*.pdf").Select(Function(s) Path.GetFileNameWithoutExtension(s)).OrderBy(Function(s) s, StringComparer.Ordinal))
        Dim arrSeparate As String() = Directory.GetFiles(arrOut(0)).Where(Function(s) Not s.EndsWith("Mail.pdf")).SelectMany(AddressOf PageTexts).ToArray()
        ' Merged attachments: all their pages in one file, the mail's PDF apart.
        Dim arrMerged As String() = PageTexts(Path.Combine(arrOut(1), "Mail_AttachmentsMerged.pdf"))
        Assert.Equal(arrSeparate.Length, arrMerged.Length)
        Dim strScan As String = arrMerged.Single(Function(s) s.Contains("scan.tif") And s.Contains("12 Frames"))
        Assert.Equal(Enumerable.Range(0, 12), Enumerable.Range(0, 12).OrderBy(Function(i) strScan.IndexOf("(" & i & ".TIF)")))
        Assert.DoesNotContain(arrMerged, Function(s) s.Contains("Mail body"))
        ' Merged into the mail: the mail's page first, then the attachments'.
        Dim arrAll As String() = PageTexts(Path.Combine(arrOut(2), "Mail.pdf"))
        Assert.Equal(arrSeparate.Length + 1, arrAll.Length)
        Assert.Contains("Mail body", arrAll(0))
    End Sub

    <Fact>
    Public Sub Forward_OfAMailAndOfAnXmlBatch_ShowsANewMailWithThePDFs()
        Dim strDir As String = TestFiles.NewFolder()
        Dim strName As String = "Fwd" & Guid.NewGuid().ToString("N")
        Dim strTemp As String = Path.GetTempPath()
        RunProcess(Function() ShownMailAttachments().OrderBy(Function(s) s).SequenceEqual({strName & ".pdf", strName & "_AttachmentsMerged.pdf"}), WriteBody(strDir, "mail", "Mail body"), strTemp & strName, 17, -1, 1, WriteAttachments(strDir))
        ' an open mail would be the item the add-in's later jobs take instead of the selection
        AddinSession.Current().objApp.ActiveInspector().Close()
        RunProcess(Function() ShownMailAttachments().OrderBy(Function(s) s).SequenceEqual({strName & "A.pdf", strName & "B.pdf"}), WriteBatch(strDir, Nothing, {"17", WriteBody(strDir, "a", "Mail A"), strTemp & strName & "A", ""}, {"17", WriteBody(strDir, "b", "Mail B"), strTemp & strName & "B", ""}), -1, 0)
        AddinSession.Current().objApp.ActiveInspector().Close()
    End Sub

    <Fact>
    Public Sub XmlBatch_ConvertsOneEach_MergesAndAppends()
        Dim strDir As String = TestFiles.NewFolder()
        Dim arrBodies As String() = {WriteBody(strDir, "a", "Mail A"), WriteBody(strDir, "b", "Mail B")}
        Dim strTemp As String = Path.GetTempPath() & Guid.NewGuid().ToString("N")
        Dim strAttachments As String = Directory.CreateDirectory(Path.Combine(strDir, "attachments")).FullName
        File.WriteAllText(Path.Combine(strAttachments, "notes.txt"), "Notes text")
        RunProcess(Nothing, WriteBatch(strDir, Nothing, {"17", arrBodies(0), Path.Combine(strDir, "A"), strAttachments}, {"17", arrBodies(1), Path.Combine(strDir, "B"), ""}), 0, 0)
        ' B has no attachments: A's are not converted again for it
        Assert.Equal({"A.pdf", "B.pdf", "notes.pdf"}, Directory.GetFiles(strDir, "*.pdf").Select(AddressOf Path.GetFileName).OrderBy(Function(s) s, StringComparer.Ordinal))
        WritePdf(Path.Combine(strDir, "Existing.pdf"), 2)
        For Each strTarget As String In {"All", "Existing"}
            RunProcess(Popup(strTarget & ".pdf"), WriteBatch(strDir, Path.Combine(strDir, strTarget), {"17", arrBodies(0), strTemp & "A", ""}, {"17", arrBodies(1), strTemp & "B", ""}), 0, -1, -1, If(strTarget = "All", 0, -1))
        Next
        Dim arrAll As String() = PageTexts(Path.Combine(strDir, "All.pdf"))
        Assert.Equal(2, arrAll.Length)
        Assert.True(arrAll(0).Contains("Mail A") And arrAll(1).Contains("Mail B"))
        Assert.Equal({"", ""}, PageTexts(Path.Combine(strDir, "Existing.pdf")).Take(2))
        Assert.Equal(arrAll, PageTexts(Path.Combine(strDir, "Existing.pdf")).Skip(2))
    End Sub

    <Fact>
    Public Sub Sticky_InEachModeAndAsXmlBatch_AttachesThePDFsToTheItems()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim strDir As String = TestFiles.NewFolder()
        Dim strBody As String = WriteBody(strDir, "mail", "Mail body")
        Dim arrItems As String() = Enumerable.Range(0, 6).Select(Function(i) TestFiles.WriteMail(Path.Combine(objSession.strMailbox, "Inbox", "ProcessSticky"), "s" & i, "Sticky " & i, "Body " & i)).ToArray()
        Dim objFolder As Object = objSession.OpenFolder("ProcessSticky")
        Dim arrIDs As String() = Enumerable.Range(1, 6).Select(Function(i) CStr(objFolder.Items(i).EntryID)).ToArray()
        Dim fncAttached As Func(Of Integer, String()) = Function(i) If(Directory.Exists(arrItems(i) & ".attachments"), Directory.GetFiles(arrItems(i) & ".attachments").Select(AddressOf Path.GetFileName).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray(), {})
        For intMode As Integer = 0 To 2
            Dim intItem As Integer = intMode
            RunProcess(Function() fncAttached(intItem).Length > 0, strBody, "StickyPDF", arrIDs(intMode), objFolder.StoreID, intMode, WriteAttachments(strDir))
        Next
        ' -1: the mode the settings hold, separate PDFs by default.
        Dim strNotes As String = Directory.CreateDirectory(Path.Combine(strDir, "notes")).FullName
        File.WriteAllText(Path.Combine(strNotes, "notes.txt"), "Notes text")
        RunProcess(Function() fncAttached(5).Length > 0, strBody, "StickyPDF", arrIDs(5), objFolder.StoreID, -1, strNotes)
        Assert.Equal({"notes_Converted.pdf"}, fncAttached(5))
        RunProcess(Function() fncAttached(3).Length > 0 And fncAttached(4).Length > 0, WriteBatch(strDir, Nothing, {"17", strBody, arrIDs(3), objFolder.StoreID, WriteAttachments(strDir)}, {"17", strBody, arrIDs(4), objFolder.StoreID, WriteAttachments(strDir)}), "StickyPDF", 2)
        ' Separate: one PDF per converted attachment (doc.pdf is one already); merged: theirs and doc.pdf's two pages.
        Assert.Equal({"data_Converted.pdf", "notes_Converted.pdf", "pic_Converted.pdf", "scan_Converted.pdf", "slides_Converted.pdf"}, fncAttached(0))
        Dim intPages As Integer = fncAttached(0).Sum(Function(s) PageTexts(Path.Combine(arrItems(0) & ".attachments", s)).Length) + 2
        Assert.Equal({"All_Attachments(6).pdf"}, fncAttached(1))
        Assert.Equal(intPages, PageTexts(Path.Combine(arrItems(1) & ".attachments", fncAttached(1)(0))).Length)
        For Each i As Integer In {2, 3, 4}
            Assert.Equal({"All_Attachments_and_Email(6).pdf"}, fncAttached(i))
            Dim arrPages As String() = PageTexts(Path.Combine(arrItems(i) & ".attachments", fncAttached(i)(0)))
            Assert.Equal(intPages + 1, arrPages.Length)
            Assert.Contains("Mail body", arrPages(0))
        Next
    End Sub

    <Fact>
    Public Sub BadInput_MissingBodyMakesNothing_CorruptAttachmentsAreLeftOut()
        Dim strDir As String = TestFiles.NewFolder()
        Dim strOut As String = Path.Combine(strDir, "out")
        RunProcess(Nothing, Path.Combine(strDir, "missing.htm"), Path.Combine(strOut, "Mail"), 17, 0, 1, "")
        Assert.False(Directory.Exists(strOut))
        Dim strAttachments As String = Directory.CreateDirectory(Path.Combine(strDir, "attachments")).FullName
        File.WriteAllText(Path.Combine(strAttachments, "notes.txt"), "Notes text")
        File.WriteAllText(Path.Combine(strAttachments, "bad.pdf"), "not a PDF")
        File.WriteAllText(Path.Combine(strAttachments, "bad.png"), "not an image")
        Directory.CreateDirectory(strOut)
        RunProcess(Nothing, WriteBody(strDir, "mail", "Mail body"), Path.Combine(strOut, "Mail"), 17, 0, 1, strAttachments)
        Assert.Contains("Notes text", PageTexts(Path.Combine(strOut, "Mail_AttachmentsMerged.pdf")).Single())
    End Sub

End Class
