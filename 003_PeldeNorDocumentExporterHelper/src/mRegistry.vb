' Wraps the .NET registry API to write, read, test and delete keys under a hive chosen by a
' RegistryHive value. Each function maps that value to the matching static root key of Registry
' and then works on the subkey path under it. WriteToRegistry and ReadFromRegistry send errors to
' subGlobalErrorHandler with the line label from Erl(). KeyExists and DeleteKey have no handler,
' so their exceptions reach the caller. On the normal path, every subkey opened here is closed
' before the function returns.
Imports Microsoft.Win32

Public Module mRegistry

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' WriteToRegistry
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="WriteToRegistry"
Public Function WriteToRegistry(ParentKeyHive As RegistryHive, SubKeyName As String, ValueName As String, Value As Object) As Boolean
3:  Dim CurrentKey As RegistryKey = Nothing

5:  On Error GoTo L1

6:  Select Case ParentKeyHive
    ' A hive value outside these seven cases leaves CurrentKey Nothing, so nothing is written and
    ' the function still returns True.
    Case RegistryHive.ClassesRoot
7:      CurrentKey = Registry.ClassesRoot
    Case RegistryHive.CurrentConfig
9:      CurrentKey = Registry.CurrentConfig
    Case RegistryHive.CurrentUser
11:     CurrentKey = Registry.CurrentUser
    Case RegistryHive.DynData
13:     CurrentKey = Registry.DynData
    Case RegistryHive.LocalMachine
15:     CurrentKey = Registry.LocalMachine
    Case RegistryHive.PerformanceData
17:     CurrentKey = Registry.PerformanceData
    Case RegistryHive.Users
19:     CurrentKey = Registry.Users
    End Select

21: If Not (CurrentKey Is Nothing) Then
        ' The subkey is opened writable so SetValue can use it. A missing path is created, along
        ' with any missing intermediate keys.
        Dim SK As RegistryKey

22:     SK = CurrentKey.OpenSubKey(SubKeyName, True)

23:     If SK Is Nothing Then
24:         SK = CurrentKey.CreateSubKey(SubKeyName)
        End If

26:     On Error Resume Next

27:     If IsDBNull(Value) Then
            ' From here on errors are skipped: a failed SetValue is cleared and False is
            ' returned. A DBNull value is stored as an empty string.
            Value = ""
        End If

28:     SK.SetValue(ValueName, Value)
        If Err.Number <> 0 Then
            SK.Close()
            Err.Clear()
            Return False
        End If
        SK.Close()
29:     Err.Clear()
    End If

32: Return True
33: Exit Function
' Errors raised before Resume Next, such as a failure to open or create the subkey, are logged
' here, and the function ends with its default value False.
L1:
35: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "WriteToRegistry")
End Function

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' ReadFromRegistry
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="ReadFromRegistry"
Public Function ReadFromRegistry(Hive As RegistryHive, Key As String, ValueName As String, Optional ByRef ErrInfo As String = "") As String
1:  On Error GoTo L0

2:  Dim CurrentSubKey As RegistryKey = Nothing
3:  Dim CurrentRegistryKey As RegistryKey = Nothing
4:  Dim RegistryItem As String = ""

    '' Use the Windows.Registry classes to retrieve info
5:  Select Case Hive
        ' A hive value with no matching case leaves CurrentSubKey Nothing, so the OpenSubKey call
        ' below fails and control jumps to L0.
        Case RegistryHive.ClassesRoot
6:          CurrentSubKey = Registry.ClassesRoot
        Case RegistryHive.CurrentConfig
8:          CurrentSubKey = Registry.CurrentConfig
        Case RegistryHive.CurrentUser
10:         CurrentSubKey = Registry.CurrentUser
        Case RegistryHive.DynData
12:         CurrentSubKey = Registry.DynData
        Case RegistryHive.LocalMachine
14:         CurrentSubKey = Registry.LocalMachine
        Case RegistryHive.PerformanceData
16:         CurrentSubKey = Registry.PerformanceData
        Case RegistryHive.Users
18:         CurrentSubKey = Registry.Users
    End Select

20: CurrentRegistryKey = CurrentSubKey.OpenSubKey(Key)

