Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in's main module: its start and end, and the jobs that the ribbon and toolbar buttons
''' of DEOAddinModule call.
''' </summary>
Partial Public Module mMain

#Region "Start and end"
    ''' <summary>
    ''' The splash window; its Load starts the pipe server that receives the Process's messages.
    ''' </summary>
    Public fSilent As New frmSilentClient

    ''' <summary>
    ''' The popup that mPipes.PopupMessage shows.
    ''' </summary>
    Public fPopupMessage As New frmPopupMessage

    ''' <summary>
    ''' Runs once Outlook has started the add-in (AddinStartupComplete): joins Outlook's session,
    ''' loads the settings, starts the trial on a first start, reads the licence state, applies it
    ''' to the ribbon and starts monitoring the folders the settings name.
    ''' </summary>
    Public Sub subMain()
10:     On Error GoTo L0
20:     blnAddinMode = True
        'the session's namespace (oua is the host's application)
25:     subGetOutlook()
30:     objGlobalSettings = New cSettings
40:     objGlobalSettings.ReadSettings()
        'a first start begins the trial
50:     If objGlobalSettings.strLicenseXML = "" Then mLicense.subMarkItem()
60:     mLicense.subGetLicense()
70:     If DEOAddinModule.CurrentInstance IsNot Nothing Then DEOAddinModule.CurrentInstance.SetExplorerButtonsLicenseVisibility()
        'monitoring goes on across restarts
75:     RefreshMonitorMailFolders()
77:     RefreshMonitorMailFoldersStickyPDF()
80:     Exit Sub
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.subMain")
    End Sub

    ''' <summary>
    ''' Runs when the add-in is unloaded: stops the running jobs, closes the add-in's windows and
    ''' lets go of Outlook.
    ''' </summary>
    Public Sub subEnd()
10:     On Error Resume Next
20:     blnStopProcessing = True
30:     fSilent.Close()
40:     fPopupMessage.Close()
50:     mRedemption.subShutdownRdoSession()
60:     ounCurrNameSpace = Nothing
70:     oua = Nothing
80:     Err.Clear()
    End Sub
#End Region

End Module
