Imports System.Collections
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' Starts the device stand-in (stubs/device) for tests that talk to the module, and connects the
' program to it. Reuse it in other test files:
'
' - ModuleStub.Start()  starts the stand-in once per test process (later calls reuse it, or start
'   it again after Kill) in its own MODULE_STUB_DIR under the temp folder, so each test run
'   begins with a module in its factory state, and points the program's registry at it. A
'   watcher stops it and removes the folder when the test process ends. ModuleStub.Kill() stops
'   it (to see a Connect fail).
' - ModuleStub.Connected(Sub(frm) ...)  runs a test body on a started, connected program;
' - ModuleStub.Connect(frm)  clicks Connect and returns what the message boxes said;
'   ModuleStub.Press(frm, "tbpMonitor", "btnMonRead") shows the tab page first, as a user must
'   (a button on a hidden page ignores PerformClick).
' - ModuleStub.Log  is the stand-in's log of every request it answered.
'
' What the test process needs, and how it gets it (found by trying, Mono 6.8, dotnet test):
' - LD_PRELOAD with ptymodem.so: without it SerialPort.Open fails on the pseudo-terminal. A
'   preload only takes effect when a process starts, and dotnet test starts the test host as a
'   child process ("mono testhost.net48.exe") that inherits the environment of dotnet test. So
'   the variable must be set before dotnet test runs:
'       cd /work/main && source stubs/device/start.sh && xvfb-run -a dotnet test 001_CL27/tests/CL27.Tests.vbproj
'   (or give it to the test host alone: dotnet test ... -e LD_PRELOAD=<folder>/ptymodem.so).
'   Start() fails with this hint when it is missing.
' - MONO_REGISTRY_PATH: Mono reads it once, at the process's first registry access, and then keeps
'   the folder and every key it opened (Microsoft.Win32.KeyHandler: machine_store,
'   key_to_handler, dir_to_handler). frmMain_Load reads the registry, so a test that started the
'   program earlier has already fixed the folder (the one from start.sh, or none). Setting the
'   variable at run time is then too late: Start() sets it and also points Mono's kept folder at
'   its own registry and empties the two key caches.
Public NotInheritable Class ModuleStub
    Public Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "cl27-module-" & Process.GetCurrentProcess().Id.ToString)
    Private Shared running As Boolean

    Public Shared ReadOnly Property Log As String
        Get
            Return File.ReadAllText(Path.Combine(Dir, "module.log"))
        End Get
    End Property

    Public Shared Sub Start()
        If running Then Return
        If Not ("" & Environment.GetEnvironmentVariable("LD_PRELOAD")).Contains("ptymodem") Then
            Throw New InvalidOperationException("The test host needs LD_PRELOAD=ptymodem.so: run the tests as " &
                "'source stubs/device/start.sh && xvfb-run -a dotnet test 001_CL27/tests/CL27.Tests.vbproj'.")
        End If
        Dim first As Boolean = Not Directory.Exists(Dir)
        Script("")
        If first Then Script(Nothing)
        running = True
        Dim registry As String = Path.Combine(Dir, "registry")
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registry)
        Dim keys As Type = GetType(Microsoft.Win32.Registry).Assembly.GetType("Microsoft.Win32.KeyHandler")
        If keys Is Nothing Then Return
        Const flags As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic
        keys.GetField("machine_store", flags).SetValue(Nothing, registry)
        CType(keys.GetField("key_to_handler", flags).GetValue(Nothing), Hashtable).Clear()
        CType(keys.GetField("dir_to_handler", flags).GetValue(Nothing), Hashtable).Clear()
    End Sub

    Public Shared Sub Kill()
        If running Then Script("stop")
        running = False
    End Sub

    ''' <summary>
    ''' Runs start.sh (its folder found above the test binaries) for this stand-in; with Nothing,
    ''' leaves a watcher that stops it and removes its folder once the test process is gone (the
    ''' test host is ended without running ProcessExit handlers).
    ''' </summary>
    Private Shared Sub Script(ByVal arg As String)
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs/device/start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim cmd As String = """" & Path.Combine(root, "stubs/device/start.sh") & """ " & arg
        If arg Is Nothing Then cmd = String.Format("-c ""(exec >/dev/null 2>&1; while kill -0 {0}; do sleep 2; done; {1} stop; rm -rf '{2}') &""",
                                                   Process.GetCurrentProcess().Id, cmd.Replace("""", "'"), Dir)
        Dim psi As New ProcessStartInfo("bash", cmd)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.EnvironmentVariables("MODULE_STUB_DIR") = Dir
        psi.EnvironmentVariables.Remove("LD_PRELOAD")
        Using p As Process = Process.Start(psi)
            Dim err As String = p.StandardError.ReadToEnd() & p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("start.sh " & arg & ": " & err)
        End Using
    End Sub

    Public Shared Function Connect(ByVal frm As Global.CL27.frmMain, ByVal ParamArray answers() As Object) As List(Of String)
        Start()
        Return Dialogs.During(Sub() App.Click(frm, "tsbCon"), answers)
    End Function

    ''' <summary>Runs body on a freshly started program that is connected to the stand-in.</summary>
    Public Shared Sub Connected(ByVal body As Action(Of Global.CL27.frmMain))
        Ui.Run(Sub()
                   Dim frm As Global.CL27.frmMain = App.Start()
                   Try
                       Xunit.Assert.Equal({"Connect module succeeded."}, ModuleStub.Connect(frm))
                       body(frm)
                   Finally
                       If Not frm.IsDisposed Then frm.Close()
                   End Try
               End Sub)
    End Sub

    Public Shared Sub Press(ByVal frm As Global.CL27.frmMain, ByVal page As String, ByVal button As String)
        Ctl(Of TabControl)(frm, "tbcMain").SelectedTab = Ctl(Of TabPage)(frm, page)
        App.Click(frm, button)
    End Sub
End Class
