' Outlook add-in module that handles COM registration, sets up shared state when Outlook loads it
' and reacts to ribbon buttons and explorer folder switches. Initialization stores the Outlook
' application object and its version and loads the language phrases. Startup completion then runs
' the main routine and enables a form's startup timer. Each button handler hands its work to a
' routine outside this class. Error handling uses numbered line labels, so `Erl` can tell
' `subGlobalErrorHandler` which step failed.
#Region "Imports"


Imports Microsoft.Office.Core
Imports VB = Microsoft.VisualBasic
Imports AddinExpress.MSO
Imports Microsoft.Office.Interop
Imports OutlookApp = Microsoft.Office.Interop.Outlook.Application

Imports PeldeNor.DocumentExporterAddin.My.Resources
Imports PeldeNor.DocumentExporterHelper.mGlobal
Imports PeldeNor.DocumentExporterHelper.mOutlookCode
Imports System.ComponentModel
#End Region

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Dim strInlineEntryID As String = ""
    Dim strInlineStoreID As String = ""

    Public Sub New()
        MyBase.New()

        Application.EnableVisualStyles()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the container on first request, so callers never get Nothing back.
    ''' </summary>
    Public Overrides Function GetContainer() As ComponentModel.IContainer
        If components Is Nothing Then
            components = New ComponentModel.Container()
        End If
        Return components
    End Function

    ''' <summary>
    ''' The COM registration step calls this method, which delegates the add-in's registration to
    ''' Add-in Express.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction()> _
    Public Shared Sub AddinRegister(ByVal t As Type)
        ADXAddinModule.ADXRegister(t)
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction()> _
    Public Shared Sub AddinUnregister(ByVal t As Type)
        ADXAddinModule.ADXUnregister(t)
    End Sub

    Public Overrides Sub UninstallControls()
        MyBase.UninstallControls()
    End Sub

    Public Shared ReadOnly Property CurrentInstance() As DEOAddinModule
        Get
            Return DirectCast(ADXAddinModule.CurrentInstance, DEOAddinModule)
        End Get
    End Property

    ''' <summary>
    ''' `DirectCast` throws `InvalidCastException` if the host application is not an Outlook
    ''' `_Application`.
    ''' </summary>
    Public Shadows ReadOnly Property OutlookApp() As Outlook._Application
        Get
            Return DirectCast(HostApplication, Outlook._Application)
        End Get
    End Property

    ''' <summary>
    ''' Errors jump to `L0`. The numeric labels in the body are what `Erl` reports, so 30 means the
    ''' version lookup failed.
    ''' </summary>
    Private Sub DEOAddinModule_AddinInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.AddinInitialize
1:      On Error GoTo L0

        Application.EnableVisualStyles()

        'store outlook app reference
20:     oua = OutlookApp

        'Get Outlook Version
30:     intOutlookVersion = OutlookVersion2(OutlookApp)

50:     InitializeLanguagePhrases()

17:     Exit Sub
L0:
18:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Toolbar.AddinModule_OnRibbonBeforeLoad")
    End Sub

#Region "Addins Extensibility"

    ''' <summary>
    ''' `On Error Resume Next` lets the later steps run even if `subMain` fails. `Err.Clear` then
    ''' throws away any error that is still set.
    ''' </summary>
    Private Sub AddinModule_AddinStartupComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.AddinStartupComplete

10:     On Error Resume Next
        'start the main module
20:     subMain()

