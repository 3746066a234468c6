Imports NLog

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Private Member"

    ' Current version from assembly file
    Dim str_version As String
    ' Results return string arrays
    Dim rx_results() As String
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
    Dim bPortablemode As Boolean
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
            IO.Directory.CreateDirectory(str_datadir)
        End If
        str_inifile = IO.Path.Combine(str_datadir, "Speedometer.ini")
        str_logfile = IO.Path.Combine(str_datadir, "Speedometer.log")
        sNetioExe = IO.Path.Combine(str_mydir, "netio.exe")

        Dim config As New Config.LoggingConfiguration()
        config.AddRule(LogLevel.Debug, LogLevel.Fatal, New Targets.FileTarget("logfile") With {.FileName = str_logfile})
        LogManager.Configuration = config
        logger = LogManager.GetCurrentClassLogger()
        logger.Info("Speedometer " + str_version + " started, data folder " + str_datadir)

        bol_setting_checkboxes = True
        For Each nic As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            For Each address As Net.NetworkInformation.UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                If address.Address.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then clb_IPs.Items.Add(address.Address.ToString())
            Next
        Next
        ' The first address that is not loopback is checked, else the first one.
        Dim int_checked As Integer = clb_IPs.Items.Cast(Of String).ToList().FindIndex(Function(a) Not a.StartsWith("127."))
        If clb_IPs.Items.Count > 0 Then clb_IPs.SetItemChecked(Math.Max(int_checked, 0), True)
        bol_setting_checkboxes = False
        cb_measure.SelectedIndex = 2
        ToolStripStatusLabel1.Text = "Speedometer " + str_version
        ToolStripStatusLabel4.Text = If(bPortablemode, Translations.Gettranslation("Portabel"), Translations.Gettranslation("Installiert"))
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Bereit")

        ReadSettings()
        If ParseCommandline.cmd_IsSet("/server") Then SwitchMode(True)
        If ParseCommandline.cmd_IsSet("/client") Then SwitchMode(False)
        Dim str_host As String = ParseCommandline.cmd_ReturnValue("host")
        If str_host IsNot Nothing Then txt_IP.Text = str_host
        If bol_servermode AndAlso Ini("autostart", "False").Equals("True", StringComparison.OrdinalIgnoreCase) Then StartServer()
    End Sub

    Private Function Ini(str_key As String, str_default As String) As String
        Return IniFile.ReadValue(str_inifile, "Settings", str_key, str_default)
    End Function

    ''' <summary>
    ''' Applies the ini file's database file, port, protocol and start mode to the window; the
    ''' database is made when its file does not exist.
    ''' </summary>
    Private Sub ReadSettings()
        str_dbfilename = Ini("dbfile", IO.Path.Combine(str_datadir, "Speedometer.sqlite"))
        If Not IO.File.Exists(str_dbfilename) Then database.sqlite_createdatabase(str_dbfilename)
        ToolStripStatusLabel5.Text = IO.Path.GetFileName(str_dbfilename)
        txt_port.Text = Ini("port", "18767")
        rb_UDP.Checked = Ini("protocol", "TCP").Equals("UDP", StringComparison.OrdinalIgnoreCase)
        rb_TCP.Checked = Not rb_UDP.Checked
        SwitchMode(Ini("startmode", "client").Equals("server", StringComparison.OrdinalIgnoreCase))
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellungenToolStripMenuItem.Click
        Using dlg As New Settings()
            dlg.txt_dbfile.Text = str_dbfilename
            dlg.chb_Autostart.Checked = Ini("autostart", "False").Equals("True", StringComparison.OrdinalIgnoreCase)
            dlg.txt_Port.Text = txt_port.Text
            dlg.rb_tcp.Checked = rb_TCP.Checked
            dlg.rb_udp.Checked = rb_UDP.Checked
            dlg.cb_Startmode.Text = If(bol_servermode, "server", "client")
            dlg.txMacvendorapikey.Text = Ini("macvendorapikey", "")
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            IniFile.WriteValue(str_inifile, "Settings", "dbfile", dlg.txt_dbfile.Text)
            IniFile.WriteValue(str_inifile, "Settings", "startmode", dlg.cb_Startmode.Text)
            IniFile.WriteValue(str_inifile, "Settings", "autostart", dlg.chb_Autostart.Checked.ToString())
            IniFile.WriteValue(str_inifile, "Settings", "port", dlg.txt_Port.Text)
            IniFile.WriteValue(str_inifile, "Settings", "protocol", If(dlg.rb_udp.Checked, "UDP", "TCP"))
            IniFile.WriteValue(str_inifile, "Settings", "macvendorapikey", dlg.txMacvendorapikey.Text)
        End Using
        logger.Info("Settings saved to " + str_inifile)
        ReadSettings()
    End Sub

