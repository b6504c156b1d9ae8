' Stand-in for SQL Server (which can't be had here): listens on 127.0.0.1 and speaks enough of
' TDS 7.4 for System.Data.SqlClient, keeping each database as a SQLite file in a data folder.
' Usage: SqlServerStandIn <port> <data folder> [<database>=<backup file> ...]
' Each database=file pair restores that backup when the database does not exist yet.
Imports System.Net
Imports System.Net.Sockets

Module Program

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServerStandIn <port> <data folder> [<database>=<backup file> ...]")
            Return 2
        End If
        Dim engine As New SqlEngine(args(1))
        For Each pair In args.Skip(2)
            Dim kv = pair.Split("="c, 2)
            If Not engine.Exists(kv(0)) Then engine.Restore(kv(0), kv(1))
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient(), engine)
            Dim t As New Threading.Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

End Module
