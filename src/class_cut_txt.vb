''' <summary>
''' Cuts text out of fetched pages by marker positions and strips tags; a missing marker gives an
''' empty string, not an error.
''' </summary>
Public Class class_cut_txt
    Public Function findDataBetween(ByVal first As String, ByVal last As String, ByVal text As String) As String
        Dim start As Integer = text.IndexOf(first)
        If start < 0 Then
            Return ""
        End If
        ' The end search starts past the start marker, so equal markers work: "|a|" with "|" and
        ' "|" gives "a".
        start = start + first.Length
        Dim finish As Integer = text.IndexOf(last, start)
        If finish < 0 Then
            Return ""
        End If
        Return text.Substring(start, finish - start)
    End Function

    Public Function searchData_after(ByVal text As String, ByVal marker As String) As String
        Dim start As Integer = text.IndexOf(marker)
        If start < 0 Then
            Return ""
        End If
        Return text.Substring(start + marker.Length)
    End Function

    Public Function stripHTML(ByVal html As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(html, "<[^>]*>", "")
    End Function
End Class
