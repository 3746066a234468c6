''' <summary>
''' Starts or stops a Windows service by running net.exe with 'start' or 'stop' and the service
''' name, then waits for it to finish and returns its exit code. If the process is not running as
''' administrator, elevation is requested first. A failure to launch net.exe is logged, shown in a
''' message box and returned as -1. A nonzero exit code is logged and shown, and is still returned
''' to the caller.
''' </summary>
Module ServiceControl
    Dim logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

    Public Function _controlservice(str_servicename As String, action As Boolean) As Integer
        If (WindowsSecurity.IsAdmin = False) Then
            WindowsSecurity._elevate()
        End If
        ' Double quotes are removed so the name cannot close the quotes it is wrapped in below,
        ' and a Nothing name becomes an empty string.
        Dim str_safename As String = If(str_servicename, "").Replace("""", "")
        Dim objProcess As New System.Diagnostics.Process()
        'true means start
        If action = True Then
            logger.Info("Starting netio service")
            objProcess.StartInfo.Arguments = String.Format("start ""{0}""", str_safename)
        Else
            logger.Info("Stopping netio service")
            objProcess.StartInfo.Arguments = String.Format("stop ""{0}""", str_safename)
        End If
        objProcess.StartInfo.UseShellExecute = False
        objProcess.StartInfo.CreateNoWindow = True
        objProcess.StartInfo.FileName = Environment.GetEnvironmentVariable("windir") + "\system32\net.exe"
        Try
            objProcess.Start()
        Catch ex As Exception
            logger.Warn("Error starting/stopping net.exe: " + ex.Message)
            MsgBox(Translations.Gettranslation("Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehler: {0}", ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
            ' net.exe did not run, so there is no exit code to wait for.
            Return -1
        End Try


        ' The process must finish before ExitCode can be read.
        objProcess.WaitForExit()
        If objProcess.ExitCode <> 0 Then
            logger.Warn("Failed starting/stopping netio service: " + CStr(objProcess.ExitCode))
            MsgBox(Translations.Gettranslation("Starten oder Beenden des Dienstes 'NetIO-server' fehlgeschlagen. Fehlercode: {0}", objProcess.ExitCode), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
        End If
        ' The exit code is copied before Dispose so it can still be returned afterwards.
        Dim int_exitcode As Integer = objProcess.ExitCode
        objProcess.Dispose()
        Return int_exitcode
    End Function

End Module
