Option Strict Off
Option Explicit On
Imports System.IO
Imports PeldeNor.DocumentExporterHelper.mGlobal
Imports PeldeNor.DocumentExporterHelper.mFileHandling
Imports System.Xml
''' <summary>
''' Works out whether the add-in is registered, in trial or expired, and gates features by license
''' tier, keeping all of it in the module-level flags below. subGetLicense loads the settings and
''' calls fncGetTrialDaysRemaining, which reads the stored license text through ReadLicenseXML and
''' compares it with texts that fncBuildRegText rebuilds from the installation folder's creation
''' date. ReadLicenseXML also fills the key, email and activation date and derives the tier flags
''' from the key's suffix. WriteLicenseXML serializes those same fields in a fixed element order and
''' hands the XML to objGlobalSettings, which must exist for anything to be read or stored. The
''' feature gates only read the flags, so they give correct answers only after subGetLicense has
''' run.
''' </summary>
Public Module mLicense

    ''' <summary>
    ''' Set True here only when the trial check returns -1; fncRegisterNow reads it back after the
    ''' license dialog closes.
    ''' </summary>
    Public blnRegistered As Boolean
    Public blnEval As Boolean

    Public strLicensedKey As String
    Public strRegisteredEmail As String
    Public strDateActivated As String
    Public intRemainingdays As Integer
    ''' <summary>
    ''' The three tier flags are derived from the last characters of strLicensedKey by both
    ''' ReadLicenseXML and WriteLicenseXML.
    ''' </summary>
    Public IsEnterpriseLicense As Boolean
    Public IsExtendedTrial As Boolean
    Public IsProfessionalLicense As Boolean
    Public blnEnterpriseLicense As Boolean = False

    ''' <summary>
    ''' Default trial window used by fncGetTrialDaysRemaining, unless the registered email matches
    ''' the demo address, which gets 15 days.
    ''' </summary>
    Public Const intTotalTrialDays As Integer = 30
    Public Const intExtendedTrialDays As Integer = 15

    ''' <summary>
    ''' True only when the user is neither registered nor in evaluation.
    ''' </summary>
    Public Function IsTrialOver() As Boolean
        If Not blnRegistered And Not blnEval Then
            IsTrialOver = True
        Else
            IsTrialOver = False
        End If
    End Function

    ''' <summary>
    ''' Denies the feature only for a registered, non-enterprise user running from a public folder;
    ''' unregistered or evaluating users pass. The numbered lines let Erl report the failing step to
    ''' the global handler.
    ''' </summary>
    Public Function IsEnterpriseFeatureAllowed(ByVal oufFolder As Microsoft.Office.Interop.Outlook.MAPIFolder, Optional ByVal blnSilent As Boolean = False) As Boolean
10:     On Error GoTo L0
        Dim intResult As MsgBoxResult
20:     IsEnterpriseFeatureAllowed = True
30:     If Not IsEnterpriseLicense And blnRegistered Then
40:         If DocumentExporterHelper.mOutlookCode.IsFeatureRunningFromPublicFolder(oufFolder) Then
50:             IsEnterpriseFeatureAllowed = False
60:             If Not blnSilent Then
80:                 intResult = MsgBox("This feature is part of the Enterprise License!" & vbCrLf & "Do you want to upgrade to one of this license?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Email to PDF for Outlook")
90:                 If intResult = MsgBoxResult.Yes Then
100:                    ExecuteShell("https://www.vendor.example/EmailToPDF/Purchase.asp")
                    End If
                End If
            End If
        End If
150:    Exit Function
L0:
170:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.IsEnterpriseFeatureAllowed")
    End Function

    ''' <summary>
    ''' Denies only a registered user who holds neither a professional nor an enterprise key;
    ''' unregistered users are allowed. Resume Next keeps a failed dialog or shell call from
    ''' stopping the check.
    ''' </summary>
    Public Function IsProfessionalFunctionalityAllowed(Optional ByVal blnSilent As Boolean = False) As Boolean
        Dim intResult As MsgBoxResult
10:     On Error Resume Next
20:     IsProfessionalFunctionalityAllowed = True
30:     If Not IsProfessionalLicense And Not IsEnterpriseLicense And blnRegistered Then
40:         If Not blnSilent Then
50:             intResult = MsgBox("This feature is part of the Professional/Enterprise License!" & vbCrLf & "Do you want to upgrade to one of this license?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Email to PDF for Outlook")
60:             If intResult = MsgBoxResult.Yes Then
70:                 ExecuteShell("https://www.vendor.example/EmailToPDF/purchase.asp")
                End If
            End If
100:        IsProfessionalFunctionalityAllowed = False
110:        Exit Function
        End If
130:    Err.Clear()
    End Function


