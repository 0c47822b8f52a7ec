Imports System.Net

''' <summary>
''' Plain HTTP requests.
''' </summary>
Public Module mHTTPRequest

    ''' <summary>
    ''' Sends a GET request to strUrl and returns the response body. With blnWaitForResponse False
    ''' the request is sent and "" returned at once. intTimeout is in milliseconds, -1 for the
    ''' default. A failed request raises its error to the caller.
    ''' </summary>
    Public Function ExecuteUrl(ByVal strUrl As String, Optional ByVal blnWaitForResponse As Boolean = True, Optional ByVal intTimeout As Integer = -1) As String
        Dim objRequest As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
        objRequest.Method = "GET"
        If intTimeout > 0 Then objRequest.Timeout = intTimeout
        If Not blnWaitForResponse Then
            objRequest.BeginGetResponse(Nothing, Nothing)
            Return ""
        End If
        Using objResponse As WebResponse = objRequest.GetResponse()
            Using objReader As New IO.StreamReader(objResponse.GetResponseStream())
                Return objReader.ReadToEnd()
            End Using
        End Using
    End Function

End Module
