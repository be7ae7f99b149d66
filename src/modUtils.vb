''' <summary>
''' Fetches a URL's response body as text. A failed request returns an empty string, and the Using
''' blocks dispose of the response and its reader.
''' </summary>
Module modUtils
    Public Function DownloadFile(ByVal downloadUrl As String) As String
        Dim req As System.Net.WebRequest
        req = System.Net.WebRequest.Create(downloadUrl)
        Dim resp As System.Net.WebResponse
        Try
            resp = req.GetResponse
        Catch ex As Exception
            Return ""
        End Try

        Using resp
            Using respStream As New System.IO.StreamReader(resp.GetResponseStream())
                Return respStream.ReadToEnd()
            End Using
        End Using
    End Function
End Module
