''' <summary>
''' Tests the new-connection dialog, opened from Base's Logon button, against a servers.dat from
''' FakeServer.WriteServers with port 7000, where nothing listens. The tests check the networks and
''' each network's servers, and what Connect passes to the new server window and the status bar.
''' They also check that details entered come back when Logon is pressed again, and that the server
''' manager can be opened again after it is closed.
''' </summary>
Public Class NewConnectionTests

    Private Shared Function Items(ByVal Box As ComboBox) As String()
        ' CStr turns each item into text so that the list can be compared with string arrays.
        Return Box.Items.Cast(Of Object).Select(Function(Item) CStr(Item)).ToArray()
    End Function

    <Fact>
    Public Sub ListsNetworksAndTheirServers()
        Ui.Run(Sub()
                   ' Port 7000 is only written for server three, and this test never connects.
                   FakeServer.WriteServers(7000)
                   Ui.Press(fBase.tb_Logon)
                   Dim Dialog As ircNewConnection = fircNewConnection
                   Assert.Equal({"Local", "Other", "Empty"}, Items(Dialog.sNetworks))
                   Assert.Equal({"one", "two"}, Items(Dialog.sServers))
                   ' The first network is selected at the start, with its first server chosen.
                   Assert.Equal("one", Dialog.sServers.Text)
                   Dialog.sNetworks.SelectedIndex = 1
                   Assert.Equal({"three"}, Items(Dialog.sServers))
                   Dialog.sNetworks.SelectedIndex = 2
                   ' Empty has no servers, so the list is cleared.
                   Assert.Empty(Items(Dialog.sServers))
                   Dialog.bConnect.PerformClick()
                   ' With no server chosen, Connect leaves the dialog open.
                   Assert.True(Dialog.Visible)
                   Dialog.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectOpensAServerWindowForTheChosenServer()
        Ui.Run(Sub()
                   FakeServer.WriteServers(7000)
                   Ui.Press(fBase.tb_Logon)
                   ' The free index is taken before Connect so that the test can find the window
                   ' it opens.
                   Dim Index As Integer = FindFree("ircserverwindow")
                   With fircNewConnection
                       .sNetworks.SelectedIndex = 0
                       ' Network Local, second server: "two", at two.irc.example on port 6668, as
                       ' WriteServers writes it.
                       .sServers.SelectedIndex = 1
                       .unPrimary.Text = "first" : .unSecondary.Text = "second" : .unTertiary.Text = "third"
                       .uiEmail.Text = "me@irc.example" : .sPassword.Text = "pw"
                       ' Auto connect is off here, unlike in FakeServer.Connect, which needs it on
                       ' to connect at once.
                       .oAuto.Checked = False
                       .bConnect.PerformClick()
                   End With
                   Dim Window As ircServerWindow = fircServerWindow(Index)
                   Assert.Equal("Server Window", Window.Text)
                   ' nPort is compared as text, 6668 becoming "6668".
                   Assert.Equal({"two", "two.irc.example", "6668"}, {Window.nServer, Window.nAddress, CStr(Window.nPort)})
                   Assert.Equal({"first", "second", "third", "me@irc.example", "pw"}, {Window.dNick(0), Window.dNick(1), Window.dNick(2), Window.dEmail, Window.dPassword})
                   ' The panel reads address:primary nick, so here "two.irc.example:first".
                   Assert.Contains(fBase.PanelDisp.Panels.Cast(Of StatusBarPanel), Function(Panel) Panel.Text = "two.irc.example:first")
                   Assert.False(uircNewConnection)
                   ' Button1 sends LIST in a connected session; here it is pressed with nothing
                   ' connected.
                   Window.Button1.PerformClick()
                   Window.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DetailsSavedOnCloseComeBack()
        Ui.Run(Sub()
                   FakeServer.WriteServers(7000)
                   Ui.Press(fBase.tb_Logon)
                   With fircNewConnection
                       .uiName.Text = "Ann" : .uiEmail.Text = "ann@irc.example" : .unPrimary.Text = "ann"
                       .mInvisible.Checked = True : .oAuto.Checked = True
                       ' The details are entered and then the dialog is left with Cancel; the
                       ' second Logon must show them again.
                       .bCancel.PerformClick()
                   End With
                   Ui.Press(fBase.tb_Logon)
                   With fircNewConnection
                       Assert.Equal({"Ann", "ann@irc.example", "ann"}, {.uiName.Text, .uiEmail.Text, .unPrimary.Text})
                       Assert.True(.mInvisible.Checked And .oAuto.Checked)
                       .Close()
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub ServerManagerOpensAgainAfterItIsClosed()
        Ui.Run(Sub()
                   FakeServer.WriteServers(7000)
                   Ui.Press(fBase.tb_Logon)
                   fircNewConnection.bServerManager.PerformClick()
                   Dim Manager As ircServerManager = fircServerManager
                   Assert.True(Manager.Visible)
                   Manager.Close()
                   fircNewConnection.bServerManager.PerformClick()
                   ' The closed manager cannot be reused, so a new one must be in
                   ' fircServerManager.
                   Assert.NotSame(Manager, fircServerManager)
                   Assert.True(fircServerManager.Visible)
                   fircServerManager.Close()
                   ' Both windows are closed so that the next test starts with neither open.
                   fircNewConnection.Close()
               End Sub)
    End Sub

End Class
