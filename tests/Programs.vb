Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the built programs and stand-ins under Mono, as the README does.</summary>
Module Programs

    ''' <summary>
    ''' Root is the first folder, going up from the test binaries, that holds Directory.Build.props;
    ''' BinDir under it holds the built stub programs.
    ''' </summary>
    Public ReadOnly Root As String = FindRoot()
    Public ReadOnly BinDir As String = Path.Combine(Root, "bin")

    Private Function FindRoot() As String
        ' BaseDirectory ends with a slash, and the parent of "/r/tests/bin/" would be
        ' "/r/tests/bin" itself, so the slash is trimmed first: "/r/tests/bin/" goes to
        ' "/r/tests". With no such file up to the root, the loop ends in an exception.
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "Directory.Build.props"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return dir
    End Function

    Public Function NewFolder() As String
        ' The "N" form is 32 hex digits without dashes, so each call makes a new folder; nothing
        ' here deletes it.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sm-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Writes text files below a folder, by relative path.</summary>
    Public Sub WriteFiles(ByVal folder As String, ByVal ParamArray pathAndText As String())
        ' Arguments go in pairs, relative path then text; an odd count throws on the last path.
        ' Parent folders are made first.
        For i As Integer = 0 To pathAndText.Length - 1 Step 2
            Dim file As String = Path.Combine(folder, pathAndText(i))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, pathAndText(i + 1))
        Next
    End Sub

    ''' <summary>What the launcher does first, with the settings folder in a new folder.</summary>
    Public Sub InitProgram()
        ' Set on this process before InitGlobalVars runs; each call gives a new folder, so tests
        ' share no settings.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewFolder())
        ServerMania.Module1.InitGlobalVars()
    End Sub

    Public Function FreePort() As Integer
        ' Port 0 lets the system pick, and the listener is stopped again at once.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        ' Polls every 200 ms; the check after the deadline still counts a condition that came true
        ' during the final sleep. A timeout gives False, not an exception.
        While DateTime.Now < deadline
            If condition() Then Return True
            Thread.Sleep(200)
        End While
        Return condition()
    End Function

    ''' <summary>Runs a managed program under Mono with the environment the README gives.</summary>
    Public Function StartMono(ByVal exe As String, ByVal args As String, ByVal workDir As String, ByVal home As String, Optional ByVal proxyPort As Integer = 0) As Process
        ' MONO_IOMAP=all makes Mono ignore case and separator differences in paths.
        ' XDG_CONFIG_HOME is removed because the child would otherwise inherit the folder
        ' InitProgram set in this process.
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & args)
        info.UseShellExecute = False
        info.WorkingDirectory = workDir
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("HOME") = home
        info.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
        If proxyPort > 0 Then info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & proxyPort
        Dim started As Process = Process.Start(info)
        ' Reading output asynchronously keeps the child from blocking on a full pipe; with no
        ' handler the lines are dropped.
        started.BeginOutputReadLine()
        Return started
    End Function

    ''' <summary>Starts the update site stand-in on a folder; returns its port once it listens.</summary>
    Public Function StartSite(ByVal folder As String, ByRef site As Process) As Integer
        ' The port is returned even if the site never listened within 20 seconds; site is already
        ' set, so the caller can kill it either way.
        Dim port As Integer = FreePort()
        site = StartMono(Path.Combine(BinDir, "stubs", "UpdateSite.exe"), """" & folder & """ " & port, folder, folder)
        WaitFor(Function() CanConnect(port), 20)
        Return port
    End Function

    Public Function CanConnect(ByVal port As Integer) As Boolean
        Try
            Using client As New TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Function RunBash(ByVal script As String) As Integer
        ' Each inner double quote is backslash-escaped, so bash -c receives the script as one
        ' argument.
        Dim info As New ProcessStartInfo("bash", "-c """ & script.Replace("""", "\""") & """")
        info.UseShellExecute = False
        Using run As Process = Process.Start(info)
            run.WaitForExit()
            Return run.ExitCode
        End Using
    End Function

    ''' <summary>Ends every process whose working folder is the given one (programs they started).</summary>
    Public Sub KillIn(ByVal workDir As String)
        ' Matches each process's working-folder link against workDir and kills matches with signal
        ' 9; the final true makes the script succeed even when the last test fails.
        RunBash("for p in /proc/[0-9]*; do [ ""$(readlink $p/cwd)"" = '" & workDir & "' ] && kill -9 ${p#/proc/}; done; true")
    End Sub

    ''' <summary>Presses a key (Enter: a message box's default button) in the window of that title until it has gone.</summary>
    Public Function AnswerWindow(ByVal title As String, Optional ByVal key As String = "Return") As Boolean
        Dim seen As Boolean = False
        ' Each successful key press sets seen and returns False, so pressing repeats, 500 ms
        ' apart, while the window is found; once the search finds none the result is seen, so True
        ' means the window appeared and then went within 30 seconds.
        Return WaitFor(Function()
                           If RunBash("w=$(xdotool search --onlyvisible --name '^" & title & "$' | head -1); [ -n ""$w"" ] && timeout 5 xdotool windowfocus --sync $w && xdotool key " & key) = 0 Then
                               seen = True
                               Thread.Sleep(500)
                               Return False
                           End If
                           Return seen
                       End Function, 30)
    End Function

End Module
