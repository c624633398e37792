''' <summary>
''' About box: a centred label showing the assembly's title and version, read from assembly info
''' when the window is built.
''' </summary>
Public Class screen
    Inherits System.Windows.Forms.Form
    Friend WithEvents Label1 As New System.Windows.Forms.Label

    Public Sub New()
        Me.Text = "About Program"
        Me.Size = New System.Drawing.Size(320, 120)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString
        Me.Controls.Add(Me.Label1)
    End Sub
End Class