21: If Not CurrentRegistryKey Is Nothing Then
22:     RegistryItem = CurrentRegistryKey.GetValue(ValueName)
        ' If ValueName does not exist, GetValue gives Nothing without raising an error, so the
        ' caller gets Nothing rather than the empty default.
        CurrentRegistryKey.Close()
    End If

24: Return RegistryItem

' Any error ends up here. ErrInfo is filled only when the caller passed none and no value was
' read, and the function returns Nothing because no Return follows.
L0:
26: If ErrInfo = "" And RegistryItem = "" Then
27:     ErrInfo = "No value found for requested registry key"
    End If

29: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "ReadFromRegistry")
    ' Closes a key left open when the error came after OpenSubKey, for example when the value
    ' cannot be converted to String.
    If Not CurrentRegistryKey Is Nothing Then CurrentRegistryKey.Close()
End Function

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' KeyExists
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="KeyExists"
Public Function KeyExists(Hive As RegistryHive, Key As String) As Boolean
    Dim CurrentSubKey As RegistryKey = Nothing
    Dim CurrentRegistryKey As RegistryKey = Nothing

    '' Use the Windows.Registry classes to retrieve info
    Select Case Hive
        Case RegistryHive.ClassesRoot
            CurrentSubKey = Registry.ClassesRoot
        Case RegistryHive.CurrentConfig
            CurrentSubKey = Registry.CurrentConfig
        Case RegistryHive.CurrentUser
            CurrentSubKey = Registry.CurrentUser
        Case RegistryHive.DynData
            CurrentSubKey = Registry.DynData
        Case RegistryHive.LocalMachine
            CurrentSubKey = Registry.LocalMachine
        Case RegistryHive.PerformanceData
            CurrentSubKey = Registry.PerformanceData
        Case RegistryHive.Users
            CurrentSubKey = Registry.Users
    End Select

    ' With no error handler, an unmatched hive makes this call fail on Nothing and the exception
    ' reaches the caller. The key is opened read-only just to test that it is there.
    CurrentRegistryKey = CurrentSubKey.OpenSubKey(Key)

    If Not CurrentRegistryKey Is Nothing Then
         CurrentRegistryKey.Close()
         KeyExists = True
    Else
         KeyExists = False
    End If
End Function

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' DeleteKey
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="DeleteKey"
Public Function DeleteKey(ByVal Hive As RegistryHive, ByVal Key As String) As Boolean
    Dim CurrentSubKey As RegistryKey = Nothing
    Dim CurrentRegistryKey As RegistryKey = Nothing

    '' Use the Windows.Registry classes to retrieve info
    Select Case Hive
        Case RegistryHive.ClassesRoot
            CurrentSubKey = Registry.ClassesRoot
        Case RegistryHive.CurrentConfig
            CurrentSubKey = Registry.CurrentConfig
        Case RegistryHive.CurrentUser
            CurrentSubKey = Registry.CurrentUser
        Case RegistryHive.DynData
            CurrentSubKey = Registry.DynData
        Case RegistryHive.LocalMachine
            CurrentSubKey = Registry.LocalMachine
        Case RegistryHive.PerformanceData
            CurrentSubKey = Registry.PerformanceData
        Case RegistryHive.Users
            CurrentSubKey = Registry.Users
    End Select

    ' If the key is absent, the function never assigns a result and returns False.
    CurrentRegistryKey = CurrentSubKey.OpenSubKey(Key)

    If Not CurrentRegistryKey Is Nothing Then
        ' The handle opened for the existence test is released before the key is deleted.
        CurrentRegistryKey.Close()
        ' DeleteSubKey throws when the key still has subkeys, and with no handler here that
        ' exception reaches the caller.
        CurrentSubKey.DeleteSubKey(Key)

        ' Reopening confirms the deletion: the result is True only when the key can no longer be
        ' opened.
        CurrentRegistryKey = CurrentSubKey.OpenSubKey(Key)

        If Not CurrentRegistryKey Is Nothing Then
            CurrentRegistryKey.Close()
            DeleteKey = False
        Else
            DeleteKey = True
        End If
    End If
End Function

End Module
