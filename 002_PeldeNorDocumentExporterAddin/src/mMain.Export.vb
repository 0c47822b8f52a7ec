Imports System.Text.RegularExpressions
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Module mMain

#Region "Export and forward"
    ''' <summary>
    ''' Exports the explorer's selection one document each: one item through the save dialog,
    ''' several through the batch form. A PDF mode of None (or Nothing) is the individual mode, -1
    ''' the setting intAttachmentsPDF.
    ''' </summary>
    Public Sub ExportSelectedItemsSingleMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object) = ItemsToProcess(True)
30:     If colItems.Count = 1 Then
40:         SaveOutlookItemToWordDocuments(colItems(0), intFormat, False, intPDFType)
50:     ElseIf colItems.Count > 1 Then
60:         ShowBatchExport(intFormat, intPDFType, False)
70:     End If
80:     Exit Sub
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ExportSelectedItemsSingleMode")
    End Sub

    ''' <summary>
    ''' Converts the explorer's selection into one document at the path the save dialog gives
    ''' (the dialog asks before overwriting). The PDF mode of the attachments is the setting's.
    ''' </summary>
    Public Sub ExportSelectedItemsMergeMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF)
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object) = ItemsToProcess(True)
30:     If colItems.Count = 0 Then Exit Sub
40:     Dim strTarget As String = AskForFilePathToSave(intFormat, GetDefaultNameForDocument(colItems(0)), True)
50:     If strTarget <> "" Then MergeItemsToDocument(colItems, intFormat, mWordAutomation.GetFilePathWithoutExtension(strTarget, intFormat), False, False)
60:     Exit Sub
L0:
70:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ExportSelectedItemsMergeMode")
    End Sub

    ''' <summary>
    ''' As ExportSelectedItemsSingleMode, but the documents are written to the temp folder and the
    ''' Process hands them back for a new mail.
    ''' </summary>
    Public Sub AttachAndForwardSelectedItemsSingleMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object) = ItemsToProcess(True)
30:     If colItems.Count = 1 Then
40:         ForwardItem(colItems(0), intFormat, intPDFType)
50:     ElseIf colItems.Count > 1 Then
60:         ShowBatchExport(intFormat, intPDFType, True)
70:     End If
80:     Exit Sub
L0:
90:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AttachAndForwardSelectedItemsSingleMode")
    End Sub

    ''' <summary>
    ''' As ExportSelectedItemsMergeMode, into the temp folder under the first item's subject, for a
    ''' new mail.
    ''' </summary>
    Public Sub AttachAndForwardSelectedItemsMergeMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF)
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object) = ItemsToProcess(True)
30:     If colItems.Count = 0 Then Exit Sub
40:     MergeItemsToDocument(colItems, intFormat, fncClearEndSlash(fncGetTempPath()) & "\" & mWordAutomation.GetAttachmentForwardName(colItems(0)), True, False)
50:     Exit Sub
L0:
60:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AttachAndForwardSelectedItemsMergeMode")
    End Sub

    ''' <summary>
    ''' Exports the item open in the active inspector, else the first selected item, through the
    ''' save dialog.
    ''' </summary>
    Public Sub subSaveToFile(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
10:     On Error GoTo L0
20:     Dim ouiItem As Object = mOutlookCode.GetSelectedOutlookItem()
30:     If ouiItem IsNot Nothing Then SaveOutlookItemToWordDocuments(ouiItem, intFormat, False, intPDFType)
40:     Exit Sub
L0:
50:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.subSaveToFile")
    End Sub

    ''' <summary>
    ''' Forwards the item open in the active inspector, else the first selected item.
    ''' </summary>
    Public Sub subAttachAndForward(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
10:     On Error GoTo L0
20:     Dim ouiItem As Object = mOutlookCode.GetSelectedOutlookItem()
30:     If ouiItem IsNot Nothing Then ForwardItem(ouiItem, intFormat, intPDFType)
40:     Exit Sub
L0:
50:     subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.subAttachAndForward")
    End Sub

    ''' <summary>
    ''' A save dialog for the format's extension, opened on strDefaultName; returns the chosen path
    ''' with backslashes (the code takes paths apart at them), or "" when dismissed. The dialog asks
    ''' before overwriting only with blnOverwritePrompt (SaveOutlookItemToWordDocuments asks itself).
    ''' </summary>
    Public Function AskForFilePathToSave(ByVal intFormatIndex As Integer, ByVal strDefaultName As String, Optional ByVal blnOverwritePrompt As Boolean = False) As String
10:     On Error GoTo L0
20:     Dim strExtension As String = mWordAutomation.GetExtensionFromFormatIndex(intFormatIndex)
30:     With fPopupMessage.SaveFileDialog1
40:         .Filter = UCase(Mid(strExtension, 2)) & " (*" & strExtension & ")|*" & strExtension
50:         .DefaultExt = strExtension
60:         .FileName = strDefaultName
70:         .OverwritePrompt = blnOverwritePrompt
80:         If .ShowDialog() = DialogResult.OK Then Return Replace(.FileName, "/", "\")
        End With
90:     Return ""
L0:
100:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AskForFilePathToSave")
110:    Return ""
    End Function
#End Region

#Region "Embed PDF versions and append to a PDF"
    ''' <summary>
    ''' Embeds PDF versions of the attachments into the item of strEntryID (an inline reply), else
    ''' the open item or the selection: one item at once, several through the batch form. A mode of
    ''' Unknown (the default) is the setting intPDFReAttachBack.
    ''' </summary>
    Public Sub AttachPDFBackToEmail(Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.Unknown, Optional ByVal strEntryID As String = "", Optional ByVal strStoreID As String = "")
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object)
30:     If strEntryID <> "" Then
40:         colItems = New List(Of Object) From {mOutlookCode.GetItemFromID(strEntryID, strStoreID)}
50:     Else
60:         colItems = ItemsToProcess()
70:     End If
80:     If colItems.Count = 1 AndAlso colItems(0) IsNot Nothing Then
90:         Dim ouiItem As Object = colItems(0)
100:        SaveToStickyPDF(ouiItem, True, , False, intPDFType, strStoreID)
110:    ElseIf colItems.Count > 1 Then
120:        blnStopProcessing = False
130:        Dim frmBatch As New fBatchStickyPDF
140:        frmBatch.ePDFStickyType = intPDFType
145:        frmBatch.lblSelected.Text = Replace(LANG_BATCH_INFO_STICKY, "[COUNT]", colItems.Count)
150:        frmBatch.ShowDialog()
160:    End If
170:    Exit Sub
L0:
180:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AttachPDFBackToEmail")
    End Sub

    ''' <summary>
    ''' Saves every item with attachments as SaveToStickyPDF does, skipping those already
    ''' processed, and hands all of them to one Process start as a sticky XML batch. Stops when
    ''' blnStopProcessing is set; pb (a ProgressBar, or Nothing) shows the position.
    ''' </summary>
    Public Sub ProcessItemsStickyPDF(ByVal olItems As Object, ByVal strStoreID As String, ByVal pb As Object, ByVal ePDFStickyType As enPDFExportMode)
10:     On Error GoTo L0
20:     Dim xDoc As New Xml.XmlDocument
30:     Dim xRoot As Xml.XmlElement = xDoc.AppendChild(xDoc.CreateElement("DocumentProcess"))
40:     Dim ouiItem As Object
50:     Dim strSavedFile As String
60:     Dim strAttachmentFolder As String = ""
70:     Dim i As Integer = 0
80:     On Error Resume Next
90:     pb.Maximum = olItems.Count
100:    Err.Clear()
110:    On Error GoTo L0
120:    For Each ouiItem In olItems
130:        If blnStopProcessing Then Exit For
140:        Application.DoEvents()
150:        i = i + 1
160:        If pb IsNot Nothing Then pb.Value = Math.Min(i, pb.Maximum)
170:        strAttachmentFolder = ""
180:        strSavedFile = SaveToStickyPDF(ouiItem, False, strAttachmentFolder, True, ePDFStickyType, strStoreID)
190:        If strSavedFile <> "" Then AddConvertFile(xRoot, "Format", "17", "SourceFile", strSavedFile, "EntryID", ouiItem.EntryID, "StoreID", strStoreID, "AttachmentTempFolder", strAttachmentFolder)
200:    Next
210:    If xRoot.HasChildNodes Then StartProcessWithXML(xDoc, "StickyPDF|" & CInt(ePDFStickyType) & "|")
220:    Exit Sub
L0:
230:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.ProcessItemsStickyPDF")
    End Sub

    ''' <summary>
    ''' Asks for an existing PDF and appends the open item or the selection to it; the Process
    ''' writes into that file or a new one beside it, as intAppendPDFOption says.
    ''' </summary>
    Public Sub AddItemsToExistingPDF()
10:     On Error GoTo L0
20:     Dim colItems As List(Of Object) = ItemsToProcess()
30:     If colItems.Count = 0 Then Exit Sub
40:     With fPopupMessage.OpenFileDialog1
50:         .Filter = "PDF (*.pdf)|*.pdf"
60:         .FileName = ""
70:         .CheckFileExists = True
80:         If .ShowDialog() = DialogResult.OK Then MergeItemsToDocument(colItems, enExportTypes.enPDF, mWordAutomation.GetFilePathWithoutExtension(Replace(.FileName, "/", "\"), enExportTypes.enPDF), False, True)
        End With
90:     Exit Sub
L0:
100:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "Main.AddItemsToExistingPDF")
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>
    ''' The explorer's selection; without blnSelectionOnly the open item instead when an inspector
    ''' is the active window.
    ''' </summary>
    Private Function ItemsToProcess(Optional ByVal blnSelectionOnly As Boolean = False) As List(Of Object)
        Dim objItems As Object