#End Region

#Region "Mode and server"

    Private Sub rb_Mode_CheckedChanged(sender As Object, e As EventArgs) Handles rb_Client.CheckedChanged, rb_Server.CheckedChanged
        If bol_setting_checkboxes Then Exit Sub
        SwitchMode(rb_Server.Checked)
    End Sub

    ''' <summary>
    ''' Switches between client and server mode; leaving server mode ends a running server.
    ''' </summary>
    Private Sub SwitchMode(bol_server As Boolean)
        If Not bol_server Then StopServer()
        bol_setting_checkboxes = True
        rb_Server.Checked = bol_server
        rb_Client.Checked = Not bol_server
        bol_setting_checkboxes = False
        bol_servermode = bol_server
        btn_Start.Text = If(bol_server, If(proc_netio_server Is Nothing, "Start Server", "Stop Server"), "Start")
        For Each control As Control In New Control() {txt_IP, cb_Ping, cb_NetIO, nmRuns}
            control.Enabled = Not bol_server
        Next
        ToolStripStatusLabel3.Text = If(bol_server, Translations.Gettranslation("Server-Modus"), Translations.Gettranslation("Client-Modus"))
    End Sub

    ' Keeps exactly one local address checked.
    Private Sub clb_IPs_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clb_IPs.ItemCheck
        If bol_setting_checkboxes Then Exit Sub
        If e.NewValue = CheckState.Checked Then
            bol_setting_checkboxes = True
            For Each int_index As Integer In clb_IPs.CheckedIndices.Cast(Of Integer).ToList()
                clb_IPs.SetItemChecked(int_index, False)
            Next
            bol_setting_checkboxes = False
        Else
            e.NewValue = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' Takes the protocol and the port of the window into str_protocol and str_port; a port that
    ''' is not a whole number from 1 to 65535 is refused with a message.
    ''' </summary>
    Private Function TakeProtocolAndPort() As Boolean
        Dim int_port As Integer
        If Not Integer.TryParse(txt_port.Text, int_port) OrElse int_port < 1 OrElse int_port > 65535 Then
            MsgBox(Translations.Gettranslation("Der Port muss eine ganze Zahl von 1 bis 65535 sein."), vbOKOnly + vbExclamation, CaptionBoxNames.Error_Box)
            Return False
        End If
        str_port = int_port.ToString()
        str_protocol = If(rb_UDP.Checked, "UDP", "TCP")
        Return True
    End Function

    Private Function CheckedAddress() As String
        Return If(clb_IPs.CheckedItems.Count > 0, CStr(clb_IPs.CheckedItems(0)), Nothing)
    End Function

    Private Sub StartServer()
        If Not TakeProtocolAndPort() Then Exit Sub
        Dim str_args As String = String.Format("-s {0} -p {1}", If(str_protocol = "UDP", "-u", "-t"), str_port)
        If CheckedAddress() IsNot Nothing Then str_args += " -h " + CheckedAddress()
        logger.Info("Starting netio server: " + sNetioExe + " " + str_args)
        Try
            proc_netio_server = Process.Start(New ProcessStartInfo(sNetioExe, str_args) With {.UseShellExecute = False, .CreateNoWindow = True})
        Catch ex As Exception
            logger.Error("Error starting netio server: " + ex.Message)
            MsgBox(Translations.Gettranslation("netio konnte nicht gestartet werden ({0}): {1}", sNetioExe, ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
            Exit Sub
        End Try
        btn_Start.Text = "Stop Server"
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Server läuft ({0} {1})", str_protocol, str_port)
    End Sub

    Private Sub StopServer()
        If proc_netio_server Is Nothing Then Exit Sub
        logger.Info("Stopping netio server")
        If Not proc_netio_server.HasExited Then
            proc_netio_server.Kill()
            proc_netio_server.WaitForExit()
        End If
        proc_netio_server = Nothing
        btn_Start.Text = "Start Server"
        ToolStripStatusLabel2.Text = Translations.Gettranslation("Bereit")
    End Sub

    Private Sub btn_Start_Click(sender As Object, e As EventArgs) Handles btn_Start.Click
        If bol_servermode Then
            If proc_netio_server Is Nothing Then StartServer() Else StopServer()
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopServer()
    End Sub

#End Region

End Class
