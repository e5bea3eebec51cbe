Option Explicit On 

Imports System
Imports System.Windows.Forms

''' <summary>
''' Runs one IRC server connection and its chat windows. ConnectToServer creates a syncWinClient and
''' attaches its events to the client* handlers. The first block of data received after connecting
''' is not parsed: it only triggers the PASS/NICK/USER registration and sets Connected. Every later
''' block is split into lines. clientIncomingData answers PING, routes numeric replies and
''' PRIVMSG/JOIN/PART/QUIT to chat windows, and writes the rest to sText. Chat windows are kept in
''' Children and looked up by channel name, ignoring case, through FindChildByName, which creates
''' the window when none matches.
''' </summary>
Public Class ircServerWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Self reference that is handed to KillWindow when the form closes.
    ''' </summary>
    Public Myself As ircServerWindow
    Dim Client As syncWinClient
    ''' <summary>
    ''' False from ConnectToServer until the first incoming block. It decides whether data triggers
    ''' registration or is parsed, and it gates Enter-key sending and the LIST button.
    ''' </summary>
    Dim Connected As Boolean

    'User info
    Public CurrentNick As Integer
    ''' <summary>
    ''' Three nicknames at indices 0 to 2. CurrentNick picks the one in use and is advanced on each
    ''' 433 reply until it reaches 2.
    ''' </summary>
    Public dNick(2) As String
    Public dName As String
    Public dEmail As String
    Public dPassword As String
    Public dWallops As Boolean
    Public dInvisible As Boolean
    Public dServer As Boolean

    'Network Info    
    Public nName As String
    ''' <summary>
    ''' Shown in each chat window's title by CreateChat.
    ''' </summary>
    Public nServer As String
    ''' <summary>
    ''' Passed with nPort to Client.Connect, and used in the panel label built by Paneleer.
    ''' </summary>
    Public nAddress As String
    Public nPort As Integer

    'Channels access
    Dim Channels(0) As String
    ''' <summary>
    ''' Starts with one empty slot. A single Nothing slot means no windows; AddChild fills that slot
    ''' before it grows the array.
    ''' </summary>
    Dim Children(0) As ircChatWindow

