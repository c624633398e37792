''' <summary>
''' Fetches a URL's body as a string, decoding it as UTF-8.
''' </summary>
Public Class read_web_html
    Public Function readweb(ByVal url As String) As String
        Dim web As New System.Net.WebClient
        web.Encoding = System.Text.Encoding.UTF8
        Return web.DownloadString(url)
    End Function
End Class
