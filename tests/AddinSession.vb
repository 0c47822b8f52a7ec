Imports System.Windows.Forms
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterAddin
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The add-in started as the host example starts it: an Outlook stand-in over a mailbox folder,
''' DEOAddinModule created with it as its host application, and the start events raised in the
''' loader's order. The add-in keeps its state in modules, so the test run shares one session; each
''' test works in a folder of its own in that mailbox.
''' </summary>
Public Class AddinSession

    Private Shared objShared As AddinSession

    Public ReadOnly strMailbox As String
    Public ReadOnly objApp As Outlook.Application
    Public ReadOnly objExplorer As Outlook.Explorer
    Public ReadOnly objModule As DEOAddinModule

    Public Shared Function Current() As AddinSession
        If objShared Is Nothing Then objShared = New AddinSession()
        Return objShared
    End Function

    Private Sub New()
        strMailbox = TestFiles.NewFolder()
        objApp = New Outlook.Application(strMailbox)
        objExplorer = objApp.Explorers.Add(objApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox))
        objModule = New DEOAddinModule()
        objModule.HostApplication = objApp
        objModule.RaiseAddinInitialize()
        objModule.RaiseOnRibbonBeforeCreate("Microsoft.Outlook.Explorer")
        objModule.RaiseAddinStartupComplete()
        Events.RaiseExplorerFolderSwitch(objExplorer)
        Pump(0.5)
    End Sub

    Public ReadOnly Property Events As ADXOutlookAppEvents
        Get
            Return CType(Control("adxOutlookEvents"), ADXOutlookAppEvents)
        End Get
    End Property

    ''' <summary>
    ''' A ribbon or command bar control of the module by its field name.
    ''' </summary>
    Public Function Control(ByVal strName As String) As Object
        Return objModule.NamedControls()(strName)
    End Function

    Public Sub Click(ByVal strName As String)
        CallByName(Control(strName), "DoClick", CallType.Method)
    End Sub

    ''' <summary>
    ''' Makes a mail folder of this name (below Inbox) the explorer's current folder.
    ''' </summary>
    Public Function OpenFolder(ByVal strName As String) As Outlook.MAPIFolder
        Dim objFolder As Outlook.MAPIFolder = objApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox).Folders(strName)
        objExplorer.CurrentFolder = objFolder
        Events.RaiseExplorerFolderSwitch(objExplorer)
        Return objFolder
    End Function

    ''' <summary>
    ''' Selects the items at these 1-based positions of the current folder.
    ''' </summary>
    Public Sub SelectItems(ParamArray arrPositions() As Integer)
        Dim objItems As Outlook.Items = objExplorer.CurrentFolder.Items
        objExplorer.SetSelection(arrPositions.Select(Function(i) objItems(i)).ToList())
        Events.RaiseExplorerSelectionChange(objExplorer)
    End Sub

    ''' <summary>
    ''' Runs the message loop (the pipe's messages, timers, popups) until blnDone is true or the
    ''' time is up; returns blnDone's last answer.
    ''' </summary>
    Public Shared Function WaitFor(ByVal blnDone As Func(Of Boolean), Optional ByVal dblSeconds As Double = 60) As Boolean
        Dim dteEnd As Date = Now.AddSeconds(dblSeconds)
        Do
            Application.DoEvents()
            If blnDone() Then Return True
            Threading.Thread.Sleep(50)
        Loop While Now < dteEnd
        Return blnDone()
    End Function

    Public Shared Sub Pump(ByVal dblSeconds As Double)
        WaitFor(Function() False, dblSeconds)
    End Sub

    ''' <summary>
    ''' The text the add-in's popup shows now, "" while it is hidden.
    ''' </summary>
    Public Shared Function PopupText() As String
        If Not mMain.fPopupMessage.Visible Then Return ""
        Return mMain.fPopupMessage.Controls.Find("lblInfo", True)(0).Text
    End Function

End Class
