Imports System.Data
Imports System.IO
Module exportdata
    Dim logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()
    Dim currentCulture As String = Form1.str_currentCulture

    ''' <summary>
    ''' Writes a header line of column names, then one line per row, with the separator only between
    ''' fields. A field holding the separator, a quote or a line break is quoted, its quotes doubled.
    ''' Errors are logged and shown; the caller gets no exception and the file may be left partly
    ''' written.
    ''' </summary>
    Public Sub WriteDataTable(ByVal str_filename As String, ByVal datatable As DataTable, ByVal seperator As Char)
        logger.Info("exporting results to CSV file " & str_filename)
        Try
            ' False overwrites an existing file. Encoding.Default is the machine's ANSI code page.
            Using sw As New StreamWriter(str_filename, False, System.Text.Encoding.Default)
                Dim iColCount As Integer = datatable.Columns.Count
                For i As Integer = 0 To iColCount - 1
                    sw.Write(datatable.Columns(i))
                    If i < iColCount - 1 Then
                        sw.Write(seperator)
                    End If
                Next
                sw.Write(sw.NewLine)
                For Each dr As DataRow In datatable.Rows
                    For i As Integer = 0 To iColCount - 1
                        ' A DBNull value becomes an empty field.
                        Dim str_field As String = dr(i).ToString
                        If str_field.IndexOfAny({seperator, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then str_field = """" + str_field.Replace("""", """""") + """"
                        sw.Write(str_field)
                        If i < iColCount - 1 Then
                            sw.Write(seperator)
                        End If
                    Next
                    sw.Write(sw.NewLine)
                Next
            End Using
        Catch ex As Exception
            logger.Error("an error occurred writing to csv file " & str_filename & ": " & ex.Message)
            MsgBox("An error occurred writing to CSV file " & str_filename & ": " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


End Module
