' Wraps the Outlook object model behind one shared session: oua and ounCurrNameSpace are filled by
' subGetOutlook or subGetRootCurrent, and most other helpers call one of those when the fields are
' Nothing. Folder lookups run either through EntryID/StoreID or through text paths of the form
' "\\Store\Folder\Sub", which funcGetFullFolderPath builds and funcFolderFromPath reads back.
' intOutlookVersion is set when a session is first attached and steers two choices: ExecuteMso or
' FindControl for ribbon commands, and whether ReleaseCOM does anything. The rest reads and writes
' user properties, translates Outlook enum numbers and colour indexes into display text, and
' inspects the active window or selection.
Imports Microsoft.Office.Interop
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Drawing


Public Module mOutlookCode
    'https://msdn.microsoft.com/en-us/library/cc982003(en-us,EXCHG.80).aspx

    'OOM http://msdn2.microsoft.com/en-us/library/ms268971.aspx
    'http://msdn2.microsoft.com/en-us/library/ms268989.aspx
    'http://msdn2.microsoft.com/en-us/library/ms268912.aspx
    'http://msdn2.microsoft.com/en-us/library/ms531141.aspx
    'http://msdn2.microsoft.com/en-us/library/ms530842.aspx


    'This is here to store the current outlook session
    Public oua As Outlook.Application = Nothing
    ''' <summary>
    ''' Only cleared here, by subKillOutlookObjects, in the code shown.
    ''' </summary>
    Public oufApplicationFolder As Outlook.MAPIFolder = Nothing
    ''' <summary>
    ''' MAPI namespace of oua. The folder and item lookups below use it when set and otherwise fall
    ''' back to oua.GetNamespace("MAPI") directly.
    ''' </summary>
    Public ounCurrNameSpace As Outlook.NameSpace = Nothing
    ''' <summary>
    ''' Set by OutlookVersion2: True for major version 14 and above, False below.
    ''' </summary>
    Public HideCommandBars As Boolean = False
    ''' <summary>
    ''' Major version number of the attached Outlook, with 0 meaning not yet known. ReleaseCOM does
    ''' nothing while this is 0, values above 14 turn on releases of explorers and inspectors, and
    ''' 14 or more switches command execution to ExecuteMso.
    ''' </summary>
    Public intOutlookVersion As Integer = 0


    ''' <summary>
    ''' Reads one user property from any item that exposes UserProperties and converts it to the
    ''' requested VariantType. If the property is missing, varDefaultValue is converted in its
    ''' place. Types outside Boolean, String, Integer, Long, Double, Date and Currency return
    ''' Nothing. A failure anywhere, such as an item without UserProperties, is swallowed by Resume
    ''' Next and leaves outFound Nothing, so the missing-property branch supplies the result.
    ''' </summary>
    Public Function funcGetUserDefinedFieldValue_FromItem(ouiItem As Object, strPropName As String, intDataType As VariantType _
                                            , Optional varDefaultValue As Object = "") As Object

        '240608 This function should only be used to load fields that are default fields or were added
        ' (assuming 50000 length).

        Dim outFound As Outlook.UserProperty = Nothing
        Dim outProperties As Outlook.UserProperties = Nothing
        ' Fixed fallback date of 1 January 4501, returned for Date requests when neither the
        ' property nor the default gives a usable date.
        Dim ClearDayToUseToPrepLastdayOfWeek As Date = DateSerial(4501, 1, 1)
        Dim ouvRetVal As Object = Nothing

        On Error Resume Next

        outProperties = ouiItem.UserProperties
        outFound = outProperties.Find(strPropName)

        If outFound IsNot Nothing Then
            Select Case intDataType
                Case VariantType.Boolean
                    ouvRetVal = CBool(outFound.Value)

                Case VariantType.String
                    ' The default replaces the stored text only when the stored text is empty and
                    ' the default is not. For example, stored "" with default "n/a" gives "n/a",
                    ' and stored "x" gives "x".
                    If CStr(varDefaultValue) <> "" And CStr(outFound.Value) = "" Then
                        ouvRetVal = CStr(varDefaultValue)
                    Else
                        ouvRetVal = CStr(outFound.Value)
                    End If

                Case VariantType.Integer, VariantType.Long
                    If IsNumeric(outFound.Value) Then
                        ' A numeric value is returned as stored rather than through CInt or CLng,
                        ' so the caller gets the property's own type. A non-numeric value becomes
                        ' 0.
                        ouvRetVal = outFound.Value
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Double
                    If IsNumeric(outFound.Value) Then
                        ouvRetVal = CDbl(outFound.Value)
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Date
                    If IsDate(outFound.Value) Then
                        ouvRetVal = CDate(outFound.Value)
                    Else
                        ' A non-date stored value falls back to the default, parsed by
                        ' GetCuluturedDate. With an empty default, the fixed 4501 date is
                        ' returned.
                        If varDefaultValue <> "" Then
                            ouvRetVal = GetCuluturedDate(CStr(varDefaultValue))
                        Else
                            ouvRetVal = ClearDayToUseToPrepLastdayOfWeek
                        End If
                    End If

                Case VariantType.Currency
                    ' DBNull becomes 0. Otherwise the CDbl conversion runs with errors ignored, so
                    ' a value that cannot convert leaves the result Nothing instead of raising.
                    If IsDBNull(outFound.Value) Then
                        ouvRetVal = 0
                    Else
                        'Need error handling because some emails have sizes bigger than what outlook can handle
                        On Error Resume Next
                        ouvRetVal = CDbl(outFound.Value)
                        Err.Clear()
                    End If

                Case Else 'Not an Easy Data Type
            End Select
        Else
            'This item was not found on the mail item
            Select Case intDataType
                Case VariantType.Boolean
                    ' A Boolean default is applied only when it is numeric: "1" gives True and "0"
                    ' gives False. The built-in default "" is not numeric, so a missing Boolean
                    ' property returns Nothing.
                    If IsNumeric(varDefaultValue) Then
                        ouvRetVal = CBool(varDefaultValue)
                    End If

                Case VariantType.String
                    If CStr(varDefaultValue) <> "" Then
                        ouvRetVal = CStr(varDefaultValue)
                    Else
                        ouvRetVal = ""
                    End If

                Case VariantType.Integer
                    If IsNumeric(varDefaultValue) Then
                        ' Both inner branches yield an Integer. Default "7" gives 7, while "0" and
                        ' a non-numeric default such as "abc" both give 0.
                        If CInt(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CInt(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Long
                    If IsNumeric(varDefaultValue) Then
                        If CLng(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CLng(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If
                Case VariantType.Double
                    If IsNumeric(varDefaultValue) Then
                        If CDbl(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CDbl(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Date
                    If varDefaultValue <> "" Then
                        ' Unlike the found-property branch, the default is returned exactly as
                        ' passed here, without going through GetCuluturedDate.
                        ouvRetVal = varDefaultValue
                    Else
                        ouvRetVal = ClearDayToUseToPrepLastdayOfWeek
                    End If

                Case VariantType.Currency
                    ouvRetVal = 0
                Case Else
            End Select
        End If


        ChangePropertiesExitRoutine:
        ' Both the collection and the property are released through ReleaseCOM, which does nothing
        ' until intOutlookVersion has been set.
        ReleaseCOM(outProperties)
        ReleaseCOM(outFound)
        outFound = Nothing
        outProperties = Nothing
        Return ouvRetVal
        Exit Function
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "funcGetUserDefinedFieldValue_FromItem")
    End Function



    ''' <summary>
    ''' Applies the same conversion and default rules as funcGetUserDefinedFieldValue_FromItem, but
    ''' works on a UserProperties collection that the caller already holds. Only the found property
    ''' is released here; the collection stays with the caller, which can reuse it across several
    ''' reads.
    ''' </summary>
    Public Function funcGetUserDefinedFieldValue(ByRef objFields As Outlook.UserProperties, strPropName As String, intDataType As VariantType _
                                            , Optional varDefaultValue As Object = "") As Object

        Dim outFound As Outlook.UserProperty = Nothing
        Dim ClearDayToUseToPrepLastdayOfWeek As Date = DateSerial(4501, 1, 1)
        Dim ouvRetVal As Object = Nothing

        On Error Resume Next

        ' If objFields is Nothing, Find raises, Resume Next moves on with outFound still Nothing,
        ' and the default branch supplies the value.
        outFound = objFields.Find(strPropName)

        If outFound IsNot Nothing Then
            Select Case intDataType
                Case VariantType.Boolean
                    ouvRetVal = CBool(outFound.Value)

                Case VariantType.String
                    If CStr(varDefaultValue) <> "" And CStr(outFound.Value) = "" Then
                        ouvRetVal = CStr(varDefaultValue)
                    Else
                        ouvRetVal = CStr(outFound.Value)
                    End If

                Case VariantType.Integer, VariantType.Long
                    If IsNumeric(outFound.Value) Then
                        ouvRetVal = outFound.Value
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Double
                    If IsNumeric(outFound.Value) Then
                        ouvRetVal = CDbl(outFound.Value)
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Date
                    If IsDate(outFound.Value) Then
                        ouvRetVal = CDate(outFound.Value)
                    Else
                        If varDefaultValue <> "" Then
                            ouvRetVal = GetCuluturedDate(CStr(varDefaultValue))
                        Else
                            ouvRetVal = ClearDayToUseToPrepLastdayOfWeek
                        End If
                    End If

                Case VariantType.Currency
                    If IsDBNull(outFound.Value) Then
                        ouvRetVal = 0
                    Else
                        'Need error handling because some emails have sizes bigger than what outlook can handle
                        On Error Resume Next
                        ouvRetVal = CDbl(outFound.Value)
                        Err.Clear()
                    End If


                Case Else 'Not an Easy Data Type
            End Select
        Else
            'This item was not found on the mail item


            Select Case intDataType
                Case VariantType.Boolean
                    If IsNumeric(varDefaultValue) Then
                        ouvRetVal = CBool(varDefaultValue)
                    End If

                Case VariantType.String
                    If CStr(varDefaultValue) <> "" Then
                        ouvRetVal = CStr(varDefaultValue)
                    Else
                        ouvRetVal = ""
                    End If

                Case VariantType.Integer
                    If IsNumeric(varDefaultValue) Then
                        If CInt(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CInt(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Long
                    If IsNumeric(varDefaultValue) Then
                        If CLng(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CLng(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If
                Case VariantType.Double
                    If IsNumeric(varDefaultValue) Then
                        If CDbl(varDefaultValue) = 0 Then
                            ouvRetVal = 0
                        Else
                            ouvRetVal = CDbl(varDefaultValue)
                        End If
                    Else
                        ouvRetVal = 0
                    End If

                Case VariantType.Date
                    If varDefaultValue <> "" Then
                        ouvRetVal = varDefaultValue
                    Else
                        ouvRetVal = ClearDayToUseToPrepLastdayOfWeek
                    End If

                Case VariantType.Currency
                    ouvRetVal = 0
                Case Else
            End Select
        End If


        ChangePropertiesExitRoutine:
        ' Only the UserProperty obtained by Find is released; objFields belongs to the caller.
        ReleaseCOM(outFound)
        outFound = Nothing
        Return ouvRetVal
        Exit Function
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetUserDefinedFieldValue")
    End Function


    ' 9.3.1 removed 40 max string length on the big text values
    Public Function subFixLongProperty(ouiItem As Object, strToSave As String, strBaseName As String, Optional blnIgnoreErrors As Boolean = False)
        'ITEM OR FOLDER

        '1 Get count of properties needed
        '2 Loop thru the properties and save the field values
        '3 save the count

        Dim lngTotalProperties As Integer
        Dim lngCount As Long
        Dim outFound As Outlook.UserProperty

        ' Splits strToSave across numbered text properties strBaseName0, strBaseName1, ... of up
        ' to 1000 characters each, then records the last index in strBaseName & "Count". Any error
        ' jumps to the message routine below.
        On Error GoTo ChangePropertiesErrorRoutine

        ' The division gives a Double that is rounded into the Integer. Because the loop also runs
        ' index 0, the chunks always cover the whole text. For example, 2500 characters give 2.5,
        ' which rounds to 2, so indexes 0 to 2 hold characters 1–1000, 1001–2000 and 2001–2500. A
        ' 600-character text gives index 0 and an empty index 1.
        lngTotalProperties = Len(strToSave) / 1000
        For lngCount = 0 To lngTotalProperties
            outFound = ouiItem.UserProperties.Add(strBaseName & CStr(lngCount), Outlook.OlUserPropertyType.olText)
            outFound.Value = Mid(strToSave, (lngCount * 1000) + 1, 1000)
        Next lngCount

        ' The Count property holds the last index rather than the number of chunks, so a reader
        ' must loop from 0 to Count inclusive. Nothing here calls Save on the item, so when it is
        ' saved is left to the caller.
        outFound = ouiItem.UserProperties.Add(strBaseName & "Count", Outlook.OlUserPropertyType.olNumber)
        outFound.Value = lngTotalProperties

        ChangePropertiesExitRoutine:
        outFound = Nothing
        Exit Function
        ChangePropertiesErrorRoutine:
        ' Chunks added before the error stay on the item. With blnIgnoreErrors the function exits
        ' silently instead of showing the permission message.
        If Not blnIgnoreErrors Then
            MsgBox("Error saving " & strBaseName & " " & CONST_CHECK_PERMISSION, MsgBoxStyle.Critical, _
                             "Email to PDF for Outlook")
        End If
        Resume ChangePropertiesExitRoutine
    End Function


    'This is here to initialize the outlook object to avoid multiple instances of outlook in mem
    'subInitializeOutlookConnection
    Public Sub subGetOutlook(Optional olDefaultFolder As Outlook.OlDefaultFolders = Outlook.OlDefaultFolders.olFolderInbox)
        ' Resume Next covers the whole routine, so every failed attach or create just leaves oua
        ' Nothing and moves on to the next attempt.
        On Error Resume Next

        ' A running Outlook is reused first through GetObject, so no second instance is started
        ' while one is open.
        If oua Is Nothing Then
            oua = CType(GetObject(, "Outlook.Application"), Outlook.Application)
            If oua Is Nothing Then
                ' If attaching fails, a new instance is created, and then version-specific ProgIDs
                ' are tried from 16 down to 9 before the plain ProgID.
                oua = New Outlook.Application
                If oua Is Nothing Then
                    ' this is what fixed "new outlook 2016
                    oua = CType(CreateObject("Outlook.Application.16"), Outlook.Application)
                    If oua Is Nothing Then
                        oua = CType(CreateObject("Outlook.Application.15"), Outlook.Application)
                        If oua Is Nothing Then
                            oua = CType(CreateObject("Outlook.Application.14"), Outlook.Application)
                            If oua Is Nothing Then
                                oua = CType(CreateObject("Outlook.Application.12"), Outlook.Application)
                                If oua Is Nothing Then
                                    oua = CType(CreateObject("Outlook.Application.11"), Outlook.Application)
                                    If oua Is Nothing Then
                                        oua = CType(CreateObject("Outlook.Application.10"), Outlook.Application)
                                        If oua Is Nothing Then
                                            oua = CType(CreateObject("Outlook.Application.9"), Outlook.Application)
                                            If oua Is Nothing Then
                                                oua = CType(CreateObject("Outlook.Application"), Outlook.Application)
                                                If oua Is Nothing Then
                                                    ''DO NOTHING HERE
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' With no instance obtainable, the program is ended through subEnd.
            If oua Is Nothing Then
                subEnd()
            Else
                ' The version and HideCommandBars are worked out only when a session is newly
                ' attached. Later calls with oua already set keep the earlier values.
                intOutlookVersion = OutlookVersion2(oua)

                '20100219
                'Maybe add here a check to see if this instance of outlook
                'was launched externally and set flag so it can be closed in the 
                'EndTheProgram routine, like with the "Kill Object" call!
            End If
        End If

        If Not oua Is Nothing Then
            ' The namespace is fetched again on every call, including calls where oua already
            ' existed.
            ounCurrNameSpace = oua.GetNamespace("MAPI")
        End If

        ' When Outlook runs with no visible explorer, one is opened on the requested default
        ' folder (Inbox unless told otherwise) and activated. Explorers.Item is 1-based.
        If oua.ActiveExplorer Is Nothing Then
            If oua.Explorers.Count = 0 Then
                oua.Explorers.Add(GetDefaultFolder(olDefaultFolder), Outlook.OlFolderDisplayMode.olFolderDisplayNormal)
            End If
            oua.Explorers.Item(1).Activate()
        End If
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens a MAPI session through Outlook's CreateObject, writes the message class and form name
    ''' as two tagged properties onto the folder found by EntryID and StoreID, and returns True when
    ''' no error occurred at any step.
    ''' </summary>
    Public Function fncSetDefaultFolderMsgClass(oufCurrFolder, strMSGCLASSS, strFormName)
        'NEEDED TO TO CREATE MEETING MAP FORM
        'NEEDED TO TO CREATE MEETING MAP FORM

        'netMeetingMapFolder
        '(3-4) Note: The msgClass property of a folder object is no longer supported. If you need to signify the custom message class for a folder, you should add the following property to the folder PR_CONTAINER_CLASS = "IPM.Post.MyMessageClass" where MyMessageClass is your custom item's message class. The PR_CONTAINER_CLASS property can be easily added to folders in the Outlook user interface with the Folder Home Page. See Appendix A for instructions on how to add the property through the Folder Home Page.

        On Error Resume Next

        Dim omssMSGSessionX
        Dim omstFOLDERX
        Dim omsrFolderRow
        Dim omsrPropertyRow
        Dim omsrPropertyColumns
        Dim omsrPropertyColumn
        ' Logon is called with empty profile and password arguments. The folder is written only if
        ' the session creation and logon raised no error.
        omssMSGSessionX = oua.CreateObject("MAPI.Session")
        omssMSGSessionX.Logon("", "", False, False)

        If Err.Number = 0 Then
            omstFOLDERX = omssMSGSessionX.GetFolder(oufCurrFolder.EntryID, oufCurrFolder.StoreID)
            omsrPropertyRow = omstFOLDERX.Fields
            ' Update(True, True) commits both added fields to the folder in one call.
            omsrPropertyRow.Add(&H36E5001E, strMSGCLASSS)
            omsrPropertyRow.Add(&H36E6001E, strFormName)
            omstFOLDERX.Update(True, True)
        End If

        omsrPropertyRow = Nothing
        omstFOLDERX = Nothing
        omssMSGSessionX = Nothing

        ' Err is still set from any failed step because Resume Next only skips lines, so a failure
        ' anywhere above produces False.
        If Err.Number <> 0 Then
            fncSetDefaultFolderMsgClass = False
            Err.Clear()
        Else
            fncSetDefaultFolderMsgClass = True
        End If

        omstFOLDERX = Nothing
        omsrPropertyRow = Nothing
    End Function

    ''' <summary>
    ''' Builds a text path for a folder by walking up Parent until it reaches a folder whose name
    ''' matches a top-level folder of the namespace, then prefixes "\\". The result is the form that
    ''' funcFolderFromPath expects.
    ''' </summary>
    Public Function funcGetFullFolderPath(ByRef oufFolder As Outlook.MAPIFolder, oun As Outlook.NameSpace)
        Dim oufMAPIFolder As Outlook.MAPIFolder
        Dim strPathName, strLoopPath, strTopLoop As String
        Dim blnFound As Boolean
        Dim varSplitFolders, varFolders
        Dim strAllTopLoopFolders As String = ""


        On Error Resume Next

        strPathName = oufFolder.Name

        'Build Collection of top level folder
        For Each oufMAPIFolder In oun.Folders
            ' Top-level names are joined with ";", so Split also yields a trailing empty element;
            ' that element matches no folder name.
            strAllTopLoopFolders = strAllTopLoopFolders & oufMAPIFolder.Name & ";"
        Next

        varSplitFolders = Split(strAllTopLoopFolders, ";")

        oufMAPIFolder = oufFolder
        ' Example: for "Sub" inside "Inbox" inside top-level "Mailbox - X", the first pass adds
        ' "Inbox\" to give "Inbox\Sub". The second pass finds "Mailbox - X" in the list and
        ' returns "\\Mailbox - X\Inbox\Sub".
        While (blnFound = False)
            oufMAPIFolder = oufMAPIFolder.Parent

            strTopLoop = oufMAPIFolder.Name

            blnFound = False
            For Each varFolders In varSplitFolders
                If varFolders = strTopLoop Then
                    blnFound = True
                End If
            Next

            If blnFound = False Then
                strPathName = strTopLoop & "\" & strPathName
            Else
                strPathName = "\\" & strTopLoop & "\" & strPathName
            End If
        End While

        Return strPathName

funcGetFullFolderPathExitRoutine:
        oufMAPIFolder = Nothing
        Exit Function
    End Function

    ''' <summary>
    ''' Looks up a folder by EntryID and StoreID first and falls back to a text path when the IDs
    ''' give nothing. The Resume Next set next replaces the error jump, so lookup failures just lead
    ''' to the fallback or to Nothing.
    ''' </summary>
    Public Function GetFolderFromEntryIDStoreID(ByVal EntryID As String, ByVal StoreID As String, Optional strFolderPath As String = "") As Outlook.MAPIFolder
        On Error GoTo GetFolderFromEntryIDStoreIDExitRoutine
        Dim omfReturn As Outlook.MAPIFolder = Nothing
        On Error Resume Next
        omfReturn = GetOutlookFolderFromStoreIDEntryID(EntryID, StoreID)
        Err.Clear()
        If omfReturn Is Nothing Then
            If strFolderPath <> "" Then
                'note, for the path to work you have to pick the "IPM.Folder" to get non contact folders or it does not figure out path correctly.
                omfReturn = funcFolderFromPath(strFolderPath)
            End If
        End If
        GetFolderFromEntryIDStoreID = omfReturn
        Exit Function
        GetFolderFromEntryIDStoreIDExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetFolderFromEntryIDStoreID")
    End Function

    ''' <summary>
    ''' Turns a text path into a folder. A path containing "\" is walked from its store name
    ''' downwards. A path without one is treated as a recipient name, and that user's shared Inbox
    ''' is opened. Blank paths return Nothing.
    ''' </summary>
    Public Function funcFolderFromPath(ByVal strPath As String, Optional blnReportError As Boolean = False) As Outlook.MAPIFolder
        Dim varSplit As Object = Nothing
        Dim intCount As Integer = 0
        Dim oufLoopFolder As Outlook.MAPIFolder = Nothing
        Dim ourCurrUser As Outlook.Recipient = Nothing
        Dim strAllSubFolders As String = ""

        On Error GoTo funcFolderFromPathErrorRoutine


        If Trim(strPath) <> "" Then
            'I am in a folder
            varSplit = Split(strPath, "\")

            'Handle no mailbox being passed
            If UBound(varSplit) > 0 Then
                'ANS Projects\MyFolder
                strAllSubFolders = DecodeFolderName(varSplit(2))
                ' Each name is decoded before use, so the %5C, %2F and %25 escapes in a path
                ' become real characters in folder names.
                oufLoopFolder = ounCurrNameSpace.Folders(strAllSubFolders)

                'Say there are 4 items in varsplit. With 0 base array, it would return 3 meaning total array is 4
                For intCount = 3 To UBound(varSplit)
                    strAllSubFolders = DecodeFolderName(varSplit(intCount))
                    oufLoopFolder = oufLoopFolder.Folders(strAllSubFolders)
                Next
            Else
                'Risky coding. Could be a folder in the store root or the path might just be the mailbox with a . in it
                ourCurrUser = ounCurrNameSpace.CreateRecipient(varSplit(0))
                oufLoopFolder = ounCurrNameSpace.GetSharedDefaultFolder(ourCurrUser, Outlook.OlDefaultFolders.olFolderInbox)
            End If

            ' A failed lookup that raises jumps to the error routine and returns Nothing without
            ' this message. The message appears only when a lookup hands back Nothing without
            ' raising.
            If oufLoopFolder Is Nothing Then
                If blnReportError = True Then
                    MsgBox("Cannot access the specified path!" & vbCrLf & _
                                           "Please make sure it exists and you have the appropriate permission!" & vbCrLf & _
                                           strAllSubFolders, MsgBoxStyle.Critical, _
                                           "Email to PDF for Outlook")
                End If
            End If

        End If

        Return oufLoopFolder

funcFolderFromPathExitRoutine:
        ourCurrUser = Nothing
        Exit Function
funcFolderFromPathErrorRoutine:
        Resume funcFolderFromPathExitRoutine
    End Function

    ''' <summary>
    ''' Reverses the escapes used in folder path segments and trims the result. %25 is decoded last
    ''' so that an escaped percent sign is not read as a new escape. For example, "A%255CB" becomes
    ''' "A%5CB" and not "A\B".
    ''' </summary>
    Public Function DecodeFolderName(ByVal strRawFolder As String) As String
        On Error GoTo DecodeFolderNameExitRoutine
        Dim strTempFolder As String = ""

        strTempFolder = Replace(strRawFolder, "%5C", "\")
        strTempFolder = Replace(strTempFolder, "%2F", "/")
        strTempFolder = Replace(strTempFolder, "%25", "%")

        Return Trim(strTempFolder)
        Exit Function
        DecodeFolderNameExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "CommonDBCodes.DecodeFolderName")
    End Function

    ''' <summary>
    ''' Expands %USERNAME% through a WScript.Shell object. If the shell object cannot be created,
    ''' the result is Nothing.
    ''' </summary>
    Public Function GetLoginUserName() As String
        'Objects
        On Error Resume Next
        Dim wso
        Dim strNetworkName As String = Nothing
        Dim strLoginUserName As String = Nothing

        wso = fncCreateObject("Wscript.Shell")

        If Not wso Is Nothing Then
            strNetworkName = CStr(wso.ExpandEnvironmentStrings("%USERDOMAIN%"))
            strLoginUserName = CStr(wso.ExpandEnvironmentStrings("%USERNAME%"))
        End If

        'Needed to release COM objects
        wso = Nothing

        Return strLoginUserName
    End Function

    ''' <summary>
    ''' Same expansion of %USERNAME% through WScript.Shell, returning Nothing when the shell object
    ''' is unavailable.
    ''' </summary>
    Public Function GetADUserName() As String
        'Objects
        On Error Resume Next
        Dim wso
        Dim strLoginUserName As String = Nothing

        wso = fncCreateObject("Wscript.Shell")

        If Not wso Is Nothing Then
            strLoginUserName = CStr(wso.ExpandEnvironmentStrings("%USERNAME%"))
        End If

        'Needed to release COM objects
        wso = Nothing

        Return strLoginUserName
    End Function

    ''' <summary>
    ''' Drops the shared references so that the next subGetOutlook attaches afresh.
    ''' intOutlookVersion is left as it is, so ReleaseCOM keeps releasing objects.
    ''' </summary>
    Public Sub subKillOutlookObjects()
        On Error Resume Next
        oufApplicationFolder = Nothing
        ounCurrNameSpace = Nothing
        oua = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the cached major version. On first use it connects if needed and parses oua.Version.
    ''' </summary>
    Public Function OutlookVersion() As Integer
        On Error GoTo OutlookVersionExitRoutine

        If intOutlookVersion = 0 Then
            If oua Is Nothing Then
                subGetOutlook()
            End If
            intOutlookVersion = fncGetVersion(oua.Version)
        End If

        Return intOutlookVersion

        Exit Function
OutlookVersionExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetOVersion")
    End Function

    ''' <summary>
    ''' Parses the version of the given Application, stores it in intOutlookVersion and sets
    ''' HideCommandBars to True from version 14 onwards.
    ''' </summary>
    Public Function OutlookVersion2(ouaTemp As Object) As Integer
        On Error GoTo OutlookVersion2ExitRoutine

        intOutlookVersion = fncGetVersion(ouaTemp.Version)
        If intOutlookVersion >= 14 Then
            HideCommandBars = True
        Else
            HideCommandBars = False
        End If
        Return intOutlookVersion

        Exit Function
OutlookVersion2ExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookVersion2")
    End Function

    Private Function fncGetVersion(ByVal strVersion As String) As Integer
        'To get version of outlook simple to turn into a number to check
        Dim intFind As Integer
        intFind = InStr(1, strVersion, ".")
        strVersion = Left(strVersion, intFind - 1)
        Return CInt(strVersion)
    End Function

    ''' <summary>
    ''' Shows the folder picker in front of Outlook, then returns focus to the calling form.
    ''' PickFolder returns Nothing when the user cancels.
    ''' </summary>
    Public Function funcPickOutlookFolder(ByRef frmToReactiveate As Object) As Outlook.MAPIFolder
        Dim oufPickedFolder As Outlook.MAPIFolder = Nothing
        Dim outCurrExplorer As Outlook.Explorer = Nothing

        On Error Resume Next
        If oua Is Nothing Then
            subGetOutlook()
        End If
        outCurrExplorer = oua.ActiveExplorer

        outCurrExplorer.Activate()
        ' Outlook's window is brought to the foreground by its caption so that the picker dialog
        ' does not open behind the calling form.
        AppActivate(oua.ActiveWindow.caption)
        oufPickedFolder = ounCurrNameSpace.PickFolder

        ''Force WRS back in focus
        If frmToReactiveate IsNot Nothing Then
            ' The caller's form is reactivated by its Text caption and then given focus.
            AppActivate(frmToReactiveate.Text)
            frmToReactiveate.Focus()
        End If

        Err.Clear()

        ' The explorer reference is released explicitly only for versions above 14.
        If intOutlookVersion > 14 Then
            ReleaseCOM(outCurrExplorer)
        End If

        outCurrExplorer = Nothing

        Return oufPickedFolder
    End Function

    Public Function fncFindDomain(ByVal strEmail As String) As String
        On Error Resume Next
        Dim intFind As Integer
        fncFindDomain = Nothing
        intFind = InStr(1, strEmail, "@")
        If intFind > 0 Then
            fncFindDomain = Mid(strEmail, intFind + 1)
        End If
    End Function
    ''' <summary>
    ''' Reads the current Err.Description, so it must be called before anything clears Err.
    ''' </summary>
    Public Function fncFormsCacheError() As String
        fncFormsCacheError = "Error with Outlook form cache!" & vbCrLf & vbCrLf & Err.Description
    End Function


    ''' <summary>
    ''' Opens an item by EntryID, adding StoreID when it is not empty. Lookup errors are swallowed,
    ''' so an invalid or empty ID returns Nothing.
    ''' </summary>
    Public Function GetItemFromID(ByVal EntryID As String, Optional StoreID As String = "") As Object
        On Error GoTo GetItemFromIdExitRoutine
        GetItemFromID = Nothing

        ' subGetRootCurrent also opens an explorer if none exists, so that this lookup runs
        ' against a live session.
        If ounCurrNameSpace Is Nothing Then
            subGetRootCurrent()
        End If

        If Not ounCurrNameSpace Is Nothing Then
            On Error Resume Next
            If StoreID <> "" Then
                GetItemFromID = ounCurrNameSpace.GetItemFromID(EntryID, StoreID)
            Else
                GetItemFromID = ounCurrNameSpace.GetItemFromID(EntryID)
            End If
            Err.Clear()
        Else
            On Error Resume Next
            If StoreID <> "" Then
                GetItemFromID = oua.GetNamespace("MAPI").GetItemFromID(EntryID, StoreID)
            Else
                GetItemFromID = oua.GetNamespace("MAPI").GetItemFromID(EntryID)
            End If
            Err.Clear()
        End If

        Exit Function
GetItemFromIdExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetItemFromID")
    End Function

    ''' <summary>
    ''' Opens a folder by EntryID with an optional StoreID, following the same namespace setup and
    ''' fallback as GetItemFromID. Lookup errors give Nothing.
    ''' </summary>
    Public Function GetOutlookFolderFromStoreIDEntryID(ByVal EntryID As String, Optional StoreID As String = "")

        On Error GoTo GetOutlookFolderFromStoreIDEntryIDExitRoutine
        Dim omfReturn As Outlook.MAPIFolder = Nothing

        If ounCurrNameSpace Is Nothing Then
            subGetRootCurrent()
        End If

        If Not ounCurrNameSpace Is Nothing Then
            On Error Resume Next
            If StoreID <> "" Then
                omfReturn = ounCurrNameSpace.GetFolderFromID(EntryID, StoreID)
            Else
                omfReturn = ounCurrNameSpace.GetFolderFromID(EntryID)
            End If
            Err.Clear()
        Else
            On Error Resume Next
            If StoreID <> "" Then
                omfReturn = oua.GetNamespace("MAPI").GetFolderFromID(EntryID, StoreID)
            Else
                omfReturn = oua.GetNamespace("MAPI").GetFolderFromID(EntryID)
            End If
            Err.Clear()
        End If


        GetOutlookFolderFromStoreIDEntryID = omfReturn


        Exit Function
GetOutlookFolderFromStoreIDEntryIDExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetOutlookFolderFromStoreIDEntryID")
    End Function

    ''' <summary>
    ''' Returns one of the default folders of the current profile, or Nothing if the namespace
    ''' cannot supply it.
    ''' </summary>
    Public Function GetDefaultFolder(ByVal FolderType As Outlook.OlDefaultFolders) As Outlook.MAPIFolder
        On Error GoTo GetDefaultFolderExitRoutine
        Dim oufReturn As Outlook.MAPIFolder = Nothing

        If ounCurrNameSpace Is Nothing Then
            subGetRootCurrent()
        End If

        If Not ounCurrNameSpace Is Nothing Then
            On Error Resume Next
            oufReturn = ounCurrNameSpace.GetDefaultFolder(FolderType)
            Err.Clear()
        Else
            On Error Resume Next
            oufReturn = oua.GetNamespace("MAPI").GetDefaultFolder(FolderType)
            Err.Clear()
        End If

        GetDefaultFolder = oufReturn


        Exit Function
GetDefaultFolderExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetDefaultFolder")
    End Function

    ''' <summary>
    ''' Makes sure oua and ounCurrNameSpace exist and that at least one explorer is displayed.
    ''' </summary>
    Public Sub subGetRootCurrent(Optional intDefaultfolder As Outlook.OlDefaultFolders = Outlook.OlDefaultFolders.olFolderInbox)
        Dim oinExplorers As Outlook.Explorer
        Dim oufDefaultFolder As Outlook.MAPIFolder

        On Error Resume Next
        If oua Is Nothing Then
            subGetOutlook()
        End If


        ' The namespace is set before GetDefaultFolder is called below. Otherwise GetDefaultFolder
        ' would call back into this routine because it checks ounCurrNameSpace first.
        If ounCurrNameSpace Is Nothing Then
            On Error Resume Next
            ounCurrNameSpace = oua.GetNamespace("MAPI")
        End If

        If oua Is Nothing Then
            Exit Sub
        End If

        If ounCurrNameSpace Is Nothing Then
            Exit Sub
        End If

        ' A new explorer is opened on the requested default folder only when none exists. An
        ' existing one is left as it is.
        If oua.Explorers.Count = 0 Then
            oufDefaultFolder = GetDefaultFolder(intDefaultfolder)
            oinExplorers = oua.Explorers.Add(oufDefaultFolder, Outlook.OlFolderDisplayMode.olFolderDisplayNormal)
            oinExplorers.Display()
        End If
        oufDefaultFolder = Nothing
        oinExplorers = Nothing
        Err.Clear()
        Exit Sub
InitializeOutlookConnectionExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "InitializeOutlookConnection")
    End Sub

    ''' <summary>
    ''' Classifies a path in the same way as funcFolderFromPath: "Folder" if it contains "\",
    ''' "MailBox" if it does not, and "" for a blank path or an error.
    ''' </summary>
    Public Function fncFolderFromPathType(ByVal strPath As String) As String
        On Error GoTo ErrorRoutine
        If Trim(strPath) <> "" Then
            'I am in a folder
            Dim varSplit As Object = Split(strPath, "\")
            If UBound(varSplit) > 0 Then
                fncFolderFromPathType = "Folder"
            Else
                fncFolderFromPathType = "MailBox"
            End If
        Else
            fncFolderFromPathType = ""
        End If
ExitRoutine:
        Exit Function
ErrorRoutine:
        fncFolderFromPathType = ""
        Resume ExitRoutine
    End Function

    ''' <summary>
    ''' Runs the command-bar control with ID 1751 on the inspector when it is found and enabled.
    ''' </summary>
    Public Sub DisableCCBCC(ByRef ouiCurrInspector As Object)
        Dim oomcbCommandBarItem As Object
        ' The Static flag persists for the whole process. After the control has been run once,
        ' later calls do nothing for any inspector.
        Static blnCCBCCEnabled As Boolean
        On Error Resume Next
        If blnCCBCCEnabled = False Then
            oomcbCommandBarItem = ouiCurrInspector.CommandBars.FindControl(, 1751)
            Err.Clear()
            If Not oomcbCommandBarItem Is Nothing Then
                If oomcbCommandBarItem.Enabled = True Then
                    blnCCBCCEnabled = True
                    oomcbCommandBarItem.Execute()
                End If
            End If
        End If
        oomcbCommandBarItem = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Tries CreateObject first and then Outlook's own CreateObject when a session is attached.
    ''' Returns Nothing if both fail.
    ''' </summary>
    Public Function fncCreateObject(ByVal strClass As String)
        'Tries to create the Object inthe correct way.

        'Best way
        On Error Resume Next
        Dim frmLinked As Object
        frmLinked = CreateObject(strClass)
        Err.Clear()

        If frmLinked Is Nothing Then
            If oua IsNot Nothing Then
                On Error Resume Next
                frmLinked = oua.CreateObject(strClass)
                Err.Clear()
            End If
        End If

        If Not frmLinked Is Nothing Then
            fncCreateObject = frmLinked
        Else
            fncCreateObject = Nothing
        End If

        Err.Clear()
    End Function


    ''' <summary>
    ''' Maps category colour indexes 1 to 25 to names and 0 or -1 to "No color assigned.". Any other
    ''' index gives "".
    ''' </summary>
    Public Function GetOutlookCategoryColorName(ColorIndex As Integer) As String
        Dim ColorName As String = ""

        On Error GoTo GetOutlookCategoryColorNameExitRoutine
        Select Case ColorIndex
            Case 1
                ColorName = "Red"
            Case 2
                ColorName = "Orange"
            Case 3
                ColorName = "Peach"
            Case 4
                ColorName = "Yellow"
            Case 5
                ColorName = "Green"
            Case 6
                ColorName = "Teal"
            Case 7
                ColorName = "Olive"
            Case 8
                ColorName = "Blue"
            Case 9
                ColorName = "Purple"
            Case 10
                ColorName = "Maroon"
            Case 11
                ColorName = "Steel"
            Case 12
                ColorName = "Dark Steel"
            Case 13
                ColorName = "Gray"
            Case 14
                ColorName = "Dark Gray"
            Case 15
                ColorName = "Black"
            Case 16
                ColorName = "Dark Red"
            Case 17
                ColorName = "Dark Orange"
            Case 18
                ColorName = "Dark Peach"
            Case 19
                ColorName = "Dark Yellow"
            Case 20
                ColorName = "Dark Green"
            Case 21
                ColorName = "Dark Teal"
            Case 22
                ColorName = "Dark Olive"
            Case 23
                ColorName = "Dark Blue"
            Case 24
                ColorName = "Dark Purple"
            Case 25
                ColorName = "Dark Maroon"
            Case 0, -1 'Lightish greyish pink
                ColorName = "No color assigned."
        End Select

        GetOutlookCategoryColorName = ColorName
        Exit Function

GetOutlookCategoryColorNameExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetOutlookCategoryColorName")
    End Function

    ''' <summary>
    ''' Returns the Color for the same 0 to 25 and -1 indexes used by GetOutlookCategoryColorName.
    ''' ColorTranslator.FromOle reads each integer as an OLE colour. Any other index falls through
    ''' the Select and returns the default Color value.
    ''' </summary>
    Public Function GetOleColorFromColorIndex(intColorIndex As Integer) As System.Drawing.Color
        Dim clrTempColor As Color
        On Error GoTo GetOleColorFromColorIndexExitRoutine
        Select Case intColorIndex
            Case 0, -1
                'Lightish greyish pink
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(15060675)
            Case 1
                'Dark to brighter red
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(6972388)
            Case 2
                'Dark to brighter orange
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(5543156)
            Case 3
                'Dark to brighter peach
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(5032703)
            Case 4
                'Dark to brighter yellow
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(5569023)
            Case 5
                'Dark to brighter green
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(8049027)
            Case 6
                'Dark to brighter teal
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(11915899)
            Case 7
                'Dark to brighter olive
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(9093552)
            Case 8
                'Dark to brighter blue
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(14261106)
            Case 9
                'Dark to brighter purple
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(13727890)
            Case 10
                'Dark to brighter maroon
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(10650307)
            Case 11
                'Greyish Blue
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(14535876)
            Case 12
                'Dark Greyish Blue
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(7689799)
            Case 13
                'Darkish Grey
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(10855845)
            Case 14
                'Dark bluish grey
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(5197647)
            Case 15
                'General dark black
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(0)
            Case 16
                'Dark red
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(2366888)
            Case 17
                'Dark orange
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(871852)
            Case 18
                'Dark peach
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(96424)
            Case 19
                'Dark yellow
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(102805)
            Case 20
                'Dark green
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(2782772)
            Case 21
                'Dark green
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(6388013)
            Case 22
                'dark greenish teal
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(3696988)
            Case 23
                'Dark blueish teal
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(9326634)
            Case 24
                'Dark purplish blueish
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(9253198)
            Case 25
                'Dark purple shade
                'RGB from Outlook gathered from the custom color selection
                clrTempColor = ColorTranslator.FromOle(6108800)
        End Select

        GetOleColorFromColorIndex = clrTempColor
        Exit Function

GetOleColorFromColorIndexExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetOleColorFromColorIndex")
    End Function

    ''' <summary>
    ''' Picks a translator by the lower-cased field name, so "Importance" and "importance" both
    ''' work. Unknown field names return the raw value as a String.
    ''' </summary>
    Public Function GetEnumString(strField As String, intValue As Object) As String
        Select Case LCase(strField)
            Case "importance"
                GetEnumString = GetImportance(intValue)
            Case "flagstatus"
                GetEnumString = GetFlagStatus(intValue)
            Case "flagicon"
                GetEnumString = GetFlagIcon(intValue)
            Case "sensitivity"
                GetEnumString = GetSensitivity(intValue)
            Case "bodyformat"
                GetEnumString = GetBodyFormat(intValue)
            Case "busystatus"
                GetEnumString = GetBusyStatus(intValue)
            Case "downloadstate"
                GetEnumString = GetDownloadState(intValue)
            Case "status"
                GetEnumString = GetTaskStatus(intValue)
            Case "meetingstatus"
                GetEnumString = GetMeetingStatus(intValue)
            Case "netmeetingtype"
                GetEnumString = GetNetMeetingType(intValue)
            Case "gender"
                GetEnumString = GetContactGender(intValue)
            Case "selectedmailingaddress"
                GetEnumString = GetContactSelectedMailingAddress(intValue)
            Case "delegationstate"
                GetEnumString = GetDelegationState(intValue)
            Case "ownership"
                GetEnumString = GetOwnership(intValue)
            Case "responsestatus"
                GetEnumString = GetResponseStatus(intValue)
            Case "recurrencestate"
                GetEnumString = GetRecurrenceState(intValue)
            Case Else
                GetEnumString = intValue
        End Select
    End Function

    ''' <summary>
    ''' Zero gives "False"; any other value gives "True".
    ''' </summary>
    Public Function GetBoolean(intValue As Object) As String
        If intValue = 0 Then
            GetBoolean = "False"
        Else
            GetBoolean = "True"
        End If
    End Function
    ''' <summary>
    ''' Each translator below uses Case Else for its zero or default label, so out-of-range numbers
    ''' get that label as well. Here, 0 and 7 both give "Low".
    ''' </summary>
    Public Function GetImportance(intValue As Object) As String
        Select Case intValue
            Case 1
                GetImportance = "Normal"
            Case 2
                GetImportance = "High"
            Case Else
                GetImportance = "Low"
        End Select
    End Function
    Public Function GetFlagStatus(intValue As Object) As String
        Select Case intValue
            Case 1
                GetFlagStatus = "Complete"
            Case 2
                GetFlagStatus = "Marked"
            Case Else
                GetFlagStatus = "None"
        End Select
    End Function
    Public Function GetFlagIcon(intValue As Object) As String
        Select Case intValue
            Case 1
                GetFlagIcon = "Purple"
            Case 2
                GetFlagIcon = "Orange"
            Case 3
                GetFlagIcon = "Green"
            Case 4
                GetFlagIcon = "Yellow"
            Case 5
                GetFlagIcon = "Blue"
            Case 6
                GetFlagIcon = "Red"
            Case Else
                GetFlagIcon = "None"
        End Select
    End Function
    Public Function GetSensitivity(intValue As Object) As String
        Select Case intValue
            Case 1
                GetSensitivity = "Personal"
            Case 2
                GetSensitivity = "Private"
            Case 3
                GetSensitivity = "Confidential"
            Case Else
                GetSensitivity = "Normal"
        End Select
    End Function
    Public Function GetBodyFormat(intValue As Object) As String
        Select Case intValue
            Case 1
                GetBodyFormat = "Plain"
            Case 2
                GetBodyFormat = "HTML"
            Case 3
                GetBodyFormat = "Rich Text"
            Case Else
                GetBodyFormat = "Unspecified"
        End Select
    End Function
    Public Function GetBusyStatus(intValue As Object) As String
        Select Case intValue
            Case 1
                GetBusyStatus = "Tentative"
            Case 2
                GetBusyStatus = "Busy"
            Case 3
                GetBusyStatus = "Out of Office"
            Case Else
                GetBusyStatus = "Free"
        End Select
    End Function
    Public Function GetDownloadState(intValue As Object) As String
        ' Only 1 counts as a full item; every other value reads as header only.
        If intValue = 1 Then
            GetDownloadState = "Full Item"
        Else
            GetDownloadState = "Header Only"
        End If
    End Function
    Public Function GetTaskStatus(intValue As Object) As String
        Select Case intValue
            Case 1
                GetTaskStatus = "In Progress"
            Case 2
                GetTaskStatus = "Completed"
            Case 3
                GetTaskStatus = "Waiting"
            Case 4
                GetTaskStatus = "Deferred"
            Case Else
                GetTaskStatus = "Not Started"
        End Select
    End Function
    ''' <summary>
    ''' Only 1, 3 and 5 have names; 0, 2, 4 and anything else give "Non-Meeting".
    ''' </summary>
    Public Function GetMeetingStatus(intValue As Object) As String
        Select Case intValue
            Case 1
                GetMeetingStatus = "Meeting"
            Case 3
                GetMeetingStatus = "Received"
            Case 5
                GetMeetingStatus = "Canceled"
            Case Else
                GetMeetingStatus = "Non-Meeting"
        End Select
    End Function
    Public Function GetNetMeetingType(intValue As Object) As String
        Select Case intValue
            Case 1
                GetNetMeetingType = "Net Show"
            Case 2
                GetNetMeetingType = "Exchange Conferencing"
            Case Else
                GetNetMeetingType = "Net Meeting"
        End Select
    End Function
    Public Function GetContactGender(intValue As Object) As String
        Select Case intValue
            Case 1
                GetContactGender = "Female"
            Case 2
                GetContactGender = "Male"
            Case Else
                GetContactGender = "Unspecified"
        End Select
    End Function
    Public Function GetContactSelectedMailingAddress(intValue As Object) As String
        Select Case intValue
            Case 1
                GetContactSelectedMailingAddress = "Home"
            Case 2
                GetContactSelectedMailingAddress = "Business"
            Case 3
                GetContactSelectedMailingAddress = "Other"
            Case Else
                GetContactSelectedMailingAddress = "None"
        End Select
    End Function
    Public Function GetDelegationState(intValue As Object) As String

        Select Case intValue
            Case 1
                GetDelegationState = "Delegation Unknown"
            Case 2
                GetDelegationState = "Delegation Accepted"
            Case 3
                GetDelegationState = "Delegation Declined"
            Case Else
                GetDelegationState = "Not Delegated"
        End Select
    End Function
    Public Function GetOwnership(intValue As Object) As String
        Select Case intValue
            Case 1
                GetOwnership = "Delegated Task"
            Case 2
                GetOwnership = "Own Task"
            Case Else
                GetOwnership = "New Task"
        End Select
    End Function

    Public Function GetResponseStatus(intValue As Object) As String
        Select Case intValue
            Case 1
                GetResponseStatus = "Organized"
            Case 2
                GetResponseStatus = "Tentative"
            Case 3
                GetResponseStatus = "Accepted"
            Case 4
                GetResponseStatus = "Declined"
            Case 5
                GetResponseStatus = "Not Responded"
            Case Else
                GetResponseStatus = "None"
        End Select
    End Function

    ''' <summary>
    ''' Values 0 to 3 are named and anything else gives "None". The master label ends with a space,
    ''' so text comparisons against it must include that space.
    ''' </summary>
    Public Function GetRecurrenceState(intValue As Object) As String
        'Indicates whether an AppointmentItem is part of a recurring appointment. Read-only OlRecurrenceState.
        Select Case intValue
            Case 2
                GetRecurrenceState = "Appointment Occurrence"
            Case 1
                GetRecurrenceState = "Appointment Master "
            Case 3
                GetRecurrenceState = "Appointment Exception"
            Case 0
                GetRecurrenceState = "Appointment Not Recurring"
            Case Else
                GetRecurrenceState = "None"
        End Select
    End Function

    ''' <summary>
    ''' Shows any object with a ShowDialog method modally. Errors, including a missing method, are
    ''' swallowed.
    ''' </summary>
    Public Sub ShowFormModal(ByVal frmWindow As Object)
        On Error Resume Next
        frmWindow.ShowDialog()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' True only for a recurring AppointmentItem that is not the series master. Every other input,
    ''' including Nothing, returns the default False.
    ''' </summary>
    Public Function IsRecurrenceAppointmentOccurence(objItem As Object) As Boolean
        On Error GoTo IsRecurrenceAppointmentOccurenceExitRoutine
        If Not objItem Is Nothing Then
            If TypeOf (objItem) Is Outlook.AppointmentItem Then
                If objItem.IsRecurring = True Then
                    If objItem.RecurrenceState <> Outlook.OlRecurrenceState.olApptMaster Then
                        IsRecurrenceAppointmentOccurence = True
                    End If
                End If
            End If
        End If
        Exit Function
IsRecurrenceAppointmentOccurenceExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "IsRecurrenceAppointmentOccurence")
    End Function

    ''' <summary>
    ''' Returns the master itself, or for any other recurring item the occurrence that starts at the
    ''' item's own Start taken from its pattern. A non-recurring item returns Nothing.
    ''' </summary>
    Public Function GetRecurrenceAppointment(objRecurringAppointment As Outlook.AppointmentItem) As Object
        On Error GoTo GetRecurrenceAppointmentExitRoutine
        Dim outPattern As Outlook.RecurrencePattern
        Dim outRecAppointment As Object

        If Not objRecurringAppointment Is Nothing Then
            If objRecurringAppointment.IsRecurring = True Then
                If objRecurringAppointment.RecurrenceState = Outlook.OlRecurrenceState.olApptMaster Then
                    GetRecurrenceAppointment = objRecurringAppointment
                Else
                    outPattern = objRecurringAppointment.GetRecurrencePattern
                    outRecAppointment = outPattern.GetOccurrence(objRecurringAppointment.Start)
                    If Not outRecAppointment Is Nothing Then
                        GetRecurrenceAppointment = outRecAppointment
                    End If
                    outPattern = Nothing
                    outRecAppointment = Nothing
                End If
            End If
        End If

        Exit Function
GetRecurrenceAppointmentExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetRecurrenceAppointment")
    End Function

    ''' <summary>
    ''' Returns the occurrence at dtStart. GetOccurrence raises when no occurrence starts at that
    ''' time, and the error goes to the global handler.
    ''' </summary>
    Public Function GetOccurenceAppointmentOnly(objRecurringAppointment As Outlook.AppointmentItem, dtStart As Date) As Outlook.AppointmentItem
        On Error GoTo GetOccurenceAppointmentOnlyExitRoutine
        Dim outPattern As Outlook.RecurrencePattern
        Dim outRecAppointment As Outlook.AppointmentItem

        If Not objRecurringAppointment Is Nothing Then
            If objRecurringAppointment.IsRecurring = True Then
                outPattern = objRecurringAppointment.GetRecurrencePattern
                outRecAppointment = outPattern.GetOccurrence(dtStart)
                If Not outRecAppointment Is Nothing Then
                    GetOccurenceAppointmentOnly = outRecAppointment
                End If
                outPattern = Nothing
                outRecAppointment = Nothing
            End If
        End If

        Exit Function
GetOccurenceAppointmentOnlyExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetOccurenceAppointmentOnly")
    End Function

    ''' <summary>
    ''' True only when TypeName of Outlook's active window is "Inspector". When there is no active
    ''' window, the result is False.
    ''' </summary>
    Public Function IsActiveWindowOfInspector() As Boolean
        'Using this because the split email check happens even in oui
        'which causes an error just by trying to load it. Use this to
        'prevent this check when working with an item instead of in the OOM context
        'The only mistake in this calls is working with an OOM mail item not the selected item
        On Error Resume Next

        Dim objTempWindow As Object = Nothing
        Dim strOWWindowClass As String

        'OOM Documentation
        'http://msdn.microsoft.com/EN-US/library/cc513900(v=OFFICE.11).aspx
        'http://msdn2.microsoft.com/en-us/library/ms268971.aspx

        'Gets the currently active window
        objTempWindow = oua.ActiveWindow()
        Err.Clear()
        On Error Resume Next
        If Not objTempWindow Is Nothing Then
            strOWWindowClass = TypeName(objTempWindow)
            ' for inspectors it will be "Inspector" - for explorers it can be "ExplorerClass" - for IE folders it is "IEWindowClass"
            If strOWWindowClass = "Inspector" Then
                IsActiveWindowOfInspector = True
            End If
        End If
        Err.Clear()
        objTempWindow = Nothing
        Exit Function
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OOM.IsActiveWindowOfInspector")
    End Function


    ''' <summary>
    ''' Treats the StoreID as hex text, turns each pair of digits into a character and removes
    ''' nulls. It then returns the text from the drive letter before the first ":\" onwards, or ""
    ''' when there is none.
    ''' </summary>
    Public Function GetPathFromStoreID(ByVal sStoreID As String) As String
        On Error Resume Next

        Dim lHexPos As Long
        Dim lChrPos As Long
        Dim sOutLookPath As String = ""

        ' Mid takes two hex digits at a time, and "&h" lets CInt read them as a hexadecimal byte.
        For lHexPos = 1 To Len(sStoreID) Step 2
            sOutLookPath = sOutLookPath & Chr(CInt("&h" & Mid$(sStoreID, lHexPos, 2)))
        Next

        sOutLookPath = _
            Replace$(sOutLookPath, Chr(0), vbNullString)

        'World Wide Web settings...
        lChrPos = InStr(sOutLookPath, ":\")
        ' lChrPos points at the colon, so keeping Len - (lChrPos - 2) characters from the right
        ' starts one character earlier. For example, "xxC:\d\f.pst" has the colon at 4 and keeps
        ' 10 characters, "C:\d\f.pst".
        If lChrPos <> 0 Then
            GetPathFromStoreID = _
                Right(sOutLookPath, Len(sOutLookPath) - (lChrPos - 2))
        End If
    End Function

    ''' <summary>
    ''' Any message class containing IPM.TASK gives "task". Every other class, mail included, gives
    ''' "appointment".
    ''' </summary>
    Public Function GetItemTypeName(ouiItem As Object) As String
        On Error GoTo ExitRoutine
        Dim sClass As String
        sClass = UCase(ouiItem.MessageClass)

        If InStr(sClass, "IPM.TASK") > 0 Then
            GetItemTypeName = "task"
        Else
            GetItemTypeName = "appointment"
        End If

        Err.Clear()

        Exit Function
ExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetItemTypeName")
    End Function

    ''' <summary>
    ''' Returns the current item of an open inspector, or the explorer's selection. With
    ''' blnOptionSelection the whole Selection collection is returned instead of its first item.
    ''' </summary>
    Public Function GetSelectedOutlookItem(Optional blnOptionSelection As Boolean = False) As Object
        Dim ouiCurrSelection As Object = Nothing
        Dim outCurrExplorer As Outlook.Explorer = Nothing
        Dim ouiCurrentInspector As Outlook.Inspector = Nothing
        Dim strApplicationType As String = ""

        On Error Resume Next
        strApplicationType = TypeName(oua.ActiveWindow)

        Err.Clear()
        ' The window type decides the source: an inspector shows a single item, and anything else
        ' is treated as an explorer.
        If strApplicationType = "Inspector" Then
            On Error Resume Next
            ouiCurrentInspector = oua.ActiveInspector()
            ouiCurrSelection = ouiCurrentInspector.CurrentItem
            If intOutlookVersion > 14 Then
                ReleaseCOM(ouiCurrentInspector)
            End If
            ouiCurrentInspector = Nothing
            Err.Clear()
        Else
            'Explorer is open
            outCurrExplorer = oua.ActiveExplorer()
            If blnOptionSelection Then
                On Error Resume Next
                ouiCurrSelection = outCurrExplorer.Selection
                Err.Clear()
            Else
                On Error Resume Next
                ' Selection.Item is 1-based. An empty selection raises, which is swallowed, so the
                ' result is Nothing.
                ouiCurrSelection = outCurrExplorer.Selection.Item(1)
                Err.Clear()
            End If

            If intOutlookVersion > 14 Then
                ReleaseCOM(outCurrExplorer)
            End If
            outCurrExplorer = Nothing
        End If

        Err.Clear()

        Return ouiCurrSelection
    End Function


    ''' <summary>
    ''' Derives a display name from the name of the mailbox root folder, which is the parent of the
    ''' Calendar folder.
    ''' </summary>
    Public Function GetUserNameFromMailbox() As String
        Dim oufLoopFolder As Outlook.MAPIFolder
        Dim strName As String = ""
        Dim intPart As Integer

        On Error GoTo GetUserNameFromMailboxExitRoutine

        If oua Is Nothing Then
            subGetOutlook()
            If oua Is Nothing Then
                subEnd()
            End If
        End If

        strName = GetDefaultFolder(Outlook.OlDefaultFolders.olFolderCalendar).Parent.Name
        ' InStr gives 0 when " - " is missing, so intPart is then 3. Any real match gives at least
        ' 4. For example, "Mailbox - X" finds " - " at 8, so intPart is 11 and the result is "X".
        intPart = InStr(1, strName, " - ", CompareMethod.Text) + 3
        If intPart > 3 Then
            strName = Trim(Mid(strName, intPart))
        Else
            If InStr(1, strName, ",") > 0 Then
                'in private folder
            Else
                strName = ""
            End If
        End If

        GetUserNameFromMailbox = strName
        Exit Function

        'This could happen if you are trying to pick the mailbox right after starting outlook and before
        'the email structure has been synchronized
GetUserNameFromMailboxExitRoutine:
        ' Error 91 occurs when an object in the chain above is Nothing, for example while the
        ' folder structure is still loading. It is cleared without a message.
        If Err.Number = 91 Then
            'Hit but not a big deal
            Err.Clear()
        Else
            subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "GetUserNameFromMailbox")
        End If
    End Function


    Public Sub ClickSendReceiveButtonInOutlook()
        'Note: The main options that Outlook attributes on the same button are Send All and Receive All.
        'If I want to just send, I can use the Drop Down arrow and it works just like a send button.
        'Likewise, you can use Outlook's native Send Receive button to just receive mail.

        'OOM Documentation
        'http://msdn.microsoft.com/EN-US/library/cc513900(v=OFFICE.11).aspx
        'http://msdn2.microsoft.com/en-us/library/ms268971.aspx

        On Error GoTo ClickSendReceiveButtonInOutlookExitRoutine

        Dim outCurrExplorer As Outlook.Explorer = Nothing

        'hacky way of doing it but gets around building the calendar form to ask if they want a reminder.
        'just check to see if the off flag was hit at some point (like no startup program) 
        'then do not send receive from the wisdom end
        If intHackSendReceivedButton <> 0 Then
            ' Runs only when intHackSendReceivedButton is not zero. Version 14 and above use
            ' ExecuteMso("SendReceiveAll"); older versions look up the command-bar control by ID.
            outCurrExplorer = oua.ActiveExplorer()
            If intOutlookVersion >= 14 Then
                On Error Resume Next
                outCurrExplorer.CommandBars.ExecuteMso("SendReceiveAll")
                Err.Clear()
            Else

                Dim oomcbCommandBarItem As Object = Nothing
                On Error Resume Next
                ' Control ID 5488 is tried first and 7095 second. Whichever is found is executed.
                oomcbCommandBarItem = outCurrExplorer.CommandBars.FindControl(1, 5488)
                Err.Clear()
                If oomcbCommandBarItem Is Nothing Then
                    On Error Resume Next
                    oomcbCommandBarItem = outCurrExplorer.CommandBars.FindControl(1, 7095)
                    Err.Clear()
                End If

                If Not oomcbCommandBarItem Is Nothing Then
                    'if button is active
                    oomcbCommandBarItem.Execute()
                End If
                oomcbCommandBarItem = Nothing

                Err.Clear()
            End If

            If intOutlookVersion > 14 Then
                ReleaseCOM(outCurrExplorer)
            End If
            outCurrExplorer = Nothing
        End If

        Exit Sub
ClickSendReceiveButtonInOutlookExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ClickSendReceiveButtonInOutlook")
    End Sub


    ''' <summary>
    ''' Resolves a sender name, cuts a fixed 48-character slice from its EntryID and opens that as
    ''' an item. The result is Nothing if any step fails.
    ''' </summary>
    Public Function getOutlookContactFromSenderName(strSenderName As String) As Outlook.ContactItem
        On Error GoTo GetOutlookContactFromSenderNameExitRoutine
        Dim oneSender As Outlook.Recipient = Nothing
        Dim ociContact As Outlook.ContactItem = Nothing
        Dim strEntryID As String

        oneSender = ounCurrNameSpace.CreateRecipient(strSenderName)

        If Not oneSender Is Nothing Then
            oneSender.Resolve()

            'Fix 02 - Reversed - this call causes an 54527 error
            strEntryID = ""
            On Error Resume Next
            ' Substring is 0-based, so this takes characters 73 to 120. A shorter EntryID raises,
            ' Resume Next leaves strEntryID as "", and GetItemFromID("") returns Nothing.
            strEntryID = oneSender.EntryID.Substring(72, 48)
            ociContact = GetItemFromID(strEntryID)
        End If

        getOutlookContactFromSenderName = ociContact

GetOutlookContactFromSenderNameExit:
        oneSender = Nothing
        ociContact = Nothing
        Exit Function
GetOutlookContactFromSenderNameExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "getOutlookContactFromSenderName")
    End Function

    ''' <summary>
    ''' Reads a binary property through the object's PropertyAccessor, converts it to a string ID
    ''' and looks up the matching address entry. An Outlook contact entry opens the contact; any
    ''' other entry shows its address-book details.
    ''' </summary>
    Public Sub DisplayAddressEntryDetails(oM)
        'Based on concepts in Exchange documentation: 
        'see the "Opening Folders That Contain Contact Items" topic. Available at http://msdn.microsoft.com/library/default.asp?url=/library/en-us/exchange/html/_exch_dg_interaction_with_the_olok_object_model.asp. 
        'This sub uses a single parameter consisting of an Outlook Recipient object. 

        'Look for address entry on the recipient object.
        'As noted in the excerpt below, a recipient object doesn't have a valid addressentry property 
        'if a recipient object has been initialized but not resolved against the address book. (Note that an object is initialized when it is created or assigned to a variable but is not actually filled with meaningful data until its "load" method is called.) Therefore, call the Resolve method of the recipient object.
        'The Resolve method checks an unresolved recipient against the sender's address book and attempts to find an entity in the address book that matches.

        On Error GoTo DisplayAddressEntryDetailsExitRoutine
        Dim oAE As Outlook.AddressEntry
        Dim oContact As Outlook.ContactItem
        Dim strEntryid As String
        Dim aePropertyAccessor As Object

        Dim sValue As String
        ' Do a call of the PropertyAccessor Object.
        aePropertyAccessor = oM.PropertyAccessor
        ' Get the string property associated with PR_ENTRYID and convert it to hexadecimal
        ' values (in order to prepare for calling GetAddressEntryFromID).
        On Error Resume Next
        sValue = aePropertyAccessor.BinaryToString(aePropertyAccessor.GetProperty( _
                    "http://schemas.microsoft.com/mapi/proptag/0x0C190102"))
        Err.Clear()
        ' Call GetAddressEntryFromID to get an "assigned" AE object which can be later used
        ' as a Outlook ContactItem object).
        oAE = oua.Session.GetAddressEntryFromID(sValue)

        ' Resume Next stays active from the property read onwards. If no address entry is found,
        ' these calls fail quietly and nothing is shown.
        If oAE.AddressEntryUserType = Outlook.OlAddressEntryUserType.olOutlookContactAddressEntry Then
            oContact = oAE.GetContact
            oContact.Display()
        Else
            oAE.Details()
        End If
        Exit Sub
DisplayAddressEntryDetailsExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "DisplayAddressEntryDetails")
    End Sub

    ''' <summary>
    ''' Reads the Bitness registry value under HKLM for Office 14.0, 15.0 and 16.0, then the
    ''' Wow6432Node keys for 16.0, 15.0 and 14.0, and keeps the first value that is not empty.
    ''' </summary>
    Public Function IsOutlook64Bit() As Boolean
        'Routine gathered from here: http://www.slipstick.com/outlook/navpane/basics.asp
        On Error GoTo IsOutlook64BitExitRoutine
        Dim strRegistryHotkey04 As String = ""

        'HKEY_LOCAL_MACHINE Or HKEY_CURRENT_USER
        strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
        "SOFTWARE\Microsoft\Office\14.0\Outlook", "Bitness", ""))

        If strRegistryHotkey04 = "" Then
            strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
            "SOFTWARE\Microsoft\Office\15.0\Outlook", "Bitness", ""))
        End If

        If strRegistryHotkey04 = "" Then
            strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
            "SOFTWARE\Microsoft\Office\16.0\Outlook", "Bitness", ""))
        End If

        If strRegistryHotkey04 = "" Then
            strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
                    "SOFTWARE\Wow6432Node\Microsoft\Office\16.0\Outlook", "Bitness", ""))
        End If

        If strRegistryHotkey04 = "" Then
            strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
                    "SOFTWARE\Wow6432Node\Microsoft\Office\15.0\Outlook", "Bitness", ""))
        End If

        If strRegistryHotkey04 = "" Then
            strRegistryHotkey04 = Trim(mRegistry.ReadFromRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
                    "SOFTWARE\Wow6432Node\Microsoft\Office\14.0\Outlook", "Bitness", ""))
        End If

        ' A missing value or "x86" means 32-bit; any other non-empty value is treated as 64-bit.
        If strRegistryHotkey04 = "" Or strRegistryHotkey04 = "x86" Then
            IsOutlook64Bit = False
        Else
            IsOutlook64Bit = True
        End If


        Exit Function
