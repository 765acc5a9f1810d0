Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Public Class HTTPWebFormRequest
    ''' <summary>
    ''' Returns Nothing on any failure, including non-success HTTP status codes, because
    ''' GetResponse throws WebException for those. The caller owns the returned response and
    ''' must close it.
    ''' </summary>
    Public Function sendHTTPPost( _
        ByVal actionURL As String, ByVal formValuesInKeyValuePairs As String) _
        As WebResponse
        Try
            'the string containing the form values had better be URL encoded
            Dim encoding As New ASCIIEncoding
            ' ASCII turns non-ASCII characters into '?', so the input must already be
            ' URL-encoded.
            Dim postData As Byte() = encoding.GetBytes(formValuesInKeyValuePairs)

            'prepare the request object
            Dim request As HttpWebRequest = WebRequest.Create(actionURL)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            'set the content length equal to the number of bytes in the form data string
            request.ContentLength = postData.Length
            request.UserAgent = "Mozilla/4.0+"

            'open up the request stream
            Using myDataStream As Stream = request.GetRequestStream()
                'write the form values to the request
                myDataStream.Write(postData, 0, postData.Length)
                'you MUST close off the stream.
                'Otherwise, your data will not be transmitted and um, frustration will ensue.
                myDataStream.Close()
            End Using

            'send the request and retrieve the response
            If Not request Is Nothing Then
                Return request.GetResponse()
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
