' Stand-in for the central SQL Server: listens on 127.0.0.1 at the port given as the first argument,
' over the SQLite database file given as the second (default AdventureWorks.db beside it), which is
' made from Server.sql when it is missing.
Module Program

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 14330)
        Dim databasePath As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AdventureWorks.db"))
        Dim server As New TdsServer(databasePath)
        server.Start(port)
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & server.Port & " over " & databasePath)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
