''' <summary>
''' Main MDI container. Its Load stores it in the globals, so module code can reach it through
''' fBase.
''' </summary>
Public Class Base

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Base_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        uBase = True
        fBase = Me
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Indices follow the order the buttons are added to ToolBar1, Logon at 0 through Config at
        ' 5, so reordering the buttons changes which case runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                ' Logon
                SpawnWindow("ircnewconnection", Me)
            Case 1
                ' File Server
            Case 2
                ' Popups
            Case 3
                ' Events
            Case 4
                ' Statistics
                SpawnWindow("miscstatwindow")
            Case 5
                ' Config
        End Select
    End Sub

    ' Manages docking of windows and such.
    ' Mode:
    '   The Mode parameters are:
    '       True   = Dock Window
    '       False  = Undock Window
    ' Text:
    '   The Text is what to display on the panel.
    Private panIndex(0) As Integer
    Private panTarget(0) As Object
    ''' <summary>
    ''' Docks (Mode True) or undocks (False) a status bar panel for Incoming. A window already
    ''' recorded only has its panel text replaced, so docking it again adds no second panel. Returns
    ''' nothing.
    ''' </summary>
    Public Function PanelManager(ByVal Incoming As Object, ByVal Mode As Boolean, Optional ByVal Text As String = "")
        Dim cnt As Integer

        If Mode Then
            ' If mode = true
            ' Do a search to see if a panel exists for this window
            For cnt = 0 To panIndex.Length - 1
                If panTarget(cnt) Is Incoming Then
                    ' This should only happen on a name change
                    PanelDisp.Panels(panIndex(cnt)).Text = Text
                    Exit Function
                End If
            Next

            ' If we've made it to this point, then this is the first
            ' time we've seen it, so let's add the necessary code
            ReDim Preserve panIndex(panIndex.Length)
            ReDim Preserve panTarget(panTarget.Length)

            ' Create the panel and add it to the collection
            Dim p As StatusBarPanel = PanelDisp.Panels.Add(Text)
            ' Set the style
            p.BorderStyle = StatusBarPanelBorderStyle.Raised
            ' Set the width
            p.Width = 150
            ' Set the icon
            Dim i As New Icon(AppPath() & "\irc_noactivity.ico")
            p.Icon = i
            ' Record the Index of the panel so we can reference it later
            panIndex(panIndex.Length - 1) = PanelDisp.Panels.IndexOf(p)
            ' Record the target window's object
            panTarget(panTarget.Length - 1) = Incoming
        Else
            ' If mode = false, then
            ' Do a search to see if a record exists
            For cnt = 0 To panIndex.Length - 1
                If panTarget(cnt) Is Incoming Then
                    ' If it exists, delete it and its record; the panels after it move down one place
                    Dim Removed As Integer = panIndex(cnt)
                    PanelDisp.Panels.Remove(PanelDisp.Panels(Removed))
                    panTarget(cnt) = Nothing
                    ' Mono's status bar does not repaint itself after a removal
                    PanelDisp.Refresh()
                    For Later As Integer = 0 To panIndex.Length - 1
                        If panIndex(Later) > Removed Then panIndex(Later) -= 1
                    Next
                    Exit For
                End If
            Next
        End If
    End Function

    Private Sub Base_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Disconnect everything and end.
        End
    End Sub

    Private Sub PanelDisp_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles PanelDisp.PanelClick
        Dim cnt As Integer
        For cnt = 0 To PanelDisp.Panels.Count - 1
            If PanelDisp.Panels(cnt) Is e.StatusBarPanel Then
            End If
        Next
    End Sub

End Class
