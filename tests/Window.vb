Imports System.Runtime.Remoting.Messaging
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Works the main window as a user does: in a run folder made as the README's start command makes it,
' against the web-service stand-in on a free port of 127.0.0.1, on a UI thread of its own.
Public Module Window
    Private ReadOnly port As Integer = StartWebService()

    Private Function StartWebService() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim free As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        webservice.webservice.Start(free)
        Return free
    End Function

    Public Function Web() As String
        Return "http://127.0.0.1:" & port & "/"
    End Function

    ' Runs body on a new thread, so that what a window leaves in its thread's queue stays there; then closes its windows.
    Public Sub OnUiThread(ByVal body As Action)
        ' A WebBrowser that Mono finalizes clears the flag that all of them share, so earlier tests' windows go first.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           Try
                                               body()
                                           Catch ex As Exception
                                               failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                           Finally
                                               Application.Exit()
                                           End Try
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public Sub NewRunFolder()
        Dim run As String = Path.Combine(Path.GetTempPath(), "run-" & Guid.NewGuid().ToString("N"))
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(run, "C:\dravovel_pro\e-dravovel_printfile\"))
        symlink("C:\dravovel_pro\e-dravovel_printfile\", Path.Combine(run, "C:dravovel_proe-dravovel_printfile"))
        File.Copy(Path.Combine(here, "dravovel3.doc"), Path.Combine(run, "C:\dravovel_pro\dravovel3.doc"))
        File.Copy(Path.Combine(here, "explorer.exe"), Path.Combine(run, "explorer.exe"))
        Environment.CurrentDirectory = run
    End Sub

    <Runtime.InteropServices.DllImport("libc")>
    Private Function symlink(ByVal target As String, ByVal linkpath As String) As Integer
    End Function

    ' The main window for user somchai, as Sub Main opens it, once the timer has filled the receive dates.
    Public Function Open() As mainpage
        NewRunFolder()
        WEB_PATH = Web()
        E_USERNAME = "somchai"
        E_NAME = "Somchai Jaidee"
        E_SGROUP = "staff"
        E_LOCATION = "H01"
        Dim page As New mainpage
        page.Show()
        WaitFor(Function() page.ListView2.Items.Count > 0)
        Return page
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim giveUp As Date = Now.AddSeconds(20)
        While Not condition()
            If Now > giveUp Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Does act, answering each modal window it opens (message box, html_view, screen); returns those windows.
    Public Function Answering(ByVal act As Action, Optional ByVal answer As DialogResult = DialogResult.Cancel) As List(Of Form)
        Dim shown As New List(Of Form)
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   For Each modal In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not shown.Contains(f)).ToList()
                                       shown.Add(modal)
                                       modal.DialogResult = answer
                                   Next
                               End Sub
        watch.Start()
        Try
            act()
        Finally
            watch.Stop()
        End Try
        Return shown
    End Function

    ' The text of a message box (Mono's MessageBoxForm draws it itself).
    Public Function Said(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

    Public Function Column(ByVal list As ListView, ByVal index As Integer) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(index).Text).ToArray()
    End Function

    Public Sub SelectRow(ByVal list As ListView, ByVal spno As String)
        For Each item As ListViewItem In list.Items
            item.Selected = (item.Text = spno)
        Next
    End Sub

    Public Function Exported(ByVal spno As String) As String
        Return Path.Combine(Environment.CurrentDirectory, "C:\dravovel_pro\e-dravovel_printfile\", spno & ".doc")
    End Function

    ' The processes whose command line holds all these words.
    Public Function Started(ByVal ParamArray words() As String) As Integer()
        Return Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(pid) pid.All(AddressOf Char.IsDigit) AndAlso
            words.All(Function(w) CommandLine(pid).Split(ChrW(0)).Contains(w))).Select(Function(pid) CInt(pid)).ToArray()
    End Function

    Private Function CommandLine(ByVal pid As String) As String
        Try
            Return File.ReadAllText("/proc/" & pid & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Module

' Records the addresses a WebBrowser is sent to, handing every call on to its engine (Mono's has none that draws).
Public Class Navigations
    Inherits Runtime.Remoting.Proxies.RealProxy
    Private ReadOnly engine As Object
    Private ReadOnly urls As List(Of String)

    Private Sub New(ByVal type As Type, ByVal engine As Object, ByVal urls As List(Of String))
        MyBase.New(type)
        Me.engine = engine
        Me.urls = urls
    End Sub

    Public Shared Function Watch(ByVal browser As WebBrowser) As List(Of String)
        Dim host As FieldInfo = GetType(WebBrowser).BaseType.GetField("webHost", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim urls As New List(Of String)
        host.SetValue(browser, New Navigations(host.FieldType, host.GetValue(browser), urls).GetTransparentProxy())
        Return urls
    End Function

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim called As IMethodCallMessage = msg
        Dim result As Object = called.MethodBase.Invoke(engine, called.Args)
        If called.MethodName = "get_Navigation" Then
            result = New Navigations(CType(called.MethodBase, MethodInfo).ReturnType, result, urls).GetTransparentProxy()
        ElseIf called.MethodName = "Go" AndAlso TypeOf called.Args(0) Is String Then
            urls.Add(called.Args(0))
        End If
        Return New ReturnMessage(result, Nothing, 0, called.LogicalCallContext, called)
    End Function
End Class
