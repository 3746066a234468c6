Imports System.Net
Imports Speedometer
Imports Speedometer.Ixlano.System.Net.NetworkInformation.Myping

Public Class NetworkTests

    <Fact>
    Public Sub TraceRouteToLoopbackEndsThere()
        ' The last hop of a route to loopback must be loopback itself.
        Dim hops As List(Of IPAddress) = TraceRoute.GetTraceRoute("127.0.0.1").ToList()
        Assert.Equal(IPAddress.Loopback, hops.Last())
    End Sub

    <Fact>
    Public Sub PingToLoopbackAnswersAndToAnUnknownHostFails()
        Assert.True(_Ping.StartPing("127.0.0.1") >= 0)
        Ui.Run(Sub(form)
                   Dim int_time As Integer = 0
                   ' The .invalid name never resolves; MessageAfter closes any message box the
                   ' failed ping opens, so the call returns its -1.
                   Ui.MessageAfter(Sub() int_time = _Ping.StartPing("unknown-host.invalid"))
                   Assert.Equal(-1, int_time)
               End Sub)
    End Sub

End Class
