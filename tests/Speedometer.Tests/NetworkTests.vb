Imports System.Net
Imports Speedometer
Imports Speedometer.Ixlano.System.Net.NetworkInformation.Myping

Public Class NetworkTests

    <Fact>
    Public Sub TraceRouteToLoopbackEndsThere()
        Dim hops As List(Of IPAddress) = TraceRoute.GetTraceRoute("127.0.0.1").ToList()
        Assert.Equal(IPAddress.Loopback, hops.Last())
    End Sub

    <Fact>
    Public Sub PingToLoopbackAnswers()
        Assert.True(_Ping.StartPing("127.0.0.1") >= 0)
    End Sub

End Class
