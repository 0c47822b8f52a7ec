' Exports a single Outlook item to a document file by handing the work to a separate document
' process. SaveOutlookItemToWordDocuments checks the enterprise licence and asks for a target path
' with an overwrite loop. It then calls SaveDocumentFromSpecfiedPath, which turns the item into an
' intermediate file, optionally saves attachments, and launches the external process with a
' pipe-delimited command. SaveToStickyPDF follows the same pattern for items with attachments,
' passing the item's entry and store IDs so PDF versions can be re-attached. Failures are reported
' through subGlobalErrorHandler.
Imports mWordAutomation = PeldeNor.DocumentExporterHelper.mWordAutomation
Imports mFileHandling = PeldeNor.DocumentExporterHelper.mFileHandling
Imports mGlobal = PeldeNor.DocumentExporterHelper.mGlobal
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Module mExportToWordDocuments

	''' <summary>
	''' Exits with no path when the item's parent cannot be read (errors are skipped there) or the
	''' licence check fails. intPDFType of -1 means the global attachments PDF setting is used
	''' later.
	''' </summary>
	Public Function SaveOutlookItemToWordDocuments(ByVal ouiItem As Object, ByVal intFormatIndex As Integer, Optional ByVal blnForward As Boolean = False, Optional ByVal intPDFType As PeldeNor.DocumentExporterHelper.mGlobal.enPDFExportMode = -1) As String
50:		Dim strOutputDocument As String = ""
60:		On Error GoTo L8

70:		If ouiItem IsNot Nothing Then
			'Save Outlook item to HTML,PDF or Docx
			'Grab the parent folder
80:			On Error Resume Next
90:			Dim objParent As Object = ouiItem.Parent
100:		Err.Clear()
110:		If objParent Is Nothing Then Exit Function

120:		On Error GoTo L8
130:		If mLicense.IsEnterpriseFeatureAllowed(objParent, False) = False Then
140:			ouiItem = Nothing
150:			Exit Function
			End If

			Dim strFinalDestinationFilePath As String

			' Loops until the path is new or the overwrite is confirmed. No clears the path and
			' asks again, Cancel leaves the function, and Yes, a new file or an empty dialog
			' result leave the loop.
			Do
170:			strFinalDestinationFilePath = Trim(mMain.AskForFilePathToSave(intFormatIndex, mDeriveNameFromOutlookItem.GetDefaultNameForDocument(ouiItem)))
180:			If strFinalDestinationFilePath <> "" Then
					'Correct the file path so that it does not contain any un-wanted extensions
190:				strFinalDestinationFilePath = mWordAutomation.GetFilePathWithoutExtension(strFinalDestinationFilePath, intFormatIndex)
200:				strFinalDestinationFilePath = GetFileName250characters(strFinalDestinationFilePath)
					' The extension is added only after the 250-character trim, so the checked
					' path can run to 250 characters plus the format's extension.
					Dim strDocFilePath As String
					'Check for file overwrite confirmation
220:				strDocFilePath = mFileHandling.fncClearEndSlash(strFinalDestinationFilePath) & mWordAutomation.GetExtensionFromFormatIndex(intFormatIndex)
230:				If My.Computer.FileSystem.FileExists(strDocFilePath) Then
						Dim iMsg As MsgBoxResult
250:					iMsg = MsgBox(Replace(mLanguages.LANG_OVERWRITE_CONFIRMATION, "[X]", mFileHandling.fncGetFileName(strDocFilePath)), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Email to PDF for Outlook")
260:					If iMsg = MsgBoxResult.No Then
270:						strFinalDestinationFilePath = ""
						ElseIf iMsg = MsgBoxResult.Cancel Then
300:						strFinalDestinationFilePath = ""
310:						Exit Function
						Else
							Exit Do
						End If
					Else
						Exit Do
					End If
				Else
					Exit Do
				End If
			Loop
			' Empty here only when the dialog returned nothing, since the No branch loops back to
			' ask again.
			If strFinalDestinationFilePath <> "" Then
340:			strOutputDocument = SaveDocumentFromSpecfiedPath(ouiItem, strFinalDestinationFilePath, intFormatIndex, True, blnForward, False, False, False, "", intPDFType)
			End If
		End If
370:	ouiItem = Nothing
380:	Return strOutputDocument
390:	Exit Function
' After the error dialog the function ends without assigning a result, so callers receive Nothing.
L8:
400:	subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.SaveOutlookItemToWordDocuments")
	End Function

	''' <summary>
	''' Keeps at most the first 250 characters; a 300-character path loses its last 50, and shorter
	''' input is returned unchanged.
	''' </summary>
	Public Function GetFileName250characters(ByVal strFileName As String) As String
1:		On Error GoTo L0
2:		Dim strOutput As String = ""
3:		If Len(strFileName) > 250 Then
4:			strOutput = Left(strFileName, 250)
		Else
6:			strOutput = strFileName
		End If
8:		GetFileName250characters = strOutput
9:		Exit Function
L0:
10:		subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.GetFileName250characters")
	End Function

	''' <summary>
	''' Acts only when the destination is non-empty and the intermediate file from
	''' ReplaceinlineImageCIDToFilePath exists, and then returns that file's path. The PDF branch
	''' forces blnDeleteAttachmentFolderIfExists to True, which also carries into the later
	''' attachment save. That later save puts attachments beside the destination unless merge mode,
	''' forwarding, the save-attachments setting, or auto mode with its exclusion setting prevents
	''' it.
	''' </summary>
	Public Function SaveDocumentFromSpecfiedPath(ByVal ouiItem As Object, ByVal strDestinationFilePath As String, ByVal intFormatIndex As Integer, Optional ByVal blnPassToDocumentProcess As Boolean = True, Optional ByVal blnForward As Boolean = False, Optional ByVal blnDeleteAttachmentFolderIfExists As Boolean = False, Optional ByVal blnAutoMode As Boolean = False, Optional ByVal blnMergeMode As Boolean = False, Optional ByRef strAttachmentTempFolder As String = "", Optional ByVal intPDFType As PeldeNor.DocumentExporterHelper.mGlobal.enPDFExportMode = -1) As String
10:		On Error GoTo L0
20:		If strDestinationFilePath <> "" Then
			'Correct for inline image files
30:			Dim strFilePath As String = mWordAutomation.ReplaceinlineImageCIDToFilePath(ouiItem, "")
40:			Dim strAttachmentFolder As String = ""
50:			If My.Computer.FileSystem.FileExists(strFilePath) Then
60:				If intFormatIndex = mWordAutomation.typExportToFile.wdFormatPDF And mGlobal.objGlobalSettings.intExportAttachmentsToPDF <> 0 Then
					'Save attachments to temp folder if the PDF format is selected
70:					Dim strGUID As String = mFileHandling.GenerateGUID()
80:					Dim strAttachmentSavePath As String = mFileHandling.fncClearEndSlash(mFileHandling.fncGetTempPath())
90:					Dim blnExcludeInline As Boolean = True
100:				Dim blnExcludeHidden As Boolean = False
110:				blnDeleteAttachmentFolderIfExists = True
120:				strAttachmentFolder = mWordAutomation.subSaveAttachmentsToFolder(ouiItem, strAttachmentSavePath, strGUID, blnExcludeInline, blnExcludeHidden, False, blnDeleteAttachmentFolderIfExists, False)
130:				strAttachmentTempFolder = strAttachmentFolder
				End If
				'Start - Pass to Document process
150:			If blnPassToDocumentProcess Then
					' -1 is the default of the optional parameter and is replaced by the global
					' setting before it enters the command.
					If intPDFType = -1 Then intPDFType = mGlobal.objGlobalSettings.intAttachmentsPDF
					' CInt of a Boolean gives -1 for True and 0 for False, so a forwarded export
					' with PDF type 2 reads "in|out|<format>|-1|2|<folder>|". The folder field is
					' empty when no temp attachment folder was made.
					Dim strvbcommand As String
					'|Input File Path|Output File Path|FormatIndex|BlnForward|AsPDF|Export Attachments|
160:				strvbcommand = mWordAutomation.GetFriendlyCommandParameterString(strFilePath) & "|" & mWordAutomation.GetFriendlyCommandParameterString(Trim(strDestinationFilePath)) & "|" & intFormatIndex & "|" & CInt(blnForward) & "|" & CInt(intPDFType) & "|" & mWordAutomation.GetFriendlyCommandParameterString(strAttachmentFolder) & "|"
170:				mFileHandling.subExecute("PeldeNor.DocumentExporterProcess", strvbcommand, "")
				End If
				'End - Pass to Document process
190:			If blnMergeMode = False Then
200:				If blnForward = False Then
210:					If mGlobal.objGlobalSettings.intSaveAttachments <> 0 Then
							'Save Attachments of the email also as PDF
220:						Dim blnSavePDFInAttachments As Boolean = True
230:						If blnAutoMode Then
240:							If mGlobal.objGlobalSettings.intExcludeAttachmentsOutputForAuto <> 0 Then
250:								blnSavePDFInAttachments = False
								End If
							End If
280:						If blnSavePDFInAttachments Then
290:							Dim strGUID As String = mFileHandling.GetFolderNameFromPath(strDestinationFilePath)
300:							Dim strAttachmentSavePath As String = mFileHandling.fncClearEndSlash(mWordAutomation.GetParentFolderFromChildFolderPath(strDestinationFilePath))
310:							Dim blnExcludeInline As Boolean = mGlobal.objGlobalSettings.intExcludeInlineImages <> 0
320:							Dim blnExcludeHidden As Boolean = mGlobal.objGlobalSettings.intExcludeHiddenAttachments <> 0
330:							mWordAutomation.subSaveAttachmentsToFolder(ouiItem, strAttachmentSavePath, strGUID, blnExcludeInline, blnExcludeHidden, False, blnDeleteAttachmentFolderIfExists, False)
							End If
						End If
					End If
				End If
380:			Return strFilePath
			End If
		End If
410:	Exit Function
L0:
420:	subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.SaveDocumentFromSpecfiedPath")
	End Function

	''' <summary>
	''' Skips items without attachments or already processed ones, showing the notice only for
	''' interactive calls without blnSkipCheck. The store ID comes from strStoreID, or from the
	''' parent folder when that is empty.
	''' </summary>
	Public Function SaveToStickyPDF(ByRef ouiItem As Object, Optional ByVal blnPassToDocumentProcess As Boolean = True, Optional ByRef strDetachedAttachmentFolder As String = "", Optional ByVal blnSkipCheck As Boolean = False, Optional ByVal ePDFStickyType As mGlobal.enPDFExportMode = -1, Optional ByVal strStoreID As String = "") As String
		' Returned only when the intermediate file exists; every other path ends the function
		' returning Nothing.
		Dim strFilePath As String = Nothing
		' Holds the temp attachment folder, which goes back through strDetachedAttachmentFolder
		' and forms the last field of "file|StickyPDF|entryID|storeID|type|folder|".
		Dim strOutputVBWordsPath As String = ""
		Dim strGUID As String = ""
