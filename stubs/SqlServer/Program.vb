' Stands in for Microsoft SQL Server: listens where the settings say (App.config), speaks the TDS
' protocol that System.Data.SqlClient opens and hands every login and statement on to MariaDB.
Module Program

    Sub Main()
        Dim Settings = ConfigurationManager.AppSettings
        Dim Listener As New TcpListener(IPAddress.Parse(Settings("ListenAddress")), CInt(Settings("ListenPort")))
        Listener.Start()
        Console.WriteLine("SQL Server stand-in listening on " & Listener.LocalEndpoint.ToString())
        Dim Spid As Integer = 50
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Spid += 1
            Dim Session As New TdsSession(Client, Spid, Settings("MariaDbServer"), CInt(Settings("MariaDbPort")))
            Dim Worker As New Thread(AddressOf Session.Run)
            Worker.IsBackground = True
            Worker.Start()
        Loop
    End Sub

End Module
