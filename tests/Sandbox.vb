''' <summary>
''' Starts each test from the default settings and keeps it out of the user's data: its own data
''' folder (XDG_CONFIG_HOME), and for the whole run one writable copy of the device registry seed
''' (MONO_REGISTRY_PATH, read once by Mono), its gpd0: values put back to the seed's 4 before each test.
''' </summary>
Public MustInherit Class Sandbox
    Implements IDisposable

    Private Const PowerKey As String = "System\CurrentControlSet\Control\Power\State\"
    Private Shared ReadOnly PowerStates As String() = {"Unattended", "Resuming", "Suspend"}
    Protected ReadOnly DataFolder As String
    Private ReadOnly home As String

    Shared Sub New()
        Dim registrySeed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "registry")
        Dim registryCopy As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each seed As String In Directory.GetFiles(registrySeed, "*", SearchOption.AllDirectories)
            Dim target As String = registryCopy & seed.Substring(registrySeed.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(seed, target)
        Next
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registryCopy)
    End Sub

    Protected Sub New()
        home = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        DataFolder = Path.Combine(home, "TrackMyRun.mobi")
        DefaultSettings()
        For Each state As String In PowerStates
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(PowerKey & state & "\", True)
                key.SetValue("gpd0:", 4)
            End Using
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        Directory.Delete(home, True)
    End Sub

    ''' <summary>RunTracker's settings as a program just started has them.</summary>
    Protected Shared Sub DefaultSettings()
        RunTracker.settingsUnits = "standard"
        RunTracker.settingsWeight = 150
        RunTracker.settingsGoal = 1
        RunTracker.settingsGPSSpeed = False
        RunTracker.audioMile = False
    End Sub

    ''' <summary>The gpd0: value of each of the three power states, read through the same key names as the program.</summary>
    Protected Shared Function PowerValues() As Integer()
        Return PowerStates.Select(Function(state) CInt(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(PowerKey & state & "\").GetValue("gpd0:"))).ToArray()
    End Function

    ''' <summary>Starts the program as a user does, runs check once its screen is up, then exits it.</summary>
    Protected Shared Sub RunProgram(ByVal check As Action)
        Dim failure As Exception = Nothing
        Dim ready As New Timer With {.Interval = 300}
        AddHandler ready.Tick, Sub()
                                   ready.Stop()
                                   Try
                                       check()
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   Application.Exit()
                               End Sub
        ready.Start()
        Program.Main()
        ready.Dispose()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>A GPS fix, "latitude,longitude,speed", reported as the GPS reports it.</summary>
    Protected Shared Sub Fix(ByVal line As String)
        RunTracker.gps_LocationChanged(Nothing, New Microsoft.WindowsMobile.Samples.Location.LocationChangedEventArgs(New Microsoft.WindowsMobile.Samples.Location.GpsPosition(line)))
    End Sub

    ''' <summary>Pumps the UI thread's messages for the given time.</summary>
    Protected Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer

    ''' <summary>What native code, such as the coredll stand-in, prints on standard error during action.</summary>
    Protected Shared Function NativeErrors(ByVal action As Action) As String
        Dim capture As String = Path.GetTempFileName()
        Using sink As New FileStream(capture, FileMode.Create)
            Dim saved As Integer = dup(2)
            dup2(sink.SafeFileHandle.DangerousGetHandle().ToInt32(), 2)
            Try
                action()
            Finally
                dup2(saved, 2)
                close(saved)
            End Try
        End Using
        Dim printed As String = File.ReadAllText(capture)
        File.Delete(capture)
        Return printed
    End Function

    ''' <summary>Runs action, closing each message box that it shows; returns their number.</summary>
    Protected Shared Function MessagesShown(ByVal action As Action) As Integer
        Dim shown As Integer = 0
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick, Sub()
                                     For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(open) open.GetType().Name = "MessageBoxForm").ToList()
                                         shown += 1
                                         box.Close()
                                     Next
                                 End Sub
        watcher.Start()
        action()
        watcher.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' Runs the named test method of this class in a process of its own, as Main below does, where an
    ''' exception on any thread ends the process as it ends the program; returns what went wrong, or "".
    ''' </summary>
    Protected Function RunInItsOwnProcess(ByVal method As String) As String
        Dim child As New ProcessStartInfo("mono", """" & GetType(Sandbox).Assembly.Location & """ " & Me.GetType().FullName & " " & method) With {.UseShellExecute = False, .RedirectStandardError = True}
        Using run As Process = Process.Start(child)
            Dim printed As String = run.StandardError.ReadToEnd()
            run.WaitForExit()
            Return If(run.ExitCode = 0, "", "exit code " & run.ExitCode & ": " & printed)
        End Using
    End Function

    Public Shared Function Main(ByVal args As String()) As Integer
        Using test As Sandbox = CType(Activator.CreateInstance(GetType(Sandbox).Assembly.GetType(args(0))), Sandbox)
            test.GetType().GetMethod(args(1)).Invoke(test, Nothing)
        End Using
        Return 0
    End Function
End Class
