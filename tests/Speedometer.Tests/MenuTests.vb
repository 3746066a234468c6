Imports Speedometer

''' <summary>
''' Exercises the firewall, service and document menu items. Their effects are read back from files
''' under the test root instead of from the system.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' The firewall.rules file and the services folder that these tests inspect are kept under this
    ''' folder.
    ''' </summary>
    Private Shared ReadOnly WinStubsState As String = Path.Combine(Ui.Root, "winstubs")
    ''' <summary>
    ''' Output is the test's base directory, where netio.exe and the docs folder are expected.
    ''' </summary>
    Private Shared ReadOnly Output As String = AppDomain.CurrentDomain.BaseDirectory

    <Fact>
    Public Sub FirewallItemsLeaveTheirRulesWithNetsh()
        Ui.Run(Sub(form)
                   form.FirewallAusnahmeregelFürICMPv4PingAnlegenToolStripMenuItem.PerformClick()
                   form.FirewallAusnahmeregelFürnetioexeAnlegenToolStripMenuItem1.PerformClick()
                   Dim rules() As String = File.ReadAllLines(Path.Combine(WinStubsState, "firewall.rules"))
                   Assert.Contains(rules, Function(rule) rule.Contains("dir=in action=allow protocol=icmpv4:8,any"))
                   ' The netio rule must name netio.exe by its full path in the output folder.
                   Assert.Contains(rules, Function(rule) rule.Contains("program=" + Path.Combine(Output, "netio.exe") + " enable=yes"))
               End Sub)
    End Sub

    <Fact>
    Public Sub InstalledServiceServesUntilItIsStoppedAndUninstallRemovesIt()
        Ui.Run(Sub(form)
                   ' The client command line is built first, so its third word, split at spaces,
                   ' is the port; typing it into txt_port gives the service the same port.
                   Dim str_client As String = "-t -p " + Ui.FreePort().ToString() + " -B 127.0.0.1"
                   form.rb_TCP.PerformClick()
                   form.txt_port.Text = str_client.Split(" "c)(2)
                   form.AlsDienstinstallierenToolStripMenuItem1.PerformClick()
                   form.NetIODienststartenToolStripMenuItem.PerformClick()
                   ' The expected status text is the English one, so this test assumes a
                   ' non-German culture.
                   Assert.Equal("Service 'NetIO-server' started", form.ToolStripStatusLabel2.Text)

                   ' The service's netio server answers once it listens.
                   Dim watch As Stopwatch = Stopwatch.StartNew()
                   Dim run As Tuple(Of Integer, String) = Ui.RunNetio(str_client)
                   ' Retries for up to 20 s with 250 ms pauses, because the service's server may
                   ' need time to listen after the start item returns.
                   While run.Item1 <> 0 AndAlso watch.Elapsed.TotalSeconds < 20
                       Threading.Thread.Sleep(250)
                       run = Ui.RunNetio(str_client)
                   End While
                   Assert.Equal(0, run.Item1)

                   form.NetIODienstBeendenToolStripMenuItem.PerformClick()
                   ' Exit code 1 means the client could not connect, so the stopped service no
                   ' longer listens.
                   Assert.Equal(1, Ui.RunNetio(str_client).Item1)
                   form.DienstdeinstallierenToolStripMenuItem1.PerformClick()
                   Assert.False(File.Exists(Path.Combine(WinStubsState, "services", "NetIO-server")))
               End Sub)
    End Sub

    <Fact>
    Public Sub StartingAServiceThatIsNotInstalledOrWithoutNetExeReportsTheError()
        Ui.Run(Sub(form)
                   ' With no service installed, the failure is reported through the "Error code"
                   ' message, carrying the code 2.
                   Assert.Contains("Error code: 2", Ui.MessageAfter(AddressOf form.NetIODienststartenToolStripMenuItem.PerformClick))
                   Dim str_windir As String = Environment.GetEnvironmentVariable("windir")
                   Try
                       ' With windir pointing at the test root, starting fails before any exit
                       ' code exists, so the "Error: " form of the message is expected. Finally
                       ' restores the real value for later tests.
                       Environment.SetEnvironmentVariable("windir", Ui.Root)
                       Assert.Contains("failed. Error: ", Ui.MessageAfter(AddressOf form.NetIODienststartenToolStripMenuItem.PerformClick))
                   Finally
                       Environment.SetEnvironmentVariable("windir", str_windir)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentItemsNameTheirShippedFileWhenNoOpenerIsThere()
        Ui.Run(Sub(form)
                   Dim documents As New Dictionary(Of ToolStripMenuItem, String) From {
                       {form.NetIOGUIToolStripMenuItem, Path.Combine(Output, "docs", "License.txt")},
                       {form.NetioToolStripMenuItem, Path.Combine(Output, "docs", "License_netio.txt")},
                       {form.EnglishToolStripMenuItem, Path.Combine(Output, "docs", "Manual_en.txt")},
                       {form.GermanToolStripMenuItem, Path.Combine(Output, "docs", "Manual_de.txt")},
                       {form.WasIstNeuTextdateiToolStripMenuItem, Path.Combine(Output, "docs", "Changelog.txt")},
                       {form.LogdateiAnzeigenToolStripMenuItem, Path.Combine(Ui.Root, "config", "Speedometer", "Speedometer.log")}}
                   For Each document As KeyValuePair(Of ToolStripMenuItem, String) In documents
                       ' Each message must begin with the document's full path, and the file must
                       ' exist, so the failure comes from there being no program to open it rather
                       ' than from a missing file.
                       Assert.StartsWith(document.Value + " could not be opened.", Ui.MessageAfter(AddressOf document.Key.PerformClick))
                       Assert.True(File.Exists(document.Value), document.Value)
                   Next
               End Sub)
    End Sub

End Class
