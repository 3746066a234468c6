Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports NLog
Imports Speedometer.Ixlano.System.Net.NetworkInformation.Myping

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Private Member"

    ' Current version from assembly file
    Dim str_version As String
    ' Results return string arrays
    Dim rx_results() As String
    ''' <summary>
    ''' tx_results and rx_results hold one entry per NetioSizes index, Nothing where that size was
    ''' not measured; bgw_netio_DoWork makes new arrays for each run, RunNetioClient fills them, and
    ''' Rate, Average, ShowNetioResults and StoreResult read them by the same index.
    ''' </summary>
    Dim tx_results() As String

    ' Current average ping value
    Dim int_avg_ping As Integer
    ' Current destination IP for which the ping results are sent
    Dim str_myIP_2_destination As String
    ' Current successful pings
    Dim int_successful_ping As Integer
    ' Current counter to know which ping size was is next
    Dim int_stepcounter As Integer
    ' Current procentual progress for the progressbar
    Dim int_progress As Integer

    ' Current protocol for net_io
    Dim str_protocol As String
    ' Current port for net_io
    Dim str_port As String
    ' Comment input
    Dim str_comment As String
    ' User defined runs
    Dim int_Runs As Integer

    ' Secondary calculated result for future comparison of net_io runs 
    Dim int_rating As Integer

    ' ID in SQLite db for netio ressult table
    Dim int_proc_netio_id As Integer

    ' Flag to check if we started the program in client or server mode
    Dim bol_servermode As Boolean
    ' Flag to lock checkchanged events when not wante
    Dim bol_setting_checkboxes As Boolean

    ' NLog instance
    Dim logger As Logger

    ' Folders or files
    Dim str_mydir As String
    Dim str_datadir As String
    Dim str_inifile As String
    Dim str_logfile As String
    ''' <summary>
    ''' True when the program folder is writable; then the ini, log and database files sit beside
    ''' the program instead of in the user's application data folder.
    ''' </summary>
    Dim bPortablemode As Boolean
    ''' <summary>
    ''' netio.exe is always taken from the program folder, even in installed mode, and the server,
    ''' client, firewall rule and service command lines all use this path.
    ''' </summary>
    Dim sNetioExe As String

#End Region

#Region "Public Member"

    '  Results DB file
    Public str_dbfilename As String

    ' For RegEx filter by table column pattern
    Public str_currentCulture As String

#End Region

    ' The netio server that server mode started, Nothing while none runs
    Dim proc_netio_server As Process

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Start-up and settings"

    ''' <summary>
    ''' The order matters: the folders are settled first because the log, ini and database paths
    ''' depend on them, the logger is set up before anything logs, and ReadSettings runs before the
    ''' command line so that /server, /client and host override the ini file.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        str_version = Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        str_currentCulture = Globalization.CultureInfo.CurrentCulture.Name
        str_mydir = Application.StartupPath
        Try
            bPortablemode = New UserAccessRights(str_mydir).CanWrite
        Catch ex As Exception
            ' Where the rights cannot be judged, the program keeps its data in the user's folder.
            bPortablemode = False
        End Try
        If bPortablemode Then
            str_datadir = str_mydir
        Else
            str_datadir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Speedometer")
            ' CreateDirectory does nothing when the folder exists already, so this is harmless on
            ' every later start.
            IO.Directory.CreateDirectory(str_datadir)
        End If
        str_inifile = IO.Path.Combine(str_datadir, "Speedometer.ini")
        str_logfile = IO.Path.Combine(str_datadir, "Speedometer.log")
        sNetioExe = IO.Path.Combine(str_mydir, "netio.exe")

        Dim config As New Config.LoggingConfiguration()
        ' A single rule sends every level from Debug to Fatal to the one log file that the log
        ' menu opens.
        config.AddRule(LogLevel.Debug, LogLevel.Fatal, New Targets.FileTarget("logfile") With {.FileName = str_logfile})
        LogManager.Configuration = config
        logger = LogManager.GetCurrentClassLogger()
        logger.Info("Speedometer " + str_version + " started, data folder " + str_datadir)

        ' Set while the list is filled so that clb_IPs_ItemCheck doesn't uncheck the other entries
        ' when SetItemChecked below fires ItemCheck.
        bol_setting_checkboxes = True
        For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            For Each address As Net.NetworkInformation.UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                ' Only IPv4 addresses are listed; IPv6 unicast addresses are skipped.
                If address.Address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then clb_IPs.Items.Add(address.Address.ToString())
            Next
        Next
        ' The first address that is not loopback is checked, else the first one.
        Dim int_checked As Integer = clb_IPs.Items.Cast(Of String).ToList().FindIndex(Function(a) Not a.StartsWith("127."))
        ' With a loopback address first and a network address second, FindIndex gives 1; when
        ' every address is loopback it gives -1 and Math.Max picks index 0; an empty list checks
        ' nothing.
        If clb_IPs.Items.Count > 0 Then clb_IPs.SetItemChecked(Math.Max(int_checked, 0), True)
        bol_setting_checkboxes = False
        ' Index 2 makes ShowNetioResults divide by 1024^2; setting it also fires
        ' cb_measure_SelectedIndexChanged, which does nothing while tx_results is Nothing.
        cb_measure.SelectedIndex = 2
        ToolStripStatusLabel1.Text = "Speedometer " + str_version
        ToolStripStatusLabel4.Text = If(bPortablemode, Translations.Gettranslation("Portabel"), Translations.Gettranslation("Installiert"))
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Bereit")

        ReadSettings()
        ' When both switches are given, /client wins because it is applied last.
        If ParseCommandline.cmd_IsSet("/server") Then SwitchMode(True)
        If ParseCommandline.cmd_IsSet("/client") Then SwitchMode(False)
        Dim str_host As String = ParseCommandline.cmd_ReturnValue("host")
        If str_host IsNot Nothing Then txt_IP.Text = str_host
        ' Autostart only takes effect in server mode, whether that mode came from the ini file or
        ' from /server.
        If bol_servermode AndAlso AutostartSet() Then StartServer()
    End Sub

    Private Function Ini(str_key As String, str_default As String) As String
        Return IniFile.ReadValue(str_inifile, "Settings", str_key, str_default)
    End Function

    Private Function AutostartSet() As Boolean
        ' The comparison ignores case, so "true" also counts; any other text, and the missing key
        ' with its "False" default, means no autostart.
        Return Ini("autostart", "False").Equals("True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Applies the ini file's database file, port, protocol and start mode to the window; the
    ''' database is made when its file does not exist.
    ''' </summary>
    Private Sub ReadSettings()
        ' Without a dbfile key the database lives in the data folder chosen in Form1_Load.
        str_dbfilename = Ini("dbfile", IO.Path.Combine(str_datadir, "Speedometer.sqlite"))
        ' Only a missing file is created; an existing file is used as it is, whatever it holds.
        If Not IO.File.Exists(str_dbfilename) Then database.sqlite_createdatabase(str_dbfilename)
        ToolStripStatusLabel5.Text = IO.Path.GetFileName(str_dbfilename)
        txt_port.Text = Ini("port", "18767")
        ' Any protocol value other than UDP, in any case, leaves TCP checked.
        rb_UDP.Checked = Ini("protocol", "TCP").Equals("UDP", StringComparison.OrdinalIgnoreCase)
        rb_TCP.Checked = Not rb_UDP.Checked
        ' A client start mode calls StopServer through SwitchMode, so reading the settings again
        ' can end a server that is running.
        SwitchMode(Ini("startmode", "client").Equals("server", StringComparison.OrdinalIgnoreCase))
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellungenToolStripMenuItem.Click
        ' The dialog is filled from the window's current state rather than from the ini file,
        ' except for the API key, which lives only in the ini file.
        Using dlg As New Settings()
            dlg.txt_dbfile.Text = str_dbfilename
            dlg.chb_Autostart.Checked = AutostartSet()
            dlg.txt_Port.Text = txt_port.Text
            dlg.rb_tcp.Checked = rb_TCP.Checked
            dlg.rb_udp.Checked = rb_UDP.Checked
            dlg.cb_Startmode.Text = If(bol_servermode, "server", "client")
            dlg.txMacvendorapikey.Text = Ini("macvendorapikey", "")
            ' Cancelling leaves the ini file and the window unchanged.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            IniFile.WriteValue(str_inifile, "Settings", "dbfile", dlg.txt_dbfile.Text)
            ' The combo text is stored as it stands; ReadSettings treats only "server", in any
            ' case, as server mode.
            IniFile.WriteValue(str_inifile, "Settings", "startmode", dlg.cb_Startmode.Text)
            IniFile.WriteValue(str_inifile, "Settings", "autostart", dlg.chb_Autostart.Checked.ToString())
            IniFile.WriteValue(str_inifile, "Settings", "port", dlg.txt_Port.Text)
            IniFile.WriteValue(str_inifile, "Settings", "protocol", If(dlg.rb_udp.Checked, "UDP", "TCP"))
            IniFile.WriteValue(str_inifile, "Settings", "macvendorapikey", dlg.txMacvendorapikey.Text)
        End Using
        logger.Info("Settings saved to " + str_inifile)
        ' Reapplies the saved values to the window; a changed database file is created here if
        ' missing, and saving a client start mode stops a running server.
        ReadSettings()
    End Sub

#End Region

#Region "Mode and server"

    Private Sub rb_Mode_CheckedChanged(sender As Object, e As EventArgs) Handles rb_Client.CheckedChanged, rb_Server.CheckedChanged
        ' Both radio buttons fire CheckedChanged on each switch, and SwitchMode sets them itself;
        ' the flag stops those calls from reentering SwitchMode.
        If bol_setting_checkboxes Then Exit Sub
        SwitchMode(rb_Server.Checked)
    End Sub

    ''' <summary>
    ''' Switches between client and server mode; leaving server mode ends a running server.
    ''' </summary>
    Private Sub SwitchMode(bol_server As Boolean)
        ' The server is ended before the mode changes so that the button text below sees
        ' proc_netio_server as Nothing.
        If Not bol_server Then StopServer()
        bol_setting_checkboxes = True
        rb_Server.Checked = bol_server
        rb_Client.Checked = Not bol_server
        bol_setting_checkboxes = False
        bol_servermode = bol_server
        ' In server mode the text reflects whether a netio server process is running, which
        ' btn_Start_Click uses to decide between starting and stopping.
        btn_Start.Text = If(bol_server, If(proc_netio_server Is Nothing, "Start Server", "Stop Server"), "Start")
        ' The client-only inputs are disabled in server mode and enabled again in client mode.
        For Each control As Control In New Control() {txt_IP, cb_Ping, cb_NetIO, nmRuns}
            control.Enabled = Not bol_server
        Next
        ToolStripStatusLabel3.Text = If(bol_server, Translations.Gettranslation("Server-Modus"), Translations.Gettranslation("Client-Modus"))
    End Sub

    ' Keeps exactly one local address checked.
    Private Sub clb_IPs_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clb_IPs.ItemCheck
        ' ItemCheck fires before the change takes effect, so while the flag is set the change
        ' passes through without the rule below.
        If bol_setting_checkboxes Then Exit Sub
        ' Checking an entry first clears every other check, so at most one address stays checked.
        If e.NewValue = CheckState.Checked Then
            bol_setting_checkboxes = True
            ' The indices are copied with ToList because unchecking changes CheckedIndices while
            ' it would be enumerated.
            For Each int_index As Integer In clb_IPs.CheckedIndices.Cast(Of Integer).ToList()
                clb_IPs.SetItemChecked(int_index, False)
            Next
            bol_setting_checkboxes = False
        Else
            ' Unchecking the checked entry is turned back into a check, so once one address is
            ' checked the list never drops to none.
            e.NewValue = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' Takes the protocol and the port of the window into str_protocol and str_port; a port that
    ''' is not a whole number from 1 to 65535 is refused with a message.
    ''' </summary>
    Private Function TakeProtocolAndPort() As Boolean
        Dim int_port As Integer
        ' TryParse accepts surrounding spaces and leading zeros, so " 08080" passes as 8080; "0",
        ' "70000" and "abc" are refused.
        If Not Integer.TryParse(txt_port.Text, int_port) OrElse int_port < 1 OrElse int_port > 65535 Then
            MsgBox(Translations.Gettranslation("Der Port muss eine ganze Zahl von 1 bis 65535 sein."), vbOKOnly + vbExclamation, CaptionBoxNames.Error_Box)
            Return False
        End If
        ' The parsed number is stored, not the typed text, so "08080" becomes "8080" in every
        ' netio and service command line.
        str_port = int_port.ToString()
        str_protocol = If(rb_UDP.Checked, "UDP", "TCP")
        Return True
    End Function

    Private Function CheckedAddress() As String
        ' Nothing when no address is checked, which happens only when the list is empty.
        Return If(clb_IPs.CheckedItems.Count > 0, CStr(clb_IPs.CheckedItems(0)), Nothing)
    End Function

    Private Sub StartServer()
        If Not TakeProtocolAndPort() Then Exit Sub
        ' For TCP on port 18767 this gives "-s -t -p 18767", and with a checked address " -h " and
        ' that address is appended.
        Dim str_args As String = String.Format("-s {0} -p {1}", If(str_protocol = "UDP", "-u", "-t"), str_port)
        If CheckedAddress() IsNot Nothing Then str_args += " -h " + CheckedAddress()
        logger.Info("Starting netio server: " + sNetioExe + " " + str_args)
        Try
            ' UseShellExecute False is needed for CreateNoWindow to hide netio's console; a
            ' missing netio.exe makes Process.Start throw, which lands in the Catch.
            proc_netio_server = Process.Start(New ProcessStartInfo(sNetioExe, str_args) With {.UseShellExecute = False, .CreateNoWindow = True})
        Catch ex As Exception
            logger.Error("Error starting netio server: " + ex.Message)
            MsgBox(Translations.Gettranslation("netio konnte nicht gestartet werden ({0}): {1}", sNetioExe, ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
            Exit Sub
        End Try
        ' The button offers stopping only once the process has really started.
        btn_Start.Text = "Stop Server"
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Server läuft ({0} {1})", str_protocol, str_port)
    End Sub

    Private Sub StopServer()
        If proc_netio_server Is Nothing Then Exit Sub
        logger.Info("Stopping netio server")
        ' Kill is only called on a live process, and WaitForExit makes sure it is gone before the
        ' reference is dropped and the port can be used again.
        If Not proc_netio_server.HasExited Then
            proc_netio_server.Kill()
            proc_netio_server.WaitForExit()
        End If
        proc_netio_server = Nothing
        btn_Start.Text = "Start Server"
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Bereit")
    End Sub

    Private Sub btn_Start_Click(sender As Object, e As EventArgs) Handles btn_Start.Click
        ' In server mode the button toggles the netio server; in client mode it starts a test or,
        ' while the worker runs, cancels it.
        If bol_servermode Then
            If proc_netio_server Is Nothing Then StartServer() Else StopServer()
        ElseIf bgw_netio.IsBusy Then
            CancelRun()
        Else
            StartRun()
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window ends the netio server and any netio client so that neither keeps
        ' running after the program.
        StopServer()
        If bgw_netio.IsBusy Then CancelRun()
    End Sub

#End Region

#Region "Client test run"

    ' The netio client of the running test, Nothing while none runs
    Dim proc_netio_client As Process
    ' End time and remote host of the last finished run; Nothing before the first one
    Dim dat_lastrun As Date
    ''' <summary>
    ''' Kept for the text export, which describes the last finished run even after the window's
    ''' inputs have changed.
    ''' </summary>
    Dim str_remotehost As String

    ''' <summary>
    ''' Ping payload sizes in bytes; index i pairs with PingLabels()(i).
    ''' </summary>
    Private ReadOnly PingSizes() As Integer = {32, 64, 128, 256, 512, 1024}
    ''' <summary>
    ''' Index i pairs with TxLabels()(i) and RxLabels()(i), with the order in which netio reports
    ''' its Packet size lines, and with the TX_ and RX_ column names that StoreResult builds from
    ''' these texts.
    ''' </summary>
    Private ReadOnly NetioSizes() As String = {"1k", "2k", "4k", "8k", "16k", "32k"}

    Private Function PingLabels() As Label()
        ' A new array on each call, in the same order as PingSizes.
        Return {lbl_ping_32b, lbl_ping_64b, lbl_ping_128b, lbl_ping_256b, lbl_ping_512b, lbl_ping_1024b}
    End Function

    Private Function TxLabels() As Label()
        Return {lbl_netio_1k_TX, lbl_netio_2k_TX, lbl_netio_4k_TX, lbl_netio_8k_TX, lbl_netio_16k_TX, lbl_netio_32k_TX}
    End Function

    Private Function RxLabels() As Label()
        Return {lbl_netio_1k_RX, lbl_netio_2k_RX, lbl_netio_4k_RX, lbl_netio_8k_RX, lbl_netio_16k_RX, lbl_netio_32k_RX}
    End Function

    Private Sub StartRun()
        ' The checks run in this order and each stops the start with its own message; the port is
        ' checked last.
        If txt_IP.Text.Trim() = "" Then
            MsgBox(Translations.Gettranslation("Bitte die IP-Adresse des Gegenübers eingeben."), vbOKOnly + vbExclamation, CaptionBoxNames.Error_Box)
            Exit Sub
        End If
        If Not cb_Ping.Checked AndAlso Not cb_NetIO.Checked Then
            MsgBox(Translations.Gettranslation("Bitte mindestens einen Test (Ping oder NetIO) auswählen."), vbOKOnly + vbExclamation, CaptionBoxNames.Error_Box)
            Exit Sub
        End If
        If Not TakeProtocolAndPort() Then Exit Sub
        ' A value of 0 makes bgw_netio_DoWork repeat runs until the test is cancelled.
        int_Runs = CInt(nmRuns.Value)
        ' An empty string when no address is checked; StoreResult writes it as Local_Host and into
        ' local_ips.
        str_myIP_2_destination = If(CheckedAddress(), "")
        ' Reset to 0 so that bgw_netio_RunWorkerCompleted asks for a comment only when this test
        ' stored a row.
        int_proc_netio_id = 0
        For Each label As Label In PingLabels().Concat(TxLabels()).Concat(RxLabels()).Concat({lbl_avg_ping, lbl_avg_tx, lbl_avg_rx})
            label.Text = "-"
        Next
        logger.Info("Starting test run against " + txt_IP.Text.Trim())
        btn_Start.Text = "Stop"
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Test läuft")
        ' The host and the two test choices are read here on the window's thread and passed in the
        ' argument array, which bgw_netio_DoWork reads by index 0, 1 and 2.
        bgw_netio.RunWorkerAsync(New Object() {txt_IP.Text.Trim(), cb_Ping.Checked, cb_NetIO.Checked})
    End Sub

    ' Stops a running test between its steps, and ends netio's process.
    Private Sub CancelRun()
        logger.Info("Cancelling test run")
        ' CancelAsync only sets CancellationPending, which the worker checks between steps;
        ' killing netio ends RunNetioClient's blocking ReadLine loop, because its output closes.
        bgw_netio.CancelAsync()
        Try
            ' The null-conditional call skips this when no client runs; Kill throws
            ' InvalidOperationException when the process has already exited.
            proc_netio_client?.Kill()
        Catch ex As InvalidOperationException
            ' netio has ended already
        End Try
    End Sub

    ' Runs the action on the window's thread, with the progress of the run.
    Private Sub Report(action As Action)
        ' ReportProgress hands the action to bgw_netio_ProgressChanged, which sets the progress
        ' bar and then runs the action on the window's thread, where labels may be changed.
        bgw_netio.ReportProgress(int_progress, action)
    End Sub

    Private Sub NextStep(int_steps As Integer, action As Action)
        int_stepcounter += 1
        ' With ping and netio there are 12 steps, so the third step shows 3 * 100 \ 12 = 25; with
        ' ping only there are 6, and step 4 shows 66; Math.Min keeps the bar at 100 at most.
        int_progress = Math.Min(100, int_stepcounter * 100 \ int_steps)
        Report(action)
    End Sub

    Private Sub bgw_netio_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgw_netio.DoWork
        Dim str_peer As String = CStr(e.Argument(0))
        Dim bol_ping As Boolean = CBool(e.Argument(1))
        Dim bol_netio As Boolean = CBool(e.Argument(2))
        ' Always 6 or 12, because StartRun refuses a test with neither part chosen, so NextStep
        ' never divides by zero.
        Dim int_steps As Integer = If(bol_ping, PingSizes.Length, 0) + If(bol_netio, NetioSizes.Length, 0)
        Dim int_run As Integer = 0
        ' One pass is one run; each run is measured and stored on its own.
        Do
            int_run += 1
            int_stepcounter = 0
            int_progress = 0
            ' New arrays per run keep a failed or skipped size from showing an earlier run's
            ' figure in StoreResult.
            tx_results = New String(NetioSizes.Length - 1) {}
            rx_results = New String(NetioSizes.Length - 1) {}
            ' -1 means no average; StoreResult then stores NULL and the label shows "-".
            int_avg_ping = -1
            If bol_ping Then
                Dim int_sum As Integer = 0
                int_successful_ping = 0
                For i As Integer = 0 To PingSizes.Length - 1
                    ' A cancel between pings leaves the run unfinished and unstored.
                    If bgw_netio.CancellationPending Then e.Cancel = True : Return
                    ' A negative time counts as a failed ping and is left out of the average.
                    Dim int_time As Integer = _Ping.StartPing(str_peer, PingSizes(i))
                    If int_time >= 0 Then
                        int_successful_ping += 1
                        int_sum += int_time
                    End If
                    ' The label and int_time are locals of this iteration, so the lambda, run
                    ' later on the window's thread, changes the right label with this ping's time.
                    Dim label As Label = PingLabels()(i)
                    NextStep(int_steps, Sub() label.Text = If(int_time >= 0, int_time.ToString(), Translations.Gettranslation("fehlgeschlagen")))
                Next
                ' CInt rounds halves to the even number: a sum of 5 over 2 pings gives 2, a sum of
                ' 7 over 2 gives 4.
                If int_successful_ping > 0 Then int_avg_ping = CInt(int_sum / int_successful_ping)
                Dim str_avg As String = If(int_avg_ping >= 0, int_avg_ping.ToString(), "-")
                Report(Sub() lbl_avg_ping.Text = str_avg)
            End If
            ' Checked again between the ping and netio parts so that a cancel during the pings
            ' doesn't start netio.
            If bgw_netio.CancellationPending Then e.Cancel = True : Return
            ' A failed or cancelled netio ends the whole test: this run is not stored and no
            ' further runs follow.
            If bol_netio AndAlso Not RunNetioClient(str_peer, int_steps, e) Then Return
            ' Each finished run stores its own row, so after several runs int_proc_netio_id is the
            ' last run's row.
            StoreResult(str_peer, bol_ping, bol_netio)
        Loop Until (int_Runs > 0 AndAlso int_run >= int_Runs) OrElse bgw_netio.CancellationPending
    End Sub

    ''' <summary>
    ''' Runs the netio client against the peer; each Packet size line goes into tx_results and
    ''' rx_results and onto the labels as it arrives. False when netio failed or was cancelled.
    ''' </summary>
    Private Function RunNetioClient(str_peer As String, int_steps As Integer, e As DoWorkEventArgs) As Boolean
        ' For TCP on port 18767 against a peer this gives "-t -p 18767 -B " followed by the peer.
        Dim str_args As String = String.Format("{0} -p {1} -B {2}", If(str_protocol = "UDP", "-u", "-t"), str_port, str_peer)
        logger.Info("Starting netio client: " + sNetioExe + " " + str_args)
        Dim output As New StringBuilder()
        Dim int_size As Integer = 0
        Try
            ' RedirectStandardOutput needs UseShellExecute False; the output is read line by line
            ' so the figures appear while netio still runs.
            proc_netio_client = Process.Start(New ProcessStartInfo(sNetioExe, str_args) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardOutput = True})
            ' ReadLine returns Nothing once netio closes its output, whether it ended normally or
            ' was killed by CancelRun.
            Dim str_line As String = proc_netio_client.StandardOutput.ReadLine()
            While str_line IsNot Nothing
                ' A line such as "Packet size  1k bytes:  1234.56 Byte/s Tx,  2345.67 Byte/s Rx"
                ' gives group 1 = 1234.56 and group 2 = 2345.67; the size in the line is not read.
                Dim match As Match = Regex.Match(str_line, "Packet size\s+\d+k bytes:\s+([\d.]+)\s+Byte/s Tx,\s+([\d.]+)\s+Byte/s Rx")
                ' Matches fill the arrays in the order they arrive, so the first match goes to 1k
                ' and the sixth to 32k; a seventh match is treated as plain output.
                If match.Success AndAlso int_size < NetioSizes.Length Then
                    tx_results(int_size) = match.Groups(1).Value
                    rx_results(int_size) = match.Groups(2).Value
                    int_size += 1
                    ' Each measured size counts as one progress step and redraws every netio label
                    ' in the current unit.
                    NextStep(int_steps, AddressOf ShowNetioResults)
                Else
                    ' Lines that are not results are kept so that a failure can be reported with
                    ' netio's own text.
                    output.AppendLine(str_line)
                End If
                str_line = proc_netio_client.StandardOutput.ReadLine()
            End While
            proc_netio_client.WaitForExit()
            ' A killed netio after a cancel is reported as a cancel, not as a failure.
            If bgw_netio.CancellationPending Then
                e.Cancel = True
                Return False
            End If
            ' Fewer than six result lines also count as a failure, even with exit code 0; the
            ' message is netio's remaining output.
            If proc_netio_client.ExitCode <> 0 OrElse int_size < NetioSizes.Length Then Throw New Exception(output.ToString().Trim())
        Catch ex As Exception
            logger.Error("netio failed: " + ex.Message)
            ' The message box goes through Report so that it is shown from the window's thread.
            Report(Sub() MsgBox(Translations.Gettranslation("netio ist fehlgeschlagen: {0}", ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box))
            Return False
        Finally
            ' Clearing the field here means a later CancelRun finds no client to kill.
            proc_netio_client?.Dispose()
            proc_netio_client = Nothing
        End Try
        Return True
    End Function

    ' A figure of netio in Bytes/s, Nothing where it was not measured.
    Private Shared Function Rate(str_result As String) As Double?
        ' Nothing stands for a size that was not measured and becomes NULL in the database and "-"
        ' on the labels.
        If str_result Is Nothing Then Return Nothing
        ' The invariant culture is used because netio writes a dot as decimal point whatever the
        ' current culture is.
        Return Double.Parse(str_result, Globalization.CultureInfo.InvariantCulture)
    End Function

    ' The average of the figures that were measured, Nothing when there are none.
    Private Shared Function Average(results() As String) As Double?
        ' Unmeasured sizes are left out: "100", "300" and four Nothing entries average to 200.
        Dim measured As List(Of Double?) = results.Select(AddressOf Rate).Where(Function(r) r.HasValue).ToList()
        If measured.Count = 0 Then Return Nothing
        Return measured.Average()
    End Function

    ' Shows the netio figures of the last run in the unit of cb_measure.
    Private Sub ShowNetioResults()
        ' Nothing before the first run, when a change of unit has nothing to show.
        If tx_results Is Nothing Then Exit Sub
        ' Index 0 divides by 1, index 1 by 1024 and index 2 by 1048576; no selection (-1) is
        ' treated as index 0.
        Dim divisor As Double = 1024 ^ Math.Max(cb_measure.SelectedIndex, 0)
        ' At index 2, 2097152 Bytes/s shows as "2.00", written with the current culture's decimal
        ' separator.
        Dim show As Func(Of Double?, String) = Function(value) If(value.HasValue, (value.Value / divisor).ToString("0.00"), "-")
        For i As Integer = 0 To NetioSizes.Length - 1
            TxLabels()(i).Text = show(Rate(tx_results(i)))
            RxLabels()(i).Text = show(Rate(rx_results(i)))
        Next
        lbl_avg_tx.Text = show(Average(tx_results))
        lbl_avg_rx.Text = show(Average(rx_results))
    End Sub

    Private Sub cb_measure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_measure.SelectedIndexChanged
        ShowNetioResults()
    End Sub

    Private Sub bgw_netio_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgw_netio.ProgressChanged
        ' The bar is set before the action runs, so the label and the progress change together.
        ProgressBar1.Value = e.ProgressPercentage
        ' Report is the only caller of ReportProgress in this form, so UserState always holds an
        ' Action.
        CType(e.UserState, Action).Invoke()
    End Sub

    ''' <summary>
    ''' Stores the finished run as one row of results, in Bytes/s, and its addresses in local_ips
    ''' and remote_ips; a test that was not run leaves its columns NULL.
    ''' </summary>
    Private Sub StoreResult(str_peer As String, bol_ping As Boolean, bol_netio As Boolean)
        ' Called from bgw_netio_DoWork, so the database work runs on the worker thread.
        dat_lastrun = Date.Now
        str_remotehost = str_peer
        ' columns and values are parallel lists: entry i of values goes into column i, so both
        ' must be extended in the same order.
        Dim columns As New List(Of String) From {"Local_Host", "Remote_Host", "Timestamp", "Protocol"}
        ' Protocol is NULL for a ping-only run, because no netio protocol was used.
        Dim values As New List(Of Object) From {str_myIP_2_destination, str_peer, dat_lastrun, If(bol_netio, str_protocol, Nothing)}
        For i As Integer = 0 To NetioSizes.Length - 1
            columns.Add("TX_" + NetioSizes(i))
            values.Add(Rate(tx_results(i)))
        Next
        For i As Integer = 0 To NetioSizes.Length - 1
            columns.Add("RX_" + NetioSizes(i))
            values.Add(Rate(rx_results(i)))
        Next
        columns.AddRange({"TX_AVG", "RX_AVG", "Ping_AVG"})
        ' CObj is needed because If with an Integer and Nothing would give Integer 0 instead of
        ' Nothing, which would store a ping average of 0 instead of NULL.
        values.AddRange({Average(tx_results), Average(rx_results), If(bol_ping AndAlso int_avg_ping >= 0, CObj(int_avg_ping), Nothing)})
        Using connection As New SQLite.SQLiteConnection("Data Source=" + str_dbfilename + ";")
            connection.Open()
            Using command As SQLite.SQLiteCommand = connection.CreateCommand()
                ' With 19 columns this gives "([Local_Host], [Remote_Host], ...) VALUES (@p0, @p1,
                ' ..., @p18)"; the column names come only from the fixed lists above, and every
                ' value goes in as a parameter.
                command.CommandText = String.Format("INSERT INTO [results] ([{0}]) VALUES (@p{1}); SELECT last_insert_rowid();",
                                                    String.Join("], [", columns), String.Join(", @p", Enumerable.Range(0, columns.Count)))
                For i As Integer = 0 To values.Count - 1
                    ' Nothing becomes DBNull.Value, which SQLite stores as NULL.
                    command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                ' The SELECT after the INSERT returns the new row's ID, which
                ' bgw_netio_RunWorkerCompleted uses to attach the comment and rating.
                int_proc_netio_id = CInt(command.ExecuteScalar())
                command.Parameters.Clear()
                ' OR IGNORE skips a row that would break one of the table's constraints, so
                ' recording an address that is already there doesn't fail the run.
                command.CommandText = "INSERT OR IGNORE INTO [local_ips] ([Local_IP]) VALUES (@local); INSERT OR IGNORE INTO [remote_ips] ([Remote_IP]) VALUES (@remote);"
                command.Parameters.AddWithValue("@local", str_myIP_2_destination)
                command.Parameters.AddWithValue("@remote", str_peer)
                command.ExecuteNonQuery()
            End Using
        End Using
        logger.Info("Stored result " & int_proc_netio_id)
    End Sub

    Private Sub bgw_netio_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgw_netio.RunWorkerCompleted
        ' The button text is restored whichever way the test ended: finished, cancelled or failed.
        btn_Start.Text = If(bol_servermode, "Start Server", "Start")
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Bereit")
        ' e.Error holds an exception thrown in bgw_netio_DoWork, for example by StoreResult's
        ' database work.
        If e.Error IsNot Nothing Then
            logger.Error("Test run failed: " + e.Error.Message)
            MsgBox(Translations.Gettranslation("Der Test ist fehlgeschlagen: {0}", e.Error.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
        End If
        ' Without a stored row, from a cancel before the first store or a failed first run, no
        ' comment is asked for.
        If int_proc_netio_id = 0 Then Exit Sub
        Using dlg As New CommentResult()
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            str_comment = dlg.txt_Comment.Text
            ' No checked rating gives FindIndex -1 and so 0, which is stored as NULL; rb_rate3
            ' checked gives 3.
            int_rating = Array.FindIndex({dlg.rb_rate1, dlg.rb_rate2, dlg.rb_rate3, dlg.rb_rate4, dlg.rb_rate5}, Function(rb) rb.Checked) + 1
        End Using
        Using connection As New SQLite.SQLiteConnection("Data Source=" + str_dbfilename + ";")
            connection.Open()
            ' Only the last stored row gets the comment and rating, even when the test had several
            ' runs.
            Using command As New SQLite.SQLiteCommand("UPDATE [results] SET [Comment] = @comment, [Rating] = @rating WHERE [ID] = @id", connection)
                command.Parameters.AddWithValue("@comment", str_comment)
                command.Parameters.AddWithValue("@rating", If(int_rating > 0, CObj(int_rating), DBNull.Value))
                command.Parameters.AddWithValue("@id", int_proc_netio_id)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Sub ErgebnisseSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ErgebnisseSpeichernToolStripMenuItem.Click
        ' dat_lastrun keeps its default value until StoreResult first sets it, and comparing with
        ' Nothing compares with that default.
        If dat_lastrun = Nothing Then
            MsgBox(Translations.Gettranslation("Noch keine Ergebnisse zum Speichern."), vbOKOnly + vbInformation, CaptionBoxNames.Info_Box)
            Exit Sub
        End If
        SaveFileDialog1.Filter = "Text (*.txt)|*.txt"
        SaveFileDialog1.FileName = "Speedometer-results.txt"
        If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' The figures are taken from the labels, so the file shows the netio rates in the unit
        ' selected at the time of saving.
        Dim lines As New List(Of String) From {
            "Time: " + dat_lastrun.ToString(),
            "Local host: " + str_myIP_2_destination,
            "Remote host: " + str_remotehost,
            "Protocol: " + str_protocol + ", port " + str_port,
            "Ping [ms]:"}
        For i As Integer = 0 To PingSizes.Length - 1
            ' Each ping line pairs the size with its label's text, a time, the failure text or
            ' "-".
            lines.Add(String.Format("  {0}b: {1}", PingSizes(i), PingLabels()(i).Text))
        Next
        lines.Add("  Average: " + lbl_avg_ping.Text)
        lines.Add("NetIO [" + cb_measure.Text + "]:")
        For i As Integer = 0 To NetioSizes.Length - 1
            lines.Add(String.Format("  {0}: TX {1}, RX {2}", NetioSizes(i), TxLabels()(i).Text, RxLabels()(i).Text))
        Next
        lines.Add(String.Format("  Average: TX {0}, RX {1}", lbl_avg_tx.Text, lbl_avg_rx.Text))
        IO.File.WriteAllLines(SaveFileDialog1.FileName, lines)
        logger.Info("Results saved to " + SaveFileDialog1.FileName)
    End Sub

    Private Sub LetzteErgebnissevergleichenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LetzteErgebnissevergleichenToolStripMenuItem.Click
        ' ShowResults disposes itself on closing, so each opening needs a new one.
        Dim results As New ShowResults()
        ' Show with the form as owner keeps the results window above this one without blocking it.
        results.Show(Me)
    End Sub

#End Region

#Region "Menus: log, exit, firewall, service, NIC information, help"

    ''' <summary>
    ''' Opens a document or a link with the system's opener; a failure is logged and shown with the
    ''' file or link it was to open.
    ''' </summary>
    Private Sub OpenDocument(str_path As String)
        logger.Info("Opening " + str_path)
        Try
            ' The system's opener decides what opens the file or link; an exception here is only
            ' reported, never rethrown.
            Process.Start(str_path)
        Catch ex As Exception
            logger.Warn("Error opening " + str_path + ": " + ex.Message)
            MsgBox(Translations.Gettranslation("{0} konnte nicht geöffnet werden. Fehler: {1}", str_path, ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one of Windows' tools from windir\system32 with administrator rights, as
    ''' ServiceControl does; success goes to the status label, a non-zero exit code is shown as an
    ''' error. Returns the exit code, -1 when the tool could not be started.
    ''' </summary>
    Private Function RunWindowsTool(str_tool As String, str_args As String, str_success As String) As Integer
        If (WindowsSecurity.IsAdmin = False) Then
            WindowsSecurity._elevate()
        End If
        ' The tool is taken from windir\system32 so that another file with the same name on the
        ' search path can't be run.
        Dim str_file As String = IO.Path.Combine(Environment.GetEnvironmentVariable("windir"), "system32", str_tool)
        logger.Info("Running " + str_file + " " + str_args)
        Try
            Using objProcess As Process = Process.Start(New ProcessStartInfo(str_file, str_args) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardOutput = True})
                ' The output is read to its end before WaitForExit, since a full output pipe would
                ' otherwise block the tool and this wait.
                Dim str_output As String = objProcess.StandardOutput.ReadToEnd().Trim()
                objProcess.WaitForExit()
                If objProcess.ExitCode = 0 Then
                    ToolStripStatusLabel2.Text = str_success
                Else
                    logger.Warn(str_tool + " failed with exit code " & objProcess.ExitCode & ": " + str_output)
                    MsgBox(Translations.Gettranslation("{0} ist fehlgeschlagen. Fehlercode: {1}", str_tool, objProcess.ExitCode) + vbNewLine + str_output, vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
                End If
                ' Returning inside Using still disposes the process.
                Return objProcess.ExitCode
            End Using
        Catch ex As Exception
            logger.Warn("Error starting " + str_file + ": " + ex.Message)
            MsgBox(Translations.Gettranslation("{0} konnte nicht gestartet werden. Fehler: {1}", str_file, ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
            Return -1
        End Try
    End Function

    ' The command line of the netio service, from the current protocol and port.
    Private Function ServiceBinPath() As String
        If Not TakeProtocolAndPort() Then Return Nothing
        ' sc.exe needs the space after "binPath=", and the quotes make netio's path and switches
        ' one value: TCP on port 18767 gives binPath= "<netio path> -s -t -p 18767".
        Return String.Format("binPath= ""{0} -s {1} -p {2}""", sNetioExe, If(str_protocol = "UDP", "-u", "-t"), str_port)
    End Function

    Private Sub LogdateiAnzeigenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogdateiAnzeigenToolStripMenuItem.Click
        OpenDocument(str_logfile)
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub FirewallAusnahmeregelFürICMPv4PingAnlegenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FirewallAusnahmeregelFürICMPv4PingAnlegenToolStripMenuItem.Click
        RunWindowsTool("netsh.exe", "advfirewall firewall add rule name=""Speedometer ICMPv4 echo"" dir=in action=allow protocol=icmpv4:8,any", Translations.Gettranslation("Firewall-Regel für Ping angelegt"))
    End Sub

    Private Sub FirewallAusnahmeregelFürnetioexeAnlegenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FirewallAusnahmeregelFürnetioexeAnlegenToolStripMenuItem1.Click
        RunWindowsTool("netsh.exe", String.Format("advfirewall firewall add rule name=""Speedometer netio"" dir=in action=allow program=""{0}"" enable=yes", sNetioExe), Translations.Gettranslation("Firewall-Regel für netio angelegt"))
    End Sub

    Private Sub AlsDienstinstallierenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AlsDienstinstallierenToolStripMenuItem1.Click
        Dim str_binpath As String = ServiceBinPath()
        ' Nothing means the port was refused and TakeProtocolAndPort has already shown its
        ' message.
        If str_binpath Is Nothing Then Exit Sub
        ' The space after "start=" is also required by sc.exe; the service starts with Windows.
        RunWindowsTool("sc.exe", "create NetIO-server " + str_binpath + " start= auto", Translations.Gettranslation("Dienst 'NetIO-server' installiert"))
    End Sub

    Private Sub ServerDienstkonfigurierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServerDienstkonfigurierenToolStripMenuItem.Click
        Dim str_binpath As String = ServiceBinPath()
        If str_binpath Is Nothing Then Exit Sub
        ' config changes only the command line of the existing service, for example after the port
        ' or protocol was changed.
        RunWindowsTool("sc.exe", "config NetIO-server " + str_binpath, Translations.Gettranslation("Dienst 'NetIO-server' konfiguriert"))
    End Sub

    Private Sub DienstdeinstallierenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DienstdeinstallierenToolStripMenuItem1.Click
        RunWindowsTool("sc.exe", "delete NetIO-server", Translations.Gettranslation("Dienst 'NetIO-server' deinstalliert"))
    End Sub

    Private Sub NetIODienststartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NetIODienststartenToolStripMenuItem.Click
        ' A return value of 0 is taken as success; any other value leaves the status label as it
        ' was.
        If ServiceControl._controlservice("NetIO-server", True) = 0 Then ToolStripStatusLabel2.Text = Translations.Gettranslation("Dienst 'NetIO-server' gestartet")
    End Sub

    Private Sub NetIODienstBeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NetIODienstBeendenToolStripMenuItem.Click
        If ServiceControl._controlservice("NetIO-server", False) = 0 Then ToolStripStatusLabel2.Text = Translations.Gettranslation("Dienst 'NetIO-server' beendet")
    End Sub

    Private Sub NICInformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NICInformationToolStripMenuItem.Click
        Dim lines As New List(Of String)
        For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Only interfaces that are up are listed.
            If nic.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                ' The MAC bytes are written as two-digit hex joined by dashes, and Speed in bits
                ' per second is divided with integer division: 1000000000 shows as 1000 MBit/s.
                lines.Add(String.Format("{0} ({1}): MAC {2}, {3} MBit/s", nic.Name, nic.Description,
                                        String.Join("-", nic.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2"))), nic.Speed \ 1000000))
            End If
        Next
        MsgBox(String.Join(vbNewLine, lines), vbOKOnly + vbInformation, CaptionBoxNames.Info_Box)
    End Sub

    Private Sub ÜberNetIOGUIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜberNetIOGUIToolStripMenuItem.Click
        MsgBox("Speedometer " + str_version + vbNewLine + vbNewLine + Translations.Gettranslation("Misst Ping-Zeiten und den Durchsatz mit netio zu einem Gegenüber und speichert die Ergebnisse."), vbOKOnly + vbInformation, CaptionBoxNames.Info_Box)
    End Sub

    ' Help > Licenses, Manual and What's new open the documents shipped in docs beside the program.
    Private Sub HelpDocument_Click(sender As Object, e As EventArgs) Handles NetIOGUIToolStripMenuItem.Click, NetioToolStripMenuItem.Click, EnglishToolStripMenuItem.Click, GermanToolStripMenuItem.Click, WasIstNeuTextdateiToolStripMenuItem.Click
        ' Keyed by the menu item that raised the event, so one handler serves all five items; each
        ' item in the Handles list has an entry.
        Dim documents As New Dictionary(Of Object, String) From {
            {NetIOGUIToolStripMenuItem, "License.txt"}, {NetioToolStripMenuItem, "License_netio.txt"},
            {EnglishToolStripMenuItem, "Manual_en.txt"}, {GermanToolStripMenuItem, "Manual_de.txt"}, {WasIstNeuTextdateiToolStripMenuItem, "Changelog.txt"}}
        OpenDocument(IO.Path.Combine(str_mydir, "docs", documents(sender)))
    End Sub

    Private Sub PaypalöffnetInternetLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaypalöffnetInternetLinkToolStripMenuItem.Click
        OpenDocument("https://www.paypal.com/")
    End Sub

#End Region

End Class
