''' <summary>
''' Stand-in for the game's server, which is not to be had here: a plain relay for trying the
''' program. It listens on 127.0.0.1 at the port given on its command line (default 1235), waits
''' for the program to connect, then sends it each line read from standard input, unchanged, and
''' prints each line the program sends (its keepalive). It holds no game data of its own. When its
''' input ends it keeps the connection open until it is stopped; a program that connects again
''' gets the lines that follow.
''' </summary>
Module StandInServer

    Private Current As System.Net.Sockets.TcpClient
    Private ReadOnly Arrived As New System.Threading.ManualResetEvent(False)

    Sub Main(ByVal args() As String)
        Dim port As Integer = 1235
        If args.Length > 0 Then port = Integer.Parse(args(0))
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, port)
        listener.Start()
        Console.Error.WriteLine("Stand-in server listening on 127.0.0.1:" & port)
        Dim acceptor As New System.Threading.Thread(Sub() AcceptLoop(listener))
        acceptor.IsBackground = True
        acceptor.Start()
        Arrived.WaitOne()

        Dim line As String = Console.ReadLine
        Do While line IsNot Nothing
            Try
                Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(line & vbLf)
                Current.GetStream.Write(bytes, 0, bytes.Length)
            Catch ex As Exception
                Console.Error.WriteLine("Not sent (" & ex.Message & "): " & line)
            End Try
            line = Console.ReadLine
        Loop
        Console.Error.WriteLine("Input ended; the connection stays open. Stop with Ctrl+C.")
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub

    Private Sub AcceptLoop(ByVal listener As System.Net.Sockets.TcpListener)
        Do
            Dim client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient
            Current = client
            Console.Error.WriteLine("Program connected.")
            Arrived.Set()
            Dim reader As New System.Threading.Thread(Sub() PrintReceived(client))
            reader.IsBackground = True
            reader.Start()
        Loop
    End Sub

    Private Sub PrintReceived(ByVal client As System.Net.Sockets.TcpClient)
        Try
            Dim input As New System.IO.StreamReader(client.GetStream)
            Dim line As String = input.ReadLine
            Do While line IsNot Nothing
                Console.WriteLine(line)
                line = input.ReadLine
            Loop
        Catch ex As System.IO.IOException
        End Try
        Console.Error.WriteLine("Program disconnected.")
    End Sub

End Module
