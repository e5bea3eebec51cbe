Partial Class Base
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents PanelDisp As System.Windows.Forms.StatusBar
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tb_Logon As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_FileServer As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_Popups As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_Events As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_Statistics As System.Windows.Forms.ToolBarButton
    Friend WithEvents tb_Config As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Base))
        Me.PanelDisp = New System.Windows.Forms.StatusBar
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tb_Logon = New System.Windows.Forms.ToolBarButton
        Me.tb_FileServer = New System.Windows.Forms.ToolBarButton
        Me.tb_Popups = New System.Windows.Forms.ToolBarButton
        Me.tb_Events = New System.Windows.Forms.ToolBarButton
        Me.tb_Statistics = New System.Windows.Forms.ToolBarButton
        Me.tb_Config = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'PanelDisp
        '
        Me.PanelDisp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDisp.Location = New System.Drawing.Point(0, 42)
        Me.PanelDisp.Name = "PanelDisp"
        Me.PanelDisp.ShowPanels = True
        Me.PanelDisp.Size = New System.Drawing.Size(1072, 22)
        Me.PanelDisp.SizingGrip = False
        Me.PanelDisp.TabIndex = 16
        Me.PanelDisp.Text = "StatusBar1"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tb_Logon, Me.tb_FileServer, Me.tb_Popups, Me.tb_Events, Me.tb_Statistics, Me.tb_Config})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(70, 45)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1072, 42)
        Me.ToolBar1.TabIndex = 15
        '
        'tb_Logon
        '
        Me.tb_Logon.ImageIndex = 6
        Me.tb_Logon.Text = "Logon"
        '
        'tb_FileServer
        '
        Me.tb_FileServer.ImageIndex = 19
        Me.tb_FileServer.Text = "File Server"
        '
        'tb_Popups
        '
        Me.tb_Popups.ImageIndex = 7
        Me.tb_Popups.Text = "Popups"
        '
        'tb_Events
        '
        Me.tb_Events.ImageIndex = 0
        Me.tb_Events.Text = "Events"
        '
        'tb_Statistics
        '
        Me.tb_Statistics.ImageIndex = 10
        Me.tb_Statistics.Text = "Statistics"
        '
        'tb_Config
        '
        Me.tb_Config.ImageIndex = 1
        Me.tb_Config.Text = "Config"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Base
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1072, 734)
        Me.Controls.Add(Me.PanelDisp)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Base"
        Me.Text = "DNIRC v1.0 Alpha"
        Me.ResumeLayout(False)

    End Sub

End Class
