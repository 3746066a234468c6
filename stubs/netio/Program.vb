' Stand-in for the netio network benchmark, written for this repository: it accepts the command
' lines that Speedometer passes and measures for real.
'   netio -s -t|-u -p PORT [-h ADDRESS]   serves one client after another until it is ended
'   netio -t|-u -p PORT -B HOST           measures TX and RX at 1k to 32k and prints one line each
' Each direction of each packet size is one TCP connection to the server; its first line says
' what to do ("T size": the client sends, "R size [udpport]": the server sends). With -u the data
' travels in UDP datagrams of that size on the same port, and the TCP connection only steers.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    ' How long each direction is measured at each packet size.
    Const MeasureSeconds As Double = 0.5
    ReadOnly PacketSizes() As Integer = {1, 2, 4, 8, 16, 32}

    Function Main(args() As String) As Integer
        Dim bol_udp As Boolean = args.Contains("-u")
        Dim int_port As Integer = CInt(Arg(args, "-p", "18767"))
        Try
            If args.Contains("-s") Then
                Serve(IPAddress.Parse(Arg(args, "-h", "0.0.0.0")), int_port, bol_udp)
                Return 0
            End If
            Return Measure(Arg(args, "-B", "localhost"), int_port, bol_udp)
        Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is IOException
            Console.WriteLine("netio: " + ex.Message)
            Return 1
        End Try
    End Function

    Function Arg(args() As String, str_flag As String, str_default As String) As String
        Dim i As Integer = Array.IndexOf(args, str_flag)
        Return If(i >= 0 AndAlso i + 1 < args.Length, args(i + 1), str_default)
    End Function

    Function Measure(str_host As String, int_port As Integer, bol_udp As Boolean) As Integer
        Console.WriteLine("NETIO - Network Throughput Benchmark (stand-in)")
        Console.WriteLine(String.Format("{0} connection to {1} port {2}", If(bol_udp, "UDP", "TCP"), str_host, int_port))
        For Each k As Integer In PacketSizes
            Dim tx As Long = Rate(str_host, int_port, bol_udp, k, "T")
            Dim rx As Long = Rate(str_host, int_port, bol_udp, k, "R")
            Console.WriteLine(String.Format("Packet size {0,2}k bytes: {1,10} Byte/s Tx, {2,10} Byte/s Rx.", k, tx, rx))
        Next
        Console.WriteLine("Done.")
        Return 0
    End Function

    ' One direction at one packet size, seen from the client: the bytes per second that arrived.
    Function Rate(str_host As String, int_port As Integer, bol_udp As Boolean, k As Integer, str_cmd As String) As Long
        Dim block(k * 1024 - 1) As Byte
        Using tcp As New TcpClient(str_host, int_port)
            Dim stream As NetworkStream = tcp.GetStream()
            Dim server As IPEndPoint = CType(tcp.Client.RemoteEndPoint, IPEndPoint)
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Dim total As Long
            If str_cmd = "T" Then
                SendLine(stream, "T " & k)
                If bol_udp Then
                    Using sender As New UdpClient(server.AddressFamily)
                        Pump(Sub(b) sender.Send(b, b.Length, server), block)
                    End Using
                Else
                    Pump(Sub(b) stream.Write(b, 0, b.Length), block)
                End If
                tcp.Client.Shutdown(SocketShutdown.Send)
                total = CLng(ReadLine(stream))
            ElseIf bol_udp Then
                Dim local As IPEndPoint = CType(tcp.Client.LocalEndPoint, IPEndPoint)
                Using receiver As New UdpClient(New IPEndPoint(local.Address, 0))
                    SendLine(stream, "R " & k & " " & CType(receiver.Client.LocalEndPoint, IPEndPoint).Port)
                    total = CountDatagrams(receiver, tcp.Client)
                End Using
            Else
                SendLine(stream, "R " & k)
                total = CountStream(stream)
            End If
            Return CLng(total / watch.Elapsed.TotalSeconds)
        End Using
    End Function

    Sub Serve(address As IPAddress, int_port As Integer, bol_udp As Boolean)
        Dim listener As New TcpListener(address, int_port)
        listener.Start()
        Dim datagrams As UdpClient = If(bol_udp, New UdpClient(New IPEndPoint(address, int_port)), Nothing)
        Console.WriteLine(String.Format("{0} server listening on {1} port {2}.", If(bol_udp, "UDP", "TCP"), address, int_port))
        Do
            Using tcp As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(tcp, datagrams)
                Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is IOException
                    Console.WriteLine("netio: " + ex.Message)
                End Try
            End Using
        Loop
    End Sub

    ' One direction at one packet size, seen from the server; closing the connection ends it.
    Sub Answer(tcp As TcpClient, datagrams As UdpClient)
        Dim stream As NetworkStream = tcp.GetStream()
        Dim words() As String = ReadLine(stream).Split(" "c)
        Dim block(CInt(words(1)) * 1024 - 1) As Byte
        If words(0) = "T" Then
            SendLine(stream, If(datagrams Is Nothing, CountStream(stream), CountDatagrams(datagrams, tcp.Client)).ToString())
        ElseIf datagrams Is Nothing Then
            Pump(Sub(b) stream.Write(b, 0, b.Length), block)
        Else
            Dim target As New IPEndPoint(CType(tcp.Client.RemoteEndPoint, IPEndPoint).Address, CInt(words(2)))
            Pump(Sub(b) datagrams.Send(b, b.Length, target), block)
        End If
    End Sub

    ' Sends the block again and again for the measuring time.
    Sub Pump(send As Action(Of Byte()), block() As Byte)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While watch.Elapsed.TotalSeconds < MeasureSeconds
            send(block)
        End While
    End Sub

    ' Counts the bytes of the stream until the peer closes its side.
    Function CountStream(stream As NetworkStream) As Long
        Dim buffer(65535) As Byte
        Dim total As Long
        Dim n As Integer
        Do
            n = stream.Read(buffer, 0, buffer.Length)
            total += n
        Loop While n > 0
        Return total
    End Function

    ' Counts the bytes of the datagrams that arrive until the peer closes the steering connection.
    Function CountDatagrams(receiver As UdpClient, control As Socket) As Long
        Dim from As New IPEndPoint(IPAddress.Any, 0)
        Dim total As Long
        Do
            Dim readable As New List(Of Socket) From {receiver.Client, control}
            Socket.Select(readable, Nothing, Nothing, 1000000)
            If readable.Contains(receiver.Client) Then
                total += receiver.Receive(from).Length
            ElseIf readable.Contains(control) AndAlso control.Available = 0 Then
                Return total
            End If
        Loop
    End Function

    Sub SendLine(stream As NetworkStream, str_text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(str_text + vbLf)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    Function ReadLine(stream As NetworkStream) As String
        Dim text As New StringBuilder()
        Dim c As Integer = stream.ReadByte()
        While c >= 0 AndAlso c <> 10
            text.Append(ChrW(c))
            c = stream.ReadByte()
        End While
        Return text.ToString()
    End Function

End Module