#Region "Licensing Related functions"

    ''' <summary>
    ''' Builds year-month-day with two-digit month and day, e.g. month 3 and day 12 give "-03-12";
    ''' the year is not padded, so year 1 gives "1-01-01".
    ''' </summary>
    Public Function fncISODate(ByVal dteDate As Date) As String
        Dim strDate As String
        'YYYY-MM-DD
        strDate = Year(dteDate)
        strDate = strDate & "-" & fncTwoDigits(DatePart("m", dteDate))
        strDate = strDate & "-" & fncTwoDigits(DatePart("d", dteDate))
        fncISODate = strDate
    End Function

    ''' <summary>
    ''' Pads only a one-character input; "" and longer strings come back unchanged.
    ''' </summary>
    Public Function fncTwoDigits(ByVal strNumber As String) As String
        If Len(strNumber) = 1 Then
            fncTwoDigits = "0" & strNumber
        Else
            fncTwoDigits = strNumber
        End If
    End Function

    ''' <summary>
    ''' Reads the children of the first Data element by position, not by name, so it depends on
    ''' WriteLicenseXML keeping the order license, key, user, dateactivated. It returns the license
    ''' text and sets the key, email, date and tier fields as side effects; without settings it
    ''' returns Nothing.
    ''' </summary>
    Public Function ReadLicenseXML() As String
10:     On Error GoTo L0
        Dim XDoc As XmlDocument
        Dim XNode As XmlNode
        Dim AllNodes As XmlNodeList
        Dim strXML As String
        Dim strResult As String = ""

20:     If objGlobalSettings Is Nothing Then Exit Function

30:     strXML = objGlobalSettings.strLicenseXML
40:     XDoc = New XmlDocument()
        ' With no resolver, external DTDs or entities are not fetched while parsing.
        XDoc.XmlResolver = Nothing

        ' From here on Resume Next stays in force, so only error 5 from LoadXml exits early; any
        ' other failure, such as a missing child node, is skipped and the lines that follow still
        ' run.
        On Error Resume Next
50:     XDoc.LoadXml(strXML)
        If Err.Number = 5 Then Exit Function

60:     AllNodes = XDoc.GetElementsByTagName("Data")
70:     If Not AllNodes Is Nothing Then
80:         If AllNodes.Count > 0 Then
90:             XNode = AllNodes.Item(0).ChildNodes.Item(0).ChildNodes(0)
100:            If Not XNode Is Nothing Then
                    ' Index 0 is the license text that fncGetTrialDaysRemaining compares against.
                    strResult = XNode.InnerText
                End If
110:            ReadLicenseXML = strResult

120:            XNode = AllNodes.Item(0).ChildNodes.Item(1).ChildNodes(0)
130:            If Not XNode Is Nothing Then
140:                strLicensedKey = XNode.InnerText
150:                If Right(strLicensedKey, 2) = "EL" Or Right(strLicensedKey, 2) = "DX" Then
160:                    If Right(strLicensedKey, 2) = "DX" Then
170:                        IsExtendedTrial = True
                        End If
190:                    IsEnterpriseLicense = True
                    ElseIf Right(strLicensedKey, 3) = "PRO" Then
210:                    IsProfessionalLicense = True
220:                    IsEnterpriseLicense = False
230:                    IsExtendedTrial = False
                    Else
250:                    IsExtendedTrial = False
260:                    IsEnterpriseLicense = False
                    End If
                End If

290:            XNode = AllNodes.Item(0).ChildNodes.Item(2).ChildNodes(0)
300:            If Not XNode Is Nothing Then
                    ' Index 2 is the user element.
                    strRegisteredEmail = XNode.InnerText
                End If

310:            On Error Resume Next
320:            XNode = AllNodes.Item(0).ChildNodes.Item(3).ChildNodes(0)
330:            If Not XNode Is Nothing Then
                    ' Index 3 is the activation date.
                    strDateActivated = XNode.InnerText
                End If
            End If
        End If

370:    XDoc = Nothing
380:    AllNodes = Nothing
390:    XNode = Nothing

400:    Exit Function
L0:
410:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.ReadLicenseXML")
    End Function

    ''' <summary>
    ''' Clears all three tier flags first, then re-derives them from the current strLicensedKey,
    ''' unlike ReadLicenseXML, which leaves IsProfessionalLicense untouched in its other branches.
    ''' The email and activation date come from the module fields, so callers set those before
    ''' calling.
    ''' </summary>
    Public Function WriteLicenseXML(ByVal strTrialReg As String) As Boolean
10:     On Error GoTo L0

20:     IsProfessionalLicense = False
30:     IsEnterpriseLicense = False
40:     IsExtendedTrial = False

50:
        Dim xDoc As New XmlDocument
        Dim xRoot As XmlElement
        Dim xElem As XmlNode
60:     xRoot = xDoc.CreateElement("tblReg")
70:     xElem = xRoot.AppendChild(xDoc.CreateElement("Data"))

        Dim xNode As XmlNode
80:     xNode = xElem.AppendChild(xDoc.CreateElement("license"))
90:     xNode.InnerText = strTrialReg

100:    xNode = xElem.AppendChild(xDoc.CreateElement("key"))
110:    xNode.InnerText = strLicensedKey

120:    If strLicensedKey <> "" Then
130:        If Right(strLicensedKey, 2) = "EL" Or Right(strLicensedKey, 2) = "DX" Then
140:            If Right(strLicensedKey, 2) = "DX" Then
150:                IsExtendedTrial = True
                End If
170:            IsEnterpriseLicense = True
            ElseIf Right(strLicensedKey, 3) = "PRO" Then
190:            IsProfessionalLicense = True
200:            IsEnterpriseLicense = False
210:            IsExtendedTrial = False
            Else
230:            IsExtendedTrial = False
240:            IsEnterpriseLicense = False
            End If
        End If

270:    xNode = xElem.AppendChild(xDoc.CreateElement("user"))
280:    xNode.InnerText = strRegisteredEmail

290:    xNode = xElem.AppendChild(xDoc.CreateElement("dateactivated"))
300:    xNode.InnerText = strDateActivated

310:    xDoc.AppendChild(xRoot)

        ' Without settings the tier flags are already updated but nothing is stored.
        If objGlobalSettings Is Nothing Then Exit Function
320:    objGlobalSettings.WriteRegLicense(xDoc.InnerXml)

330:    xDoc = Nothing
340:    xRoot = Nothing
350:    xElem = Nothing
360:    xNode = Nothing
370:    Exit Function
L0:
380:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.WriteLicenseXML")
    End Function

    ''' <summary>
    ''' The normal path dates the trial text by the installation folder's creation date; an
    ''' extended-trial key dates it by today, which restarts the day count.
    ''' </summary>
    Public Sub subMarkItem(Optional ByVal blnExtendedTrialKey As Boolean = False)
10:     On Error GoTo L0
20:
        Dim strText As String

30:     If Not blnExtendedTrialKey Then
40:         strText = fncBuildRegText(fncGetUniqueString, GetCuluturedDate(fncISODate(GetInstallationFolderCreationDate())))
        Else
60:         strText = fncBuildRegText(fncGetUniqueString, GetCuluturedDate(fncISODate(DateAndTime.Now)))
        End If
80:     WriteLicenseXML(strText)

90:     Exit Sub
L0:
100:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.TagItem")
    End Sub

    ''' <summary>
    ''' Joins a fixed prefix, the unique string and a semicolon, then appends the ISO date only if
    ''' its year is after 1950. An omitted date defaults to year 1, so no date is added; this
    ''' undated form is what fncGetTrialDaysRemaining treats as -1.
    ''' </summary>
    Public Function fncBuildRegText(ByVal strUniqueString As String, Optional ByVal dteDate As Date = Nothing) As String
