''' <summary>
''' Formats a date as year-month-day text and keeps it in tdate.
''' </summary>
Public Class ClassFunction
    Public tdate As String

    Public Function changDateFormat(ByVal d As Date)
        tdate = Format(d, "yyyy-MM-dd")
    End Function
End Class
