' Stands in for Microsoft SQL Server: listens on 127.0.0.1:1433 and serves each client on its own
' thread, handing the work to MariaDB.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim dinleyici As New TcpListener(IPAddress.Loopback, 1433)
        dinleyici.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:1433")
        Do
            Dim istemci = dinleyici.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsBaglanti(istemci).Calis()) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module
