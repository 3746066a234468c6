Imports System.Data.SQLite
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Speedometer

Public Class StorageTests

    ''' <summary>
    ''' Opens and closes its own connection on each call, so each statement sees what earlier calls
    ''' wrote; it also runs statements whose result is ignored.
    ''' </summary>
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
        ' COUNT(*) comes back from SQLite as a 64-bit integer, hence 3L, and only the three
        ' expected table names are counted.
        Assert.Equal(3L, Scalar(str_db, "SELECT COUNT(*) FROM sqlite_master WHERE type='table' AND name IN ('results','local_ips','remote_ips')"))
        Scalar(str_db, "INSERT INTO results (Local_Host, Remote_Host, Timestamp) VALUES ('a', 'b', '2026-01-01')")
        Assert.Equal(1L, Scalar(str_db, "SELECT COUNT(*) FROM results"))

        ' A second call on the existing file must keep the tables but drop the row inserted above.
        database.sqlite_createdatabase(str_db)
        Assert.Equal(0L, Scalar(str_db, "SELECT COUNT(*) FROM results"))
    End Sub

    <Fact>
    Public Sub WriteDataTableWritesHeaderSeparatorsBetweenFieldsDbNullAsEmptyAndQuotesWhereNeeded()
        Dim table As New DataTable()
        table.Columns.Add("Local_Host")
        table.Columns.Add("TX_1k", GetType(Double))
        table.Columns.Add("Comment")
        table.Rows.Add("127.0.0.1", 42.0, DBNull.Value)
        table.Rows.Add("::1", 7.0, "uplink; ""fast""" + vbLf + "at night")
        Dim str_file As String = Path.GetTempFileName()

        ' exportdata reads Form1's default instance, so it runs where the program's window lives.
        Ui.Run(Sub(form) exportdata.WriteDataTable(str_file, table, ";"c))

        ' The header comes first and every line ends with NewLine; 42.0 is written as 42, DBNull
        ' as nothing, and the comment holding the separator, quotes and a line feed is wrapped in
        ' quotes with inner quotes doubled.
        Dim str_expected As String = String.Join(Environment.NewLine, "Local_Host;TX_1k;Comment", "127.0.0.1;42;", "::1;7;""uplink; """"fast""""" + vbLf + "at night""", "")
        Assert.Equal(str_expected, File.ReadAllText(str_file))
    End Sub

    <Fact>
    Public Sub UserAccessRightsRefusesAMissingFolderAndAMissingFile()
        Dim str_missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' The same missing path must fail as a folder without an extension and as a file with
        ' .txt.
        Assert.Throws(Of DirectoryNotFoundException)(Function() New UserAccessRights(str_missing))
        Assert.Throws(Of FileNotFoundException)(Function() New UserAccessRights(str_missing + ".txt"))
    End Sub

    <Fact>
    Public Sub APartialDenyDeniesItsCompositesAndAnInheritOnlyRuleCountsForNothing()
        ' Contains judges one rule; no field is read, so an instance without its constructor serves.
        Dim rights As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(UserAccessRights))
        ' Contains is non-public, so reflection invokes it with the right's name and the rule.
        Dim contains As Func(Of String, FileSystemAccessRule, Boolean) = Function(right, rule) CBool(GetType(UserAccessRights).GetMethod("Contains", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rights, {right, rule}))
        Dim everyone As New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)

        Dim denyWriteData As New FileSystemAccessRule(everyone, FileSystemRights.WriteData, AccessControlType.Deny)
        ' A deny of WriteData counts for Write and Modify, which include it, but not for ReadData.
        Assert.True(contains("Write", denyWriteData))
        Assert.True(contains("Modify", denyWriteData))
        Assert.False(contains("ReadData", denyWriteData))
        ' The same right granted with Allow is not counted, so only deny rules match here.
        Assert.False(contains("Write", New FileSystemAccessRule(everyone, FileSystemRights.WriteData, AccessControlType.Allow)))

        ' InheritOnly applies the rule to children and not to the object itself, so even
        ' FullControl must not count.
        Dim childrenOnly As New FileSystemAccessRule(everyone, FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.InheritOnly, AccessControlType.Allow)
        Assert.False(contains("Read", childrenOnly))
    End Sub

End Class
