' Stand-in for SQL Server, used only to run this project's code here.
' Usage: mono SqlServerStandIn.exe <port> <dataFolder>
Module Program
    Sub Main(args As String())
        Dim server As New Server(CInt(args(0)), args(1))
        server.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & args(0) & ", data in " & args(1))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
