Imports Microsoft.Win32

''' <summary>
''' Small shared functions: the settings key in the registry, the version, null handling and dates.
''' </summary>
Public Module mFunctions

    ''' <summary>
    ''' The key under HKEY_CURRENT_USER that holds the settings; a sub key name given to the
    ''' functions below goes beneath it.
    ''' </summary>
    Public Const SETTINGS_REGISTRY_KEY As String = "Software\PeldeNor\Email to PDF for Outlook"

    ''' <summary>
    ''' Reads a value of the settings key (or of its sub key strSubKey). strDefault is returned when
    ''' the value is missing.
    ''' </summary>
    Public Function ReadSettingFromRegistry(ByVal strSubKey As String, ByVal strValueName As String, Optional ByVal strDefault As String = "") As String
10:     On Error Resume Next
        Dim strValue As String = strDefault
20:     Using objKey As RegistryKey = Registry.CurrentUser.OpenSubKey(fncSettingsKey(strSubKey))
30:         If objKey IsNot Nothing Then strValue = CStr(objKey.GetValue(strValueName, strDefault))
        End Using
40:     Err.Clear()
50:     Return strValue
    End Function

    ''' <summary>
    ''' Writes a value of the settings key (or of its sub key strSubKey), through mRegistry.
    ''' </summary>
    Public Function WriteSettingToRegistry(ByVal strSubKey As String, ByVal strValueName As String, ByVal objValue As Object) As Boolean
        Return mRegistry.WriteToRegistry(RegistryHive.CurrentUser, fncSettingsKey(strSubKey), strValueName, CStr(objValue))
    End Function

    ''' <summary>
    ''' Writes the settings key to its store now (Mono keeps the registry in a file that it
    ''' otherwise writes a few seconds later).
    ''' </summary>
    Public Sub subFlushSettings()
10:     On Error Resume Next
20:     Using objKey As RegistryKey = Registry.CurrentUser.OpenSubKey(SETTINGS_REGISTRY_KEY)
30:         If objKey IsNot Nothing Then objKey.Flush()
        End Using
40:     Err.Clear()
    End Sub

    Private Function fncSettingsKey(ByVal strSubKey As String) As String
        If strSubKey = "" Then Return SETTINGS_REGISTRY_KEY
        Return SETTINGS_REGISTRY_KEY & "\" & strSubKey
    End Function

    ''' <summary>
    ''' The version of the running program, e.g. "1.0.0.0".
    ''' </summary>
    Public Function fncAppVersion() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Function

    ''' <summary>
    ''' Returns the value, or the empty value of the requested type (VariantType.Char or String
    ''' give "", the number types 0, Boolean False) when it is Nothing or DBNull.
    ''' </summary>
    Public Function fncNZ(ByVal varValue As Object, Optional ByVal intType As VariantType = VariantType.String) As Object
        If varValue Is Nothing OrElse IsDBNull(varValue) Then
            Select Case intType
                Case VariantType.Char, VariantType.String
                    Return ""
                Case VariantType.Boolean
                    Return False
                Case Else
                    Return 0
            End Select
        End If
        Return varValue
    End Function

    ''' <summary>
    ''' Reads a date written as "yyyy-MM-dd" (optionally with a time), or in the current culture's
    ''' own form, into a Date. An unreadable text gives Nothing (the empty Date).
    ''' </summary>
    Public Function GetCuluturedDate(ByVal strDate As String) As Date
        Dim dteResult As Date
        If Date.TryParseExact(Trim(strDate), New String() {"yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dteResult) Then
            Return dteResult
        End If
        Date.TryParse(strDate, dteResult)
        Return dteResult
    End Function

End Module
