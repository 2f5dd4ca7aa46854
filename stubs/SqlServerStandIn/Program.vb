' SQL Server stand-in: a small replacement for Microsoft SQL Server (Express), which can't be had on
' this machine. It listens on localhost, speaks the part of SQL Server's TDS protocol that the
' program's SqlClient uses (TdsSession.vb) and runs the program's SQL in SQLite (Database.vb).
' Usage: SqlServerStandIn DATABASE_FILE SCHEMA_FILE [PORT]
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServerStandIn DATABASE_FILE SCHEMA_FILE [PORT]")
            Return 2
        End If
        Dim database As New Database(args(0), args(1))
        Dim port As Integer = If(args.Length > 2, CInt(args(2)), 1433)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on localhost," & port)
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient(), database)
            Dim worker As New Thread(AddressOf session.Run)
            worker.IsBackground = True
            worker.Start()
        Loop
    End Function
End Module
