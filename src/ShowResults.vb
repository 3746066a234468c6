' Shows stored measurement rows from the SQLite file named in Form1 in a grid, filtered by remote
' host, by local host, or not at all. On load it fills two combo boxes from the local_ips and
' remote_ips tables, then shows the rows for the remote host typed in Form1. Each filter button
' reruns loadresults with the same column list and the chosen host bound as @host, which replaces
' the table behind BindingSource1. The export menu writes whatever table BindingSource1 currently
' holds to a semicolon-separated CSV file.
Imports System.Data.SQLite
Public Class ShowResults
    'define a logger
    Private logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()
    Private ReadOnly currentCulture As String = Form1.str_currentCulture


    Private Sub ShowResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load     ' Das Formular wird angezeigt...
        Text += " " + Form1.str_dbfilename
        logger.Debug("Loading Results")
        ' The host lists are filled before the first query and only once here, since both loaders
        ' append items without clearing the combo boxes.
        get_Local_IPs()
        get_Remote_IPs()
        Text = "Results for host " + Form1.txt_IP.Text + " - DB-File: " + Form1.str_dbfilename
        ' The first view shows rows whose Remote_Host equals the address typed in the main form,
        ' bound as @host rather than joined into the SQL text.
        loadresults("SELECT [Local_Host], [Remote_Host], [Timestamp], [Protocol], [TX_1k], [TX_2k], [TX_4k], [TX_8k], [TX_16k], [TX_32k], [RX_1k], [RX_2k], [RX_4k], [RX_8k], [RX_16k], [RX_32k], [TX_AVG], [RX_AVG], [Ping_AVG], [Comment], [Rating] FROM [results] WHERE [Remote_Host] = @host", Form1.txt_IP.Text)
        DataGridView1.Refresh()
    End Sub

    Private Sub ShowResults_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub btn_ShowAll_Click(sender As Object, e As EventArgs) Handles btn_ShowAll.Click
        ' No host filter is passed, so loadresults binds no parameter, which matches this query
        ' having no @host.
        loadresults("SELECT [Local_Host], [Remote_Host], [Timestamp], [Protocol], [TX_1k], [TX_2k], [TX_4k], [TX_8k], [TX_16k], [TX_32k], [RX_1k], [RX_2k], [RX_4k], [RX_8k], [RX_16k], [RX_32k], [TX_AVG], [RX_AVG], [Ping_AVG], [Comment], [Rating] FROM [results]")
        DataGridView1.Refresh()
        Text = "All results"
    End Sub

    Private Sub btn_LocalHostfilter_Click(sender As Object, e As EventArgs) Handles btn_LocalHostfilter.Click
        loadresults("SELECT [Local_Host], [Remote_Host], [Timestamp], [Protocol], [TX_1k], [TX_2k], [TX_4k], [TX_8k], [TX_16k], [TX_32k], [RX_1k], [RX_2k], [RX_4k], [RX_8k], [RX_16k], [RX_32k], [TX_AVG], [RX_AVG], [Ping_AVG], [Comment], [Rating] FROM [results] WHERE [Local_Host] = @host", cb_LocalIPs.Text)
        DataGridView1.Refresh()
        ' Clearing the other combo box makes the window show only the filter that was actually
        ' applied.
        cb_RemoteIPs.Text = ""
        Text = "Results for host " + cb_LocalIPs.Text
    End Sub

    Private Sub btn_RemoteHostfilter_Click(sender As Object, e As EventArgs) Handles btn_RemoteHostfilter.Click
        loadresults("SELECT [Local_Host], [Remote_Host], [Timestamp], [Protocol], [TX_1k], [TX_2k], [TX_4k], [TX_8k], [TX_16k], [TX_32k], [RX_1k], [RX_2k], [RX_4k], [RX_8k], [RX_16k], [RX_32k], [TX_AVG], [RX_AVG], [Ping_AVG], [Comment], [Rating] FROM [results] WHERE [Remote_Host] = @host", cb_RemoteIPs.Text)
        DataGridView1.Refresh()
        cb_LocalIPs.Text = ""
        Text = "Results for host " + cb_RemoteIPs.Text
    End Sub

    Private Sub loadresults(SQLcommand As String, Optional hostFilter As String = Nothing)
        logger.Debug("Displaying results for: " + SQLcommand)
        Dim myConnection As SQLite.SQLiteConnection = New SQLiteConnection()                   ' create Connection
        myConnection.ConnectionString = "Data Source=" + Form1.str_dbfilename + ";"   ' Connection string
        myConnection.Open()
        Dim myDataAdapter As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter(SQLcommand, myConnection)
        If hostFilter IsNot Nothing Then
            myDataAdapter.SelectCommand.Parameters.AddWithValue("@host", hostFilter)
        End If
        Dim sqlBuilder As SQLite.SQLiteCommandBuilder = New SQLiteCommandBuilder(myDataAdapter)
        Dim table As New DataTable            ' Create table to hold data (Table stores the rows of information, but not the table structure.)

        Try
            ' If the query fails, the error is shown and logged, and the empty table is still
            ' bound below, so the grid shows no rows.
            myDataAdapter.Fill(table)                   ' attempt to Fill the Adapter with the table
        Catch ex As Exception
            MsgBox("An error occurred binding database to datagrid.", MsgBoxStyle.Exclamation)
            logger.Error("error binding database to datagrid: " + ex.Message)
        End Try
        ' The DataTable keeps its rows after the adapter and connection are released.
        myDataAdapter.Dispose()
        myConnection.Dispose()

        BindingSource1.DataSource = table
        ' Bound once the BindingSource holds the table, so that the grid makes its columns from it.
        DataGridView1.DataSource = BindingSource1       ' connect Gridview to BindingSource
    End Sub

    ''' <summary>
    ''' Adds the first column of every row in local_ips to cb_LocalIPs, in the order the reader
    ''' returns them.
    ''' </summary>
    Private Sub get_Local_IPs()
        Dim myConnection As New SQLiteConnection
        myConnection.ConnectionString = "Data Source=" + Form1.str_dbfilename + ";"
        myConnection.Open()
        Dim myCommand As SQLiteCommand = myConnection.CreateCommand
        myCommand.CommandText = "SELECT * FROM 'local_ips'"
        logger.Debug("Getting Local IPs SQLcommand: " + myCommand.CommandText)

        Dim result As SQLiteDataReader = myCommand.ExecuteReader()

        While result.Read()
            cb_LocalIPs.Items.Add(result(0))
        End While
        result.Close()
        myCommand.Dispose()
        myConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the local list, filling cb_RemoteIPs from remote_ips.
    ''' </summary>
    Private Sub get_Remote_IPs()
        Dim myConnection As New SQLiteConnection
        myConnection.ConnectionString = "Data Source=" + Form1.str_dbfilename + ";"
        myConnection.Open()
        Dim myCommand As SQLiteCommand = myConnection.CreateCommand
        myCommand.CommandText = "SELECT * FROM 'remote_ips'"
        logger.Debug("Getting Remote IPs SQLcommand: " + myCommand.CommandText)

        Dim result As SQLiteDataReader = myCommand.ExecuteReader()

        While result.Read()
            cb_RemoteIPs.Items.Add(result(0))
        End While
        result.Close()
        myCommand.Dispose()
        myConnection.Dispose()

    End Sub

    Private Sub ExportAlsCSVDateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAlsCSVDateiToolStripMenuItem.Click
        If DataGridView1.Columns.Count = 0 Or DataGridView1.Rows.Count = 0 Then
            MsgBox("No data displayed for export.", MsgBoxStyle.Information)
        Else
            With SaveFileDialog1
                .Filter = "CSV files (*.csv)|*.csv"
                .RestoreDirectory = True

                If .ShowDialog() = DialogResult.OK Then
                    ' The cast holds because loadresults only ever assigns a DataTable to
                    ' BindingSource1, so the whole loaded table is written with semicolons as
                    ' separators.
                    Dim dt As DataTable = CType(BindingSource1.DataSource, DataTable)
                    logger.Info("Exporting results to CSV file " + .FileName)
                    exportdata.WriteDataTable(.FileName, dt, ";"c)
                End If
            End With
        End If
    End Sub

    Private Sub FensterschließenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FensterschließenToolStripMenuItem1.Click
        ' Closing raises FormClosed, where the form disposes itself.
        Close()
    End Sub

End Class
