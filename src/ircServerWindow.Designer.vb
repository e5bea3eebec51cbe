<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ircServerWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ircServerWindow))
        Me.cText = New System.Windows.Forms.TextBox
        Me.swDisconnect = New System.Windows.Forms.Button
        Me.swConnect = New System.Windows.Forms.Button
        Me.sText = New System.Windows.Forms.RichTextBox
        Me.cList = New System.Windows.Forms.ListView
        Me.cID = New System.Windows.Forms.ColumnHeader
        Me.cName = New System.Windows.Forms.ColumnHeader
        Me.cUsers = New System.Windows.Forms.ColumnHeader
        Me.cTopic = New System.Windows.Forms.ColumnHeader
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cText
        '
        Me.cText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cText.Location = New System.Drawing.Point(8, 456)
        Me.cText.Multiline = True
        Me.cText.Name = "cText"
        Me.cText.Size = New System.Drawing.Size(568, 20)
        Me.cText.TabIndex = 1
        Me.cText.Text = ""
        '
        'swDisconnect
        '
        Me.swDisconnect.Enabled = False
        Me.swDisconnect.Location = New System.Drawing.Point(82, 8)
        Me.swDisconnect.Name = "swDisconnect"
        Me.swDisconnect.TabIndex = 3
        Me.swDisconnect.Text = "Disconnect"
        '
        'swConnect
        '
        Me.swConnect.Location = New System.Drawing.Point(8, 8)
        Me.swConnect.Name = "swConnect"
        Me.swConnect.TabIndex = 2
        Me.swConnect.Text = "Connect"
        '
        'sText
        '
        Me.sText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sText.Location = New System.Drawing.Point(8, 32)
        Me.sText.Name = "sText"
        Me.sText.ReadOnly = True
        Me.sText.Size = New System.Drawing.Size(568, 416)
        Me.sText.TabIndex = 9011
        Me.sText.TabStop = False
        Me.sText.Text = ""
        '
        'cList
        '
        Me.cList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cID, Me.cName, Me.cUsers, Me.cTopic})
        Me.cList.FullRowSelect = True
        Me.cList.HideSelection = False
        Me.cList.Location = New System.Drawing.Point(584, 8)
        Me.cList.MultiSelect = False
        Me.cList.Name = "cList"
        Me.cList.Size = New System.Drawing.Size(288, 472)
        Me.cList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.cList.TabIndex = 9020
        Me.cList.TabStop = False
        Me.cList.View = System.Windows.Forms.View.Details
        '
        'cID
        '
        Me.cID.Text = "ID"
        Me.cID.Width = 0
        '
        'cName
        '
        Me.cName.Text = "Name"
        Me.cName.Width = 95
        '
        'cUsers
        '
        Me.cUsers.Text = "Users"
        Me.cUsers.Width = 40
        '
        'cTopic
        '
        Me.cTopic.Text = "Topic"
        Me.cTopic.Width = 135
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(230, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Channels"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(156, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Mode"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(378, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Automation"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(304, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Favorites"
        '
        'ircServerWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(880, 486)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cList)
        Me.Controls.Add(Me.swDisconnect)
        Me.Controls.Add(Me.swConnect)
        Me.Controls.Add(Me.cText)
        Me.Controls.Add(Me.sText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ircServerWindow"
        Me.Text = "Server Window"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cText As System.Windows.Forms.TextBox
    Friend WithEvents swDisconnect As System.Windows.Forms.Button
    Friend WithEvents swConnect As System.Windows.Forms.Button
    Friend WithEvents sText As System.Windows.Forms.RichTextBox
    Friend WithEvents cList As System.Windows.Forms.ListView
    Friend WithEvents cID As System.Windows.Forms.ColumnHeader
    Friend WithEvents cName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cUsers As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTopic As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
