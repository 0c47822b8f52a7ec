''' <summary>
''' A list of unique texts (each its own key), such as the folders monitored for embedding or the
''' files already written in a batch.
''' </summary>
Public Class cSingleList
    Public dicList As New Dictionary(Of String, String)

    Public Function ToStringValues(Optional ByVal strSeparator As String = vbNewLine) As String
        Return Join(dicList.Values.ToArray(), strSeparator)
    End Function

    ''' <summary>
    ''' Replaces the list with the non-empty parts of strValues.
    ''' </summary>
    Public Sub FromString(ByVal strValues As String, Optional ByVal strSeparator As String = vbNewLine)
        dicList.Clear()
        For Each strValue As String In Split(CStr(strValues), strSeparator)
            If strValue <> "" Then dicList(strValue) = strValue
        Next
    End Sub
End Class
