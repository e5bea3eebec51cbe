' Builds the "new connection" dialog. On load it reads servers and networks from the Jet database
' servers.dat beside the application into parallel arrays, and fills the network list from them.
' Choosing a network refills the server list, and sIndex records which server-array position each
' visible entry came from. The user fields are restored from and saved to per-user settings when
' the dialog opens and closes. Connect copies the choices into a new server window and can start
' the connection straight away.
Imports System.Data.OleDb

Public Class ircNewConnection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Parallel server arrays: the same index in sID, sNetID, sName, sAddy and sPort describes one
    ''' row of the servers table.
    ''' </summary>
    Dim sID() As Integer = {0}
    Dim sNetID() As Integer = {0}
    Dim sName() As String = {""}
    Dim sAddy() As String = {""}
    Dim sPort() As Integer = {0}

    ''' <summary>
    ''' Parallel network arrays, kept in the order the networks combo lists them, so a combo
    ''' position indexes them directly.
    ''' </summary>
    Dim nID() As Integer = {0}
    Dim nName() As String = {""}
    Dim nMemo() As String = {""}

    ''' <summary>
    ''' Maps each position in the sServers combo to its index in the server arrays.
    ''' </summary>
    Dim sIndex() As Integer = {0}

    Public Function LoadServers()
        Dim conn As New OleDb.OleDbConnection( _
"Provider=Microsoft.Jet.OLEDB.4.0;" & _
"Data Source=""" & AppPath() & "\servers.dat" & """;" & _
"Persist Security Info=False")

        ' Sorting by ID keeps the array order the same between loads.
        Dim cmdData As New OleDb.OleDbCommand( _
            "SELECT `ID`, `servernetworkid`, `servername`, `serveraddress`, `serverport` FROM `servers` ORDER BY `ID` ASC", conn)

        Dim dbReader As OleDb.OleDbDataReader
        cmdData.Connection.Open()
        ' With CloseConnection, closing the reader also closes the connection.
        dbReader = cmdData.ExecuteReader(CommandBehavior.CloseConnection)
        ' Resetting to one slot discards earlier data; the last slot is always the spare slot that
        ' the next row fills.
        ReDim sID(0)
        ReDim sNetID(0)
        ReDim sName(0)
        ReDim sAddy(0)
        ReDim sPort(0)
        While dbReader.Read()
            Dim vID As Integer = dbReader.GetValue(0)
            Dim vNetID As Integer = dbReader.GetValue(1)
            Dim vName As String = cv(dbReader.GetValue(2))
            Dim vAddy As String = cv(dbReader.GetValue(3))
            Dim vPort As Integer = cv(dbReader.GetValue(4))

            ' The new row goes into the spare slot, then each array grows by one to make a fresh
            ' spare slot.
            sID(sID.Length - 1) = vID
            sNetID(sNetID.Length - 1) = vNetID
            sName(sName.Length - 1) = vName
            sAddy(sAddy.Length - 1) = vAddy
            sPort(sPort.Length - 1) = vPort

            ReDim Preserve sID(sID.Length)
            ReDim Preserve sNetID(sNetID.Length)
            ReDim Preserve sName(sName.Length)
            ReDim Preserve sAddy(sAddy.Length)
            ReDim Preserve sPort(sPort.Length)
        End While
        ' Removes the trailing spare slot: three rows leave length 4, and ReDim to upper bound 2
        ' gives length 3. With no rows the length stays 1, so one zero-and-empty entry remains.
        If sID.Length >= 2 Then
            ReDim Preserve sID(sID.Length - 2)
            ReDim Preserve sNetID(sNetID.Length - 2)
            ReDim Preserve sName(sName.Length - 2)
            ReDim Preserve sAddy(sAddy.Length - 2)
            ReDim Preserve sPort(sPort.Length - 2)
        End If
        conn.Close()
    End Function

    ''' <summary>
    ''' Loads the networks table the same way as LoadServers, including the spare-slot growth and
    ''' the final trim.
    ''' </summary>
    Public Function LoadNetworks()
        Dim conn As New OleDb.OleDbConnection( _
"Provider=Microsoft.Jet.OLEDB.4.0;" & _
"Data Source=""" & AppPath() & "\servers.dat" & """;" & _
"Persist Security Info=False")

        Dim cmdData As New OleDb.OleDbCommand( _
            "SELECT `ID`, `networkname`, `networkmemo` FROM `networks` ORDER BY `ID` ASC", conn)

        Dim dbReader As OleDb.OleDbDataReader
        cmdData.Connection.Open()
        dbReader = cmdData.ExecuteReader(CommandBehavior.CloseConnection)
        ReDim nID(0)
        ReDim nName(0)
        ReDim nMemo(0)
        While dbReader.Read()
            Dim vID As Integer = dbReader.GetValue(0)
            Dim vName As String = cv(dbReader.GetValue(1))
            Dim vMemo As String = cv(dbReader.GetValue(2))


            nID(nID.Length - 1) = vID
            nName(nName.Length - 1) = vName
            nMemo(nMemo.Length - 1) = vMemo


            ReDim Preserve nID(nID.Length)
            ReDim Preserve nName(nName.Length)
            ReDim Preserve nMemo(nMemo.Length)
        End While
        ' As with servers, with no rows a single empty entry is kept, and PrepareCombos lists it
        ' as a blank network.
        If nID.Length >= 2 Then
            ReDim Preserve nID(nID.Length - 2)
            ReDim Preserve nName(nName.Length - 2)
            ReDim Preserve nMemo(nMemo.Length - 2)
        End If
        conn.Close()
    End Function

    Public Function LoadDetails()
        ' Reads per-user settings under the DNIRC application key, using the given default when a
        ' value was never saved.
        Me.uiName.Text = GetSetting("DNIRC", "New Connection", "Name", "")
        Me.uiEmail.Text = GetSetting("DNIRC", "New Connection", "Email", "dnircuser@irc.example")

        ' Booleans are stored as their CStr text and parsed back with CBool.
        Me.mInvisible.Checked = CBool(GetSetting("DNIRC", "New Connection", "Mode Invisible", CStr(False)))
        Me.mServer.Checked = CBool(GetSetting("DNIRC", "New Connection", "Mode Server", CStr(False)))
        Me.mWallops.Checked = CBool(GetSetting("DNIRC", "New Connection", "Mode Wallops", CStr(False)))

        Me.unPrimary.Text = GetSetting("DNIRC", "New Connection", "Primary Nick", "DNIRC_User")
        Me.unSecondary.Text = GetSetting("DNIRC", "New Connection", "Secondary Nick", "")
        Me.unTertiary.Text = GetSetting("DNIRC", "New Connection", "Tertiary Nick", "")

        Me.oAuto.Checked = CBool(GetSetting("DNIRC", "New Connection", "Auto Connect", CStr(False)))
    End Function

    Public Function SaveDetails()
        SaveSetting("DNIRC", "New Connection", "Name", Me.uiName.Text)
        SaveSetting("DNIRC", "New Connection", "Email", Me.uiEmail.Text)

        SaveSetting("DNIRC", "New Connection", "Mode Invisible", CStr(Me.mInvisible.Checked))
        SaveSetting("DNIRC", "New Connection", "Mode Server", CStr(Me.mServer.Checked))
        SaveSetting("DNIRC", "New Connection", "Mode Wallops", CStr(Me.mWallops.Checked))

        SaveSetting("DNIRC", "New Connection", "Primary Nick", Me.unPrimary.Text)
        SaveSetting("DNIRC", "New Connection", "Secondary Nick", Me.unSecondary.Text)
        SaveSetting("DNIRC", "New Connection", "Tertiary Nick", Me.unTertiary.Text)

        SaveSetting("DNIRC", "New Connection", "Auto Connect", CStr(Me.oAuto.Checked))
    End Function

    ''' <summary>
    ''' Adds nName in array order, which lets a combo position index nID and nName.
    ''' </summary>
    Public Function PrepareCombos()
        Dim I As Integer
        For I = 0 To nName.Length - 1
            Me.sNetworks.Items.Add(nName(I))
        Next
    End Function

    Private Sub sNetworks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sNetworks.SelectedIndexChanged
        ' Refills the server list for the chosen network's ID, then selects its first entry; the
        ' Try absorbs the error raised when that network has no servers.
        Call DisplayServers(nID(sNetworks.SelectedIndex))
        Try
            Me.sServers.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the servers whose network ID matches and records their array indices in sIndex with
    ''' the same spare-slot growth.
    ''' </summary>
    Public Function DisplayServers(ByVal Network As Integer)
        Me.sServers.Items.Clear()
        ReDim sIndex(0)
        Dim I As Integer
        For I = 0 To sID.Length - 1
            If sNetID(I) = Network Then
                Me.sServers.Items.Add(sName(I))
                sIndex(sIndex.Length - 1) = I
                ReDim Preserve sIndex(sIndex.Length)
            End If
        Next
        ' Trims the spare slot; two matches give length 3, trimmed to 2, and no match trims length
        ' 1 down to an empty array.
        ReDim Preserve sIndex(sIndex.Length - 2)

    End Function

    Private Sub ircNewConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both tables must be loaded before PrepareCombos and before any selection, because
        ' selecting a network reads nID and the server arrays.
        Call LoadServers()
        Call LoadNetworks()
        Call PrepareCombos()
        Call LoadDetails()
        ' Selecting the first network raises SelectedIndexChanged, which fills sServers before the
        ' next line checks it.
        If Me.sNetworks.Items.Count >= 1 Then Me.sNetworks.SelectedIndex = 0
        If Me.sServers.Items.Count >= 1 Then Me.sServers.SelectedIndex = 0
    End Sub

    Private Sub ircNewConnection_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close saves the fields, including the close at the end of a connect.
        Call SaveDetails()
        Globals.uircNewConnection = False
    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub

    Private Sub bConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bConnect.Click
        ' Does nothing until a server is selected, because the selected positions index nName and
        ' sIndex directly.
        If Me.sServers.SelectedIndex < 0 Then Exit Sub
        Dim mySrv As ircServerWindow = DirectCast(SpawnWindow("ircserverwindow", fBase), ircServerWindow)
        With mySrv
            ' dNick holds the primary, secondary and tertiary nicknames at positions 0 to 2.
            .dNick(0) = Me.unPrimary.Text
            .dEmail = Me.uiEmail.Text
            .dPassword = Me.sPassword.Text

            .nName = nName(Me.sNetworks.SelectedIndex)
            ' The server combo position is translated through sIndex, because the combo lists only
            ' the chosen network's servers.
            .nServer = sName(sIndex(Me.sServers.SelectedIndex))
            .nAddress = sAddy(sIndex(Me.sServers.SelectedIndex))
            .nPort = sPort(sIndex(Me.sServers.SelectedIndex))

            .dName = Me.uiName.Text
            .dNick(1) = Me.unSecondary.Text
            .dNick(2) = Me.unTertiary.Text

            .dWallops = Me.mWallops.Checked
            .dInvisible = Me.mInvisible.Checked
            .dServer = Me.mServer.Checked

            .Myself = mySrv
            .Paneleer(True)
        End With
        ' Without auto-connect, the window opens configured but does not connect.
        If oAuto.Checked = True Then
            mySrv.ConnectToServer()
        End If
        Me.Close()
    End Sub

    Private Sub bServerManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bServerManager.Click
        SpawnWindow("ircservermanager", fBase)
    End Sub
End Class
