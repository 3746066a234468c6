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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
