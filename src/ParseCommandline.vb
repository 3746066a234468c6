''' <summary>
''' Answers queries about the application's command-line arguments, which are read into a
''' module-level collection when the module is first used. cmd_IsSet tests whether any argument
''' begins with a given prefix. cmd_ReturnValue returns the text after '=' in the first argument
''' that contains '=' and begins with the given name.
''' </summary>
Module ParseCommandline

    Dim str_CmdLineArgs As ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs

    Public Function cmd_IsSet(ByVal cmd As String) As Boolean
        cmd_IsSet = False

        For Each str_CmdElem As String In str_CmdLineArgs
            ' This is a prefix match, so '/v' also matches '/verbose'.
            If str_CmdElem.StartsWith(cmd) Then
                cmd_IsSet = True
                Exit Function
            Else
                cmd_IsSet = False
            End If
        Next str_CmdElem
    End Function

    Public Function cmd_ReturnValue(ByVal parm As String) As String

        If str_CmdLineArgs.Count = 0 Then
            cmd_ReturnValue = Nothing
            Exit Function
        Else
            For Each str_CmdElem As String In str_CmdLineArgs
                If str_CmdElem.Contains("=") Then
                    If str_CmdElem.StartsWith(parm) Then
                        Try
                            ' Only the text between the first and second '=' is returned, so
                            ' 'host=a=b' yields 'a'. If no argument matches, the function returns
                            ' Nothing.
                            cmd_ReturnValue = str_CmdElem.Split("=")(1)
                            Exit Function
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next str_CmdElem
        End If
    End Function
End Module