IsOutlook64BitExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Outlook.IsOutlook64Bit")
    End Function

    ''' <summary>
    ''' Rejects a name at the first excluded character it finds. An empty name and names with spaces
    ''' or underscores pass. For example, "Due Date" is valid and "Cost($)" is rejected.
    ''' </summary>
    Public Function IsValidOutlookFieldName(strRawField As String) As Boolean
        'This function checks if the field selected is a valid outlook extended field name.
        'Items like notes, tasks and appointment summaries have special conditions that need 
        'to be checked for and reformatted before using in the queries of the application.
        'I am using an exclusion process here for not allowed characters
        'http://www.developer.com/java/other/article.php/10936_3409281_3
        'Gentle Introduction to ColdFusion Regular Expressions

        'conditions can have certain characters that have to be
        'replaced with empty quotes for the find to work.

        On Error GoTo IsValidOutlookFieldNameExitRoutine
        IsValidOutlookFieldName = True

        If InStr(strRawField, "[") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "]") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "#") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ".") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "!") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "`") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "\") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "|") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "$") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "%") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "^") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "&") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "*") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "(") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ")") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "{") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "}") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "+") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "=") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ":") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ";") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ">") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "<") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, ",") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, "'") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        ElseIf InStr(strRawField, """") > 0 Then
            IsValidOutlookFieldName = False
            Exit Function
        End If

        Exit Function
        IsValidOutlookFieldNameExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.IsValidOutlookFieldName")
    End Function

    ''' <summary>
    ''' Moves a post item into Drafts and then back into its original folder. It returns the item
    ''' handed back by the second Move, or Nothing if either move failed; callers continue with the
    ''' returned object.
    ''' </summary>
    Public Function MoveToDraftAndBackToOpenFolder(objTicket As Outlook.PostItem)
        On Error GoTo MoveToDraftAndBackToOpenFolderExitRoutine
        Dim oufCurrFolder As Outlook.MAPIFolder = Nothing
        Dim oufDraftFolder As Outlook.MAPIFolder = Nothing
        Dim ouiCopy As Outlook.PostItem
        Dim ouiCopy2 As Object = Nothing

        On Error Resume Next
        oufDraftFolder = ounCurrNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts)
        Err.Clear()
        On Error GoTo MoveToDraftAndBackToOpenFolderExitRoutine

        If Not oufDraftFolder Is Nothing Then
            oufCurrFolder = objTicket.Parent
            If Not oufCurrFolder Is Nothing Then
                On Error Resume Next
                ' Move returns the item in its new folder, and that returned item is what gets
                ' moved back.
                ouiCopy = objTicket.Move(oufDraftFolder)
                Err.Clear()

                On Error GoTo MoveToDraftAndBackToOpenFolderExitRoutine
                If Not ouiCopy Is Nothing Then
                    On Error Resume Next
                    ouiCopy2 = ouiCopy.Move(oufCurrFolder)
                    Err.Clear()
                End If
            End If
        End If

        
        oufDraftFolder = Nothing
        ouiCopy = Nothing
        oufCurrFolder = Nothing
        Return ouiCopy2
        Exit Function
MoveToDraftAndBackToOpenFolderExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.MoveToDraftAndBackToOpenFolder")
    End Function

    ''' <summary>
    ''' Runs the edit command on the active inspector: ExecuteMso("EditMessage") from version 14, or
    ''' the control with ID 3273 before that, but only when it is visible and enabled.
    ''' </summary>
    Public Sub EditPostItem()
        Dim oRespond As Object = Nothing
        On Error Resume Next 'cuz they might hit a message that is not recieved
        Dim CBar As Object
        Dim objFindOOM As Outlook.Inspector = Nothing

        objFindOOM = oua.ActiveInspector()
        CBar = objFindOOM.CommandBars

        If intOutlookVersion >= 14 Then
            CBar.ExecuteMso("EditMessage")    ''"Reply"
        Else
            oRespond = CBar.FindControl(, 3273)  'Keep cbarDelete as object
            If Not oRespond Is Nothing Then
                ' do the find
                If oRespond.Visible = True Then
                    If oRespond.Enabled = True Then
                        oRespond.Execute()
                    End If
                End If
            End If
        End If

        ReleaseCOM(oRespond)
        oRespond = Nothing
        ReleaseCOM(CBar)
        CBar = Nothing
        If intOutlookVersion > 14 Then
            ReleaseCOM(objFindOOM)
        End If
        objFindOOM = Nothing
        Err.Clear()

        Exit Sub
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.EditPostItem")
    End Sub

    ''' <summary>
    ''' Strips underscores, spaces, commas, "&amp;", "[", "]" and "#". For example, "Due_Date [x]"
    ''' becomes "DueDatex".
    ''' </summary>
    Public Function GetValidOutlookFieldName(strName As String) As String
        Dim strFinal As String
        strFinal = Replace(strName, "_", "")
        strFinal = Replace(strFinal, " ", "")
        strFinal = Replace(strFinal, ",", "")
        strFinal = Replace(strFinal, "&", "")
        strFinal = Replace(strFinal, "[", "")
        strFinal = Replace(strFinal, "]", "")
        strFinal = Replace(strFinal, "#", "")
        Return strFinal
    End Function


    Public Function GetTITCustomFieldName(strField As String) As String
        On Error GoTo ExitRoutine
        Dim strFieldName = ""


' Builds "Ticket." plus the cleaned name, so "Due Date" gives "Ticket.DueDate". Because of the
' dot, IsValidOutlookFieldName rejects any name produced here.
REBUILD:
        '''''''THE NEXT 3 LINES ARE SPECIFIC TO THIS TOOL    '''''''''
        '''''''THE NEXT 3 LINES ARE SPECIFIC TO THIS TOOL    '''''''''
        '''''''THE NEXT 3 LINES ARE SPECIFIC TO THIS TOOL    '''''''''
        strFieldName = "Ticket." & GetValidOutlookFieldName(strField)

        Return strFieldName
        Exit Function
ExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.GetTITCustomFieldName")

    End Function

    ''' <summary>
    ''' CONST_CHECK_PERMISSION is appended to the error message shown by subFixLongProperty.
    ''' </summary>
    Public Const RECURRINGINST As String = "IPM.OLE.CLASS.{00061055-0000-0000-C000-000000000046}"
    Public Const CONST_CHECK_PERMISSION As String = "Not adequate permission over the folder/items!"
    Public Const CONST_OUTLOOK2003_NEEDED As String = "Microsoft Outlook 2007 or later required to use this application!"

    ''' <summary>
    ''' ClickSendReceiveButtonInOutlook does nothing while this is 0.
    ''' </summary>
    Public intHackSendReceivedButton As Integer

    ''' <summary>
    ''' Releases the runtime wrapper regardless of intOutlookVersion and returns the remaining
    ''' reference count, or 0 for Nothing. The caller's variable is set to Nothing.
    ''' </summary>
    Public Function ReleaseCOMObject(ByRef objCOM As Object) As Integer
        'Needed to release COM objects 
        On Error Resume Next

        If objCOM IsNot Nothing Then
            ReleaseCOMObject = Marshal.ReleaseComObject(objCOM)
        End If

        objCOM = Nothing
        Err.Clear()
        Exit Function
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.ReleaseCOMObject")
    End Function

    ''' <summary>
    ''' Used by most helpers here. It does nothing while intOutlookVersion is 0; otherwise it
    ''' releases the wrapper, runs a full garbage collection and clears the caller's variable.
    ''' </summary>
    Public Function ReleaseCOM(ByRef objCOM As Object) As Integer
        On Error GoTo ReleaseCOMExitRoutine

        On Error Resume Next
        If intOutlookVersion = 0 Then
            Exit Function
        End If

        If Not IsNothing(objCOM) Then
            ' ReleaseComObject returns the wrapper's remaining reference count, which becomes this
            ' function's result.
            ReleaseCOM = Marshal.ReleaseComObject(objCOM)
            GC.Collect()
        End If

        objCOM = Nothing
        Err.Clear()
        Exit Function

ReleaseCOMExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "OutlookCode.ReleaseCOM")
    End Function


    ''' <summary>
    ''' True when the folder's path contains the path of the public folder store, compared without
    ''' regard to case. Nothing, or a profile without public folders, gives False.
    ''' </summary>
    Public Function IsFeatureRunningFromPublicFolder(objFolder As Object) As Boolean
        On Error GoTo IsFeatureRunningFromPublicFolderExitRoutine
        Dim strCurrFolder As String
        Dim blnFound As Boolean = False
        Dim strPublicFolderName As String = ""
        Dim oneStore As Outlook.MAPIFolder = Nothing

        IsFeatureRunningFromPublicFolder = False
        If objFolder Is Nothing Then
            Exit Function
        End If

        On Error Resume Next
        ' The parent of All Public Folders is the public store root, and its FolderPath is the
        ' prefix searched for below.
        oneStore = ounCurrNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olPublicFoldersAllPublicFolders).Parent
        Err.Clear()
        On Error GoTo IsFeatureRunningFromPublicFolderExitRoutine

        If Not oneStore Is Nothing Then
            strPublicFolderName = Trim(oneStore.FolderPath)
        End If
        oneStore = Nothing

        If strPublicFolderName <> "" Then
            strCurrFolder = objFolder.FolderPath
            If InStr(LCase(strCurrFolder), LCase(strPublicFolderName)) > 0 Then
                blnFound = True
            End If
        End If
        IsFeatureRunningFromPublicFolder = blnFound
        Exit Function

