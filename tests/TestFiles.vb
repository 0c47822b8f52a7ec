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
    ''' A grey, uncompressed TIFF of intFrames pages of 40 x 30 pixels, written byte by byte.
    ''' </summary>
    Public Sub WriteTiff(ByVal strPath As String, ByVal intFrames As Integer)
        Const intWidth As Integer = 40, intHeight As Integer = 30
        Using objWriter As New BinaryWriter(File.Create(strPath))
            objWriter.Write(New Byte() {&H49, &H49, 42, 0})
            objWriter.Write(8)
            For intFrame As Integer = 0 To intFrames - 1
                Dim intPixels As Integer = CInt(objWriter.BaseStream.Position) + 2 + 8 * 12 + 4
                Dim intNext As Integer = If(intFrame = intFrames - 1, 0, intPixels + intWidth * intHeight)
                objWriter.Write(CShort(8))
                For Each arrEntry As Integer() In New Integer()() {New Integer() {256, 3, intWidth}, New Integer() {257, 3, intHeight}, New Integer() {258, 3, 8}, New Integer() {259, 3, 1}, New Integer() {262, 3, 1}, New Integer() {273, 4, intPixels}, New Integer() {278, 3, intHeight}, New Integer() {279, 4, intWidth * intHeight}}
                    objWriter.Write(CShort(arrEntry(0)))
                    objWriter.Write(CShort(arrEntry(1)))
                    objWriter.Write(1)
                    If arrEntry(1) = 3 Then
                        objWriter.Write(CShort(arrEntry(2)))
                        objWriter.Write(CShort(0))
                    Else
                        objWriter.Write(arrEntry(2))
                    End If
                Next
                objWriter.Write(intNext)
                objWriter.Write(Enumerable.Repeat(CByte(60 * intFrame + 40), intWidth * intHeight).ToArray())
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
