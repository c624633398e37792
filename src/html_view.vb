''' <summary>
''' Window filled by a browser that navigates to e_url when it loads, so callers must set e_url
''' before showing it.
''' </summary>
Public Class html_view
    Inherits System.Windows.Forms.Form
    Public e_url As String
    Friend WithEvents WebBrowser1 As New System.Windows.Forms.WebBrowser

    Public Sub New()
        Me.Size = New System.Drawing.Size(800, 600)
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.WebBrowser1)
    End Sub

    Private Sub html_view_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        WebBrowser1.Navigate(e_url)
    End Sub
End Class
