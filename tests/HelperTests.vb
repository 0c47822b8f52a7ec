Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' The Helper library's own rules, called as the add-in and the Process call them.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub FilePathWithoutExtension_DropsOnlyTheExtensionOfTheGivenFormat()
        Assert.Equal("C:\out\report", mWordAutomation.GetFilePathWithoutExtension("C:\out\report.PDF", mWordAutomation.typExportToFile.wdFormatPDF))
        Assert.Equal("C:\out\report.pdf", mWordAutomation.GetFilePathWithoutExtension("C:\out\report.pdf", mWordAutomation.typExportToFile.wdFormatRTF))
        Assert.Equal("C:\out\notes.txt", mWordAutomation.GetFilePathWithoutExtension("C:\out\notes.txt", mWordAutomation.typExportToFile.wdFormatDocument))
    End Sub

    <Fact>
    Public Sub ParentFolder_KeepsItsTrailingBackslash()
        Assert.Equal("C:\a\", mWordAutomation.GetParentFolderFromChildFolderPath("C:\a\b\"))
        Assert.Equal("/home/a/", mWordAutomation.GetParentFolderFromChildFolderPath("/home/a/Report.pdf"))
        Assert.Equal("", mWordAutomation.GetParentFolderFromChildFolderPath("nofolder"))
    End Sub

    <Fact>
    Public Sub SplitMultiTIFF_WritesOneFilePerFrame()
        Dim strFolder As String = TestFiles.NewFolder()
        Dim strTiff As String = Path.Combine(strFolder, "three.tif")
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
        TestFiles.WriteMail(Path.Combine(strMailbox, "Inbox"), "mail1", "Report", "<html><body>See the files.</body></html>", "notes.txt", "data.csv")
        Dim objApp As New Microsoft.Office.Interop.Outlook.Application(strMailbox)
        Dim objMail As Object = objApp.Session.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox).Items(1)
        Dim strOut As String = TestFiles.NewFolder()

        Dim strFolder As String = mWordAutomation.subSaveAttachmentsToFolder(objMail, strOut, "Report", True, True)

        Assert.Equal(strOut & "\Report_Attachments", strFolder)
        Assert.Equal("Content of notes.txt", File.ReadAllText(Path.Combine(strOut, "Report_Attachments", "notes.txt")))
        Assert.True(File.Exists(Path.Combine(strOut, "Report_Attachments", "data.csv")))
    End Sub

End Class