10:     If blnSelectionOnly Then objItems = oua.ActiveExplorer().Selection Else objItems = mOutlookCode.GetSelectedOutlookItem(True)
20:     If TypeOf objItems Is Outlook.Selection Then Return CType(objItems, IEnumerable).Cast(Of Object)().ToList()
30:     Return New List(Of Object)({objItems}).Where(Function(o) o IsNot Nothing).ToList()
    End Function

    Private Sub ShowBatchExport(ByVal intFormat As Integer, ByVal intPDFType As enPDFExportMode, ByVal blnForward As Boolean)
10:     Dim frmBatch As New fBatchExport
20:     frmBatch.intDocumentFormat = intFormat
30:     frmBatch.intPDFType = intPDFType
40:     frmBatch.blnForward = blnForward
50:     frmBatch.subSetUI()
60:     frmBatch.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts the Process in forward mode on the item, saved to the temp folder under its subject.
    ''' </summary>
    Private Sub ForwardItem(ByVal ouiItem As Object, ByVal intFormat As Integer, ByVal intPDFType As enPDFExportMode)
10:     SaveDocumentFromSpecfiedPath(ouiItem, fncClearEndSlash(fncGetTempPath()) & "\" & mWordAutomation.GetAttachmentForwardName(ouiItem), intFormat, True, True, False, False, False, "", intPDFType)
    End Sub

    ''' <summary>
    ''' One XML batch for all items into strTarget (without extension). PDF: one record per item
    ''' (converted under its subject in a temp folder of its own), merged by the Process into
    ''' strTarget.pdf, or appended to it with blnAppend. Other formats
    ''' cannot be merged as files, so the items' HTML bodies are joined into one source, converted
    ''' as one record.
    ''' </summary>
    Private Sub MergeItemsToDocument(ByVal colItems As List(Of Object), ByVal intFormat As Integer, ByVal strTarget As String, ByVal blnForward As Boolean, ByVal blnAppend As Boolean)
