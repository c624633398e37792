''' <summary>
''' Downloads a URL to the fixed temp XML path that readers load afterwards.
''' </summary>
Public Class create_xml_file
    Public Function create_file(ByVal url As String)
        Dim web As New System.Net.WebClient
        web.DownloadFile(url, "C:\dravovel_pro\tmp_xml.xml")
    End Function
End Class
