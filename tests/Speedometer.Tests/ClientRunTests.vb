Imports System.Data.SQLite
Imports Speedometer

''' <summary>
''' Drives the main window through whole client runs against a local netio server process. The tests
''' then check the labels, the stored database row, the results window and the saved text file.
''' </summary>
Public Class ClientRunTests

    ' Starts the netio stand-in as the peer's server on loopback and returns it with its port.
    Private Shared Function StartPeer(str_protocol As String) As Tuple(Of Process, String)
        ' The port is kept as text because it goes both into netio's command line and into
        ' txt_port.
        Dim str_port As String = Ui.FreePort().ToString()
        Dim info As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "netio.exe"), "-s " + str_protocol + " -p " + str_port + " -h 127.0.0.1") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim peer As Process = Process.Start(info)
        peer.StandardOutput.ReadLine()
        Return Tuple.Create(peer, str_port)
    End Function

    ' Runs the client test as a user does and answers the comment dialog; returns the stored row.
    Private Shared Function RunClient(form As Form1, str_protocol As String, bol_ping As Boolean, answer As Action(Of CommentResult)) As DataRow
        ' "UDP" maps to -u and any other protocol text to -t.
        Dim peer As Tuple(Of Process, String) = StartPeer(If(str_protocol = "UDP", "-u", "-t"))
        Try
            form.rb_Client.PerformClick()
            If str_protocol = "UDP" Then form.rb_UDP.PerformClick() Else form.rb_TCP.PerformClick()
            form.txt_IP.Text = "127.0.0.1"
            form.txt_port.Text = peer.Item2
            form.cb_Ping.Checked = bol_ping
            form.cb_NetIO.Checked = True
            form.nmRuns.Value = 1
            Dim answered As Boolean = False
            ' The lambda sets answered once the comment dialog has been handled; the wait below
            ' depends on that flag.
            Ui.Answer(Function(f) TypeOf f Is CommentResult, Sub(f)
                                                                  answer(CType(f, CommentResult))
                                                                  answered = True
                                                              End Sub)
            form.btn_Start.PerformClick()
            ' The "Stop" text right after the click shows that the run began and was not refused
            ' by input checks.
            Assert.Equal("Stop", form.btn_Start.Text)
            ' Waiting on both the flag and the button text means the run and the dialog are both
            ' finished before the database row is read.
            Ui.WaitUntil(Function() answered AndAlso form.btn_Start.Text = "Start")
        Finally
            peer.Item1.Kill()
        End Try
        ' The row with the highest ID is taken as the one this run stored.
        Return Rows(form.str_dbfilename, "SELECT * FROM results ORDER BY ID DESC LIMIT 1").Rows(0)
    End Function

    ''' <summary>
    ''' Each call fills a fresh DataTable through an adapter built from the file name, so no
    ''' connection is shared between queries.
    ''' </summary>
    Private Shared Function Rows(str_db As String, str_sql As String) As DataTable
        Dim table As New DataTable()
        Using adapter As New SQLiteDataAdapter(str_sql, "Data Source=" + str_db + ";")
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ' Counts this process's open file handles on the file, as Linux lists them.
    Private Shared Function OpenHandles(str_file As String) As Integer
        ' find lists the entries under /proc/PID/fd whose link target is the file, one per line,
        ' so the line count is the number of open handles. This works only where /proc exists.
        Dim info As New ProcessStartInfo("find", "/proc/" + Process.GetCurrentProcess().Id.ToString() + "/fd -lname " + str_file) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using find As Process = Process.Start(info)
            Return find.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function

    ''' <summary>
    ''' Rating is compared with 4L because SQLite hands integer columns back as Int64.
    ''' </summary>
    <Fact>
    Public Sub TcpRunWithBothTestsFillsTheLabelsAndStoresTheCommentedRow()
        Ui.Run(Sub(form)
                   Dim row As DataRow = RunClient(form, "TCP", True, Sub(dlg)
                                                                         dlg.txt_Comment.Text = "office uplink"
                                                                         dlg.rb_rate4.Checked = True
                                                                         dlg.OK_Button.PerformClick()
                                                                     End Sub)
                   ' The ping label only needs to parse, since a loopback ping can take 0 ms.
                   Assert.True(Integer.Parse(form.lbl_ping_1024b.Text) >= 0)
                   Assert.True(Double.Parse(form.lbl_netio_32k_RX.Text) > 0)
                   Assert.Equal("127.0.0.1", row("Remote_Host"))
                   Assert.Equal("TCP", row("Protocol"))
                   Assert.True(CDbl(row("TX_1k")) > 0 AndAlso CDbl(row("RX_32K")) > 0)
                   Assert.False(IsDBNull(row("Ping_AVG")))
                   Assert.Equal("office uplink", row("Comment"))
                   Assert.Equal(4L, row("Rating"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Cancelling the dialog is expected to leave Comment and Rating NULL, and an unchecked ping to
    ''' leave Ping_AVG NULL and the label at "-".
    ''' </summary>
    <Fact>
    Public Sub UdpRunWithNetioAloneStoresNoPingFigure()
        Ui.Run(Sub(form)
                   Dim row As DataRow = RunClient(form, "UDP", False, Sub(dlg) dlg.Cancel_Button.PerformClick())
                   Assert.Equal("UDP", row("Protocol"))
                   Assert.True(CDbl(row("RX_AVG")) > 0)
                   Assert.True(IsDBNull(row("Ping_AVG")) AndAlso IsDBNull(row("Comment")) AndAlso IsDBNull(row("Rating")))
                   Assert.Equal("-", form.lbl_ping_32b.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyAddressStartsNothing()
        Ui.Run(Sub(form)
                   form.rb_Client.PerformClick()
                   form.txt_IP.Text = ""
                   ' "IP" occurs in both the German and the English message, so the check holds in
                   ' either culture.
                   Assert.Contains("IP", Ui.MessageAfter(AddressOf form.btn_Start.PerformClick))
                   Assert.False(form.bgw_netio.IsBusy)
                   Assert.Equal("Start", form.btn_Start.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResultWindowFiltersByLocalAndRemoteAddress()
        Ui.Run(Sub(form)
                   Using connection As New SQLiteConnection("Data Source=" + form.str_dbfilename + ";")
                       connection.Open()
                       ' INSERT OR IGNORE skips address rows that the tables refuse, such as ones
                       ' already present under a unique key.
                       Using command As New SQLiteCommand("INSERT INTO results (Local_Host, Remote_Host, Timestamp) VALUES ('local-a', 'remote-a', '2026-01-01'), ('local-b', 'remote-b', '2026-01-02'), ('local-b', 'remote-a', '2026-01-03'); INSERT OR IGNORE INTO local_ips VALUES ('local-a'), ('local-b'); INSERT OR IGNORE INTO remote_ips VALUES ('remote-a'), ('remote-b');", connection)
                           command.ExecuteNonQuery()
                       End Using
                   End Using
                   form.rb_Client.PerformClick()
                   form.txt_IP.Text = "remote-b"
                   ' Counting before the window opens puts any handle the main window already
                   ' holds into the baseline, so the final comparison checks only what the results
                   ' window leaves open.
                   Dim int_handles As Integer = OpenHandles(form.str_dbfilename)
                   form.LetzteErgebnissevergleichenToolStripMenuItem.PerformClick()
                   Dim results As ShowResults = Application.OpenForms.OfType(Of ShowResults)().Single()
                   Application.DoEvents()
                   ' shown returns one column's cell values in grid order, so each assertion
                   ' checks order as well as content.
                   Dim shown As Func(Of String, String()) = Function(column) results.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
                   ' With "remote-b" in txt_IP, only the one row stored for remote-b is expected
                   ' at first.
                   Assert.Equal({"local-b"}, shown("Local_Host"))

                   results.cb_LocalIPs.Text = "local-b"
                   results.btn_LocalHostfilter.PerformClick()
                   Assert.Equal({"remote-b", "remote-a"}, shown("Remote_Host"))
                   results.cb_RemoteIPs.Text = "remote-a"
                   results.btn_RemoteHostfilter.PerformClick()
                   Assert.Equal({"local-a", "local-b"}, shown("Local_Host"))
                   results.Close()
                   Assert.Equal(int_handles, OpenHandles(form.str_dbfilename))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveResultsWritesTheFiguresShown()
        Ui.Run(Sub(form)
                   RunClient(form, "TCP", False, Sub(dlg) dlg.Cancel_Button.PerformClick())
                   Dim str_file As String = Path.Combine(Ui.Root, "saved.txt")
                   ' part reads a private field of FileDialog by reflection. The field names are
                   ' those of the WinForms implementation these tests run on, so they break if
                   ' that implementation names them differently.
                   Dim part As Func(Of String, Object) = Function(name) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form.SaveFileDialog1)
                   ' The handler types the target path into the dialog's name box and presses its
                   ' save button, so the save needs no person.
                   Ui.Answer(Function(f) f.GetType().Name = "DialogForm", Sub(f)
                                                                             CType(part("fileNameComboBox"), ComboBox).Text = str_file
                                                                             CType(part("openSaveButton"), Button).PerformClick()
                                                                         End Sub)
                   form.ErgebnisseSpeichernToolStripMenuItem.PerformClick()
                   Dim str_saved As String = File.ReadAllText(str_file)
                   Assert.Contains("Remote host: 127.0.0.1", str_saved)
                   ' The 32k figures must appear exactly as the labels show them, formatting
                   ' included.
                   Assert.Contains("32k: TX " + form.lbl_netio_32k_TX.Text + ", RX " + form.lbl_netio_32k_RX.Text, str_saved)
                   Assert.Contains("NetIO [Megabytes/Sec]", str_saved)
               End Sub)
    End Sub

End Class