IsFeatureRunningFromPublicFolderExitRoutine:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "EnterpriseLicenseCheck.IsFeatureRunningFromPublicFolder")
    End Function

    Public Function IsExplorerWindow() As Boolean
        'Outlook.IsExplorerWindow
        'Checks if featured is needed but is part of an ItemLoadList but the answer is No on run of the ItemLoadList
        'post item ticket finish split email and ticket was previous clicked

        'OOM Documentation
        'http://msdn.microsoft.com/EN-US/library/cc513900(v=OFFICE.11).aspx
        'http://msdn2.microsoft.com/en-us/library/ms268971.aspx

        On Error Resume Next

        Dim objTempWindow As Object = Nothing
        Dim strName As String
        Dim strOWWindowClass As String
        'Gets the currently active window
        objTempWindow = oua.ActiveWindow()
        If Not objTempWindow Is Nothing Then
            strOWWindowClass = TypeName(objTempWindow)
            ' for inspectors it will be "Inspector" - for explorers it can be "ExplorerClass" - for IE folders it is "IEWindowClass"
            Select Case Trim(strOWWindowClass)
                ' Any window type other than "Inspector" counts as an explorer. When there is no
                ' active window, the result stays False.
                Case "ExplorerClass"
                    IsExplorerWindow = True
                Case "Inspector"
                    'Not an ExplorerClass
                    IsExplorerWindow = False
                Case Else
                    IsExplorerWindow = True
            End Select
        End If
        Err.Clear()
        objTempWindow = Nothing
    End Function

End Module
