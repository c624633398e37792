''' <summary>
''' Stores the configured service base path and four command-line user values in shared fields, then
''' runs the main window.
''' </summary>
Module Module1
    Public E_USERNAME As String
    Public E_NAME As String
    Public E_SGROUP As String
    Public E_LOCATION As String
    Public WEB_PATH As String

    Sub Main(ByVal args() As String)
        WEB_PATH = System.Configuration.ConfigurationManager.AppSettings("WEB_PATH")
        E_USERNAME = args(0)
        E_NAME = args(1)
        E_SGROUP = args(2)
        E_LOCATION = args(3)
        Application.Run(New mainpage)
    End Sub
End Module
