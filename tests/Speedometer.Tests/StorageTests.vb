Imports System.Data.SQLite
Imports Speedometer

Public Class StorageTests

    Private Shared Function Scalar(str_db As String, str_sql As String) As Object
        Using connection As New SQLiteConnection("Data Source=" + str_db + ";")
            connection.Open()
            Using command As New SQLiteCommand(str_sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub CreateDatabaseMakesTheTablesAndASecondCallEmptiesResults()
        Dim str_db As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + ".sqlite")
        database.sqlite_createdatabase(str_db)
        Assert.Equal(3L, Scalar(str_db, "SELECT COUNT(*) FROM sqlite_master WHERE type='table' AND name IN ('results','local_ips','remote_ips')"))
        Scalar(str_db, "INSERT INTO results (Local_Host, Remote_Host, Timestamp) VALUES ('a', 'b', '2026-01-01')")
        Assert.Equal(1L, Scalar(str_db, "SELECT COUNT(*) FROM results"))

        database.sqlite_createdatabase(str_db)
        Assert.Equal(0L, Scalar(str_db, "SELECT COUNT(*) FROM results"))
    End Sub

    <Fact>
    Public Sub WriteDataTableWritesHeaderSeparatorsBetweenFieldsAndDbNullAsEmpty()
        Dim table As New DataTable()
        table.Columns.Add("Local_Host")
        table.Columns.Add("TX_1k", GetType(Double))
        table.Columns.Add("Comment")
        table.Rows.Add("127.0.0.1", 42.0, DBNull.Value)
        Dim str_file As String = Path.GetTempFileName()

        ' exportdata reads Form1's default instance, so it runs where the program's window lives.
        Ui.Run(Sub(form) exportdata.WriteDataTable(str_file, table, ";"c))

        Assert.Equal(New String() {"Local_Host;TX_1k;Comment", "127.0.0.1;42;"}, File.ReadAllLines(str_file))
    End Sub

    <Fact>
    Public Sub UserAccessRightsRefusesAMissingFolderAndAMissingFile()
        Dim str_missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Assert.Throws(Of DirectoryNotFoundException)(Function() New UserAccessRights(str_missing))
        Assert.Throws(Of FileNotFoundException)(Function() New UserAccessRights(str_missing + ".txt"))
    End Sub

End Class
