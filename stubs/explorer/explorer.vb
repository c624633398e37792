' Stand-in for Windows Explorer (explorer.exe), which can't be had here:
' a window that lists what the folder it is started on holds.
Module explorer
    Sub Main(ByVal args() As String)
        Dim window As New Form With {.Text = args(0), .Size = New Drawing.Size(480, 320)}
        Dim files As New ListBox With {.Dock = DockStyle.Fill}
        files.Items.AddRange(IO.Directory.GetFileSystemEntries(args(0)).Select(Function(f) IO.Path.GetFileName(f)).ToArray())
        window.Controls.Add(files)
        Application.Run(window)
    End Sub
End Module