#Region " Client Operation "
    ''' <summary>
    ''' Only logs the event; registration waits for the first incoming data.
    ''' </summary>
    Private Sub clientConnected()
        'Called when the connection to the server is established.

        Log("Client is connected", True)

    End Sub
    Private Sub clientConnectError()
        'Couuld not connect to the server.

        Log("Connection error.", True)
        ' Re-enables Connect so the user can retry after a failed attempt.
        swConnect.Enabled = True
        swDisconnect.Enabled = False
    End Sub

    ''' <summary>
    ''' Events can arrive off the UI thread, so the first step re-invokes this method on the form's
    ''' thread before it touches any controls.
    ''' </summary>
    Private Sub clientIncomingData(ByVal Data As String)
        'We got something from the Network
        If InvokeRequired Then Invoke(New Action(Of String)(AddressOf clientIncomingData), Data) : Exit Sub

        If Connected = False Then
            ' With nick "bob", password p and email e, this sends "PASS p", "NICK bob" and "USER
            ' bob 0 * :e", each ending in CRLF.
            Client.SendData("PASS " + dPassword + vbCrLf + "NICK " + dNick(CurrentNick) + vbCrLf + "USER " + dNick(CurrentNick) + " 0 * :" + dEmail + vbCrLf, False)
            Connected = True
        Else
            Dim Line As Integer
            Dim ThisLine As String

            Dim HaveOutput As Boolean

            ' The upper bound stops one short of the last piece. For "A\r\nB\r\n" the split gives
            ' A, B and "" with UBound 2, so only A and B are handled; text after the final CRLF is
            ' not processed.
            For Line = 0 To UBound(Split(Data, vbCrLf)) - 1 'Read every line from the input
                ThisLine = Split(Data, vbCrLf)(Line) 'This line

                ' Starts as True. Cases that send the line to a chat window, or that drop it,
                ' clear it so the line is not echoed in the server log.
                HaveOutput = True

                ' Matches both a bare "PING" and one written with a leading colon.
                If ThisLine.Length >= 5 AndAlso (sLeft(ThisLine, 4) = "PING" Or sLeft(ThisLine, 5) = ":PING") Then
                    'We got a ping!

                    Dim PINGCOD As String = ""
                    Dim PingParts() As String = Split(ThisLine, ":")
                    ' The token is the text after the first colon, up to the next colon. "PING
                    ' :irc.host" gives "irc.host", so the reply is "PONG :irc.host".
                    If UBound(PingParts) >= 1 Then PINGCOD = PingParts(1)

                    Client.SendData("PONG :" & PINGCOD & vbCrLf, False)

                Else
                    ' At least three space-separated fields are needed; field 1 is the command. In
                    ' ":srv 322 me #c 5 :t" it is "322".
                    If UBound(Split(ThisLine, " ")) >= 2 Then
                        'Server replies and commands are handled here.

                        Select Case Split(ThisLine, " ")(1) 'The command portion of the line
                            ' 321 starts a LIST reply, so the old channel list is cleared before
                            ' 322 entries arrive.
                            Case "321"
                                cList.Items.Clear()
                            Case "322"
                                UpdateChannels(ThisLine)
                                HaveOutput = False
                            ' Topic replies are dropped without being logged.
                            Case "332"
                                HaveOutput = False
                            Case "353"
                                ' In ":srv 353 me = #c :a b c", field 4 is "#c" and the text after
                                ' the second colon is "a b c".
                                If UBound(Split(ThisLine, ":")) < 2 Or UBound(Split(ThisLine, " ")) < 4 Then Exit Select
                                Dim Names As String
                                Names = Split(ThisLine, ":")(2)
                                Dim NamesChat As ircChatWindow
                                ' FindChildByName opens a window for the channel if none exists
                                ' yet.
                                NamesChat = CType(FindChildByName(Split(ThisLine, " ")(4)), ircChatWindow)

                                If NamesChat IsNot Nothing Then
                                    Dim I As Integer
                                    For I = 0 To UBound(Split(Trim(Names), " "))
                                        NamesChat.AddName(Split(Trim(Names), " ")(I))
                                    Next
                                Else
                                    MsgBox("Names provided but no channel window was in existance.")
                                End If

                                HaveOutput = False
                            ' 366 ends a NAMES list. Field 3 is the channel, and DrawUsers runs
                            ' after all of its 353 names have been added.
                            Case "366"
                                If UBound(Split(ThisLine, " ")) < 3 Then Exit Select
                                Dim ThisChat As ircChatWindow
                                ThisChat = CType(FindChildByName(Split(ThisLine, " ")(3)), ircChatWindow)
                                If ThisChat IsNot Nothing Then ThisChat.DrawUsers()
                                HaveOutput = False
                            Case "433"

                                ' On "nickname in use", the next of the three nicks is tried and
                                ' the panel label is refreshed. After index 2 the user must pick
                                ' one by hand.
                                If CurrentNick < 2 Then
                                    CurrentNick = CurrentNick + 1
                                    Client.SendData("NICK " + dNick(CurrentNick) + vbCrLf, False)
                                    Paneleer(True)
                                Else
                                    Log("All nicknames have been tried and all are in use.  Please type NICK somenickname", True)
                                End If

                                HaveOutput = False
                            Case "PRIVMSG"
                                ' A target that does not start with "#" and equals our current
                                ' nick, ignoring case, is treated as a CTCP query and answered
                                ' directly.
                                If sLeft(Split(ThisLine, " ")(2), 1) <> "#" And LCase$(Split(ThisLine, " ")(2)) = LCase$(dNick(CurrentNick)) Then
                                    'This is a private message.
                                    'Send commands directly to the client.

                                    Dim Name As String
                                    Name = PrefixNick(ThisLine)

                                    Dim Command As String = ""
                                    ' For ":bob!u@h PRIVMSG me :" & Chr(1) & "VERSION" & Chr(1),
                                    ' splitting on ":" gives "", "bob!u@h PRIVMSG me " and the
                                    ' Chr(1)-wrapped word. Any text after a further colon is cut
                                    ' off.
                                    If UBound(Split(ThisLine, ":")) >= 2 Then Command = Split(ThisLine, ":")(2)

                                    ' Each reply goes back as a NOTICE wrapped in Chr(1).
                                    ' Unrecognised queries get no answer and are still logged.
                                    If Command = Chr(1) & "VERSION" & Chr(1) Then
                                        'Checking CTCP version.
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "VERSION DNIRC (.NET IRC) v1.00 Alpha Intrim Build, last major build v1.0.50826.1032a." & _
                                        "  Win32 .NET application." & Chr(1) & vbCrLf, False)

                                    ElseIf Command = Chr(1) & "CLIENTINFO" & Chr(1) Then
                                        'Checking CTCP clientinfo.
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "CLIENTINFO DNIRC is currently alpha only.  Send an email " & _
                                        "to testers@mail.example if you'd like to help test it." & Chr(1) & vbCrLf, False)

                                    ElseIf Command = Chr(1) & "USERINFO" & Chr(1) Then
                                        'Checking the CTCP userinfo.
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "USERINFO DNIRC" & Chr(1) & vbCrLf, False)

                                    ElseIf sLeft(Command, 5) = Chr(1) & "PING" Then
                                        'just embarassing PING! Its argument goes back as it came.
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "PING " & Mid(Replace(Command, Chr(1), ""), 6) & Chr(1) & vbCrLf, False)

                                    ElseIf Command = Chr(1) & "FINGER" & Chr(1) Then
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "FINGER FINGER FINGER FINGER " & Chr(1) & vbCrLf, False)

                                    ElseIf Command = Chr(1) & "TIME" & Chr(1) Then
                                        'Time check.
                                        Client.SendData("NOTICE " & Name & " :" & Chr(1) & "TIME The time here is " & Now.Hour & ":" & Now.Minute & " (24-hour notation) on " & Now.Month & "/" & Now.Day & "/" & Now.Year & " " & Chr(1) & vbCrLf, False)

                                    End If
                                Else
                                    Dim Child As ircChatWindow

                                    ' Channel messages, and direct messages whose target is not
                                    ' our nick, go to the window named by field 2; that window is
                                    ' created if it is missing.
                                    Child = CType(FindChildByName(Split(ThisLine, " ")(2)), ircChatWindow)

                                    If Child Is Nothing = False Then

                                        Child.Log(ThisLine, True, False)
                                        HaveOutput = False

                                    End If
                                End If
                            ' NICK has no handling, so the line falls through to the server log.
                            Case "NICK"
                            Case "JOIN"
                                ' The channel is taken after the second colon, as in ":bob!u@h
                                ' JOIN :#c". A JOIN line without a colon before the channel is
                                ' skipped.
                                If UBound(Split(ThisLine, ":")) < 2 Then Exit Select
                                Dim JoinChat As ircChatWindow
                                JoinChat = CType(FindChildByName(Split(ThisLine, ":")(2)), ircChatWindow)

                                If JoinChat IsNot Nothing Then
                                    Dim JoinNick As String
                                    JoinNick = PrefixNick(ThisLine)

                                    ' Our own JOIN adds no name; the user list for our own join
                                    ' comes from the 353 replies.
                                    If JoinNick <> dNick(CurrentNick) Then
                                        JoinChat.AddName(JoinNick)
                                        JoinChat.DiscreteListManipulation(True, JoinNick)
                                    End If

                                    JoinChat.Log("[JOIN]  " & JoinNick & " [" & PrefixHost(ThisLine) & "] has joined channel " & JoinChat.MyChannel & ".", True, True)
                                End If
                            Case "PART"
                                Dim PartNick As String
                                PartNick = PrefixNick(ThisLine)

                                ' Our own PART comes back after its window has closed.
                                If PartNick = dNick(CurrentNick) Then Exit Select

                                Dim PartChat As ircChatWindow
                                ' In ":bob!u@h PART #c :bye", field 2 is "#c" and the reason is
                                ' "bye".
                                PartChat = CType(FindChildByName(Split(ThisLine, " ")(2)), ircChatWindow)

                                If PartChat IsNot Nothing Then
                                    PartChat.RemoveName(PartNick)
                                    PartChat.DiscreteListManipulation(False, PartNick)

                                    Dim PartReason As String = ""
                                    If UBound(Split(ThisLine, ":")) >= 2 Then PartReason = Split(ThisLine, ":")(2)

                                    PartChat.Log("[PART]  " & PartNick & " [" & PrefixHost(ThisLine) & "] has left channel " & PartChat.MyChannel & ". (" & PartReason & ")", True, True)
                                End If
                            Case "QUIT"
                                Dim QuitNick As String
                                QuitNick = PrefixNick(ThisLine)

                                Dim QuitReason As String = ""
                                If UBound(Split(ThisLine, ":")) >= 2 Then QuitReason = Split(ThisLine, ":")(2)

                                Dim QuitFound As Array
                                ' A QUIT names no channel, so every window whose user list
                                ' contains the nick is found and updated.
                                QuitFound = FindIfUserInChat(QuitNick)

                                ' Copies the result into a typed array. FindIfUserInChat always
                                ' returns at least one slot, and slot 0 is Nothing when no window
                                ' matched, which the next check relies on.
                                Dim QuitChats(QuitFound.Length - 1) As ircChatWindow
                                Array.Copy(QuitFound, QuitChats, QuitFound.Length)

                                If QuitChats(0) IsNot Nothing Then
                                    Dim S As Integer
                                    For S = 0 To UBound(QuitChats)
                                        QuitChats(S).RemoveName(QuitNick)
                                        QuitChats(S).DiscreteListManipulation(False, QuitNick)
                                        QuitChats(S).Log("[QUIT]  " & QuitNick & " [" & PrefixHost(ThisLine) & "] has left channel " & QuitChats(S).MyChannel & ". (" & QuitReason & ")", True, True)
                                    Next
                                End If
                        End Select
                    End If

                    ' Lines not routed elsewhere, including unhandled numerics, are appended to
                    ' the server log.
                    If HaveOutput Then
                        Log(ThisLine, True)
                    End If
                End If

            Next Line

        End If
    End Sub

    ''' <summary>
    ''' Takes everything before the first "!" (the whole line if there is none), then keeps
    ''' Head.Length - 1 characters through sRight. An empty head returns "".
    ''' </summary>
    Private Function PrefixNick(ByVal Line As String) As String
        Dim Head As String = Split(Line, "!")(0)
        If Head.Length = 0 Then Return ""
        Return sRight(Head, Head.Length - 1)
    End Function

    Private Function PrefixHost(ByVal Line As String) As String
        ' Uses only the first space-separated field. ":bob!u@h" gives "u@h"; a prefix without "!"
        ' gives "".
        Dim Parts() As String = Split(Split(Line, " ")(0), "!")
        If UBound(Parts) >= 1 Then Return Parts(1)
        Return ""
    End Function

    Private Sub clientDisconnected()
        'Disconnected
        If InvokeRequired Then Invoke(New Action(AddressOf clientDisconnected)) : Exit Sub

        Log("Disconnected!", True)
        swConnect.Enabled = True
        swDisconnect.Enabled = False

    End Sub

    Private Sub clientExtraInfo(ByVal Data As String)
        'Debugging info
        Log(Data, True)
    End Sub

    Private Sub clientSentBytes(ByVal Bytes As Integer)
        'We got transfared some bytes
        SentBytes = SentBytes + Bytes
        SentMessages = SentMessages + 1
    End Sub

    Private Sub clientReceivedBytes(ByVal bytes As Integer)
        'We got received bytes
        ReceivedBytes = ReceivedBytes + bytes
        ReceivedMessages += 1
    End Sub
#End Region

#Region "Chat Windows Handling"
    Public Function CreateChat(ByVal Name As String, ByVal Topic As String)
        ' Creates the chat window through SpawnWindow under fBase. Its back references let it
        ' reach this server window, and a title such as "#c on server(net)" is set. No JOIN is
        ' sent here; callers send it.
        Dim T As ircChatWindow = CType(SpawnWindow("ircchatwindow", fBase), ircChatWindow)
        With T
            .Myself = T
            .Mydad = Me
            .MyChannel = Name
            .MyTopic = Topic
            .Text = Name + " on " + nServer + "(" + nName + ")"
            .Paneleer(True)
        End With
        ' Registering the window here is what lets the repeated lookup in FindChildByName find it.
        AddChild(T)
    End Function

    Public Function FindChildByName(ByVal Name As String) As Form
        ' Linear search that ignores case and skips empty slots.
        For I As Integer = 0 To UBound(Children)
            If Children(I) IsNot Nothing AndAlso LCase(Children(I).MyChannel) = LCase(Name) Then
                Return Children(I)
            End If
        Next

        ' On a miss, a window is created and the search runs again, which now finds the window
        ' AddChild just stored.
        CreateChat(Name, "")
        Return FindChildByName(Name)
    End Function

    Public Function AddChild(ByVal TheWindow As Form)
        ' The one empty starting slot is filled first; every later window grows the array by one.
        If UBound(Children) = 0 AndAlso Children(0) Is Nothing Then
            Children(UBound(Children)) = CType(TheWindow, ircChatWindow)
            Exit Function
        End If

        ReDim Preserve Children(UBound(Children) + 1)
        Children(UBound(Children)) = CType(TheWindow, ircChatWindow)
    End Function

    Public Function KillChild(ByVal TheWindow As Form)
        'Removes a chat window that is being closed from the list.

        Dim I As Integer
        Dim X As Boolean
        ' Once the match is seen, each later entry is shifted down by one, then the last slot is
        ' cut. [A,B,C] minus B becomes [A,C,C] and then [A,C].
        For I = 0 To UBound(Children)
            If Children(I) Is TheWindow Then
                X = True
            End If

            If X Then
                If I < UBound(Children) Then Children(I) = Children(I + 1)
            End If
        Next

        ReDim Preserve Children(UBound(Children) - 1)
    End Function

    Public Function FindIfUserInChat(ByVal Name As String) As Array
        Dim I As Integer
        ' Always returns at least one element. Callers test slot 0 for Nothing to detect that no
        ' window holds the name.
        Dim Chats(0) As Form

        For I = 0 To UBound(Children)
            If Children(I) IsNot Nothing AndAlso Children(I).DoesNameExist(Name) Then
                If Chats(0) Is Nothing Then
                    Chats(0) = Children(I)
                Else
                    ReDim Preserve Chats(UBound(Chats) + 1)
                    Chats(UBound(Chats)) = Children(I)
                End If
            End If
        Next

        Return Chats
    End Function
#End Region

#Region "Logging/anything else"
    ''' <summary>
    ''' Appends to sText, which fires stext_TextChanged on every call. ExtraCRLF ends the entry with
    ''' a line break.
    ''' </summary>
    Public Function Log(ByVal Data As String, Optional ByVal ExtraCRLF As Boolean = False)
        sText.Text = sText.Text + Data
        If ExtraCRLF Then sText.Text = sText.Text + vbCrLf
    End Function

    Private Sub swConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swConnect.Click
        ConnectToServer()
    End Sub

    Public Function ConnectToServer()


        'Click.. here we shall try to connect!
        Client = New syncWinClient
        AddHandler Client.Connected, AddressOf clientConnected
        AddHandler Client.IncomingData, AddressOf clientIncomingData
        AddHandler Client.ConnectError, AddressOf clientConnectError
        AddHandler Client.Disconnected, AddressOf clientDisconnected
        AddHandler Client.DebuggingInformation, AddressOf clientExtraInfo
        AddHandler Client.ReceivedData, AddressOf clientReceivedBytes
        AddHandler Client.SentData, AddressOf clientSentBytes
        Connected = False

        Client.Connect(nAddress, nPort)

        ' The buttons switch before the outcome is known; clientConnectError and
        ' clientDisconnected switch them back.
        swConnect.Enabled = False
        swDisconnect.Enabled = True
    End Function

    Private Sub cText_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cText.KeyDown

        ' F9 inserts Chr(1) at the caret, so CTCP markers can be typed by hand.
        If e.KeyCode = Keys.F9 Then
            'F9 Support 
            Dim Place As Integer
            Place = cText.SelectionStart

            Dim LL, LR As String
            LL = sLeft(cText.Text, Place)
            LR = sRight(cText.Text, cText.Text.Length - Place)

            cText.Text = LL + Chr(1) + LR

            ' Puts the caret just after the inserted character.
            cText.SelectionStart = Place + 1

        End If

        ' Input is sent raw, so the user types full IRC commands.
        If e.KeyCode = Keys.Enter And Connected Then

            ' For "join #c", the window is opened before the command is sent so the 353 and JOIN
            ' replies find it. The channel is the second space-separated word.
            If sLeft(LCase(cText.Text), 5) = "join " Then CreateChat(Split(cText.Text, " ")(1), Nothing)

            Client.SendData(cText.Text + vbCrLf, False)
            Log(cText.Text, True)
            cText.Text = Nothing

        End If

    End Sub

    Private Sub swDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles swDisconnect.Click
        Client.Disconnect()
    End Sub

    Public Function UpdateChannels(ByVal Data As String)
        ' Needs at least five space fields and two colons. ":srv 322 me #c 12 :topic" gives a row
        ' "0" with sub-items "#c", "12" and "topic".
        If UBound(Split(Data, " ")) < 4 Or UBound(Split(Data, ":")) < 2 Then Exit Function

        Dim NewItem As ListViewItem = cList.Items.Add("0")

        NewItem.SubItems.Add(Split(Data, " ")(3))
        NewItem.SubItems.Add(Split(Data, " ")(4))
        NewItem.SubItems.Add(Split(Data, ":")(2))
    End Function

    Private Sub stext_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sText.TextChanged
        Dim Place As Integer
        Place = cText.SelectionStart

        ' Keeps only the last 10000 characters of the log.
        If Len(sText.Text) > 10000 Then
            sText.Text = sRight(sText.Text, 10000)
        End If

        ' Moves the caret to the end of the log.
        sText.SelectionStart = Len(sText.Text)

        Dim X As Form = fBase.ActiveMdiChild
        Dim Y As Object = X.ActiveControl

        ' Focus passes through sText, then goes back to cText, the active MDI child and its active
        ' control, and finally cText's saved caret position is restored.
        sText.Focus()
        cText.Focus()
        X.Focus()

        Y.focus()

        cText.SelectionStart = Place

    End Sub

    Private Sub cList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cList.DoubleClick
        If cList.SelectedItems.Count > 0 Then
            ' The window is created before JOIN is sent, so replies for the channel find it in
            ' Children.
            CreateChat(cList.SelectedItems(0).SubItems(1).Text, cList.SelectedItems(0).SubItems(2).Text)
            Client.SendData("JOIN " + cList.SelectedItems(0).SubItems(1).Text + vbCrLf, False)
        End If
    End Sub

    Public Function ChatSend(ByVal Data As String)
        ' Data is passed on unchanged, so callers must add their own CRLF.
        Client.SendData(Data, False)
    End Function

    Private Sub ircServerWindow_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'We should kill children and end our connection before we go.

        Dim I As Integer
        ' Walks backwards, running KillWindow on each chat window and then closing it.
        For I = UBound(Children) To 0 Step -1
            If Children(I) IsNot Nothing Then
                KillWindow("ircchatwindow", Children(I))
                Children(I).Close()
            End If
        Next

        ' The Disconnect button's state is used to tell whether a connection is still open.
        If swDisconnect.Enabled Then Client.Disconnect()
        Paneleer(False)
        KillWindow("ircserverwindow", Myself)
    End Sub
#End Region

#Region "Complete uselessness"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Sent only once registered; the 321 and 322 replies rebuild cList.
        If Connected Then Client.SendData("LIST" + vbCrLf, False)
    End Sub

    Private Sub cList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cList.SelectedIndexChanged

    End Sub


#End Region

    Private Sub ircServerWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Passes this window to fBase.PanelManager with a label such as "address:nick"; Mode is True
    ''' when registering and False when closing.
    ''' </summary>
    Public Function Paneleer(ByVal Mode As Boolean)
        fBase.PanelManager(Me, Mode, nAddress & ":" & dNick(CurrentNick))
    End Function
End Class
