Partial Module mMain

#Region "Settings, register, about and help"
    ''' <summary>
    ''' The help document shipped in the add-in's folder.
    ''' </summary>
    Public Const HELP_PDF_FILE As String = "EmailToPDF_Help.pdf"

    ''' <summary>
    ''' Shows fSettings over objGlobalSettings; its Save writes them to the registry, where the next
    ''' job (and the Process) reads them. A new language is applied at once: the phrases are read
    ''' again and the ribbon and toolbar captions set from them. The ribbon placement options take
    ''' effect at Outlook's next start, as the form says.
    ''' </summary>
    Public Sub ShowSettings()
10:     On Error GoTo L0
20:     Dim strLanguage As String = objGlobalSettings.AppliedLanguage
30:     Dim frm As New fSettings
40:     frm.ShowDialog()
50:     frm.Dispose()
60:     If objGlobalSettings.AppliedLanguage <> strLanguage Then
            'subReadPhrases adds every row to objPhrases and stops at a key it already holds
70:         objPhrases.Clear()
80:         InitializeLanguagePhrases()
90:         If DEOAddinModule.CurrentInstance IsNot Nothing Then DEOAddinModule.CurrentInstance.SetExplorerButtonsLicenseVisibility()
        End If
100:    Exit Sub
L0:
110:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ShowSettings")
    End Sub

    ''' <summary>
    ''' Shows fLicense with mLicense's state (the trial days left, or the registered licence); an
    ''' activation there changes the state, so the ribbon's licence buttons are set again after.
    ''' </summary>
    Public Sub ShowRegister()
10:     On Error GoTo L0
20:     mLicense.fncRegisterNow()
30:     If DEOAddinModule.CurrentInstance IsNot Nothing Then DEOAddinModule.CurrentInstance.SetExplorerButtonsLicenseVisibility()
40:     Exit Sub
L0:
50:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ShowRegister")
    End Sub

    ''' <summary>
    ''' Shows fAbout: product, version and the registered e-mail address.
    ''' </summary>
    Public Sub ShowAbout()
10:     On Error GoTo L0
20:     Dim frm As New fAbout
30:     frm.ShowDialog()
40:     frm.Dispose()
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ShowAbout")
    End Sub

    ''' <summary>
    ''' Opens the help PDF from the add-in's folder with the system's handler for PDF files.
    ''' </summary>
    Public Sub OpenHelpPDFFile()
10:     ExecuteShell(IO.Path.Combine(GetAppFolderPath(), HELP_PDF_FILE))
    End Sub
#End Region

End Module
