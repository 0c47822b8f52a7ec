' Sends one text message to a local named pipe and maps Word export formats to short labels.
' subSendMessage opens a write-only client on the fixed pipe name, waits up to two seconds for a
' server, and gives up silently if none answers; otherwise it writes the message with a "|"
' terminator. getDocumentFormatName shares no state with the pipe code.
Imports System.IO
Imports System.IO.Pipes
Public Module mInterProcess

    Public Sub subSendMessage(strMessage As String)

        Dim intStage As Integer = 10

        Dim strPipeName As String = ""

        intStage = 30

        strPipeName = "PeldeNor.EPO"

        intStage = 70

        Using pipeClient As New NamedPipeClientStream(".", strPipeName, PipeDirection.Out,
  PipeOptions.Asynchronous)

            intStage = 80

            Try
                intStage = 90
                ' A timeout or any other connect failure is swallowed, so callers never learn that
                ' the message was dropped.
                pipeClient.Connect(2000)
                intStage = 100
            Catch ex As Exception
                intStage = 110
                Return
            End Try

            intStage = 130

            Using writer As New StreamWriter(pipeClient)

                intStage = 140

                ' Disposing the writer flushes this line and also closes the pipe.
                writer.WriteLine(strMessage & "|")

                intStage = 150

            End Using

            intStage = 160

        End Using

        intStage = 170

    End Sub

    Public Function getDocumentFormatName(intFormat As mWordAutomation.typExportToFile) As String

        Dim strDocumentFormat As String = ""

        ' Unlisted formats yield an empty string; MHT is labelled "Word".
        Select Case intFormat
            Case mWordAutomation.typExportToFile.wdFormatDocument
                strDocumentFormat = "Word"
            Case mWordAutomation.typExportToFile.wdFormatDocumentDefault
                strDocumentFormat = "Word"
            Case mWordAutomation.typExportToFile.wdFormatFilteredHTML
                strDocumentFormat = "HTML"
            Case mWordAutomation.typExportToFile.wdFormatMHT
                strDocumentFormat = "Word"
            Case mWordAutomation.typExportToFile.wdFormatOpenDocumentText
                strDocumentFormat = "Open"
            Case mWordAutomation.typExportToFile.wdFormatPDF
                strDocumentFormat = "PDF"
            Case mWordAutomation.typExportToFile.wdFormatRTF
                strDocumentFormat = "RTF"
            Case mWordAutomation.typExportToFile.wdFormatXPS
                strDocumentFormat = "XPS"
        End Select

        Return strDocumentFormat

    End Function

End Module
