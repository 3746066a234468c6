Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents FirewallAusnahmeregelFürICMPv4PingAnlegenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FirewallAusnahmeregelFürnetioexeAnlegenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NetIOServerdienstToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlsDienstinstallierenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ServerDienstkonfigurierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DienstdeinstallierenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents EinstellungenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaypalöffnetInternetLinkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NetIODienststartenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NetIODienstBeendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogdateiAnzeigenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LizenzToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NetIOGUIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NetioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WasIstNeuTextdateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grp_ResultPing As GroupBox
    Friend WithEvents lbl_avg_ping As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents lbl_ping_1024b As Label
    Friend WithEvents lbl_ping_512b As Label
    Friend WithEvents lbl_ping_256b As Label
    Friend WithEvents lbl_ping_128b As Label
    Friend WithEvents lbl_ping_64b As Label
    Friend WithEvents lbl_ping_32b As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents nmRuns As NumericUpDown
    Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GermanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NICInformationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txt_IP As TextBox
End Class
