' Pings a host one or more times and returns the average round-trip time in milliseconds, or -1 if
' any attempt fails. StartPing builds an ASCII payload of the requested length and sends
' int_retries + 1 echo requests with a 120 ms timeout and fragmentation disabled. It adds up the
' successful times and divides the total by the number of attempts. An exception shows a message
' box and ends the attempts early.
Imports System.Net.NetworkInformation


Namespace Ixlano.System.Net.NetworkInformation
Namespace Myping
Public Class _Ping

    'ptPing documentation:https://msdn.microsoft.com/en-us/library/3s8b8ac7(v=vs.110).aspx
    'PingReply documentation: https://docs.microsoft.com/en-us/dotnet/api/system.net.networkinformation.pingreply?view=net-6.0
    Public Shared Function StartPing(str_destination As String, Optional int_bufferlength As Integer = 32, Optional int_retries As Integer = 1) As Integer
        Dim logger As NLog.Logger = NLog.LogManager.GetLogger("Ping")
        Dim Pinger As New Ping
        Dim Options As New PingOptions
        Dim roundtrip_time As Integer = 0
        logger.Info("Starting ping to " + str_destination)
        Options.DontFragment = True
        Dim Data As String = Nothing
        ' The payload is int_bufferlength copies of 'a', so the default length gives a 32-byte
        ' buffer.
        For index As Integer = 1 To int_bufferlength
            Data += "a"
        Next
        Dim DataBuffer As Byte() = Global.System.Text.Encoding.ASCII.GetBytes(Data)
        Dim Timeout As Integer = 120
        Dim Reply As PingReply

        ' The loop runs int_retries + 1 times, so the default of 1 sends two pings.
        For index As Integer = 0 To int_retries
            Try
                Reply = Pinger.Send(str_destination, Timeout, DataBuffer, Options)
                If Reply.Status = IPStatus.Success Then
                    logger.Debug("Address: {0}", Reply.Address.ToString())
                    logger.Debug("RoundTrip time: {0}", Reply.RoundtripTime)
                    logger.Debug("Time to live: {0}", Reply.Options.Ttl)
                    logger.Debug("Don't fragment: {0}", Reply.Options.DontFragment)
                    logger.Debug("Buffer size: {0}", Reply.Buffer.Length)
                    ' Times are added only while no failure has been recorded, so an earlier -1 is
                    ' never overwritten by a later success.
                    If Reply.RoundtripTime >= 0 AndAlso roundtrip_time >= 0 Then
                        roundtrip_time = CInt(roundtrip_time + Reply.RoundtripTime)
                    End If
                Else
                    ' -1 marks a failure; the total then stays negative, so a later reply does not
                    ' hide it, and the averaging below is skipped.
                    roundtrip_time = -1 'for a failed ping
                End If
            Catch ex As Exception
                ' An exception ends the loop and counts as a failed ping.
                MsgBox(ex.Message + ":" + vbNewLine + ex.InnerException?.Message, vbOKOnly + vbExclamation)
                roundtrip_time = -1
                Exit For
            End Try
        Next

        ' Example: replies of 10 and 15 ms give a total of 25, and 25 / 2 = 12.5, which CInt
        ' rounds to even, giving 12.
        If roundtrip_time >= 0 AndAlso int_retries >= 0 Then
            roundtrip_time = CInt(roundtrip_time / (int_retries + 1))
        End If

        ' This line is also reached after the Exit For in the catch block.
        Pinger.Dispose()
        Return roundtrip_time
    End Function


End Class
End Namespace
End Namespace
