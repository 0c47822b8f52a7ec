''' <summary>
''' One folder watched for automatic export, with the export settings that fAuto gives it.
''' </summary>
Public Class cMonitoredFolder
    Public strFolderPath As String = ""
    ''' <summary>
    ''' The index of fAuto's format list (0 PDF, 1 XPS, 2 DOC, 3 DOCX, 4 RTF, 5 MHT, 6 HTM, 7 ODT).
    ''' </summary>
    Public intDocumentFormat As Integer = 0
    Public strDestinationFolder As String = ""
    Public blnMailbox As Boolean = False
    Public blnSinglePDF As Boolean = False
    Public strSinglePDFName As String = ""
    Public strName1 As String = ""
    Public strName2 As String = ""
    Public strSeparator As String = ""
    Public blnOverwrite As Boolean = False
End Class

''' <summary>
''' The monitored folders keyed by folder path. Their text form, kept in the settings, is one line
''' per folder with the fields separated by tabs, in the order of cMonitoredFolder.
''' </summary>
Public Class cMonitoredFolders
    Public dicList As New Dictionary(Of String, cMonitoredFolder)

    Public Function ToStringValues() As String
        Dim strResult As String = ""
        For Each objFolder As cMonitoredFolder In dicList.Values
            With objFolder
                strResult = strResult & Join(New String() {.strFolderPath, CStr(.intDocumentFormat), .strDestinationFolder, CStr(CInt(.blnMailbox)), CStr(CInt(.blnSinglePDF)), .strSinglePDFName, .strName1, .strName2, .strSeparator, CStr(CInt(.blnOverwrite))}, vbTab) & vbNewLine
            End With
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Replaces the list with the folders of a text made by ToStringValues.
    ''' </summary>
    Public Sub FromString(ByVal strValues As String)
        dicList.Clear()
        For Each strLine As String In Split(CStr(strValues), vbNewLine)
            Dim arrFields() As String = Split(strLine, vbTab)
            If UBound(arrFields) >= 9 Then
                Dim objFolder As New cMonitoredFolder
                With objFolder
                    .strFolderPath = arrFields(0)
                    .intDocumentFormat = CInt(Val(arrFields(1)))
                    .strDestinationFolder = arrFields(2)
                    .blnMailbox = CBool(Val(arrFields(3)))
                    .blnSinglePDF = CBool(Val(arrFields(4)))
                    .strSinglePDFName = arrFields(5)
                    .strName1 = arrFields(6)
                    .strName2 = arrFields(7)
                    .strSeparator = arrFields(8)
                    .blnOverwrite = CBool(Val(arrFields(9)))
                End With
                dicList(objFolder.strFolderPath) = objFolder
            End If
        Next
    End Sub
End Class
