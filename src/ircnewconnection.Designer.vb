Partial Class ircNewConnection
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

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents oAuto As System.Windows.Forms.CheckBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bConnect As System.Windows.Forms.Button
    Friend WithEvents bDeleteProfile As System.Windows.Forms.Button
    Friend WithEvents bLoadProfile As System.Windows.Forms.Button
    Friend WithEvents bSaveProfile As System.Windows.Forms.Button
    Friend WithEvents bServerManager As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mWallops As System.Windows.Forms.CheckBox
    Friend WithEvents mServer As System.Windows.Forms.CheckBox
    Friend WithEvents mInvisible As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents unTertiary As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents unSecondary As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents unPrimary As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents uiEmail As System.Windows.Forms.TextBox
    Friend WithEvents uiName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sServers As System.Windows.Forms.ComboBox
    Friend WithEvents sNetworks As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ircNewConnection))
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.oAuto = New System.Windows.Forms.CheckBox
        Me.bCancel = New System.Windows.Forms.Button
        Me.bConnect = New System.Windows.Forms.Button
        Me.bDeleteProfile = New System.Windows.Forms.Button
        Me.bLoadProfile = New System.Windows.Forms.Button
        Me.bSaveProfile = New System.Windows.Forms.Button
        Me.bServerManager = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.mWallops = New System.Windows.Forms.CheckBox
        Me.mServer = New System.Windows.Forms.CheckBox
        Me.mInvisible = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.unTertiary = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.unSecondary = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.unPrimary = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.uiEmail = New System.Windows.Forms.TextBox
        Me.uiName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.sPassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.sServers = New System.Windows.Forms.ComboBox
        Me.sNetworks = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(96, 240)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(232, 16)
        Me.Label11.TabIndex = 39
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Profile Location:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(360, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Profile:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(408, 240)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(104, 21)
        Me.ComboBox3.TabIndex = 36
        '
        'oAuto
        '
        Me.oAuto.Location = New System.Drawing.Point(408, 168)
        Me.oAuto.Name = "oAuto"
        Me.oAuto.Size = New System.Drawing.Size(104, 16)
        Me.oAuto.TabIndex = 35
        Me.oAuto.Text = "Auto connect"
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(408, 208)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(104, 23)
        Me.bCancel.TabIndex = 34
        Me.bCancel.Text = "Cancel"
        '
        'bConnect
        '
        Me.bConnect.Location = New System.Drawing.Point(408, 184)
        Me.bConnect.Name = "bConnect"
        Me.bConnect.Size = New System.Drawing.Size(104, 23)
        Me.bConnect.TabIndex = 33
        Me.bConnect.Text = "CONNECT"
        '
        'bDeleteProfile
        '
        Me.bDeleteProfile.Location = New System.Drawing.Point(408, 136)
        Me.bDeleteProfile.Name = "bDeleteProfile"
        Me.bDeleteProfile.Size = New System.Drawing.Size(104, 23)
        Me.bDeleteProfile.TabIndex = 32
        Me.bDeleteProfile.Text = "Delete Profile"
        '
        'bLoadProfile
        '
        Me.bLoadProfile.Location = New System.Drawing.Point(408, 112)
        Me.bLoadProfile.Name = "bLoadProfile"
        Me.bLoadProfile.Size = New System.Drawing.Size(104, 23)
        Me.bLoadProfile.TabIndex = 31
        Me.bLoadProfile.Text = "Load Profile"
        '
        'bSaveProfile
        '
        Me.bSaveProfile.Location = New System.Drawing.Point(408, 88)
        Me.bSaveProfile.Name = "bSaveProfile"
        Me.bSaveProfile.Size = New System.Drawing.Size(104, 23)
        Me.bSaveProfile.TabIndex = 30
        Me.bSaveProfile.Text = "Save Profile"
        '
        'bServerManager
        '
        Me.bServerManager.Location = New System.Drawing.Point(408, 56)
        Me.bServerManager.Name = "bServerManager"
        Me.bServerManager.Size = New System.Drawing.Size(104, 23)
        Me.bServerManager.TabIndex = 29
        Me.bServerManager.Text = "Server Manager"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mWallops)
        Me.GroupBox3.Controls.Add(Me.mServer)
        Me.GroupBox3.Controls.Add(Me.mInvisible)
        Me.GroupBox3.Location = New System.Drawing.Point(216, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(184, 100)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modes"
        '
        'mWallops
        '
        Me.mWallops.Location = New System.Drawing.Point(16, 64)
        Me.mWallops.Name = "mWallops"
        Me.mWallops.Size = New System.Drawing.Size(160, 24)
        Me.mWallops.TabIndex = 2
        Me.mWallops.Text = "(+w) Talk in Wallops"
        '
        'mServer
        '
        Me.mServer.Location = New System.Drawing.Point(16, 40)
        Me.mServer.Name = "mServer"
        Me.mServer.Size = New System.Drawing.Size(160, 24)
        Me.mServer.TabIndex = 1
        Me.mServer.Text = "(+s) Receive Server Msgs"
        '
        'mInvisible
        '
        Me.mInvisible.Location = New System.Drawing.Point(16, 16)
        Me.mInvisible.Name = "mInvisible"
        Me.mInvisible.Size = New System.Drawing.Size(160, 24)
        Me.mInvisible.TabIndex = 0
        Me.mInvisible.Text = "(+i) Invisible"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.unTertiary)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.unSecondary)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.unPrimary)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "User Names"
        '
        'unTertiary
        '
        Me.unTertiary.Location = New System.Drawing.Point(64, 72)
        Me.unTertiary.Name = "unTertiary"
        Me.unTertiary.Size = New System.Drawing.Size(128, 20)
        Me.unTertiary.TabIndex = 9
        Me.unTertiary.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Tertiary"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'unSecondary
        '
        Me.unSecondary.Location = New System.Drawing.Point(64, 48)
        Me.unSecondary.Name = "unSecondary"
        Me.unSecondary.Size = New System.Drawing.Size(128, 20)
        Me.unSecondary.TabIndex = 7
        Me.unSecondary.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Secondary"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'unPrimary
        '
        Me.unPrimary.Location = New System.Drawing.Point(64, 24)
        Me.unPrimary.Name = "unPrimary"
        Me.unPrimary.Size = New System.Drawing.Size(128, 20)
        Me.unPrimary.TabIndex = 5
        Me.unPrimary.Text = "NewUser"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 32)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Primary"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.uiEmail)
        Me.GroupBox1.Controls.Add(Me.uiName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 80)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "User Info"
        '
        'uiEmail
        '
        Me.uiEmail.Location = New System.Drawing.Point(48, 48)
        Me.uiEmail.Name = "uiEmail"
        Me.uiEmail.Size = New System.Drawing.Size(328, 20)
        Me.uiEmail.TabIndex = 4
        Me.uiEmail.Text = "test@irc.example"
        '
        'uiName
        '
        Me.uiName.Location = New System.Drawing.Point(48, 24)
        Me.uiName.Name = "uiName"
        Me.uiName.Size = New System.Drawing.Size(328, 20)
        Me.uiName.TabIndex = 3
        Me.uiName.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 32)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Email"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 32)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sPassword
        '
        Me.sPassword.Location = New System.Drawing.Point(408, 24)
        Me.sPassword.Name = "sPassword"
        Me.sPassword.Size = New System.Drawing.Size(104, 20)
        Me.sPassword.TabIndex = 25
        Me.sPassword.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(408, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Password"
        '
        'sServers
        '
        Me.sServers.Location = New System.Drawing.Point(136, 24)
        Me.sServers.Name = "sServers"
        Me.sServers.Size = New System.Drawing.Size(264, 21)
        Me.sServers.TabIndex = 23
        '
        'sNetworks
        '
        Me.sNetworks.Location = New System.Drawing.Point(8, 24)
        Me.sNetworks.Name = "sNetworks"
        Me.sNetworks.Size = New System.Drawing.Size(121, 21)
        Me.sNetworks.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Server"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Network"
        '
        'ircNewConnection
        '
        Me.AcceptButton = Me.bConnect
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(520, 266)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.oAuto)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bConnect)
        Me.Controls.Add(Me.bDeleteProfile)
        Me.Controls.Add(Me.bLoadProfile)
        Me.Controls.Add(Me.bSaveProfile)
        Me.Controls.Add(Me.bServerManager)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.sServers)
        Me.Controls.Add(Me.sNetworks)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ircNewConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New IRC Connection"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
