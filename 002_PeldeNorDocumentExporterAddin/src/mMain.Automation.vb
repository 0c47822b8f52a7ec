Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Module mMain

#Region "Automatic export and automatic embedding"
    ''' <summary>
    ''' Shows fAuto, where the folders for automatic export are chosen; its Save starts watching them.
    ''' </summary>
    Public Sub AutomationDocuments()
10:     On Error GoTo L0
20:     Dim frm As New fAuto
30:     frm.ShowDialog()
40:     frm.Dispose()
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AutomationDocuments")
    End Sub

    ''' <summary>
    ''' Shows fAutoStickyPDF, where the folders for automatic embedding are chosen.
    ''' </summary>
    Public Sub AutomationStickyPDF()
10:     On Error GoTo L0
20:     Dim frm As New fAutoStickyPDF
30:     frm.ShowDialog()
40:     frm.Dispose()
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AutomationStickyPDF")
    End Sub

    ''' <summary>
    ''' Watches the Items of every folder of objGlobalSettings.objMonitoredFolders (new items go to
    ''' ProcessItemToDocument); the earlier watchers are let go.
    ''' </summary>
    Public Sub RefreshMonitorMailFolders()
10:     colFolderMonitors = WatchFolders(colFolderMonitors, objGlobalSettings.objMonitoredFolders.dicList.Keys, False)
    End Sub

    ''' <summary>
    ''' As RefreshMonitorMailFolders for objMonitoredFoldersStickyPDF (new items go to SaveToStickyPDF).
    ''' </summary>
    Public Sub RefreshMonitorMailFoldersStickyPDF()
10:     colFolderMonitorsStickyPDF = WatchFolders(colFolderMonitorsStickyPDF, objGlobalSettings.objMonitoredFoldersStickyPDF.dicList.Keys, True)
    End Sub

    ''' <summary>
    ''' Lets go of the watchers in colOld and returns new ones for the folders of colPaths; none while
    ''' the licence state allows no use. A folder that is not found is skipped; the folders that need
    ''' an enterprise licence are left out and named in one prompt.
    ''' </summary>
    Private Function WatchFolders(ByVal colOld As Collection, ByVal colPaths As IEnumerable(Of String), ByVal blnStickyPDF As Boolean) As Collection
10:     On Error GoTo L0
20:     Dim colNew As New Collection
30:     Dim strFailed As String = ""
        Dim objMonitor As cMonitoringFolder
        Dim oufFolder As Outlook.MAPIFolder
40:     If colOld IsNot Nothing Then
50:         For Each objMonitor In colOld
60:             objMonitor.ouiMailItems = Nothing
70:         Next
        End If
80:     If Not mLicense.blnEval Then Return colNew
90:     For Each strPath As String In colPaths
100:        oufFolder = mOutlookCode.funcFolderFromPath(strPath, False)
110:        If oufFolder Is Nothing Then Continue For
120:        If mLicense.IsEnterpriseFeatureAllowed(oufFolder, True) Then
130:            colNew.Add(New cMonitoringFolder With {.blnStickyPDF = blnStickyPDF, .ouiMailItems = oufFolder.Items})
140:        Else
150:            strFailed = strFailed & strPath & vbNewLine
            End If
160:    Next
170:    If strFailed <> "" Then mEnterpriseLicenseCheck.FoldersMonitoredFailed("DEO", strFailed)
180:    Return colNew
L0:
190:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.WatchFolders")
200:    Return colNew
    End Function

    ''' <summary>
    ''' Exports a new item of a monitored folder as that folder's cMonitoredFolder says, without
    ''' dialogs: in single-PDF mode every item of the folder merged into the one named PDF, else one
    ''' document named from the chosen fields in the destination folder (a number is added to the
    ''' name when the file exists and may not be overwritten). The item is then flagged as the
    ''' setting intAutoFlag says.
    ''' </summary>
    Public Sub ProcessItemToDocument(ByVal objItem As Object)
10:     On Error GoTo L0
20:     Dim oufParent As Outlook.MAPIFolder = objItem.Parent
30:     Dim objFolderSetting As cMonitoredFolder = Nothing
40:     If Not objGlobalSettings.objMonitoredFolders.dicList.TryGetValue(funcGetFullFolderPath(oufParent, ounCurrNameSpace), objFolderSetting) Then Exit Sub
50:     If objFolderSetting.strDestinationFolder = "" Then Exit Sub
60:     If objFolderSetting.blnSinglePDF Then
70:         MergeItemsInOnePDF(oufParent.Items, False, False, "", objFolderSetting)
80:     Else
90:         Dim intFormat As Integer = GetDocumentFormat(objFolderSetting.intDocumentFormat)
100:        Dim strName As String = GetAutoDefaultNameForDocument(objItem, objFolderSetting)
110:        If strName = "" Then strName = "Unnamed"
120:        Dim strFile As String = fncClearEndSlash(objFolderSetting.strDestinationFolder) & "\" & strName
130:        Dim intNumber As Integer = 1
140:        Do While Not objFolderSetting.blnOverwrite And My.Computer.FileSystem.FileExists(strFile & If(intNumber > 1, CStr(intNumber), "") & GetExtensionFromFormatIndex(intFormat))
150:            intNumber = intNumber + 1
160:        Loop
170:        If intNumber > 1 Then strFile = strFile & intNumber
180:        SaveDocumentFromSpecfiedPath(objItem, strFile, intFormat, True, False, False, True, False, "", enPDFExportMode.UseGlobal)
        End If
190:    If objGlobalSettings.intAutoFlag <> enFlag.NONE And TypeOf objItem Is Outlook.MailItem Then
200:        objItem.FlagStatus = objGlobalSettings.intAutoFlag
210:        objItem.Save()
        End If
220:    Exit Sub
L0:
230:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ProcessItemToDocument")
    End Sub

    ''' <summary>
    ''' The Word save-format code of an index of fAuto's format list (0 PDF, 1 XPS, 2 DOC, 3 DOCX,
    ''' 4 RTF, 5 MHT, 6 HTM, 7 ODT); PDF for any other index.
    ''' </summary>
    Public Function GetDocumentFormat(ByVal intFormatIndex As Integer) As Integer
        Select Case intFormatIndex
            Case 1 : Return enExportTypes.enXPS
            Case 2 : Return enExportTypes.enDOC
            Case 3 : Return enExportTypes.enDOCX
            Case 4 : Return enExportTypes.enRTF
            Case 5 : Return enExportTypes.enMHT
            Case 6 : Return enExportTypes.enHTML
            Case 7 : Return enExportTypes.enODT
            Case Else : Return enExportTypes.enPDF
        End Select
    End Function

    ''' <summary>
    ''' The item's values of the folder's two name fields joined by its separator (kept only when
    ''' both have text), made a valid file name.
    ''' </summary>
    Public Function GetAutoDefaultNameForDocument(ByVal objItem As Object, ByVal objFolderSetting As cMonitoredFolder) As String
10:     On Error GoTo L0
20:     Dim strValue1 As String = GetValueFromItem(objItem, objFolderSetting.strName1)
30:     Dim strValue2 As String = GetValueFromItem(objItem, objFolderSetting.strName2)
40:     Dim strSeparator As String = GetSeparatorSymbol(objFolderSetting.strSeparator)
50:     If strValue1 = "" Or strValue2 = "" Then strSeparator = ""
60:     Return GetValidWindowsFileName(strValue1 & strSeparator & strValue2)
L0:
70:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.GetAutoDefaultNameForDocument")
80:     Return ""
    End Function

    ''' <summary>
    ''' Merges olItems into one PDF through the Process: strPDFFilePath (without extension), or when
    ''' empty the folder setting's single-PDF name in its destination folder; made anew, or appended
    ''' to with blnAppendToExistingPDF; with blnForward handed back for a new mail.
    ''' </summary>
    Public Sub MergeItemsInOnePDF(ByVal olItems As Object, ByVal blnForward As Boolean, ByVal blnAppendToExistingPDF As Boolean, ByVal strPDFFilePath As String, ByVal objFolderSetting As cMonitoredFolder)