10:     On Error Resume Next
        Dim strDate As String
        Dim strResult As String
        'Build the date string/license text
20:     strDate = "DEO.v9O257;" & strUniqueString & ";"
30:     If Year(dteDate) > 1950 Then strDate = strDate & fncISODate(dteDate)
60:     strResult = "Document Exporter for Outlook" & strDate
70:     fncBuildRegText = strResult

80:     Err.Clear()
90:     Exit Function
L0:
100:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.Initialize")
    End Function

    ''' <summary>
    ''' The same installation folder gives the same string on every run, so rebuilt texts can match
    ''' the stored one.
    ''' </summary>
    Public Function fncGetUniqueString() As String
        Dim strUniqueID As String
        'Use installation folder's creation date as unique ID
        strUniqueID = fncISODate(GetInstallationFolderCreationDate())
        fncGetUniqueString = strUniqueID
    End Function

    ''' <summary>
    ''' On any failure the default Date (year 1) is returned, which makes the unique string
    ''' "1-01-01".
    ''' </summary>
    Public Function GetInstallationFolderCreationDate() As Date
10:     On Error Resume Next
        Dim fld As IO.DirectoryInfo

20:     fld = My.Computer.FileSystem.GetDirectoryInfo(GetAppFolderPath)
30:     If Not fld Is Nothing Then
40:         GetInstallationFolderCreationDate = fld.CreationTime
        End If

60:     Err.Clear()
    End Function

    ''' <summary>
    ''' Stamps the activation date as today before writing. Only the non-extended path writes
    ''' undated text and sets the return value; the extended path goes through subMarkItem.
    ''' </summary>
    Public Function SaveLicenseToSettingsFile(Optional ByVal blnExtendedTrialKey As Boolean = False) As Boolean