70:		Dim strEntryID As String = ""
80:		Dim strStrID As String = ""
90:		Dim objParent As Outlook.MAPIFolder = Nothing

		' Set only once the intermediate file exists: the folder goes under the temp path, and
		' inline images are excluded while hidden attachments are kept.
		Dim strAttachmentSavePath As String
		Dim blnExcludeInline As Boolean
		Dim blnExcludeHidden As Boolean

110:	On Error GoTo L2
		'Save the item first
120:	On Error Resume Next
130:	ouiItem.Save()

		'Abort if there are no attachmemts
140:	If mWordAutomation.hasAttachments(ouiItem) = False Then Exit Function

150:	If mWordAutomation.IsStickyPDFied(ouiItem) Then
160:		If blnPassToDocumentProcess And (Not blnSkipCheck) Then mPipes.PopupMessage("This Outlook item has already been processed and re-attached with PDF version of the attachments!" & vbCrLf & vbCrLf & "If you want to re-attach new PDF file(s) of the attachments back to this Outlook item, remove the older PDFs and try again.", "Email to PDF for Outlook")
190:		Exit Function
		End If

		'Get entry id ahd store id
210:	strEntryID = Trim(ouiItem.EntryID)
220:	If strStoreID = "" Then
230:		On Error Resume Next
240:		objParent = ouiItem.Parent
250:		If objParent Is Nothing Then Exit Function
260:		strStrID = objParent.StoreID
		Else
