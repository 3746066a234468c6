Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Text

Public Class TraceRoute
    Private Const Data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
    ''' <summary>
    ''' Starts at a hop limit of 1, so the list runs from the nearest router to the destination.
    ''' </summary>
    Public Shared Function GetTraceRoute(ByVal hostNameOrAddress As String) As IEnumerable(Of IPAddress)
        Return GetTraceRoute(hostNameOrAddress, 1)
    End Function

    ' The real implementation of the tracert command
    ' This method recurses (is called over and over and over again)
    ' until the destination is found (or errors out at 30 hops)
    Private Shared Function GetTraceRoute(ByVal hostNameOrAddress As String, ByVal ttl As Integer) As List(Of IPAddress)
        ' The .NET Ping class is just a .NET wrapper around the Win32 ICMP functions
        Dim pinger As New Ping
        Dim pingerOptions As New PingOptions(ttl, True)
        Dim timeout As Integer = 10000
        Dim buffer As Byte() = Encoding.ASCII.GetBytes(Data)
        Dim reply As PingReply
        Dim result As New List(Of IPAddress)

        Try
            ' Waits up to 10 seconds per hop. Any status other than the two below, such as a
            ' timeout, ends the trace.
            reply = pinger.Send(hostNameOrAddress, timeout, buffer, pingerOptions)

            ' Success = we reached the destination
            If reply.Status = IPStatus.Success Then
                result.Add(reply.Address)
            ElseIf reply.Status = IPStatus.TtlExpired Then
                ' TtlExpired means we've found an IP address in route to the destination but have not reached the final destination yet
                result.Add(reply.Address)
                result.AddRange(GetTraceRoute(hostNameOrAddress, ttl + 1))
            End If

        Catch ex As Exception
            ' A failure shows a message box, and the hops found so far are still returned.
            MsgBox(ex.Message & ":" & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""), MsgBoxStyle.Exclamation)
        End Try

        pinger.Dispose()
        Return result
    End Function
End Class
