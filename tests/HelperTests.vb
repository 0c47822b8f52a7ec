Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' The Helper library's own rules, called as the add-in and the Process call them.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub FilePathWithoutExtension_DropsOnlyTheExtensionOfTheGivenFormat()
        ' The extension is matched without regard to case, so ".PDF" is dropped for the PDF
        ' format; an extension that belongs to another format, such as ".pdf" under RTF or ".txt"
        ' under Document, is kept.
        Assert.Equal("C:\out\report", mWordAutomation.GetFilePathWithoutExtension("C:\out\report.PDF", mWordAutomation.typExportToFile.wdFormatPDF))
        Assert.Equal("C:\out\report.pdf", mWordAutomation.GetFilePathWithoutExtension("C:\out\report.pdf", mWordAutomation.typExportToFile.wdFormatRTF))
        Assert.Equal("C:\out\notes.txt", mWordAutomation.GetFilePathWithoutExtension("C:\out\notes.txt", mWordAutomation.typExportToFile.wdFormatDocument))
    End Sub

    <Fact>
    Public Sub ParentFolder_KeepsItsTrailingBackslash()
        ' The parent of a folder path that ends in a backslash keeps its own trailing separator. A
        ' file path gives its folder, forward slashes work too, and a name with no separator gives
        ' "".
        Assert.Equal("C:\a\", mWordAutomation.GetParentFolderFromChildFolderPath("C:\a\b\"))
        Assert.Equal("/home/a/", mWordAutomation.GetParentFolderFromChildFolderPath("/home/a/Report.pdf"))
        Assert.Equal("", mWordAutomation.GetParentFolderFromChildFolderPath("nofolder"))
    End Sub

    <Fact>
    Public Sub SplitMultiTIFF_WritesOneFilePerFrame()
        Dim strFolder As String = TestFiles.NewFolder()
        Dim strTiff As String = Path.Combine(strFolder, "three.tif")
        ' The three-frame TIFF is expected to split into 0.TIF, 1.TIF and 2.TIF, each 40 wide,
        ' with red values 40, 100 and 160 at pixel (5, 5), following 60 * frame + 40.
        TestFiles.WriteTiff(strTiff, 3)
        Dim strOut As String = Path.Combine(strFolder, "split")

        Assert.True(mTIFF.IsTIFFMultiPage(strTiff))
        Assert.True(mTIFF.SplitMultiTIFF(strTiff, strOut))
        Assert.Equal(3, Directory.GetFiles(strOut).Length)
        For intFrame As Integer = 0 To 2
            Using objFrame As New System.Drawing.Bitmap(Path.Combine(strOut, intFrame & ".TIF"))
                Assert.Equal(40, objFrame.Width)
                Assert.Equal(60 * intFrame + 40, CInt(objFrame.GetPixel(5, 5).R))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Settings_AreKeptInTheRegistry()
        ' A new cSettings object reads back what was written here. The test expects the
        ' MERGED_ALL_PDF value it writes to read back as LINK_BODY_STICKY_PDF, and two sticky
        ' folders to come from the string split on vbNewLine.
        Dim objSettings As New cSettings
        objSettings.ReadSettings()
        Dim strOldName As String = objSettings.strDefaultNameMail2
        Try
            objSettings.strDefaultNameMail2 = ""
            objSettings.intAttachmentsPDF = mGlobal.enPDFExportMode.MERGED_ALL_PDF
            objSettings.objMonitoredFolders.dicList.Clear()
            objSettings.objMonitoredFolders.dicList.Add("\\Mailbox\Inbox", New cMonitoredFolder With {.strFolderPath = "\\Mailbox\Inbox", .strDestinationFolder = "C:\Out", .blnSinglePDF = True, .strSinglePDFName = "All.pdf"})
            objSettings.objMonitoredFoldersStickyPDF.FromString("\\Mailbox\Inbox" & vbNewLine & "\\Mailbox\Sent Items", vbNewLine)
            objSettings.WriteSettings()

            Dim objRead As New cSettings
            objRead.ReadSettings()
            Assert.Equal("", objRead.strDefaultNameMail2)
            Assert.Equal(CInt(mGlobal.enPDFExportMode.LINK_BODY_STICKY_PDF), objRead.intAttachmentsPDF)
            Dim objFolder As cMonitoredFolder = objRead.objMonitoredFolders.dicList("\\Mailbox\Inbox")
            Assert.Equal("C:\Out", objFolder.strDestinationFolder)
            Assert.True(objFolder.blnSinglePDF)
            Assert.Equal("All.pdf", objFolder.strSinglePDFName)
            Assert.Equal(2, objRead.objMonitoredFoldersStickyPDF.dicList.Count)
        Finally
            ' Only the name is restored to its old value; the PDF mode is reset to INDIVIDUAL_PDF
            ' and both folder lists are emptied.
            objSettings.strDefaultNameMail2 = strOldName
            objSettings.intAttachmentsPDF = mGlobal.enPDFExportMode.INDIVIDUAL_PDF
            objSettings.objMonitoredFolders.dicList.Clear()
            objSettings.objMonitoredFoldersStickyPDF.dicList.Clear()
            objSettings.WriteSettings()
        End Try
    End Sub

    <Fact>
    Public Sub SaveAttachmentsToFolder_SavesEachAttachmentOfTheMail()
        'the settings it reads are loaded at the add-in's start
        AddinSession.Current()
        Dim strMailbox As String = TestFiles.NewFolder()
        ' A fresh mailbox folder, apart from the session's, holds one mail with an HTML body and
        ' four attachments.
        Dim strItem As String = TestFiles.WriteMail(Path.Combine(strMailbox, "Inbox"), "mail1", "Report", "<html><body>See the files.</body></html>", "notes.txt", "data.csv", "zipped.zip", "broken.zip")
        'an archive holding a second notes.txt, and one that is no archive
        File.Delete(Path.Combine(strItem & ".attachments", "zipped.zip"))
        ' zipped.zip is replaced by a real archive whose only entry is notes.txt, while broken.zip
        ' keeps what WriteMail wrote.
        Using objZip As IO.Compression.ZipArchive = IO.Compression.ZipFile.Open(Path.Combine(strItem & ".attachments", "zipped.zip"), IO.Compression.ZipArchiveMode.Create)
            Using objWriter As New StreamWriter(objZip.CreateEntry("notes.txt").Open())
                objWriter.Write("Notes from the archive")
            End Using
        End Using
        ' A separate Application runs over the new mailbox, where Items(1) is its only mail.
        Dim objApp As New Microsoft.Office.Interop.Outlook.Application(strMailbox)
        Dim objMail As Object = objApp.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Items(1)
        Dim strOut As String = TestFiles.NewFolder()

        Dim strFolder As String = mWordAutomation.subSaveAttachmentsToFolder(objMail, strOut, "Report", True, True)

        ' The attachments land in a folder named after the given name with "_Attachments", created
        ' below strOut.
        Assert.Equal(strOut & "\Report_Attachments", strFolder)
        ' "Content of notes.txt" is the text WriteMail gives the attachment, and it is what the
        ' unpacked archive's copy is compared against.
        Assert.Equal("Content of notes.txt", File.ReadAllText(Path.Combine(strOut, "Report_Attachments", "notes.txt")))
        Assert.True(File.Exists(Path.Combine(strOut, "Report_Attachments", "data.csv")))
        'with overwrite off the archive's notes.txt gets a name of its own; the archive that can't be read is kept
        Assert.Equal({"Content of notes.txt", "Notes from the archive"}, Directory.GetFiles(Path.Combine(strOut, "Report_Attachments"), "notes*.txt").Select(Function(f) File.ReadAllText(f)).OrderBy(Function(s) s))
        Assert.Equal({"broken.zip"}, Directory.GetFiles(Path.Combine(strOut, "Report_Attachments"), "*.zip").Select(Function(f) Path.GetFileName(f)))
    End Sub

End Class
