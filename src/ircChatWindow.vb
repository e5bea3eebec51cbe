' Channel window for an IRC client: it keeps the channel's nick list, sends typed text to the
' channel and shows the channel's messages. Names are held in MyUsers, where a single Nothing slot
' means the list is empty, and DrawUsers copies them into uList. Outgoing lines go through
' Mydad.ChatSend and are echoed with Log, which adds to sText and recolors every line that
' mentions our current nick. Closing the window unregisters it, sends PART, hides its panel and
' tells Mydad to drop it.
Partial Public Class ircChatWindow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Myself As ircChatWindow
    Public Mydad As ircServerWindow
    Public MyChannel As String
    Public MyTopic As String
    ''' <summary>
    ''' Starts as one Nothing slot; AddName, RemoveName and DrawUsers treat that state as an empty
    ''' list.
    ''' </summary>
    Public MyUsers(0) As String
    Dim IgnoreChange As Boolean
    Public HighlightColor As Color = Color.Red

    Public Function DrawUsers()
        Dim z As Integer
        ' With the list still empty, uList keeps its current items and is not cleared.
        If Me.MyUsers.Length = 1 AndAlso Me.MyUsers(0) = Nothing Then Exit Function

        uList.Items.Clear()
        For z = 0 To Me.MyUsers.Length - 1
            uList.Items.Add(Me.MyUsers(z))
        Next

    End Function
    Public Function DiscreteListManipulation(ByVal Action As String, ByVal Name As String)
        Dim z As Integer

        ' Action goes through CBool, so "True" or any nonzero number adds Name; otherwise every
        ' item whose Text matches is removed.
        If CBool(Action) Then
            Me.uList.Items.Add(Name)
        Else
            For z = 0 To Me.uList.Items.Count - 1
                ' Removing items shrinks the count that the loop bound was computed from, so this
                ' stops the index before it runs past the end.
                If z > Me.uList.Items.Count - 1 Then Exit For
                If Me.uList.Items(z).Text = Name Then Me.uList.Items(z).Remove()
            Next
        End If

    End Function
    Public Function AddName(ByVal Name As String)

        If Me.MyUsers.Length = 1 AndAlso Me.MyUsers(0) = Nothing Then
            Me.MyUsers(0) = Name
        Else
            ' Grows the array by one slot, keeping existing names, and puts the new name in that
            ' last slot.
            ReDim Preserve Me.MyUsers(Me.MyUsers.Length)
            Me.MyUsers(Me.MyUsers.Length - 1) = Name
        End If

    End Function

    Public Function RemoveName(ByVal Name As String)
        Dim z As Integer
        Dim KillFlag As Boolean

        ' Once the name is found, each later slot takes its neighbour's value, so the match is
        ' overwritten; the last slot is then cut off by the ReDim below. Without a match, nothing
        ' changes.
        For z = 0 To Me.MyUsers.Length - 1
            If Me.MyUsers(z) = Name Then KillFlag = True
            If KillFlag Then
                If z < Me.MyUsers.Length - 1 Then Me.MyUsers(z) = Me.MyUsers(z + 1)
            End If
        Next

        If KillFlag Then ReDim Preserve Me.MyUsers(Me.MyUsers.Length - 2)
    End Function

    Public Function DoesNameExist(ByVal Name As String)
        Dim z As Integer

        For z = 0 To Me.MyUsers.Length - 1
            If Me.MyUsers(z) = Name Then Return True
        Next

        Return False

    End Function

    Private Sub stext_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sText.TextChanged
        Dim selstart As Integer
        selstart = Me.cText.SelectionStart
        ' The log is kept to 20000 characters by keeping what sRight returns; the caret is then
        ' put at the end of the text.
        If Len(Me.sText.Text) > 20000 Then sText.Text = sRight(Me.sText.Text, 20000)
        Me.sText.SelectionStart = Len(Me.sText.Text)
        Dim mdiobj As Form

        ' Focus goes to sText, then to cText, then to the active MDI child, and cText gets back
        ' the caret position saved above.
        mdiobj = fBase.ActiveMdiChild
        Me.sText.Focus()
        Me.cText.Focus()
        mdiobj.Focus()
        Me.cText.SelectionStart = selstart
        ' A disabled input box is emptied and enabled again as soon as new log text arrives.
        If Me.cText.Enabled = False Then Me.cText.Text = Nothing : Me.cText.Enabled = True


    End Sub
    Private Sub cText_Enter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cText.KeyDown

        Dim z As String
        Dim y As Integer

        ' F9 puts Chr(1) at the caret and moves the caret one place past it.
        If e.KeyCode = Keys.F9 Then
            Dim tLen As Integer
            Dim strL, strR As String

            tLen = Me.cText.SelectionStart
            strL = sLeft(Me.cText.Text, tLen)
            strR = sRight(Me.cText.Text, Me.cText.Text.Length - tLen)

            Me.cText.Text = strL & Chr(1) & strR
            Me.cText.SelectionStart = tLen + 1
        End If

        If e.KeyCode <> 13 Then Exit Sub

        ' UBound counts line breaks, so input with seven or more CRLF-separated lines is refused
        ' and left in the box.
        If UBound(Split(Me.cText.Text, Chr(13) & Chr(10), , vbTextCompare)) > 5 Then
            MsgBox("Please do not spam.  Limit yourself to five or fewer lines at a time.")
            Exit Sub
        End If

        For y = 0 To UBound(Split(Me.cText.Text, Chr(13) & Chr(10), , vbTextCompare))
            z = Split(Me.cText.Text, Chr(13) & Chr(10), , vbTextCompare)(y)

            ' Empty lines are skipped. Each other line is sent as its own PRIVMSG and echoed with
            ' Direct set, so Log does not parse it.
            If z <> Nothing Then
                Mydad.ChatSend("PRIVMSG " & Me.MyChannel & " :" & z & Chr(13) & Chr(10))
                Me.Log("<" & Mydad.dNick(Mydad.CurrentNick) & "> " & z, True, True)
            End If

        Next
        Me.cText.Text = Nothing
        ' The handled Enter must not reach the box, or it leaves a line break there.
        e.SuppressKeyPress = True

    End Sub
    Public Function ColorIt2(ByVal Box As RichTextBox, ByVal Name As String, ByVal Color As Color) As RichTextBox
        Dim z, len3, z2 As Integer
        Dim U() As String

        ' Offsets count each earlier piece plus one for its LF. For "ab" CR LF "cd", the pieces
        ' are "ab" CR and "cd", so the second one starts at 3+1=4.
        U = Split(Box.Text, Chr(10), , vbTextCompare)
        For z = 0 To U.Length - 1
            len3 = 0
            For z2 = 0 To z - 1
                len3 = len3 + U(z2).Length + 1
            Next
            Box.SelectionStart = len3
            Box.SelectionLength = U(z).Length

            ' The line is tested by splitting it on Name, ignoring case. Lines that contain Name
            ' get Color; all others are reset to black.
            If Split(U(z).ToLower, Name.ToLower, , vbTextCompare).Length > 1 Then Box.SelectionColor = Color Else Box.SelectionColor = Color.Black
        Next
        Return Box
    End Function
    Public Sub ColorIt(ByVal Box As RichTextBox, ByVal Name As String, ByVal Color As Color)
        Dim z, len3, z2 As Integer
        Dim U() As String

        U = Split(Box.Text, Chr(10), , vbTextCompare)
        For z = 0 To U.Length - 1
            len3 = 0
            For z2 = 0 To z - 1
                len3 = len3 + U(z2).Length + 1
            Next
            Box.SelectionStart = len3
            ' Unlike ColorIt2, the selection also takes in the LF that ends the line.
            Box.SelectionLength = U(z).Length + 1

            If Split(U(z).ToLower, Name.ToLower, , vbTextCompare).Length > 1 Then Box.SelectionColor = Color Else Box.SelectionColor = Color.Black
        Next
    End Sub
    Public Function Log(ByVal Data As String, Optional ByVal Crlf As Boolean = True, Optional ByVal Direct As Boolean = False)
        Dim MyNick As Boolean = False
        If Not Direct Then
            Dim colSplit, y As Integer
            Dim strMessage, strText, strName As String

            Try
                For y = 0 To 1
                    ' For ":a!b PRIVMSG #c :hi", colSplit is 0 plus 15 (the second piece), and
                    ' 19-(15+2) keeps "hi". strName is "a", the text before "!" without its first
                    ' character.
                    colSplit = colSplit + Split(Data, ":", , vbTextCompare)(y).Length
                Next
                strText = sRight(Data, Data.Length - (colSplit + 2))
                strName = sRight(Split(Data, "!", , vbTextCompare)(0), Split(Data, "!", , vbTextCompare)(0).Length - 1)
            Catch ex As Exception

            End Try
            ' If parsing fails, the exception is swallowed, and the text is still tested for our
            ' nick and appended.
            If Split(strText, Mydad.dNick(Mydad.CurrentNick), , vbTextCompare).Length > 1 Then MyNick = True

            strMessage = "<" & strName & "> " & strText

            Me.sText.Text = Me.sText.Text & strMessage
        Else
            Me.sText.Text = Me.sText.Text & Data
        End If
        If Crlf Then Me.sText.Text = Me.sText.Text & Chr(13) & Chr(10)
        ' The highlight runs over the whole log after every append, not just the new line.
        ColorIt2(Me.sText, Mydad.dNick(Mydad.CurrentNick), Color.Red)
    End Function

    Private Sub ircChatWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The window is unregistered and PART is sent before the panel and the parent's child
        ' entry are removed.
        Globals.KillWindow("ircchatwindow", Me.Myself)

        Mydad.ChatSend("PART " & Me.MyChannel & " :Client chose to leave the channel." & Chr(13) & Chr(10))
        Me.Paneleer(False)
        Mydad.KillChild(Me)
    End Sub

    Private Sub ircChatWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cText.TextChanged

    End Sub

    Public Function Paneleer(ByVal Mode As Boolean)

        fBase.PanelManager(Me, Mode, Me.MyChannel)

    End Function
End Class