10:     On Error GoTo L0
20:     strDateActivated = fncISODate(DateAndTime.Now)
30:     If Not blnExtendedTrialKey Then
40:
            Dim strText As String = fncBuildRegText(fncGetUniqueString)
50:         SaveLicenseToSettingsFile = WriteLicenseXML(strText)
        Else
70:         subMarkItem(blnExtendedTrialKey)
        End If

90:     Exit Function
L0:
100:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.SaveLicenseToSettings")
    End Function

    ''' <summary>
    ''' Returns -1 when the stored text equals the undated sample, otherwise the days left in the
    ''' window. The comparison with the undated sample trims both sides, but the comparisons in the
    ''' loop do not.
    ''' </summary>
    Public Function fncGetTrialDaysRemaining() As Integer
10:     On Error GoTo L0
        Dim i As Integer
        ' Only strSampleKey is typed String here; the other three names on this line have no type
        ' and are Object under Option Strict Off.
        Dim strLicenseKey, strTempLicense, strUniqueID, strSampleKey As String
        Dim intDays As Integer

20:     If LCase(strRegisteredEmail) = "demo@vendor.example" Then
30:         intDays = 15
        Else
50:         intDays = intTotalTrialDays
        End If

70:     strUniqueID = fncGetUniqueString()
80:     strSampleKey = fncBuildRegText(strUniqueID)

90:     strLicenseKey = ReadLicenseXML()

100:    If Trim(strSampleKey) <> Trim(strLicenseKey) Then
110:        For i = 0 To intDays
120:            strTempLicense = fncBuildRegText(strUniqueID, DateAdd("d", -i, Now))
130:            If strTempLicense = strLicenseKey Then Exit For
            Next
170:        If i = (intDays + 1) Then
180:            fncGetTrialDaysRemaining = 0
            Else
200:            fncGetTrialDaysRemaining = intDays - i 'Remaining days
            End If
        Else
230:        fncGetTrialDaysRemaining = -1 'Developer Mode
        End If

250:    Exit Function
' Walks i from 0 to intDays, building the text dated i days back; fncISODate drops the time of day
' from Now. Example: a 30-day window matching at i = 4 returns 26, and a match at i = 30 returns
' 0. With no match the loop leaves i at 31, which also returns 0.
L0:
260:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.Apply")
    End Function

    ''' <summary>
    ''' Replaces the global settings object and resets both flags before each check, so it is the
    ''' entry point that makes the other functions meaningful. It returns True only for the -1 or
    ''' positive cases; a success in the dialog sets blnEval but leaves the return value False.
    ''' </summary>
    Public Function subGetLicense() As Boolean
10:     On Error GoTo L0

20:     subGetLicense = False
30:     blnRegistered = False
40:     blnEval = False

50:
        Dim strResult As String
        Dim blnKeepTrialMessage As Boolean = False
60:     objGlobalSettings = New PeldeNor.DocumentExporterHelper.cSettings
70:     objGlobalSettings.ReadSettings()
80:     intRemainingdays = fncGetTrialDaysRemaining()

90:     strResult = mLanguages.LNGUNREG & " " & "Email to PDF for Outlook!"

100:    Select Case intRemainingdays
            Case -1 'Program executed on Dev PC - don't expire license**************************
110:            blnRegistered = True
120:            subGetLicense = True
130:            blnEval = True
            ' strResult gets the trial-ended text but is not shown within this function.
            Case 0 'Application license evaluation has ended
150:            strResult = strResult & vbCrLf & mLanguages.LNGTRIALENDED
160:            blnKeepTrialMessage = True
170:            blnEval = False
            ' Any other negative value matches no case and goes to the dialog.
            Case Is > 0 'Evaluation Mode
190:            blnEval = True
200:            subGetLicense = True
        End Select

220:    If Not blnRegistered Then
230:        If Not blnEval Then
240:            blnEval = fncRegisterNow()
250:            If Not blnEval And blnKeepTrialMessage Then
260:                subGetLicense = False
                End If
            End If
        End If

300:    Exit Function
L0:
310:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "License.LoadLicense")
    End Function

    ''' <summary>
    ''' Shows the license form modally and reports blnRegistered once it closes; any error reports
    ''' False.
    ''' </summary>
    Public Function fncRegisterNow() As Boolean
10:     On Error GoTo L0
        Dim new_frm As fLicense
20:     new_frm = New fLicense
        new_frm.ShowDialog()
30:     fncRegisterNow = blnRegistered
50:     Exit Function
L0:
60:     fncRegisterNow = False
70:     Err.Clear()
    End Function
#End Region

End Module
