Imports System.IO
Imports System.IO.Pipes

''' <summary>
''' The add-in's end of the named pipe that the Process and the error handler write to
''' (mInterProcess.subSendMessage). frmSilentClient sets pipeName and owner and runs
''' createPipeServer on a background thread.
''' </summary>
Public Module PipeServer

    Public pipeName As String = "PeldeNor.EPO"

    ''' <summary>
    ''' The form whose UI thread handles the messages.
    ''' </summary>
    Public owner As Control

    ''' <summary>
    ''' Waits for a client, reads its message up to the closing "|" that subSendMessage adds, hands
    ''' it to InterProcessMessagesAgent on the owner's thread, and listens again. It never returns.
    ''' </summary>
    Public Sub createPipeServer()
        Dim strMessage As String
        Dim objPipe As NamedPipeServerStream = Nothing
        Dim objNext As NamedPipeServerStream
lblListen:
10:     On Error GoTo lblErrorHandler
20:     If objPipe Is Nothing Then objPipe = New NamedPipeServerStream(pipeName, PipeDirection.In, 2, PipeTransmissionMode.Byte)
30:     objPipe.WaitForConnection()
        'the next instance listens before this one closes, so a message sent right after is not lost
35:     objNext = New NamedPipeServerStream(pipeName, PipeDirection.In, 2, PipeTransmissionMode.Byte)
40:     Using objReader As New StreamReader(objPipe)
50:         strMessage = objReader.ReadToEnd().TrimEnd(vbCr, vbLf)
        End Using
55:     objPipe = objNext
60:     If Right(strMessage, 1) = "|" Then strMessage = Left(strMessage, Len(strMessage) - 1)
70:     If strMessage <> "" Then owner.BeginInvoke(New Action(Of String)(AddressOf mPipes.InterProcessMessagesAgent), strMessage)
80:     GoTo lblListen
' A failed wait or read is dropped; after a short pause the server listens again.
lblErrorHandler:
85:     objPipe = Nothing
90:     Threading.Thread.Sleep(500)
100:    Resume lblListen
    End Sub

End Module
