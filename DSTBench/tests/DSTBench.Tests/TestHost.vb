Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' What the form's tests share: the bench service stand-in on a free port of this machine, the
''' form opened on its licence tab, and the form taken behind the licence the way a licensed user
''' reaches it (Initialize, then the login flag that the licence step sets).
''' </summary>
Public Module TestHost

    Private ServiceUrl As String
    Private ReadOnly RunnerConsole As TextWriter = Console.Out

    ' Mono reports an X error (a late event on a gone window, say) through the console from inside
    ' Xlib's error handler; a live form's status line listens on the console and would call X there,
    ' which never returns. The tests' own handler writes the error to the runner's console instead.
    Private Delegate Function XErrorHandler(display As IntPtr, errorEvent As IntPtr) As Integer
    Private Declare Function XSetErrorHandler Lib "libX11" (handler As XErrorHandler) As IntPtr
    Private ReadOnly OnXError As XErrorHandler = Function(display, errorEvent)
                                                     ' XErrorEvent's error_code and request_code follow four 8-byte fields.
                                                     RunnerConsole.WriteLine("X error {0} on request {1}", Runtime.InteropServices.Marshal.ReadByte(errorEvent, 32), Runtime.InteropServices.Marshal.ReadByte(errorEvent, 33))
                                                     Return 0
                                                 End Function

    Public Function StartService() As Process
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(TestHost).Assembly.Location), "BenchService.exe")
        Dim start As ProcessStartInfo = If(Environment.OSVersion.Platform = PlatformID.Unix, New ProcessStartInfo("mono", """" & exe & """ " & port), New ProcessStartInfo(exe, CStr(port)))
        start.UseShellExecute = False
        Dim service As Process = Process.Start(start)
        ServiceUrl = "http://localhost:" & port & "/"
        BenchData.ServiceClient.ServiceUrl = ServiceUrl
        For i = 1 To 100
            If BenchData.ServiceClient.IsInternet() Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return service
    End Function

    Public Sub StopService(service As Process)
        service.Kill()
        service.WaitForExit()
    End Sub

    ''' <summary>
    ''' The form shown, with its load and first idle run, as the program starts it; its load reads
    ''' the service address from the settings, so the stand-in's address is put back after it.
    ''' </summary>
    Public Function OpenForm() As Global.DSTBench.DSTBench
        ' A form's start-up wraps the console for its status line. Each test's form starts from the
        ' runner's console, once the events left by the windows of earlier tests' forms are gone.
        Console.SetOut(RunnerConsole)
        Application.DoEvents()
        ' The runner gives the tests' folder without the closing separator that a started program's
        ' folder has, and the form joins file names (skins/...) straight onto it.
        AppDomain.CurrentDomain.SetData("APP_CONTEXT_BASE_DIRECTORY", AppContext.BaseDirectory.TrimEnd("/"c, "\"c) & Path.DirectorySeparatorChar)
        ' So does a device cell (inc/im/...), through the domain's base folder, which Mono keeps as given.
        Dim setup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(AppDomain.CurrentDomain), AppDomainSetup)
        If setup IsNot Nothing AndAlso Not setup.ApplicationBase.EndsWith("/") Then setup.ApplicationBase &= "/"
        Dim form As New Global.DSTBench.DSTBench()
        XSetErrorHandler(OnXError)
        ' The start-up waits for the first idle, which a test's DoEvents never raises: a disposed
        ' form lets go of it, or a later test's modal box would run it on that form.
        Dim idle = CType([Delegate].CreateDelegate(GetType(EventHandler), form, "OnApplicationIdle"), EventHandler)
        AddHandler form.Disposed, Sub() RemoveHandler Application.Idle, idle
        form.Show()
        If ServiceUrl IsNot Nothing Then BenchData.ServiceClient.ServiceUrl = ServiceUrl
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>The form behind the licence: Initialize, as the licence step runs it for a licensed user.</summary>
    Public Function OpenInitialized() As Global.DSTBench.DSTBench
        Dim form = OpenForm()
        GetType(Global.DSTBench.DSTBench).GetField("PressedLogin", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, True)
        form.Initialize()
        ' A program's form is never disposed while it runs, a test's is: then the bench engine's
        ' shared events let go of it, or a later bench would call into the disposed form.
        AddHandler form.Disposed, Sub() ReleaseEngineEvents(form)
        Application.DoEvents()
        Return form
    End Function

    Private Sub ReleaseEngineEvents(form As Object)
        For Each name In {"FIFA_LineEvent", "FIFA_ExitedEvent", "FIFA_DisposedEvent"}
            Dim field = GetType(BenchData.eng).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static)
            Dim handlers = CType(field.GetValue(Nothing), [Delegate])
            If handlers Is Nothing Then Continue For
            For Each handler In handlers.GetInvocationList().Where(Function(h) h.Target Is form)
                handlers = [Delegate].Remove(handlers, handler)
            Next
            field.SetValue(Nothing, handlers)
        Next
    End Sub

    Public Function Find(Of T As Control)(form As Control, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

End Module
