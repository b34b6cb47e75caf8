' SqlServer.exe: a stand-in for Microsoft SQL Server, for tests and tries here, where SQL Server itself
' can't be had. It listens on 127.0.0.1:PORT, speaks TDS 7.4 to SqlClient (Tds.vb) and hands every
' statement to SQLite through Silnik (the engine, behind ISilnik.vb), one SQLite file per database
' in DATA_FOLDER. It is not SQL Server: only what the suite needs is there.
'
' Usage: mono SqlServer.exe PORT DATA_FOLDER     (runs until killed)
Module Program
    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: SqlServer.exe PORT DATA_FOLDER")
            Return 2
        End If
        Dim folder = Path.GetFullPath(args(1))
        Directory.CreateDirectory(folder)
        Dim serwer As New TdsSerwer(New Silnik(folder), port)
        serwer.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Console.Out.Flush()
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Module
