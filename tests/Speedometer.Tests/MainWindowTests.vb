Imports Speedometer

''' <summary>
''' Checks start-up, the mode switch, server mode, port checking and the settings dialog, all on the
''' shared main window.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartUpReadsTheIniFileIntoTheControlsAndMakesTheDatabase()
        ' Start-up is expected in server mode with UDP, the prepared port and database path,
        ' exactly one address checked in clb_IPs and "Megabytes/Sec" as the unit.
        Ui.Run(Sub(form)
                   Assert.True(Ui.StartedInServerMode)
                   Assert.True(Ui.StartedWithUdp)
                   Assert.Equal(Ui.PreparedPort, Ui.StartedWithPort)
                   Assert.Equal(Ui.PreparedDatabase, form.str_dbfilename)
                   Assert.True(File.Exists(Ui.PreparedDatabase))
                   Assert.Equal("Megabytes/Sec", form.cb_measure.Text)
                   Assert.Equal(1, form.clb_IPs.CheckedItems.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ModeSwitchChangesTheButtonAndTheClientControls()
        Ui.Run(Sub(form)
                   form.rb_Client.PerformClick()
                   Assert.Equal("Start", form.btn_Start.Text)
                   Assert.True(form.txt_IP.Enabled AndAlso form.nmRuns.Enabled)
                   form.rb_Server.PerformClick()
                   Assert.Equal("Start Server", form.btn_Start.Text)
                   ' OrElse makes the assertion fail when any one of the four client controls is
                   ' still enabled in server mode.
                   Assert.False(form.txt_IP.Enabled OrElse form.cb_Ping.Enabled OrElse form.cb_NetIO.Enabled OrElse form.nmRuns.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ServerModeServesAClientUntilItIsStopped()
        Ui.Run(Sub(form)
                   Dim str_port As String = Ui.FreePort().ToString()
                   form.rb_Server.PerformClick()
                   form.rb_TCP.PerformClick()
                   form.txt_port.Text = str_port
                   form.clb_IPs.SetItemChecked(form.clb_IPs.Items.IndexOf("127.0.0.1"), True)
                   form.btn_Start.PerformClick()
                   Assert.Equal("Stop Server", form.btn_Start.Text)
                   ' No readiness signal is read here, so the 1.5 s pause is what gives the server
                   ' time to listen before the client connects.
                   Threading.Thread.Sleep(1500)

                   Dim run As Tuple(Of Integer, String) = Ui.RunNetio("-t -p " + str_port + " -B 127.0.0.1")
                   Assert.Equal(0, run.Item1)
                   Assert.Equal(6, run.Item2.Split(ControlChars.Lf).Count(Function(l) l.StartsWith("Packet size")))

                   form.btn_Start.PerformClick()
                   Assert.Equal("Start Server", form.btn_Start.Text)
                   Assert.Equal(1, Ui.RunNetio("-t -p " + str_port + " -B 127.0.0.1").Item1)
               End Sub)
    End Sub

    <Fact>
    Public Sub APortThatIsNoNumberStartsNothing()
        Ui.Run(Sub(form)
                   form.rb_Server.PerformClick()
                   form.txt_port.Text = "abc"
                   ' "65535" appears in both the German and the English port message, so the check
                   ' holds in either culture.
                   Assert.Contains("65535", Ui.MessageAfter(AddressOf form.btn_Start.PerformClick))
                   Assert.Equal("Start Server", form.btn_Start.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsOkWritesTheIniFileAndCancelLeavesIt()
        Ui.Run(Sub(form)
                   Ui.Answer(Function(f) TypeOf f Is Settings, Sub(f)
                                                                   Dim dlg As Settings = CType(f, Settings)
                                                                   dlg.txt_Port.Text = "20001"
                                                                   dlg.rb_tcp.Checked = True
                                                                   dlg.cb_Startmode.Text = "client"
                                                                   dlg.OK_Button.PerformClick()
                                                               End Sub)
                   form.EinstellungenToolStripMenuItem.PerformClick()
                   Dim str_saved As String = File.ReadAllText(Ui.IniFile)
                   ' WriteValue writes key=value with no spaces, which is why these plain
                   ' substring checks match.
                   Assert.Contains("port=20001", str_saved)
                   Assert.Contains("protocol=TCP", str_saved)
                   Assert.Equal("20001", form.txt_port.Text)
                   Assert.True(form.rb_Client.Checked)

                   Ui.Answer(Function(f) TypeOf f Is Settings, Sub(f)
                                                                   CType(f, Settings).txt_Port.Text = "20002"
                                                                   CType(f, Settings).Cancel_Button.PerformClick()
                                                               End Sub)
                   form.EinstellungenToolStripMenuItem.PerformClick()
                   ' After Cancel, the ini file must be unchanged character for character and the
                   ' port text must keep the value from the first OK.
                   Assert.Equal(str_saved, File.ReadAllText(Ui.IniFile))
                   Assert.Equal("20001", form.txt_port.Text)
               End Sub)
    End Sub

End Class
