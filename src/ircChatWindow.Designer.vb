Partial Public Class ircChatWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents cText As System.Windows.Forms.TextBox
    Friend WithEvents uName As System.Windows.Forms.ColumnHeader
    Friend WithEvents uList As System.Windows.Forms.ListView
    Friend WithEvents sText As System.Windows.Forms.RichTextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ircChatWindow))
        Me.cText = New System.Windows.Forms.TextBox()
        Me.sText = New System.Windows.Forms.RichTextBox()
        Me.uList = New System.Windows.Forms.ListView()
        Me.uName = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'cText
        '
        Me.cText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cText.Enabled = False
        Me.cText.Location = New System.Drawing.Point(160, 464)
        Me.cText.Multiline = True
        Me.cText.Name = "cText"
        Me.cText.Size = New System.Drawing.Size(568, 20)
        Me.cText.TabIndex = 1
        Me.cText.Text = "Waiting for server to join us to the channel..."
        '
        'sText
        '
        Me.sText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sText.Location = New System.Drawing.Point(160, 8)
        Me.sText.Name = "sText"
        Me.sText.ReadOnly = True
        Me.sText.Size = New System.Drawing.Size(568, 448)
        Me.sText.TabIndex = 9008
        Me.sText.TabStop = False
        Me.sText.Text = ""
        '
        'uList
        '
        Me.uList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.uName})
        Me.uList.FullRowSelect = True
        Me.uList.HideSelection = False
        Me.uList.Location = New System.Drawing.Point(8, 8)
        Me.uList.MultiSelect = False
        Me.uList.Name = "uList"
        Me.uList.Size = New System.Drawing.Size(144, 480)
        Me.uList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.uList.TabIndex = 2
        Me.uList.View = System.Windows.Forms.View.Details
        '
        'uName
        '
        Me.uName.Text = "Usernames"
        Me.uName.Width = 124
        '
        'ircChatWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(736, 494)
        Me.Controls.Add(Me.uList)
        Me.Controls.Add(Me.cText)
        Me.Controls.Add(Me.sText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ircChatWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chat Window"
        Me.ResumeLayout(False)

    End Sub

End Class