10:     Dim xDoc As New Xml.XmlDocument
20:     Dim xRoot As Xml.XmlElement = xDoc.AppendChild(xDoc.CreateElement("DocumentProcess"))
30:     Dim blnPDF As Boolean = (intFormat = enExportTypes.enPDF)
40:     Dim strJoinedHTML As String = ""
        Dim strTempFile, strSavedFile, strAttachmentFolder As String
50:     If blnPDF Then xRoot.AppendChild(xDoc.CreateElement("PDFFilePath")).InnerText = strTarget
60:     For Each ouiItem As Object In colItems
70:         strAttachmentFolder = ""
80:         strTempFile = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID()
85:         My.Computer.FileSystem.CreateDirectory(strTempFile)
87:         strTempFile = strTempFile & "\" & mWordAutomation.GetAttachmentForwardName(ouiItem)
90:         strSavedFile = SaveDocumentFromSpecfiedPath(ouiItem, strTempFile, intFormat, False, False, False, False, True, strAttachmentFolder, enPDFExportMode.UseGlobal)
100:        If blnPDF Then
110:            AddConvertFile(xRoot, "Format", CStr(intFormat), "SourceFile", strSavedFile, "DestinationFile", strTempFile, "AttachmentTempFolder", strAttachmentFolder)
120:        Else
125:            Dim strHTML As String = My.Computer.FileSystem.ReadAllText(strSavedFile)
130:            Dim objBody As Match = Regex.Match(strHTML, "<body[^>]*>(.*)</body>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
140:            If strJoinedHTML <> "" Then strJoinedHTML = strJoinedHTML & "<br style=""page-break-before:always"">"
150:            strJoinedHTML = strJoinedHTML & If(objBody.Success, objBody.Groups(1).Value, strHTML)
160:        End If
170:    Next
180:    If Not blnPDF Then
190:        strSavedFile = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & ".htm"
200:        My.Computer.FileSystem.WriteAllText(strSavedFile, "<html><body>" & strJoinedHTML & "</body></html>", False)
210:        AddConvertFile(xRoot, "Format", CStr(intFormat), "SourceFile", strSavedFile, "DestinationFile", strTarget, "AttachmentTempFolder", "")
220:    End If
230:    StartProcessWithXML(xDoc, CInt(blnForward) & "|" & CInt(enPDFExportMode.UseGlobal) & "|" & CInt(blnPDF) & "|" & CInt(blnAppend) & "|")
    End Sub

    ''' <summary>
    ''' Adds a &lt;ConvertFile&gt; record of name, value pairs; the Process reads them by position.
    ''' </summary>
    Private Sub AddConvertFile(ByVal xRoot As Xml.XmlElement, ParamArray arrFields() As String)
10:     Dim xNode As Xml.XmlNode = xRoot.AppendChild(xRoot.OwnerDocument.CreateElement("ConvertFile"))
20:     For i As Integer = 0 To UBound(arrFields) Step 2
30:         xNode.AppendChild(xRoot.OwnerDocument.CreateElement(arrFields(i))).InnerText = arrFields(i + 1)
40:     Next
    End Sub

    ''' <summary>
    ''' Saves the batch to the temp folder and starts the Process on it with the fields that follow
    ''' the file on its command line.
    ''' </summary>
    Private Sub StartProcessWithXML(ByVal xDoc As Xml.XmlDocument, ByVal strArguments As String)
10:     Dim strManifest As String = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & ".xml"
20:     xDoc.Save(strManifest)
30:     subExecute("PeldeNor.DocumentExporterProcess", mWordAutomation.GetFriendlyCommandParameterString(strManifest) & "|" & strArguments, "")
    End Sub
#End Region

End Module
