''' <summary>
''' Input files the tests make for themselves.
''' </summary>
Public Module TestFiles

    ''' <summary>
    ''' A new folder beside the tests, not in the temp folder: the add-in shows no popup for files
    ''' written to the temp folder.
    ''' </summary>
    Public Function NewFolder() As String
        Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    ''' <summary>
    ''' An uncompressed RGB TIFF of intFrames pages of 40 x 30 pixels, written byte by byte; the red
    ''' value of page N is (60 * N + 40) Mod 256.
    ''' </summary>
    Public Sub WriteTiff(ByVal strPath As String, ByVal intFrames As Integer)
        Const intWidth As Integer = 40, intHeight As Integer = 30, intSize As Integer = intWidth * intHeight * 3
        Using objWriter As New BinaryWriter(File.Create(strPath))
            objWriter.Write(New Byte() {&H49, &H49, 42, 0})
            objWriter.Write(8)
            For intFrame As Integer = 0 To intFrames - 1
                Dim intBits As Integer = CInt(objWriter.BaseStream.Position) + 2 + 9 * 12 + 4
                Dim intPixels As Integer = intBits + 6
                objWriter.Write(CShort(9))
                For Each arrEntry As Integer() In New Integer()() {New Integer() {256, 3, 1, intWidth}, New Integer() {257, 3, 1, intHeight}, New Integer() {258, 3, 3, intBits}, New Integer() {259, 3, 1, 1}, New Integer() {262, 3, 1, 2}, New Integer() {273, 4, 1, intPixels}, New Integer() {277, 3, 1, 3}, New Integer() {278, 3, 1, intHeight}, New Integer() {279, 4, 1, intSize}}
                    objWriter.Write(CShort(arrEntry(0)))
                    objWriter.Write(CShort(arrEntry(1)))
                    objWriter.Write(arrEntry(2))
                    If arrEntry(1) = 3 And arrEntry(2) = 1 Then
                        objWriter.Write(CShort(arrEntry(3)))
                        objWriter.Write(CShort(0))
                    Else
                        objWriter.Write(arrEntry(3))
                    End If
                Next
                objWriter.Write(If(intFrame = intFrames - 1, 0, intPixels + intSize))
                objWriter.Write(New Short() {8, 8, 8}.SelectMany(Function(i) BitConverter.GetBytes(i)).ToArray())
                For intPixel As Integer = 1 To intWidth * intHeight
                    objWriter.Write(New Byte() {CByte((60 * intFrame + 40) Mod 256), 100, 200})
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes a mail item file into a mailbox folder on disk (the Outlook stand-in's layout), with
    ''' its attachments in the folder beside it, and returns the item file's path.
    ''' </summary>
    Public Function WriteMail(ByVal strFolder As String, ByVal strName As String, ByVal strSubject As String, ByVal strBody As String, ParamArray arrAttachments() As String) As String
        Directory.CreateDirectory(strFolder)
        Dim strItem As String = Path.Combine(strFolder, strName & ".txt")
        File.WriteAllText(strItem, "Subject: " & strSubject & vbCrLf & "From: Alice Example <alice@example.org>" & vbCrLf & "To: bob@example.org" & vbCrLf & "Received: 2026-12-01 09:30:00" & vbCrLf & vbCrLf & strBody)
        If arrAttachments.Length > 0 Then
            Dim strAttachments As String = strItem & ".attachments"
            Directory.CreateDirectory(strAttachments)
            For Each strAttachment As String In arrAttachments
                File.WriteAllText(Path.Combine(strAttachments, strAttachment), "Content of " & strAttachment)
            Next
        End If
        Return strItem
    End Function

End Module
