''' <summary>
''' Tests a server window connected to a FakeServer. The tests cover the registration lines and
''' their order, PONG, stepping through the three nicks on 433, CTCP VERSION and TIME replies, the
''' channel list built from LIST replies, the global byte counters, and ending the connection by
''' Disconnect or by closing the window.
''' </summary>
Public Class ServerWindowTests

    <Fact>
    Public Sub RegistersAnswersPingAndTriesEachNick()
        FakeServer.Session(Sub(Server, Window)
                               ' The exact order is PASS with Connect's password, NICK with the
                               ' primary nick, then USER with the primary nick and dEmail as real
                               ' name.
                               Assert.Equal({"PASS secret", "NICK dnirc1", "USER dnirc1 0 * :" & Window.dEmail}, Server.Sent())
                               Server.Send("PING :tok123")
                               Ui.WaitFor(Function() Server.Has("PONG :tok123"), "PONG")
                               ' Each 433 for the nick just tried brings the next nick; after the
                               ' third, the window shows that all have been tried.
                               Server.Send(":irc.test 433 * dnirc1 :Nickname already in use")
                               Ui.WaitFor(Function() Server.Has("NICK dnirc2"), "second nick")
                               Server.Send(":irc.test 433 * dnirc2 :Nickname already in use")
                               Ui.WaitFor(Function() Server.Has("NICK dnirc3"), "third nick")
                               Server.Send(":irc.test 433 * dnirc3 :Nickname already in use")
                               Ui.WaitFor(Function() Window.sText.Text.Contains("All nicknames have been tried"), "the last nick")
                           End Sub)
    End Sub

    <Fact>
    Public Sub AnswersCtcpListsChannelsAndCounts()
        FakeServer.Session(Sub(Server, Window)
                               ' The counters are global to the test run, so they are compared
                               ' with their values at the start, not with zero.
                               Dim Received As Long = ReceivedBytes, Sent As Long = SentBytes
                               ' Chr(1) marks a CTCP request; the replies are expected as NOTICEs
                               ' to bob with the same marker.
                               Server.Send(":bob!b@host PRIVMSG dnirc1 :" & Chr(1) & "VERSION" & Chr(1))
                               Server.Send(":bob!b@host PRIVMSG dnirc1 :" & Chr(1) & "TIME" & Chr(1))
                               Ui.WaitFor(Function() Server.Has("NOTICE bob :" & Chr(1) & "VERSION DNIRC"), "VERSION reply")
                               Ui.WaitFor(Function() Server.Has("NOTICE bob :" & Chr(1) & "TIME The time here is"), "TIME reply")
                               Window.Button1.PerformClick()
                               Ui.WaitFor(Function() Server.Has("LIST"), "LIST")
                               Server.Send(":irc.test 321 dnirc1 Channel :Users  Name")
                               Server.Send(":irc.test 322 dnirc1 #chat 7 :All about it")
                               ' The 321 header adds no row; the 322 adds the only one.
                               Ui.WaitFor(Function() Window.cList.Items.Count = 1, "the channel list")
                               Dim Row As ListViewItem = Window.cList.Items(0)
                               ' Subitems 1 to 3 hold name, user count and topic; subitem 0 is not
                               ' checked.
                               Assert.Equal({"#chat", "7", "All about it"}, {Row.SubItems(1).Text, Row.SubItems(2).Text, Row.SubItems(3).Text})
                               Assert.True(ReceivedBytes > Received And SentBytes > Sent)
                           End Sub)
    End Sub

    <Fact>
    Public Sub DisconnectsAndTakesNoLineOnceClosed()
        FakeServer.Session(Sub(Server, Window)
                               Window.swDisconnect.PerformClick()
                               Assert.Contains("Disconnected!", Window.sText.Text)
                               ' After Disconnect the window stays open, with Connect enabled
                               ' again.
                               Assert.True(Window.swConnect.Enabled)
                               Ui.WaitFor(Function() Server.Closed, "the connection to end")
                           End Sub)
        FakeServer.Session(Sub(Server, Window)
                               Window.Close()
                               Ui.WaitFor(Function() Server.Closed, "the connection to end")
                               ' This NOTICE is sent after the connection has ended; the window
                               ' must stay disposed.
                               Server.Send(":irc.test NOTICE dnirc1 :too late")
                               Assert.True(Window.IsDisposed)
                           End Sub)
    End Sub

End Class
