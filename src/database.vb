Imports System.Data.SQLite

Module database
    Dim logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' Drops and recreates the results, local_ips and remote_ips tables, so every stored result and
    ''' address in the file is lost. A failed CREATE is only logged and the next table is still
    ''' attempted. A failed open or DROP skips the remaining steps and shows a message box.
    ''' </summary>
    Public Sub sqlite_createdatabase(str_dbname As String)
        ' Creates a new database (if not already existing)
        ' and creates tables if necessary.
        ' This will DROP all existing tables in provided Database file (if already existing)
        ' open database
        ' If database file does not yet exist, this will create it
        ' And tables will be required to be created aswell.
        Try
            Dim connection As New SQLiteConnection
            ' SQLite creates the file on Open if it does not exist yet.
            connection.ConnectionString = "Data Source=" + str_dbname + ";"
            connection.Open()
            connection.Close()
            connection.Open()
            Dim command As SQLiteCommand = connection.CreateCommand()
            ' create results Table
            logger.Info("Creating table 'results'")
            ' First we drop existing tables
            command.CommandText = "DROP TABLE IF EXISTS 'results';"
            logger.Debug("SQLcommand: " + command.CommandText)
            command.ExecuteNonQuery()
            command.CommandText = "CREATE TABLE [results] ([ID] INTEGER  PRIMARY KEY NOT NULL,[Local_Host] VARCHAR(15) NOT NULL,[Remote_Host] VARCHAR(15) NOT NULL,[Timestamp] DATETIME  NOT NULL,[Protocol] VARCHAR(3)  NULL,[TX_1k] NUMERIC  NULL,[TX_2k] NUMERIC  NULL,[TX_4k] NUMERIC  NULL,[TX_8k] NUMERIC  NULL,[TX_16k] NUMERIC  NULL,[TX_32k] NUMERIC  NULL,[RX_1K] NUMERIC  NULL,[RX_2K] NUMERIC  NULL,[RX_4K] NUMERIC  NULL,[RX_8K] NUMERIC  NULL,[RX_16K] NUMERIC  NULL,[RX_32K] NUMERIC  NULL,[TX_AVG] NUMERIC  NULL,[RX_AVG] NUMERIC  NULL,[Ping_AVG] NUMERIC  NULL,[Comment] VARCHAR(140)  NULL,[Rating] INTEGER  NULL);"
            logger.Debug("SQLcommand: " + command.CommandText)
            ' execute update SQLcommand
            Try
                command.ExecuteNonQuery()
            Catch exp As Exception
                logger.Fatal("Error executing SQLcommand: " & exp.Message)
            End Try

            ' create local_ips Table
            logger.Info("Creating table 'local_ips'")
            ' First we drop existing tables
            command.CommandText = "DROP TABLE IF EXISTS 'local_ips';"
            logger.Debug("SQLcommand: " + command.CommandText)
            command.ExecuteNonQuery()

            ' UNIQUE makes a second insert of the same address fail, so each address appears only
            ' once.
            command.CommandText = "CREATE TABLE [local_ips] ([Local_IP] VARCHAR(15) UNIQUE NOT NULL);"
            ' execute update SQLcommand
            Try
                command.ExecuteNonQuery()
            Catch exp As Exception
                logger.Fatal("Error executing SQLcommand: " & exp.Message)
            End Try

            ' create remote_ips Table
            logger.Info("Creating table 'remote_ips'")
            ' First we drop existing tables
            command.CommandText = "DROP TABLE IF EXISTS 'remote_ips';"
            logger.Debug("SQLcommand: " + command.CommandText)
            command.ExecuteNonQuery()

            command.CommandText = "CREATE TABLE [remote_ips] ([Remote_IP] VARCHAR(15) UNIQUE NOT NULL);"
            ' execute update SQLcommand
            Try
                command.ExecuteNonQuery()
            Catch exp As Exception
                logger.Fatal("Error executing SQLcommand: " & exp.Message)
            End Try

            command.Dispose()
            connection.Dispose()

        Catch ex As Exception
            logger.Fatal(ex.Message)
            MsgBox("Error creating database file: " & ex.Message, vbCritical)

        End Try
    End Sub


End Module
