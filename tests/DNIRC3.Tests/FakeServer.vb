''' <summary>
''' Plays an IRC server for one client on a loopback port, and keeps every line the client sends.
''' </summary>
Friend Class FakeServer
    Implements IDisposable

    Private ReadOnly Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Private Peer As Net.Sockets.Socket
    Private ReadOnly Lines As New List(Of String)
    Public Closed As Boolean

    Public Sub New()
        Listener.Start()
    End Sub

    ''' <summary>
    ''' Opens a server window as Logon then CONNECT with Auto connect does, on this server, and
    ''' greets the client so that it registers.
    ''' </summary>
    Public Function Connect() As ircServerWindow
        WriteServers(CType(Listener.LocalEndpoint, Net.IPEndPoint).Port)
        Ui.Press(fBase.tb_Logon)
        Dim Index As Integer = FindFree("ircserverwindow")
        With fircNewConnection
            .sNetworks.SelectedIndex = 1
            .sPassword.Text = "secret"
            .unPrimary.Text = "dnirc1"
            .unSecondary.Text = "dnirc2"
            .unTertiary.Text = "dnirc3"
            .oAuto.Checked = True
            .bConnect.PerformClick()
        End With
        Peer = Listener.AcceptSocket()
        Dim Reader As New Threading.Thread(AddressOf Receive)
        Reader.IsBackground = True
        Reader.Start()
        Send(":irc.test NOTICE * :*** Looking up your hostname")
        Ui.WaitFor(Function() Has("USER "), "registration")
        Return fircServerWindow(Index)
    End Function

    ''' <summary>
    ''' Runs Body on the forms' thread with a server window connected to a new server, then
    ''' closes the window if Body has not.
    ''' </summary>
    Public Shared Sub Session(ByVal Body As Action(Of FakeServer, ircServerWindow))
        Ui.Run(Sub()
                   Using Server As New FakeServer()
                       Dim Window As ircServerWindow = Server.Connect()
                       Body(Server, Window)
                       If Not Window.IsDisposed Then Window.Close()
                   End Using
               End Sub)
    End Sub

    ' A line ends with CR LF, as IRC has it.
    Private Sub Receive()
        Dim Buffer(4095) As Byte
        Dim Pending As String = ""
        Do
            Dim Count As Integer = Peer.Receive(Buffer)
            If Count = 0 Then Exit Do
            Pending &= Text.Encoding.Default.GetString(Buffer, 0, Count)
            Dim Parts() As String = Pending.Split({vbCrLf}, StringSplitOptions.None)
            SyncLock Lines
                Lines.AddRange(Parts.Take(Parts.Length - 1).Where(Function(Part) Part <> ""))
            End SyncLock
            Pending = Parts.Last()
        Loop
        Closed = True
    End Sub

    Public Sub Send(ByVal Line As String)
        Peer.Send(Text.Encoding.Default.GetBytes(Line & vbCrLf))
        Threading.Thread.Sleep(60)
    End Sub

    Public Function Has(ByVal Line As String) As Boolean
        SyncLock Lines
            Return Lines.Exists(Function(Sent) Sent.StartsWith(Line))
        End SyncLock
    End Function

    Public Function Sent() As String()
        SyncLock Lines
            Return Lines.ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes servers.dat beside the program: networks Local (1), Other (2) and Empty (3); Local's
    ''' servers one and two, and Other's server three, this machine on Port.
    ''' </summary>
    Public Shared Sub WriteServers(ByVal Port As Integer)
        Dim File As String = IO.Path.Combine(AppPath(), "servers.dat")
        IO.File.Delete(File)
        Using Db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & File)
            Db.Open()
            Execute(Db, "CREATE TABLE networks (ID INTEGER PRIMARY KEY, networkname TEXT, networkmemo TEXT)")
            Execute(Db, "CREATE TABLE servers (ID INTEGER PRIMARY KEY, servernetworkid INTEGER, servername TEXT, serveraddress TEXT, serverport INTEGER)")
            For Each Network As Object() In {New Object() {1, "Local"}, New Object() {2, "Other"}, New Object() {3, "Empty"}}
                Execute(Db, "INSERT INTO networks VALUES (@p0, @p1, NULL)", Network)
            Next
            Execute(Db, "INSERT INTO servers VALUES (1, 1, 'one', 'one.irc.example', 6667)")
            Execute(Db, "INSERT INTO servers VALUES (2, 1, 'two', 'two.irc.example', 6668)")
            Execute(Db, "INSERT INTO servers VALUES (3, 2, 'three', '127.0.0.1', @p0)", Port)
        End Using
    End Sub

    Private Shared Sub Execute(ByVal Db As Mono.Data.Sqlite.SqliteConnection, ByVal Sql As String, ByVal ParamArray Values() As Object)
        Using Command As New Mono.Data.Sqlite.SqliteCommand(Sql, Db)
            For I As Integer = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("@p" & I, Values(I))
            Next
            Command.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Peer IsNot Nothing Then Peer.Close()
        Listener.Stop()
    End Sub

End Class
