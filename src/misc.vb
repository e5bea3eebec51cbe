' Shows traffic counters and runs a TCP client that polls for incoming data on a background
' thread. The statistics form copies four totals from Globals into its labels whenever its timer
' ticks or the refresh button is pressed, and clears a Globals flag when it closes. The client
' resolves a host, connects, then starts a thread that checks every 25 ms for buffered bytes and
' raises events carrying the decoded text and byte count. The Abort field is shared between that
' thread, SendData and Disconnect, so Disconnect stops both the polling and any further sends.
Option Explicit On 

Public Class miscStatWindow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Function DrawStats()
        ' Each counter is converted with CStr, so the labels show the totals as they stood at the
        ' moment of the call.
        rxBytes.Text = CStr(Globals.ReceivedBytes)
        rxMessages.Text = CStr(Globals.ReceivedMessages)
        txBytes.Text = CStr(Globals.SentBytes)
        txMessages.Text = CStr(Globals.SentMessages)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DrawStats()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DrawStats()
    End Sub

    Private Sub miscStatWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Globals.umiscStatWindow = False
    End Sub
End Class

Public Class syncWinClient

#Region "Sync Winsock Client"
#Region "Events"
    Event Disconnected()
    Event SentData(ByVal Bytes As Integer)
    Event Connected()
    Event ReceivedData(ByVal bytes As Integer)
    Event ConnectError()
    Event DebuggingInformation(ByVal Data As String)
    Event IncomingData(ByVal Data As String)
#End Region


    Private Client As System.Net.Sockets.Socket
    Private Thread As System.Threading.Thread
    ''' <summary>
    ''' Written by Disconnect and Connect on the caller's thread and read by the polling thread on
    ''' each pass.
    ''' </summary>
    Private Abort As Boolean
    ''' <summary>
    ''' When True, SendData and ReceiveData also raise DebuggingInformation with the byte count
    ''' returned by Send or Receive.
    ''' </summary>
    Public ExtraInfo As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Must run before SendData, since Client stays Nothing until here.
    ''' </summary>
    Function Connect(ByVal Destination As String, ByVal Port As Integer)
        ' A new Thread is built on each connect because a started Thread cannot be started again.
        Thread = New System.Threading.Thread(AddressOf ScanForData)
        Abort = False
        Client = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
        Dim IPhe As System.Net.IPHostEntry = System.Net.Dns.Resolve(Destination)
        ' Only the first resolved address is tried.
        Dim EP As New System.Net.IPEndPoint(IPhe.AddressList(0), Port)
        Client.Connect(EP)

        If Client.Connected = True Then
            RaiseEvent Connected()
            Thread.Start()
        Else : RaiseEvent ConnectError()
        End If
    End Function

    Function Disconnect()
        ' Setting Abort before closing lets the polling loop exit on its next check and makes
        ' later SendData calls return at once.
        Abort = True
        Client.Close()
        RaiseEvent Disconnected()
    End Function

    Function SendData(ByVal Data As String, Optional ByVal Report As Boolean = False)
        If Abort Then Exit Function
        ' Encoding.Default is also used when decoding received bytes, so both directions share one
        ' code page.
        Dim ByteData() As Byte = System.Text.Encoding.Default.GetBytes(Data.ToCharArray())

        If ExtraInfo = True Then
            Dim i As Integer = Client.Send(ByteData, ByteData.Length, System.Net.Sockets.SocketFlags.None)
            RaiseEvent DebuggingInformation("SendData:" + Chr(13) + Chr(10) + CStr(i))
        Else
            Client.Send(ByteData, ByteData.Length, System.Net.Sockets.SocketFlags.None)
        End If
        RaiseEvent SentData(ByteData.Length)
    End Function

    Function ReceiveData()
        ' The buffer is sized to exactly what is waiting: with 10 bytes available, Data(9) holds
        ' 10 elements.
        Dim Data(Client.Available - 1) As Byte
        If ExtraInfo = True Then
            Dim i As Integer = Client.Receive(Data, Data.Length, System.Net.Sockets.SocketFlags.None)
            RaiseEvent DebuggingInformation("ReceiveData:" + Chr(13) + Chr(10) + CStr(i))
        Else
            Client.Receive(Data, Data.Length, System.Net.Sockets.SocketFlags.None)
        End If
        ' These events are raised on the polling thread, not the thread that called Connect.
        RaiseEvent IncomingData(System.Text.Encoding.Default.GetString(Data))
        RaiseEvent ReceivedData(Data.Length)
    End Function

    Private Sub ScanForData()
        While True
            If Abort Then Exit While
            If Client.Connected = False Then
                RaiseEvent Disconnected()
                Thread.Abort()
            End If

            If Client.Available > 0 Then
                ReceiveData()
            End If
            ' The 25 ms pause sets how quickly new data is noticed.
            System.Threading.Thread.Sleep(25)
        End While
    End Sub

#End Region

End Class
