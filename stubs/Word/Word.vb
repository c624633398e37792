' Stand-in for MS Word's interop assembly (Microsoft.Office.Interop.Word), which can't be had here.
' Only what func_genword calls: it opens an RTF template, types text at its bookmarks and saves the document.
<System.Runtime.InteropServices.ProgId("Word.Application")>
Public Class Application
    Public Visible As Boolean
    Public ActiveDocument As Document
    Public ReadOnly Documents As New Documents(Me)
    Public ReadOnly Selection As New Selection(Me)

    Public Sub Quit()
        ActiveDocument = Nothing
    End Sub
End Class

Public Class Documents
    Private ReadOnly app As Application

    Public Sub New(ByVal app As Application)
        Me.app = app
    End Sub

    Public Sub Open(ByVal FileName As Object)
        app.ActiveDocument = New Document With {.Content = IO.File.ReadAllText(FileName)}
    End Sub

    Public Sub Close()
        app.ActiveDocument = Nothing
    End Sub
End Class

Public Class Document
    Public Content As String

    Public Sub SaveAs(ByVal FileName As Object)
        IO.File.WriteAllText(FileName, Content, System.Text.Encoding.ASCII)
    End Sub
End Class

Public Class Selection
    Private ReadOnly app As Application
    Private position As Integer

    Public Sub New(ByVal app As Application)
        Me.app = app
    End Sub

    Public Sub [GoTo](ByVal What As WdGoToItem, ByVal Name As String)
        Dim mark As String = "{\*\bkmkstart " & Name & "}"
        position = app.ActiveDocument.Content.IndexOf(mark) + mark.Length
    End Sub

    ' Writes the text where the selection stands, in RTF: \, { and } escaped, line breaks as \par, other characters as \uN?
    Public Sub TypeText(ByVal Text As String)
        Dim rtf As New System.Text.StringBuilder
        For Each c As Char In Text.Replace(vbCrLf, vbLf)
            Dim code As Integer = AscW(c)
            If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                rtf.Append("\" & c)
            ElseIf c = vbLf Then
                rtf.Append("\par ")
            ElseIf code > 127 Then
                rtf.Append("\u" & If(code > 32767, code - 65536, code) & "?")
            Else
                rtf.Append(c)
            End If
        Next
        app.ActiveDocument.Content = app.ActiveDocument.Content.Insert(position, rtf.ToString)
        position = position + rtf.Length
    End Sub
End Class

Public Enum WdGoToItem
    wdGoToBookmark = -1
End Enum
