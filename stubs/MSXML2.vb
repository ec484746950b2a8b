' Stand-in for MSXML2.XMLHTTP (Microsoft XML COM library), doing the HTTP request with HttpWebRequest.
Imports System.Net

Namespace MSXML2

    ''' <summary>
    ''' HTTP request object: open, send, then read the response headers.
    ''' </summary>
    Public Class XMLHTTP

        Private strMethod As String
        Private strUrl As String
        Private responseHeaders As WebHeaderCollection

        ''' <summary>
        ''' Sets the method and URL of the request. The request itself is made by send.
        ''' </summary>
        Public Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String, Optional ByVal varAsync As Object = Nothing, Optional ByVal bstrUser As Object = Nothing, Optional ByVal bstrPassword As Object = Nothing)
            strMethod = bstrMethod.ToUpperInvariant()
            strUrl = bstrUrl
            responseHeaders = Nothing
        End Sub

        ''' <summary>
        ''' Sends the request and waits for the response. An HTTP error status still gives its
        ''' headers; a failed connection throws.
        ''' </summary>
        Public Sub send(Optional ByVal varBody As Object = Nothing)
            Dim request As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
            request.Method = strMethod
            Dim response As HttpWebResponse
            Try
                response = CType(request.GetResponse(), HttpWebResponse)
            Catch ex As WebException When ex.Response IsNot Nothing
                response = CType(ex.Response, HttpWebResponse)
            End Try
            Using response
                responseHeaders = response.Headers
            End Using
        End Sub

        ''' <summary>
        ''' Returns the value of one response header, or "" when the response has no such header.
        ''' </summary>
        Public Function getResponseHeader(ByVal bstrHeader As String) As String
            If responseHeaders Is Nothing Then
                Throw New InvalidOperationException("send has not completed.")
            End If
            Dim strValue As String = responseHeaders(bstrHeader)
            If strValue Is Nothing Then
                Return String.Empty
            End If
            Return strValue
        End Function

    End Class

End Namespace