10:     On Error GoTo L0
20:     If strPDFFilePath = "" Then strPDFFilePath = fncClearEndSlash(objFolderSetting.strDestinationFolder) & "\" & GetFilePathWithoutExtension(objFolderSetting.strSinglePDFName, enExportTypes.enPDF)
30:     Dim colItems As List(Of Object) = CType(olItems, IEnumerable).Cast(Of Object)().ToList()
40:     If colItems.Count > 0 Then MergeItemsToDocument(colItems, enExportTypes.enPDF, strPDFFilePath, blnForward, blnAppendToExistingPDF)
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.MergeItemsInOnePDF")
    End Sub

    ''' <summary>
    ''' Called on Outlook's Quit: ends the Process programs the add-in started that still run and
    ''' closes the Word, Excel and PowerPoint instances the Helper holds.
    ''' </summary>
    Public Sub subKillAllTITProcesses()
10:     On Error Resume Next
20:     Dim strProgram As String = System.IO.Path.Combine(GetAppFolderPath(), "PeldeNor.DocumentExporterProcess.exe")
30:     For Each objProcess As Process In Process.GetProcesses()
            'under Mono every managed program is named mono-sgen; its command line names the program
40:         If objProcess.ProcessName = "PeldeNor.DocumentExporterProcess" OrElse InStr(My.Computer.FileSystem.ReadAllText("/proc/" & objProcess.Id & "/cmdline"), strProgram) > 0 Then objProcess.Kill()
50:     Next
60:     ShutdownWord()
70:     ShutdownExcel()
80:     ShutdownPowerPoint()
90:     Err.Clear()
    End Sub
#End Region

End Module
