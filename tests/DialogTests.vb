Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterAddin
Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' Settings, register, about, help and the vendor links, clicked in the add-in as the
''' host starts it; the modal forms are answered by DialogAnswer.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Clicks the control with these answers ready; each is used and no other window comes (an
    ''' error report would).
    ''' </summary>
    Private Shared Sub ClickAnswering(ByVal strControl As String, ParamArray arrAnswers() As Object)
        ' The answers are queued and the timer runs before the click, because DialogAnswer only
        ' answers a modal window from its timer's Tick; leaving the Using block disposes the
        ' timer, so no answerer outlives this call.
        Using objAnswer As DialogAnswer = DialogAnswer.Start(arrAnswers)
            AddinSession.Current().Click(strControl)
            ' Done is true only when the queue is empty, so a queued answer that no window took
            ' fails here, and the control name is the failure message.
            Assert.True(objAnswer.Done, strControl)
            ' A window that came after the queue ran out was closed by DialogAnswer and its
            ' caption and control texts were recorded; any entry fails the test and shows what the
            ' window said.
            Assert.Empty(objAnswer.Unexpected)
        End Using
    End Sub

    ''' <summary>An answer that works the form with objWork (late bound over its controls).</summary>
    Private Shared Function Work(ByVal objWork As Action(Of Form)) As Object
        ' Returned as Object so the action fits the ParamArray of Object; DialogAnswer sees an
        ' Action(Of Form) at the head of the queue and runs it on the window instead of treating
        ' it as button text.
        Return objWork
    End Function

    ''' <summary>
    ''' Returned as Object so members such as Checked or Text resolve late against the real control
    ''' type; Controls.Find returns an empty array when no control has the name, so indexing (0)
    ''' then throws.
    ''' </summary>
    Private Shared Function Ctl(ByVal objForm As Form, ByVal strName As String) As Object
        Return DialogAnswer.Find(objForm, strName)
    End Function

    ''' <summary>
    ''' Walks the tree depth first, each control before its children, so a search over it finds
    ''' controls nested in panels or group boxes as well.
    ''' </summary>
    Private Shared Function Descendants(ByVal objParent As Control) As IEnumerable(Of Control)
        Return objParent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    <Fact>
    Public Sub Settings_SaveComesBackAndAnExportFollowsIt_ExitKeepsThem()
        Dim objSession As AddinSession = AddinSession.Current()
        Dim objSettings As cSettings = mGlobal.objGlobalSettings
        ' The four settings the test changes are saved here and written back in Finally, so later
        ' tests start from the same values.
        Dim arrOld() As Object = {objSettings.intAttachmentsPDF, objSettings.strDefaultNameMail1, objSettings.intPaperSize, objSettings.AppliedLanguage}
        Try
            ' The single answer is an action that fills the form and presses Save itself, so the
            ' Settings form closes from within the answer.
            ClickAnswering("cmdSettings", Work(Sub(f)
                                                   Ctl(f, "optPDFAttachmentsSingle").Checked = True
                                                   Ctl(f, "cboMail1").Text = "SenderName"
                                                   Ctl(f, "cboPaperSize").Text = "A4"
                                                   Ctl(f, "cboLangs").Text = "German"
                                                   DialogAnswer.ClickButton(f, "Save")
                                               End Sub))
            ' Saving German switches the current language index at once, without a restart.
            Assert.Equal(mGenericLang.GetLangIndex("German"), mGenericLang.intLangIndex)

            'open again: the values are back; what Exit leaves is not kept
            Dim arrShown() As Object = Nothing
            ' The second opening reads what the form shows into arrShown, then changes two values
            ' and leaves by Exit.
            ClickAnswering("cmdSettings", Work(Sub(f)
                                                   arrShown = {Ctl(f, "optPDFAttachmentsSingle").Checked, Ctl(f, "cboMail1").Text, Ctl(f, "cboPaperSize").Text, Ctl(f, "cboLangs").Text}
                                                   Ctl(f, "cboMail1").Text = "Subject"
                                                   Ctl(f, "cboPaperSize").Text = "Legal"
                                                   DialogAnswer.ClickButton(f, "Exit")
                                               End Sub))
            ' The form shows the values from the first Save, not the defaults.
            Assert.Equal({True, "SenderName", "A4", "German"}, arrShown)
            Dim objStored As New cSettings
            objStored.ReadSettings()
            ' A fresh cSettings read from storage holds the Saved values, so "Subject" and
            ' "Legal", left by Exit, were never written.
            Assert.Equal({CInt(enPDFExportMode.MERGED_ATTACHMENTS_PDF), "SenderName", 7, "German"}, {objStored.intAttachmentsPDF, objStored.strDefaultNameMail1, objStored.intPaperSize, objStored.AppliedLanguage})

            'an export takes the name from the sender, the attachments merged, on A4
            Dim strOut As String = TestFiles.NewFolder(), strDefault As String = ""
            ExportTests.OpenMails(objSession, "DialogSettings", 1, "notes.txt", "plan.txt")
            ' The export waits until a popup text appears; the save dialog is worked by hand, so
            ' the default name it proposes can be read before it is replaced.
            ExportTests.ClickAndWait(objSession, "cmdExportRibbonMergeAllPDF", Function() AddinSession.PopupText() <> "",
                                     Work(Sub(f)
                                              ' The file name box is the one ComboBox that can be
                                              ' typed into, the same rule DialogAnswer uses for a
                                              ' path answer.
                                              Dim cboName As ComboBox = Descendants(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                              strDefault = cboName.Text
                                              cboName.Text = Path.Combine(strOut, "Out.pdf")
                                              DialogAnswer.ClickButton(f, "Save")
                                          End Sub))
            ' The proposed name starts with the sender, as cboMail1 was set to SenderName.
            Assert.StartsWith("Alice Example", strDefault)
            Assert.Single(Directory.GetFiles(strOut, "*_AttachmentsMerged.pdf"))
            ' A MediaBox of 595 by 842 points is the A4 page size in PDF units.
            Assert.Matches("/MediaBox\s*\[0 0 595 842\]", File.ReadAllText(Path.Combine(strOut, "Out.pdf")))
        Finally
            ' The settings object is taken from mGlobal again rather than reusing the earlier
            ' reference, so the old values go to whatever object is global now, and WriteSettings
            ' stores them as well.
            objSettings = mGlobal.objGlobalSettings
            objSettings.intAttachmentsPDF = arrOld(0)
            objSettings.strDefaultNameMail1 = arrOld(1)
            objSettings.intPaperSize = arrOld(2)
            objSettings.AppliedLanguage = arrOld(3)
            objSettings.WriteSettings()
        End Try
    End Sub

    <Fact>
    Public Sub Register_ShowsTrialDays_ActivationIsRefused()
        Dim arrTexts As New List(Of String)
        ' The four texts are taken in order: the trial days, the warning after Activate with empty
        ' fields, the warning after an invalid code, and the failure reason shown with it.
        ClickAnswering("cmdRegisterRibbon", Work(Sub(f)
                                                     arrTexts.Add(Ctl(f, "lblTrialDays").Text)
                                                     Ctl(f, "cmdActivate").PerformClick()
                                                     arrTexts.Add(Ctl(f, "lblWarning").Text)
                                                     Ctl(f, "txtRegisteredEmail").Text = "bob@example.org"
                                                     Ctl(f, "txtCode").Text = "ABCD-1234-EFGH"
                                                     Ctl(f, "cmdActivate").PerformClick()
                                                     arrTexts.Add(Ctl(f, "lblWarning").Text)
                                                     arrTexts.Add(Ctl(f, "lblFailedMessage").Text)
                                                     ' The action closes the form itself, because it has
                                                     ' no button that the queue could name.
                                                     f.Close()
                                                 End Sub))
        ' The days label is LANG_DAYS_LEFT with its [X] replaced by the remaining days from
        ' mLicense.
        Assert.Equal({Replace(mLanguages.LANG_DAYS_LEFT, "[X]", mLicense.intRemainingdays), mLanguages.LANG_LICENSE_ENTER_AGAIN, mLanguages.LANG_LICENSE_INVALID, mLanguages.LANG_LICENSE_FAILED_POSSIBLE_REASON}, arrTexts)
        ' A refused activation leaves the license in evaluation and unregistered.
        Assert.False(mLicense.blnRegistered)
        Assert.True(mLicense.blnEval)
    End Sub

    <Fact>
    Public Sub About_ShowsVersion_HelpAndLinksOpenWithoutFault()
        Dim strVersion As String = ""
        ClickAnswering("cmdAboutRibbon", Work(Sub(f)
                                                  strVersion = Ctl(f, "LabelVersion").Text
                                                  DialogAnswer.ClickButton(f, "OK")
                                              End Sub))
        Assert.Matches("^Version \d+\.\d+", strVersion)
        ' The help file in the app folder must be a real PDF, since it starts with the PDF header.
        Assert.StartsWith("%PDF-", File.ReadAllText(Path.Combine(mFileHandling.GetAppFolderPath(), mMain.HELP_PDF_FILE)))
        For Each strLink As String In {"cmdHelpPDF", "cmdPurchaseNowRibbon", "cmdVideoTourRibbon", "cmdProductPageRibbon"}
            ' With no answers queued, Done is true at once, so opening a link passes only if no
            ' window comes at all.
            ClickAnswering(strLink)
        Next
    End Sub

    ''' <summary>
    ''' The Outlook 2007 toolbar and the other ribbon tabs' copies open the same forms and links.
    ''' </summary>
    <Theory>
    <InlineData("cmdOutputSettings", "cmdRegister", "cmdAbout", "cmdHelpTopics", "cmdPurchaseNow", "cmdVideoTour", "cmdProductPage")>
    <InlineData("cmdSettings_T", "cmdRegisterRibbon_T", "cmdAboutRibbon_T", "cmdHelpPDF_T", "cmdPurchaseNowRibbon_T", "cmdVideoTourRibbon_T", "cmdProductPageRibbon_T")>
    <InlineData("cmdSettings_A", "cmdRegisterRibbon_A", "cmdAboutRibbon_A", "cmdHelpPDF_A", "cmdPurchaseNowRibbon_A", "cmdVideoTourRibbon_A", "cmdProductPageRibbon_A")>
    Public Sub ToolbarAndTabCopies_OpenTheSameFormsAndLinks(ByVal strSettings As String, ByVal strRegister As String, ByVal strAbout As String, ByVal strHelp As String, ByVal strPurchase As String, ByVal strVideo As String, ByVal strProduct As String)
        Dim lstShown As New List(Of String)
        For Each strControl As String In {strSettings, strRegister, strAbout}
            ClickAnswering(strControl, Work(Sub(f)
                                                ' Only the form's type name is kept, so each copy of
                                                ' a control is checked to open the same form class,
                                                ' and the form is then closed without changes.
                                                lstShown.Add(f.GetType().Name)
                                                f.Close()
                                            End Sub))
        Next
        ' The three controls must open the settings, license and about forms, in that order.
        Assert.Equal({"fSettings", "fLicense", "fAbout"}, lstShown)
        For Each strLink As String In {strHelp, strPurchase, strVideo, strProduct}
            ClickAnswering(strLink)
        Next
    End Sub

End Class
