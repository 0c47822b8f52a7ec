''' <summary>
''' Path, name and start helpers. Paths are handled as text with "\" as the separator, as the rest
''' of the program builds them.
''' </summary>
Public Module mFileHandling

    Private objRandom As New Random

    ''' <summary>
    ''' Drops every trailing "\" or "/", so "C:\Out\" gives "C:\Out".
    ''' </summary>
    Public Function fncClearEndSlash(ByVal strPath As String) As String
        Dim strResult As String = CStr(strPath)
        Do While Len(strResult) > 0 And (Right(strResult, 1) = "\" Or Right(strResult, 1) = "/")
            strResult = Left(strResult, Len(strResult) - 1)
        Loop
        Return strResult
    End Function

    ''' <summary>
    ''' The user's temp folder, ending in "\" as the paths built on it do ("/tmp\" under Mono), so
    ''' that a path in it holds this text.
    ''' </summary>
    Public Function fncGetTempPath() As String
        Return fncClearEndSlash(System.IO.Path.GetTempPath()) & "\"
    End Function

    ''' <summary>
    ''' The temp folder the index files of the Process hand-backs go to; the same folder as
    ''' fncGetTempPath, so the add-in and the Process find each other's files.
    ''' </summary>
    Public Function GetWindowsTempFolder() As String
        Return fncGetTempPath()
    End Function

    Public Function GenerateGUID() As String
        Return System.Guid.NewGuid().ToString()
    End Function

    ''' <summary>
    ''' A whole number from intLow to intHigh, both included.
    ''' </summary>
    Public Function GetRandom(ByVal intLow As Integer, ByVal intHigh As Integer) As Integer
        Return objRandom.Next(intLow, intHigh + 1)
    End Function

    ''' <summary>
    ''' The text after the last "\" or "/": "C:\Out\a.pdf" gives "a.pdf", "\\Mailbox\Inbox" gives
    ''' "Inbox".
    ''' </summary>
    Public Function fncGetFileName(ByVal strPath As String) As String
        Dim strClear As String = fncClearEndSlash(strPath)
        Return Mid(strClear, Math.Max(InStrRev(strClear, "\"), InStrRev(strClear, "/")) + 1)
    End Function

    ''' <summary>
    ''' The text before the last "\" or "/": "C:\Out\a.pdf" gives "C:\Out".
    ''' </summary>
    Public Function fncGetFolderPath(ByVal strPath As String) As String
        Dim strClear As String = fncClearEndSlash(strPath)
        Dim intSlash As Integer = Math.Max(InStrRev(strClear, "\"), InStrRev(strClear, "/"))
        If intSlash = 0 Then Return ""
        Return Left(strClear, intSlash - 1)
    End Function

    ''' <summary>
    ''' The last part of a path, file or folder.
    ''' </summary>
    Public Function GetFolderNameFromPath(ByVal strPath As String) As String
        Return fncGetFileName(strPath)
    End Function

    ''' <summary>
    ''' The file name without folder and without its last extension: "C:\a\b.c.pdf" gives "b.c".
    ''' </summary>
    Public Function GetFileNameWithoutExtension(ByVal strFileName As String) As String
        Dim strName As String = fncGetFileName(strFileName)
        Dim intDot As Integer = InStrRev(strName, ".")
        If intDot > 1 Then strName = Left(strName, intDot - 1)
        Return strName
    End Function

    ''' <summary>
    ''' The extension with its leading dot, "" when the name has none: "a.PDF" gives ".PDF".
    ''' </summary>
    Public Function GetExtensionNameFromFileName(ByVal strFileName As String) As String
        Dim strName As String = fncGetFileName(strFileName)
        Dim intDot As Integer = InStrRev(strName, ".")
        If intDot = 0 Then Return ""
        Return Mid(strName, intDot)
    End Function

    ''' <summary>
    ''' The extension without its dot: "a.PDF" gives "PDF".
    ''' </summary>
    Public Function GetExtensionNameWithoutDotFromFileName(ByVal strFileName As String) As String
        Return Mid(GetExtensionNameFromFileName(strFileName), 2)
    End Function

    ''' <summary>
    ''' Replaces the characters Windows does not allow in a file name (\ / : * ? " &lt; &gt; | and
    ''' control characters) with "_" and trims spaces and trailing dots.
    ''' </summary>
    Public Function GetValidWindowsFileName(ByVal strFileName As String) As String
        Dim strResult As String = CStr(strFileName)
        For Each chrInvalid As Char In "\/:*?""<>|"
            strResult = Replace(strResult, chrInvalid, "_")
        Next
        For intChar As Integer = 0 To 31
            strResult = Replace(strResult, Chr(intChar), "_")
        Next
        Return Trim(strResult).TrimEnd("."c)
    End Function

    Public Function IsImageFile(ByVal strFileName As String) As Boolean
        Select Case LCase(GetExtensionNameWithoutDotFromFileName(strFileName))
            Case "jpg", "jpeg", "jpe", "gif", "png", "bmp", "tif", "tiff", "ico", "emf", "wmf"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The folder this library was loaded from, which holds the program files of the add-in or the
    ''' Process.
    ''' </summary>
    Public Function GetAppFolderPath() As String
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>
    ''' Starts a program, document or web address. A bare name such as
    ''' "PeldeNor.DocumentExporterProcess" is started from the program folder as its .exe.
    ''' </summary>
    Public Sub subExecute(ByVal strFile As String, Optional ByVal strParameters As String = "", Optional ByVal strWorkingFolder As String = "")
10:     On Error GoTo lblErrorHandler
        Dim objStartInfo As New ProcessStartInfo
20:     Dim strLocalProgram As String = System.IO.Path.Combine(GetAppFolderPath(), strFile & ".exe")
30:     If InStr(strFile, "\") = 0 And InStr(strFile, ":") = 0 And My.Computer.FileSystem.FileExists(strLocalProgram) Then
40:         strFile = strLocalProgram
50:     End If
60:     objStartInfo.FileName = strFile
        ' Where "/" is the separator (Mono), the arguments are split like a shell's and "\" escapes
        ' the next character, so each "\" of a path is doubled to arrive as it was sent.
70:     objStartInfo.Arguments = If(System.IO.Path.DirectorySeparatorChar = "/"c, Replace(strParameters, "\", "\\"), strParameters)
80:     If strWorkingFolder <> "" Then objStartInfo.WorkingDirectory = strWorkingFolder
90:     objStartInfo.UseShellExecute = True
100:    Process.Start(objStartInfo)
lblExit:
110:    Exit Sub
lblErrorHandler:
120:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "FileHandling.subExecute")
130:    Resume lblExit
    End Sub

    ''' <summary>
    ''' Opens a file or web address with the system's handler for it. Where there is none, nothing
    ''' happens.
    ''' </summary>
    Public Sub ExecuteShell(ByVal strTarget As String)
10:     On Error Resume Next
20:     Process.Start(New ProcessStartInfo(strTarget) With {.UseShellExecute = True})
30:     Err.Clear()
    End Sub

End Module
