Imports System.Reflection

''' <summary>
''' Shared window tracking: each f variable holds a form, and the matching u flag says whether it is
''' open.
''' </summary>
Module Globals

    ' Array elements, to hold different channels.
    Public uircChatWindow(IRCChannels) As Boolean
    Public uircServerWindow(IRCServers) As Boolean

    ' Object holders
    Public fBase As Base
    Public fircNewConnection As ircNewConnection
    Public fircChatWindow(IRCChannels) As ircChatWindow
    Public fircServerWindow(IRCServers) As ircServerWindow
    Public fircServerManager As ircServerManager
    Public fmiscStatWindow As miscStatWindow

    ' A simple flags to say whether the form is being opened already or not.
    Public uBase As Boolean
    Public uircNewConnection As Boolean
    Public uircServerManager As Boolean
    Public umiscStatWindow As Boolean

    ' A few config settings
    Private Const IRCServers As Int32 = 511 ' Maximum simultaneous servers that can be opened.  DNIRC will allow up to IRCServers * IRCChannels windows.
    Private Const IRCChannels As Int32 = 4095 ' Maximum simultaneous channels that can be opened on each server.
    Public chPartMessage As String = "Time to blow this popsicle stand." ' Default part message.

    ' Some statistical stuff
    Public ReceivedMessages As Int64
    Public SentMessages As Int64
    Public ReceivedBytes As Int64
    Public SentBytes As Int64

    ' Processes slashes from usernames and nicknames and other garbage.
    Public Function SlashInvalid(ByVal Input As String) As String
        Dim OutText As String
        Dim OutText2 As String

        Dim arr As Array
        Dim arr2() As String
        Dim arr3 As Object
        ' Puts a backslash before every double quote, so He said "hi" becomes He said \"hi\".
        ' Empty input returns an empty string.
        arr = Split(Input, """", -1, CompareMethod.Text)
        ReDim arr2(arr.Length - 1)
        Array.Copy(arr, arr2, arr.Length)

        ' A leading quote gives an empty first piece, so skipping it changes nothing; the loop
        ' supplies the escaped quote.
        If sLeft(Input, 1) <> """" Then OutText = arr2(0)
        Dim cnt As Integer
        For cnt = 1 To arr.Length - 1
            OutText = OutText & "\""" & arr2(cnt)
        Next

        arr3 = Split(OutText, "\", -1, CompareMethod.Text)
        ReDim arr2(arr3.Length)
        Array.Copy(arr3, arr2, arr3.Length)

        If sLeft(OutText, 1) <> "\" Then OutText2 = arr2(0)
        For cnt = 1 To arr3.Length - 1
            OutText2 = OutText2 & "\" & arr2(cnt)
        Next

        SlashInvalid = OutText2
    End Function

    ' This just sends stuff for processing.
    ' You can just send the Env("Username") to this and it will return it as a string.
    ' Useful for setting listview values that display numbers or possibly non-strings.
    Public Function cv(ByVal Input As Object) As String
        ' Database nulls become an empty string, and any other value is converted to String on the
        ' call below. Input must not be Nothing, since GetType is called on it.
        If LCase(Input.GetType.ToString) = "system.dbnull" Then Return ""
        Return SlashInvalid(Input)
    End Function

    ' Gets the left "Cnt" characters of any string
    Public Function sLeft(ByVal Str As String, ByVal Cnt As Integer) As String
        Return Microsoft.VisualBasic.Left(Str, Cnt)
    End Function

    ' Gets the right "Cnt" characters of any string
    Public Function sRight(ByVal Str As String, ByVal Cnt As Integer) As String
        Return Microsoft.VisualBasic.Right(Str, Cnt)
    End Function

    ' Gets the path of the application.  Strips the EXE off.
    Public Function AppPath() As String
        Dim AppLoc As String = Assembly.GetExecutingAssembly().Location
        ' Cuts the last segment and its directory separator. C:\App\dnirc.exe (16 chars) minus
        ' dnirc.exe (9) minus 1 keeps 6, giving C:\App with no trailing separator.
        Return sLeft(AppLoc, Len(AppLoc) - Len(Split(AppLoc, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text)(UBound(Split(AppLoc, IO.Path.DirectorySeparatorChar, -1, CompareMethod.Text)))) - 1)
    End Function

    ''' <summary>
    ''' Window names match case-insensitively. Chat and server windows may have many instances, each
    ''' in the lowest free slot. The other forms open only while their flag is False. When nothing
    ''' opens, whether from an already open single form or an unknown name, the message shows and
    ''' Nothing is returned.
    ''' </summary>
    Public Function SpawnWindow(ByVal Window As String, Optional ByVal Parent As Form = Nothing) As Form
        Select Case LCase(Window)
            Case "ircchatwindow"
                Dim Index As Integer = FindFree("ircchatwindow")
                fircChatWindow(Index) = New ircChatWindow()
                If Not Parent Is Nothing Then fircChatWindow(Index).MdiParent = Parent
                fircChatWindow(Index).Show()
                uircChatWindow(Index) = True
                Return fircChatWindow(Index)
            Case "ircnewconnection"
                If Not uircNewConnection Then
                    fircNewConnection = New ircNewConnection()
                    If Not Parent Is Nothing Then fircNewConnection.MdiParent = Parent
                    fircNewConnection.Show()
                    uircNewConnection = True
                    Return fircNewConnection
                End If
            Case "ircservermanager"
                If Not uircServerManager Then
                    fircServerManager = New ircServerManager()
                    If Not Parent Is Nothing Then fircServerManager.MdiParent = Parent
                    fircServerManager.Show()
                    uircServerManager = True
                    Return fircServerManager
                End If
            Case "ircserverwindow"
                Dim Index As Integer = FindFree("ircserverwindow")
                fircServerWindow(Index) = New ircServerWindow()
                If Not Parent Is Nothing Then fircServerWindow(Index).MdiParent = Parent
                fircServerWindow(Index).Show()
                uircServerWindow(Index) = True
                Return fircServerWindow(Index)
            Case "miscstatwindow"
                If Not umiscStatWindow Then
                    fmiscStatWindow = New miscStatWindow()
                    If Not Parent Is Nothing Then fmiscStatWindow.MdiParent = Parent
                    fmiscStatWindow.Show()
                    umiscStatWindow = True
                    Return fmiscStatWindow
                End If
        End Select
        MsgBox("Error spawning form.  No matches.")
    End Function

    Public Function FindFree(ByVal Type As String)
        Select Case LCase(Type)
            Case "ircchatwindow"
                Dim Index As Integer
                ' Returns the lowest slot whose flag is False, so slots released by KillWindow are
                ' reused.
                For Index = 0 To IRCChannels
                    If uircChatWindow(Index) = False Then
                        Return Index
                    End If
                Next
            Case "ircserverwindow"
                Dim Index As Integer
                For Index = 0 To IRCServers
                    If uircServerWindow(Index) = False Then
                        Return Index
                    End If
                Next
        End Select
    End Function

    ''' <summary>
    ''' Clears the flag of every slot holding TheForm. The form reference stays in the array until a
    ''' new window overwrites that slot.
    ''' </summary>
    Public Function KillWindow(ByVal Type As String, ByVal TheForm As Form)
        Select Case LCase(Type)
            Case "ircchatwindow"
                Dim Index As Integer
                For Index = 0 To IRCChannels
                    If fircChatWindow(Index) Is TheForm Then
                        uircChatWindow(Index) = False
                    End If
                Next
            Case "ircserverwindow"
                Dim Index As Integer
                For Index = 0 To IRCServers
                    If fircServerWindow(Index) Is TheForm Then
                        uircServerWindow(Index) = False
                    End If
                Next
        End Select
    End Function

End Module
