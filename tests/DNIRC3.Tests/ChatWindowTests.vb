''' <summary>
''' Drives channel windows through FakeServer sessions on the forms thread. Helper functions do four
''' jobs: join a channel with a scripted NAMES reply, read the user list in order, find the colour
''' of a line in the rich text, and type into the input box through its window procedure. The tests
''' check the user list across NAMES, JOIN, PART and QUIT, red highlighting of lines that name us,
''' sending typed lines, and PART on close. They also check that channel windows and their status
''' panels go with the channel or with the server window. All waiting goes through Ui.WaitFor, which
''' pumps the forms' messages.
''' </summary>
Public Class ChatWindowTests

    Private Shared Function Users(ByVal Chat As ircChatWindow) As String()
        Return Chat.uList.Items.Cast(Of ListViewItem).Select(Function(Item) Item.Text).ToArray()
    End Function

    Private Shared Function ColourOf(ByVal Chat As ircChatWindow, ByVal Text As String) As Color
        ' Selects the first occurrence of Text, so SelectionColor is that span's colour; Text must
        ' be present in sText.
        Chat.sText.Select(Chat.sText.Text.IndexOf(Text), Text.Length)
        Return Chat.sText.SelectionColor
    End Function

    ' Types Keys into the chat's input through the box's own message handling, as a keyboard does.
    ' Each key is a WM_KEYDOWN then a WM_CHAR; vbCr is Enter.
    Private Shared Sub Type(ByVal Chat As ircChatWindow, ByVal Keys As String)
        ' WndProc is Protected, so it is found by reflection; Invoke calls it virtually, so
        ' cText's own override runs.
        Dim WndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each Key As Char In Keys
            ' The key code uses the upper-case letter, as letter keys are coded; the WM_CHAR that
            ' follows carries the character as typed.
            WndProc.Invoke(Chat.cText, New Object() {Message.Create(Chat.cText.Handle, &H100, New IntPtr(AscW(Char.ToUpper(Key))), IntPtr.Zero)})
            WndProc.Invoke(Chat.cText, New Object() {Message.Create(Chat.cText.Handle, &H102, New IntPtr(AscW(Key)), IntPtr.Zero)})
        Next
    End Sub

    ' Joins Channel with bob and carol in it, as a server that ends NAMES without a space answers.
    Private Shared Function Join(ByVal Server As FakeServer, ByVal Window As ircServerWindow, Optional ByVal Channel As String = "#chan") As ircChatWindow
        Server.Send(":dnirc1!u@host JOIN :" & Channel)
        Server.Send(":irc.test 353 dnirc1 = " & Channel & " :@dnirc1 bob carol")
        Server.Send(":irc.test 366 dnirc1 " & Channel & " :End of NAMES list")
        Dim Chat As ircChatWindow = CType(Window.FindChildByName(Channel), ircChatWindow)
        ' The test waits for all three names, not just the window, so each caller starts with the
        ' full list.
        Ui.WaitFor(Function() Chat.uList.Items.Count = 3, "the names")
        Return Chat
    End Function

    <Fact>
    Public Sub KeepsTheUserListFromNamesJoinPartAndQuit()
        FakeServer.Session(Sub(Server, Window)
                               Dim Chat As ircChatWindow = Join(Server, Window)
                               Assert.Equal({"@dnirc1", "bob", "carol"}, Users(Chat))
                               ' eve was never listed, so her PART must leave the list as it is.
                               Server.Send(":eve!e@host PART #chan :never listed")
                               Server.Send(":dave!d@host JOIN :#chan")
                               Server.Send(":bob!b@host PART #chan :see you")
                               Server.Send(":carol!c@host QUIT :gone home")
                               ' QUIT is the last line sent, so the test waits for its line before
                               ' checking the list.
                               Ui.WaitFor(Function() Chat.sText.Text.Contains("[QUIT]"), "the QUIT")
                               ' bob parts and carol quits while dave joins, so three users become
                               ' two, with dave after @dnirc1.
                               Assert.Equal({"@dnirc1", "dave"}, Users(Chat))
                               Assert.Contains("[JOIN]  dave [d@host] has joined channel #chan.", Chat.sText.Text)
                               Assert.Contains("[PART]  bob [b@host] has left channel #chan. (see you)", Chat.sText.Text)
                               Assert.Contains("[QUIT]  carol [c@host] has left channel #chan. (gone home)", Chat.sText.Text)
                               ' The only user leaves, and then another one comes.
                               Server.Send(":dnirc1!u@host JOIN :#quiet")
                               Server.Send(":dave!d@host JOIN :#quiet")
                               Server.Send(":dave!d@host PART #quiet :bye")
                               ' No 353 is sent for #quiet, so the names list ends with no one,
                               ' and dave has already left.
                               Server.Send(":irc.test 366 dnirc1 #quiet :End of NAMES list")
                               Server.Send(":erin!e@host JOIN :#quiet")
                               Dim Quiet As ircChatWindow = CType(Window.FindChildByName("#quiet"), ircChatWindow)
                               ' Only erin may be listed afterwards: neither dave, who left, nor
                               ' dnirc1, which no NAMES reply named.
                               Ui.WaitFor(Function() Users(Quiet).SequenceEqual({"erin"}), "erin in #quiet")
                           End Sub)
    End Sub

    <Fact>
    Public Sub ShowsMessagesAndRedLinesThatNameMe()
        FakeServer.Session(Sub(Server, Window)
                               Dim Chat As ircChatWindow = Join(Server, Window)
                               Server.Send(":bob!b@host PRIVMSG #chan :hello dnirc1 there")
                               Server.Send(":bob!b@host PRIVMSG #chan :plain words")
                               Ui.WaitFor(Function() Chat.sText.Text.Contains("<bob> plain words"), "the messages")
                               ' ToArgb compares the colour values, because a named Color and the
                               ' same colour built from ARGB are not Equal.
                               Assert.Equal(Color.Red.ToArgb(), ColourOf(Chat, "<bob> hello dnirc1 there").ToArgb())
                               Assert.Equal(Color.Black.ToArgb(), ColourOf(Chat, "<bob> plain words").ToArgb())
                           End Sub)
    End Sub

    <Fact>
    Public Sub SendsWhatIsTypedAndPartsWhenClosed()
        FakeServer.Session(Sub(Server, Window)
                               Dim Chat As ircChatWindow = Join(Server, Window)
                               ' The text is set directly with an empty line between two lines;
                               ' one Enter must send the two non-empty lines and skip the empty
                               ' one.
                               Chat.cText.Text = "first" & vbCrLf & vbCrLf & "second"
                               Type(Chat, vbCr)
                               Type(Chat, "third line" & vbCr)
                               ' Has matches by prefix, so "third" is enough to match "third
                               ' line".
                               Ui.WaitFor(Function() Server.Has("PRIVMSG #chan :third"), "the third line")
                               ' One PRIVMSG for each non-empty line, in the order they were
                               ' entered.
                               Assert.Equal({"PRIVMSG #chan :first", "PRIVMSG #chan :second", "PRIVMSG #chan :third line"}, Server.Sent().Where(Function(Line) Line.StartsWith("PRIVMSG")))
                               Assert.Contains("<dnirc1> first", Chat.sText.Text)
                               Chat.Close()
                               ' Closing the window sends PART; the prefix match lets any reason
                               ' follow the colon.
                               Ui.WaitFor(Function() Server.Has("PART #chan :"), "the PART")
                               Assert.DoesNotContain(fBase.PanelDisp.Panels.Cast(Of StatusBarPanel), Function(Panel) Panel.Text = "#chan")
                           End Sub)
    End Sub

    <Fact>
    Public Sub OpensAgainAfterClosingAndClosesWithItsServer()
        FakeServer.Session(Sub(Server, Window)
                               Dim First As ircChatWindow = Join(Server, Window)
                               First.Close()
                               Server.Send(":dnirc1!u@host PART #chan :Client chose to leave the channel.")
                               ' The server echoes our PART, and the test waits until the server
                               ' window shows it before checking the MDI children.
                               Ui.WaitFor(Function() Window.sText.Text.Contains("PART #chan"), "our PART back")
                               Assert.DoesNotContain(fBase.MdiChildren, Function(Child) Child.Text.StartsWith("#chan"))
                               ' Joining the same channel again must build a new window that
                               ' starts with our own JOIN line.
                               Dim Again As ircChatWindow = Join(Server, Window)
                               Assert.NotSame(First, Again)
                               Assert.Contains("[JOIN]  dnirc1", Again.sText.Text)
                               Dim Other As ircChatWindow = Join(Server, Window, "#more")
                               Again.Close()
                               Dim Third As ircChatWindow = Join(Server, Window, "#third")
                               ' Again's panel is gone, while #more and #third keep their panels
                               ' in the order they joined.
                               Assert.Equal({"#more", "#third"}, fBase.PanelDisp.Panels.Cast(Of StatusBarPanel).Select(Function(Panel) Panel.Text).Where(Function(Text) Text.StartsWith("#")))
                               Window.Close()
                               ' Closing the server window must dispose both of its channel
                               ' windows and remove their panels.
                               Assert.True(Other.IsDisposed And Third.IsDisposed)
                               Assert.DoesNotContain(fBase.PanelDisp.Panels.Cast(Of StatusBarPanel), Function(Panel) Panel.Text.StartsWith("#"))
                           End Sub)
    End Sub

End Class