280:		strStrID = strStoreID
		End If

300:	On Error GoTo L2
310:	strFilePath = mWordAutomation.ReplaceinlineImageCIDToFilePath(ouiItem, "")
320:	strOutputVBWordsPath = ""
330:	If My.Computer.FileSystem.FileExists(strFilePath) Then
340:		strGUID = mFileHandling.GenerateGUID
350:		strAttachmentSavePath = mFileHandling.fncClearEndSlash(mFileHandling.fncGetTempPath)
360:		blnExcludeInline = True
370:		blnExcludeHidden = False
390:		strOutputVBWordsPath = mWordAutomation.subSaveAttachmentsToFolder(ouiItem, strAttachmentSavePath, strGUID, blnExcludeInline, blnExcludeHidden, False, False, True)
400:		strDetachedAttachmentFolder = strOutputVBWordsPath
410:		If blnPassToDocumentProcess Then
				'Send to DocumentProcess
430:			If ePDFStickyType = -1 Then ePDFStickyType = mGlobal.objGlobalSettings.intPDFReAttachBack
440:			Dim strvbCommand As String = mWordAutomation.GetFriendlyCommandParameterString(strFilePath) & "|StickyPDF|" & strEntryID & "|" & strStrID & "|" & CInt(ePDFStickyType) & "|" & mWordAutomation.GetFriendlyCommandParameterString(strOutputVBWordsPath) & "|"
450:			mFileHandling.subExecute("PeldeNor.DocumentExporterProcess", strvbCommand, "")
			End If
470:		Return strFilePath
		End If

490:	objParent = Nothing

500:	Exit Function
' Only errors raised after the handler is reset to L2 arrive here. From the item save to the store
' ID lookup Resume Next is in force, so those failures are skipped and a missing parent just
' exits.
L2:
510:	subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.SaveToStickyPDF")
	End Function
End Module
