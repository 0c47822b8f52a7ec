' Reports runtime errors to the user. The first overload builds a report from the error details
' plus the add-in, Outlook and OS versions. The second fills version placeholders into text the
' caller has already prepared. Both show the result in one shared modal report form. subOpenEmail
' separately drafts an Outlook mail holding a given text. Each routine catches its own failures,
' so reporting an error never raises another.
Imports PeldeNor.DocumentExporterHelper.mFunctions
Imports PeldeNor.DocumentExporterHelper.mOutlookCode
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Module mErrorHandling
	''' <summary>
	''' One form instance is shared by both overloads and shown again modally for each report.
	''' </summary>
	Private fErrorReport As New frmErrorReport
	Public strErrorMessage As String
	Public Sub subGlobalErrorHandler(ByVal strErrorDescription As String, ByVal intErrorNumber As Long, ByVal intErrorLine As Integer, ByVal strSubRoutine As String)
		' Source is read before On Error and Err.Clear run, because both reset the Err object and
		' would empty it.
		Dim strErrSource As String = Err.Source
2:		On Error GoTo L1
3:		Err.Clear()
		Dim strError As String
7:		strError = "Email to PDF for Outlook: " & fncAppVersion() & vbCrLf
8:		strError = strError & "In Outlook version: " & OutlookVersion() & vbCrLf
9:		strError = strError & "At Line: " & intErrorLine & vbCrLf
10:		strError = strError & "In Function: " & strSubRoutine & vbCrLf
11:		strError = strError & "Source: " & strErrSource & vbCrLf
12:		strError = strError & "Exception Number: " & intErrorNumber & vbCrLf
13:		strError = strError & "Exception Description: " & strErrorDescription & vbCrLf
		'Append OS info
14:		strError = strError & "OS:" & My.Computer.Info.OSVersion & " (" & My.Computer.Info.OSPlatform & ")" & vbCrLf
		'Add version of this module
15:		strError = strError & "Module Version: " & fncAppVersion() & vbCrLf & vbCrLf
16:		With fErrorReport
17:			.lblBuild.Text = "Build " & OutlookVersion()
18:			.lblTitle.Text = "Email to PDF for Outlook"
19:			.txtReport.Text = strError
20:			.ShowDialog()
		End With
L0:
22:		Exit Sub
' Any failure while building or showing the report is cleared and the sub exits quietly, so the
' handler cannot raise an error of its own.
L1:
23:		Err.Clear()
24:		Resume L0
	End Sub

	''' <summary>
	''' Takes ready report text; for example "Ver [APP_VERSION]" becomes "Ver " followed by whatever
	''' fncAppVersion returns.
	''' </summary>
	Public Sub subGlobalErrorHandler(ByVal strToSend As String)
10:		On Error GoTo L1

		Dim strError As String
20:		strError = strToSend
30:		strError = Replace(strError, "[APP_VERSION]", fncAppVersion())
40:		strError = Replace(strError, "[OUTLOOK_VERSION]", OutlookVersion())

50:		With fErrorReport
60:			.lblBuild.Text = "Build " & OutlookVersion()
70:			.lblTitle.Text = "Email to PDF for Outlook"
80:			.txtReport.Text = strError
90:			.ShowDialog()
		End With
L0:
110:	Exit Sub
L1:
120:	Err.Clear()
130:	Resume L0
	End Sub

	Public Sub subOpenEmail(ByVal strToSend As String)
2:		On Error Resume Next
3:		subGetOutlook(Outlook.OlDefaultFolders.olFolderInbox)
		Dim objMaiItem As Object
		Dim lngSaveError As Long = 0
4:		If oua IsNot Nothing Then
5:			objMaiItem = oua.CreateItem(Outlook.OlItemType.olMailItem)
6:			With objMaiItem
7:				.To = "errors@support.example"
8:				.Subject = "Exception: Email to PDF for Outlook " & fncAppVersion()
9:				.Body = strToSend
10:				On Error Resume Next
11:				.Save()
12:				.Display()
				' Read right after the local On Error Resume Next, which cleared Err, so only a
				' Save or Display failure is seen here and triggers the message box.
				lngSaveError = Err.Number
13:				Err.Clear()
			End With
15:			objMaiItem = Nothing
16:			If lngSaveError <> 0 Then MsgBox("Failed to send error email using Outlook", MsgBoxStyle.Critical, "Email to PDF for Outlook")
		End If
20:		objMaiItem = Nothing
	End Sub
End Module