30:     fSilent.Show()
40:     fSilent.timerStartup.Enabled = True
50:     Err.Clear()

    End Sub


    Private Sub cmdOutputSettings_Click(ByVal sender As Object) Handles cmdOutputSettings.Click
        ShowSettings()
    End Sub

    Private Sub cmdAutomationExport_Click(sender As Object) Handles cmdAutomationExport.Click
        AutomationDocuments()
    End Sub

    Private Sub cmdAutomationStickyPDF_Click(sender As Object) Handles cmdAutomationStickyPDF.Click
        AutomationStickyPDF()
    End Sub

    Private Sub cmdAddToExistingPDF_Click(sender As Object) Handles cmdAddToExistingPDF.Click
        AddItemsToExistingPDF()
    End Sub

    Private Sub cmdStickyPDF_Click(sender As Object) Handles cmdStickyPDF.Click
        ' `Unknown` mode and two empty strings are passed, so the routine gets no preset export
        ' context.
        AttachPDFBackToEmail(enPDFExportMode.Unknown, "", "")
    End Sub

    Private Sub cmdRegister_Click(sender As Object) Handles cmdRegister.Click
        ShowRegister()
    End Sub

    ''' <summary>
    ''' If `CurrentFolder` cannot be read, `objFolder` stays Nothing and the tab visibility is left
    ''' as it was. License-based button visibility is still applied afterwards, and the command-bar
    ''' toolbar is hidden when `OutlookVersion()` is above 12. For example, 14 hides it and 12
    ''' leaves it showing.
    ''' </summary>
    Private Sub adxOutlookEvents_ExplorerFolderSwitch(sender As Object, explorer As Object) Handles adxOutlookEvents.ExplorerFolderSwitch
10:     On Error GoTo L0

        'switch explorer toolbars
20:     Dim objFolder As Outlook.MAPIFolder
30:     On Error Resume Next
40:     objFolder = explorer.CurrentFolder   'an exception is sometimes raised because of interop problems
50:     Err.Clear()

60:     On Error GoTo L0
70:     If Not (objFolder Is Nothing) Then
80:         Select Case objFolder.DefaultItemType
                Case Outlook.OlItemType.olMailItem, Outlook.OlItemType.olPostItem
                    ' Mail and post folders show only the main tab.
                    objExplorerRibbonTab_A.Visible = False
90:                 objExplorerRibbonTab_T.Visible = False
100:                objExplorerRibbonTab.Visible = True

110:            Case Outlook.OlItemType.olAppointmentItem
                    'if activated - show the custom appointment tab instead
120:                If objGlobalSettings.intDisableRibbonAppointment = 0 Then
                        ' The appointment tab is shown only when `intDisableRibbonAppointment` is
                        ' 0. The main tab stays visible in either case.
                        objExplorerRibbonTab_A.Visible = True
130:                Else
                        objExplorerRibbonTab_A.Visible = False
140:                End If

150:                objExplorerRibbonTab_T.Visible = False
160:                objExplorerRibbonTab.Visible = True

170:            Case Outlook.OlItemType.olTaskItem
                    'if activated - show the custom task tab instead
180:                If objGlobalSettings.intDisableRibbonTask = 0 Then
190:                    objExplorerRibbonTab_T.Visible = True
200:                Else
210:                    objExplorerRibbonTab_T.Visible = False
220:                End If

                    ' In task folders the appointment tab is always hidden. The task tab depends
                    ' on `intDisableRibbonTask` being 0.
                    objExplorerRibbonTab_A.Visible = False
230:                objExplorerRibbonTab.Visible = True

240:            Case Else
                    ' Any other folder type hides all three tabs.
                    objExplorerRibbonTab_A.Visible = False
250:                objExplorerRibbonTab_T.Visible = False
260:                objExplorerRibbonTab.Visible = False

270:        End Select

            ' Forces the ribbon to refresh so that the visibility changes take effect. This only
            ' runs when the folder was read.
            objExplorerRibbonTab.Invalidate()
280:    End If

290:    SetExplorerButtonsLicenseVisibility()

        'command bars are not supported above Outlook 2007
300:    If OutlookVersion() > 12 Then
310:        objExplorerToolbar.Visible = False
320:    End If


330:    Exit Sub
' Reports the error description, its number and the last line label reached.
L0:
340:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Toolbar.Explorer.adxOutlookEvents_ExplorerFolderSwitch")
    End Sub

#End Region


End Class
