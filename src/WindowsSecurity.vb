Imports System.Security.Principal

Module WindowsSecurity
    Dim logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' True when the account running this program is in the Administrator role.
    ''' </summary>
    Public ReadOnly Property IsAdmin As Boolean
        Get
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
        End Get
    End Property

    ''' <summary>
    ''' Starts this program again with administrator rights and the same arguments, then ends this
    ''' instance.
    ''' </summary>
    Public Sub _elevate()
        logger.Info("Restarting with administrator rights")
        Dim objProcess As New ProcessStartInfo(Application.ExecutablePath, String.Join(" ", My.Application.CommandLineArgs))
        objProcess.UseShellExecute = True
        objProcess.Verb = "runas"
        Try
            Process.Start(objProcess)
        Catch ex As Exception
            logger.Warn("Error restarting with administrator rights: " + ex.Message)
            MsgBox(Translations.Gettranslation("Neustart mit Administratorrechten fehlgeschlagen. Fehler: {0}", ex.Message), vbOKOnly + vbCritical, CaptionBoxNames.Error_Box)
        End Try
        End
    End Sub

End Module
