Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs the tests' window code on one thread, as the program runs its own, and starts the
''' program's main window there once, on a prepared ini file in a data folder of its own. Mono
''' hands every window's events to the thread that made the process's first control, so all test
''' code that touches the program's forms runs here.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)()
    Private mainWindow As Speedometer.Form1
    Private ReadOnly answers As New List(Of System.Windows.Forms.Timer)()

    Friend ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "speedometer-tests-" + Guid.NewGuid().ToString("N"))
    Friend ReadOnly IniFile As String = Path.Combine(Root, "config", "Speedometer", "Speedometer.ini")
    Friend ReadOnly PreparedDatabase As String = Path.Combine(Root, "prepared.sqlite")
    Friend ReadOnly PreparedPort As String = FreePort().ToString()
    ' What the window showed right after it started.
    Friend StartedInServerMode, StartedWithUdp As Boolean
    Friend StartedWithPort As String

    Sub New()
        Dim thread As New Thread(Sub()
                                     For Each action As Action In work.GetConsumingEnumerable()
                                         action()
                                     Next
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
    End Sub

    ' Runs the test's code on the window thread and passes on what it throws.
    Sub Run(test As Action(Of Speedometer.Form1))
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             test(MainForm())
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             ' An answer that found no window must not answer the next test's.
                             answers.ForEach(Sub(timer) timer.Dispose())
                             answers.Clear()
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The window thread is still busy, perhaps with an unanswered dialog.")
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Function MainForm() As Speedometer.Form1
        If mainWindow Is Nothing Then
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
            Environment.SetEnvironmentVariable("WINSTUBS_STATE", Path.Combine(Root, "winstubs"))
            Directory.CreateDirectory(Path.GetDirectoryName(IniFile))
            File.WriteAllLines(IniFile, {"[Settings]", "dbfile=" + PreparedDatabase, "startmode=server", "autostart=False", "port=" + PreparedPort, "protocol=UDP"})
            mainWindow = Speedometer.My.MyProject.Forms.Form1
            mainWindow.Show()
            Application.DoEvents()
            ' This process's program is the test host, so Application.StartupPath names the host's
            ' folder: the window is pointed at the folder of Speedometer.exe and netio.exe, as when
            ' Speedometer.exe runs.
            SetField("str_mydir", AppDomain.CurrentDomain.BaseDirectory)
            SetField("sNetioExe", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "netio.exe"))
            StartedInServerMode = mainWindow.rb_Server.Checked
            StartedWithUdp = mainWindow.rb_UDP.Checked
            StartedWithPort = mainWindow.txt_port.Text
        End If
        Return mainWindow
    End Function

    Private Sub SetField(name As String, value As Object)
        GetType(Speedometer.Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(mainWindow, value)
    End Sub

    ' Pumps the window thread's messages until the condition holds; fails after the seconds.
    Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If watch.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("The window did not get there in time.")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Answers the next window that opens and fits: a timer on the window thread finds it while
    ''' it waits modally, and hands it to the answer.
    ''' </summary>
    Sub Answer(fits As Func(Of Form, Boolean), answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim found As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(fits)
                                   If found Is Nothing Then Exit Sub
                                   timer.Stop()
                                   answer(found)
                               End Sub
        answers.Add(timer)
        timer.Start()
    End Sub

    ' Runs the click, closes the message box that it opens, and returns the box's text.
    Function MessageAfter(click As Action) As String
        Dim text As New Text.StringBuilder()
        Answer(Function(f) f.GetType().Name = "MessageBoxForm",
               Sub(f)
                   text.Append(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                   f.Close()
               End Sub)
        click()
        Return text.ToString()
    End Function

    Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    ' Runs the netio stand-in beside the tests and returns its exit code and output.
    Function RunNetio(arguments As String) As Tuple(Of Integer, String)
        Dim info As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "netio.exe"), arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using netio As Process = Process.Start(info)
            Dim output As String = netio.StandardOutput.ReadToEnd()
            netio.WaitForExit()
            Return Tuple.Create(netio.ExitCode, output)
        End Using
    End Function

End Module
