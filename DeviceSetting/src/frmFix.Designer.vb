<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFix
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFix))
        Me.gbxIPort = New System.Windows.Forms.GroupBox()
        Me.chkIsDhcp = New System.Windows.Forms.CheckBox()
        Me.pnlLock = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.txtIP_4 = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtSubMask_3 = New System.Windows.Forms.TextBox()
        Me.lblGateWay = New System.Windows.Forms.Label()
        Me.lblSubMask = New System.Windows.Forms.Label()
        Me.txtSubMask_2 = New System.Windows.Forms.TextBox()
        Me.txtGateway_3 = New System.Windows.Forms.TextBox()
        Me.txtSubMask_1 = New System.Windows.Forms.TextBox()
        Me.txtIP_3 = New System.Windows.Forms.TextBox()
        Me.txtSubMask_0 = New System.Windows.Forms.TextBox()
        Me.txtIP_2 = New System.Windows.Forms.TextBox()
        Me.txtIP_0 = New System.Windows.Forms.TextBox()
        Me.txtGateway_2 = New System.Windows.Forms.TextBox()
        Me.txtNewPort = New System.Windows.Forms.TextBox()
        Me.txtGateway_1 = New System.Windows.Forms.TextBox()
        Me.txtGateway_0 = New System.Windows.Forms.TextBox()
        Me.txtIP_1 = New System.Windows.Forms.TextBox()
        Me.butModifyDevice = New System.Windows.Forms.Button()
        Me.picXXX = New System.Windows.Forms.PictureBox()
        Me.panTitle = New System.Windows.Forms.Panel()
        Me.picExit = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.grpLockOnly = New System.Windows.Forms.GroupBox()
        Me.rdoUnlockOnly = New System.Windows.Forms.RadioButton()
        Me.rdoLockOnly = New System.Windows.Forms.RadioButton()
        Me.lblLockInfo = New System.Windows.Forms.Label()
        Me.btnLockSet = New System.Windows.Forms.Button()
        Me.gbxIPort.SuspendLayout()
        Me.pnlLock.SuspendLayout()
        CType(Me.picXXX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panTitle.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLockOnly.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxIPort
        '
        Me.gbxIPort.BackColor = System.Drawing.Color.Silver
        Me.gbxIPort.Controls.Add(Me.chkIsDhcp)
        Me.gbxIPort.Controls.Add(Me.pnlLock)
        Me.gbxIPort.Controls.Add(Me.butModifyDevice)
        Me.gbxIPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxIPort.ForeColor = System.Drawing.Color.Blue
        Me.gbxIPort.Location = New System.Drawing.Point(15, 108)
        Me.gbxIPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gbxIPort.Name = "gbxIPort"
        Me.gbxIPort.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gbxIPort.Size = New System.Drawing.Size(429, 220)
        Me.gbxIPort.TabIndex = 74
        Me.gbxIPort.TabStop = False
        Me.gbxIPort.Text = "Static IP/Port Settings"
        '
        'chkIsDhcp
        '
        Me.chkIsDhcp.AutoSize = True
        Me.chkIsDhcp.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDhcp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkIsDhcp.Location = New System.Drawing.Point(139, 23)
        Me.chkIsDhcp.Name = "chkIsDhcp"
        Me.chkIsDhcp.Size = New System.Drawing.Size(70, 22)
        Me.chkIsDhcp.TabIndex = 110
        Me.chkIsDhcp.Text = "DHCP"
        Me.chkIsDhcp.UseVisualStyleBackColor = True
        '
        'pnlLock
        '
        Me.pnlLock.Controls.Add(Me.Label1)
        Me.pnlLock.Controls.Add(Me.lblIP)
        Me.pnlLock.Controls.Add(Me.txtIP_4)
        Me.pnlLock.Controls.Add(Me.lblPort)
        Me.pnlLock.Controls.Add(Me.txtSubMask_3)
        Me.pnlLock.Controls.Add(Me.lblGateWay)
        Me.pnlLock.Controls.Add(Me.lblSubMask)
        Me.pnlLock.Controls.Add(Me.txtSubMask_2)
        Me.pnlLock.Controls.Add(Me.txtGateway_3)
        Me.pnlLock.Controls.Add(Me.txtSubMask_1)
        Me.pnlLock.Controls.Add(Me.txtIP_3)
        Me.pnlLock.Controls.Add(Me.txtSubMask_0)
        Me.pnlLock.Controls.Add(Me.txtIP_2)
        Me.pnlLock.Controls.Add(Me.txtIP_0)
        Me.pnlLock.Controls.Add(Me.txtGateway_2)
        Me.pnlLock.Controls.Add(Me.txtNewPort)
        Me.pnlLock.Controls.Add(Me.txtGateway_1)
        Me.pnlLock.Controls.Add(Me.txtGateway_0)
        Me.pnlLock.Controls.Add(Me.txtIP_1)
        Me.pnlLock.Location = New System.Drawing.Point(43, 51)
        Me.pnlLock.Name = "pnlLock"
        Me.pnlLock.Size = New System.Drawing.Size(337, 122)
        Me.pnlLock.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(281, 13)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 17)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "-"
        '
        'lblIP
        '
        Me.lblIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.Black
        Me.lblIP.Location = New System.Drawing.Point(6, 13)
        Me.lblIP.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(83, 20)
        Me.lblIP.TabIndex = 34
        Me.lblIP.Text = "Static IP"
        '
        'txtIP_4
        '
        Me.txtIP_4.BackColor = System.Drawing.SystemColors.Info
        Me.txtIP_4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_4.ForeColor = System.Drawing.Color.Black
        Me.txtIP_4.Location = New System.Drawing.Point(298, 10)
        Me.txtIP_4.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_4.MaxLength = 3
        Me.txtIP_4.Name = "txtIP_4"
        Me.txtIP_4.ReadOnly = True
        Me.txtIP_4.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_4.TabIndex = 109
        Me.txtIP_4.Text = "255"
        Me.txtIP_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPort
        '
        Me.lblPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.ForeColor = System.Drawing.Color.Black
        Me.lblPort.Location = New System.Drawing.Point(6, 95)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(81, 20)
        Me.lblPort.TabIndex = 36
        Me.lblPort.Text = "New Port"
        '
        'txtSubMask_3
        '
        Me.txtSubMask_3.BackColor = System.Drawing.Color.White
        Me.txtSubMask_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_3.ForeColor = System.Drawing.Color.Black
        Me.txtSubMask_3.Location = New System.Drawing.Point(238, 64)
        Me.txtSubMask_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_3.MaxLength = 3
        Me.txtSubMask_3.Name = "txtSubMask_3"
        Me.txtSubMask_3.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_3.TabIndex = 105
        Me.txtSubMask_3.Text = "0"
        Me.txtSubMask_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGateWay
        '
        Me.lblGateWay.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGateWay.ForeColor = System.Drawing.Color.Black
        Me.lblGateWay.Location = New System.Drawing.Point(6, 40)
        Me.lblGateWay.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblGateWay.Name = "lblGateWay"
        Me.lblGateWay.Size = New System.Drawing.Size(83, 20)
        Me.lblGateWay.TabIndex = 40
        Me.lblGateWay.Text = "GateWay"
        '
        'lblSubMask
        '
        Me.lblSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblSubMask.Location = New System.Drawing.Point(6, 67)
        Me.lblSubMask.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblSubMask.Name = "lblSubMask"
        Me.lblSubMask.Size = New System.Drawing.Size(83, 20)
        Me.lblSubMask.TabIndex = 104
        Me.lblSubMask.Text = "SubMask"
        '
        'txtSubMask_2
        '
        Me.txtSubMask_2.BackColor = System.Drawing.Color.Gray
        Me.txtSubMask_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_2.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_2.Location = New System.Drawing.Point(192, 64)
        Me.txtSubMask_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_2.MaxLength = 3
        Me.txtSubMask_2.Name = "txtSubMask_2"
        Me.txtSubMask_2.ReadOnly = True
        Me.txtSubMask_2.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_2.TabIndex = 108
        Me.txtSubMask_2.Text = "255"
        Me.txtSubMask_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_3
        '
        Me.txtGateway_3.BackColor = System.Drawing.Color.White
        Me.txtGateway_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_3.ForeColor = System.Drawing.Color.Black
        Me.txtGateway_3.Location = New System.Drawing.Point(238, 37)
        Me.txtGateway_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_3.MaxLength = 3
        Me.txtGateway_3.Name = "txtGateway_3"
        Me.txtGateway_3.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_3.TabIndex = 64
        Me.txtGateway_3.Text = "255"
        Me.txtGateway_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSubMask_1
        '
        Me.txtSubMask_1.BackColor = System.Drawing.Color.Gray
        Me.txtSubMask_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_1.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_1.Location = New System.Drawing.Point(146, 64)
        Me.txtSubMask_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_1.MaxLength = 3
        Me.txtSubMask_1.Name = "txtSubMask_1"
        Me.txtSubMask_1.ReadOnly = True
        Me.txtSubMask_1.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_1.TabIndex = 107
        Me.txtSubMask_1.Text = "255"
        Me.txtSubMask_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_3
        '
        Me.txtIP_3.BackColor = System.Drawing.SystemColors.Info
        Me.txtIP_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_3.ForeColor = System.Drawing.Color.Black
        Me.txtIP_3.Location = New System.Drawing.Point(238, 10)
        Me.txtIP_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_3.MaxLength = 3
        Me.txtIP_3.Name = "txtIP_3"
        Me.txtIP_3.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_3.TabIndex = 63
        Me.txtIP_3.Text = "255"
        Me.txtIP_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSubMask_0
        '
        Me.txtSubMask_0.BackColor = System.Drawing.Color.Gray
        Me.txtSubMask_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_0.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_0.Location = New System.Drawing.Point(96, 64)
        Me.txtSubMask_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_0.MaxLength = 3
        Me.txtSubMask_0.Name = "txtSubMask_0"
        Me.txtSubMask_0.ReadOnly = True
        Me.txtSubMask_0.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_0.TabIndex = 106
        Me.txtSubMask_0.Text = "255"
        Me.txtSubMask_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_2
        '
        Me.txtIP_2.BackColor = System.Drawing.Color.White
        Me.txtIP_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_2.ForeColor = System.Drawing.Color.Black
        Me.txtIP_2.Location = New System.Drawing.Point(192, 10)
        Me.txtIP_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_2.MaxLength = 3
        Me.txtIP_2.Name = "txtIP_2"
        Me.txtIP_2.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_2.TabIndex = 62
        Me.txtIP_2.Text = "255"
        Me.txtIP_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_0
        '
        Me.txtIP_0.BackColor = System.Drawing.Color.White
        Me.txtIP_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_0.ForeColor = System.Drawing.Color.Black
        Me.txtIP_0.Location = New System.Drawing.Point(96, 10)
        Me.txtIP_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_0.MaxLength = 3
        Me.txtIP_0.Name = "txtIP_0"
        Me.txtIP_0.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_0.TabIndex = 60
        Me.txtIP_0.Text = "255"
        Me.txtIP_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_2
        '
        Me.txtGateway_2.BackColor = System.Drawing.Color.Gray
        Me.txtGateway_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_2.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_2.Location = New System.Drawing.Point(192, 37)
        Me.txtGateway_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_2.MaxLength = 3
        Me.txtGateway_2.Name = "txtGateway_2"
        Me.txtGateway_2.ReadOnly = True
        Me.txtGateway_2.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_2.TabIndex = 102
        Me.txtGateway_2.Text = "255"
        Me.txtGateway_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNewPort
        '
        Me.txtNewPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPort.Location = New System.Drawing.Point(96, 92)
        Me.txtNewPort.MaxLength = 5
        Me.txtNewPort.Name = "txtNewPort"
        Me.txtNewPort.Size = New System.Drawing.Size(130, 25)
        Me.txtNewPort.TabIndex = 65
        Me.txtNewPort.Text = "34000"
        Me.txtNewPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_1
        '
        Me.txtGateway_1.BackColor = System.Drawing.Color.Gray
        Me.txtGateway_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_1.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_1.Location = New System.Drawing.Point(146, 37)
        Me.txtGateway_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_1.MaxLength = 3
        Me.txtGateway_1.Name = "txtGateway_1"
        Me.txtGateway_1.ReadOnly = True
        Me.txtGateway_1.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_1.TabIndex = 101
        Me.txtGateway_1.Text = "255"
        Me.txtGateway_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_0
        '
        Me.txtGateway_0.BackColor = System.Drawing.Color.Gray
        Me.txtGateway_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_0.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_0.Location = New System.Drawing.Point(96, 37)
        Me.txtGateway_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_0.MaxLength = 3
        Me.txtGateway_0.Name = "txtGateway_0"
        Me.txtGateway_0.ReadOnly = True
        Me.txtGateway_0.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_0.TabIndex = 100
        Me.txtGateway_0.Text = "255"
        Me.txtGateway_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_1
        '
        Me.txtIP_1.BackColor = System.Drawing.Color.White
        Me.txtIP_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_1.ForeColor = System.Drawing.Color.Black
        Me.txtIP_1.Location = New System.Drawing.Point(146, 10)
        Me.txtIP_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_1.MaxLength = 3
        Me.txtIP_1.Name = "txtIP_1"
        Me.txtIP_1.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_1.TabIndex = 61
        Me.txtIP_1.Text = "255"
        Me.txtIP_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'butModifyDevice
        '
        Me.butModifyDevice.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butModifyDevice.ForeColor = System.Drawing.Color.Black
        Me.butModifyDevice.Location = New System.Drawing.Point(139, 181)
        Me.butModifyDevice.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.butModifyDevice.Name = "butModifyDevice"
        Me.butModifyDevice.Size = New System.Drawing.Size(178, 30)
        Me.butModifyDevice.TabIndex = 66
        Me.butModifyDevice.Text = "Update IP/Port"
        Me.butModifyDevice.UseVisualStyleBackColor = True
        '
        'picXXX
        '
        Me.picXXX.BackColor = System.Drawing.Color.Transparent
        Me.picXXX.Image = CType(resources.GetObject("picXXX.Image"), System.Drawing.Image)
        Me.picXXX.InitialImage = Nothing
        Me.picXXX.Location = New System.Drawing.Point(16, 5)
        Me.picXXX.Name = "picXXX"
        Me.picXXX.Size = New System.Drawing.Size(20, 20)
        Me.picXXX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picXXX.TabIndex = 63
        Me.picXXX.TabStop = False
        '
        'panTitle
        '
        Me.panTitle.BackColor = System.Drawing.Color.Transparent
        Me.panTitle.Controls.Add(Me.picXXX)
        Me.panTitle.Controls.Add(Me.picExit)
        Me.panTitle.Controls.Add(Me.lblTitle)
        Me.panTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTitle.Location = New System.Drawing.Point(0, 0)
        Me.panTitle.Name = "panTitle"
        Me.panTitle.Size = New System.Drawing.Size(660, 62)
        Me.panTitle.TabIndex = 76
        '
        'picExit
        '
        Me.picExit.Image = Global.DeviceSetting.My.Resources.Resources.setup_5_1
        Me.picExit.Location = New System.Drawing.Point(615, 22)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(20, 20)
        Me.picExit.TabIndex = 77
        Me.picExit.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(50, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(352, 27)
        Me.lblTitle.TabIndex = 64
        Me.lblTitle.Text = "Devices Setting"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Location = New System.Drawing.Point(484, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(120, 55)
        Me.picLogo.TabIndex = 164
        Me.picLogo.TabStop = False
        '
        'grpLockOnly
        '
        Me.grpLockOnly.BackColor = System.Drawing.Color.Silver
        Me.grpLockOnly.Controls.Add(Me.rdoUnlockOnly)
        Me.grpLockOnly.Controls.Add(Me.rdoLockOnly)
        Me.grpLockOnly.Controls.Add(Me.lblLockInfo)
        Me.grpLockOnly.Controls.Add(Me.btnLockSet)
        Me.grpLockOnly.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.grpLockOnly.ForeColor = System.Drawing.Color.Blue
        Me.grpLockOnly.Location = New System.Drawing.Point(450, 112)
        Me.grpLockOnly.Name = "grpLockOnly"
        Me.grpLockOnly.Size = New System.Drawing.Size(198, 216)
        Me.grpLockOnly.TabIndex = 165
        Me.grpLockOnly.TabStop = False
        Me.grpLockOnly.Text = "(Lock / Unlock)"
        '
        'rdoUnlockOnly
        '
        Me.rdoUnlockOnly.AutoSize = True
        Me.rdoUnlockOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoUnlockOnly.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoUnlockOnly.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rdoUnlockOnly.Location = New System.Drawing.Point(45, 135)
        Me.rdoUnlockOnly.Name = "rdoUnlockOnly"
        Me.rdoUnlockOnly.Size = New System.Drawing.Size(110, 22)
        Me.rdoUnlockOnly.TabIndex = 4
        Me.rdoUnlockOnly.Text = "Unlock Only"
        Me.rdoUnlockOnly.UseVisualStyleBackColor = True
        '
        'rdoLockOnly
        '
        Me.rdoLockOnly.AutoSize = True
        Me.rdoLockOnly.Checked = True
        Me.rdoLockOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoLockOnly.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoLockOnly.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rdoLockOnly.Location = New System.Drawing.Point(45, 108)
        Me.rdoLockOnly.Name = "rdoLockOnly"
        Me.rdoLockOnly.Size = New System.Drawing.Size(95, 22)
        Me.rdoLockOnly.TabIndex = 3
        Me.rdoLockOnly.TabStop = True
        Me.rdoLockOnly.Text = "Lock Only"
        Me.rdoLockOnly.UseVisualStyleBackColor = True
        '
        'lblLockInfo
        '
        Me.lblLockInfo.ForeColor = System.Drawing.Color.Red
        Me.lblLockInfo.Location = New System.Drawing.Point(37, 40)
        Me.lblLockInfo.Name = "lblLockInfo"
        Me.lblLockInfo.Size = New System.Drawing.Size(134, 66)
        Me.lblLockInfo.TabIndex = 2
        Me.lblLockInfo.Text = "Batch set to lock or unlock the selected device."
        '
        'btnLockSet
        '
        Me.btnLockSet.ForeColor = System.Drawing.Color.Black
        Me.btnLockSet.Location = New System.Drawing.Point(34, 177)
        Me.btnLockSet.Name = "btnLockSet"
        Me.btnLockSet.Size = New System.Drawing.Size(125, 30)
        Me.btnLockSet.TabIndex = 0
        Me.btnLockSet.Text = "Set"
        Me.btnLockSet.UseVisualStyleBackColor = True
        '
        'frmFix
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = Global.DeviceSetting.My.Resources.Resources.s_NoLogo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(660, 420)
        Me.Controls.Add(Me.grpLockOnly)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.panTitle)
        Me.Controls.Add(Me.gbxIPort)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFix"
        Me.gbxIPort.ResumeLayout(False)
        Me.gbxIPort.PerformLayout()
        Me.pnlLock.ResumeLayout(False)
        Me.pnlLock.PerformLayout()
        CType(Me.picXXX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panTitle.ResumeLayout(False)
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLockOnly.ResumeLayout(False)
        Me.grpLockOnly.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxIPort As System.Windows.Forms.GroupBox
    Friend WithEvents txtSubMask_3 As System.Windows.Forms.TextBox
    Friend WithEvents butModifyDevice As System.Windows.Forms.Button
    Friend WithEvents txtSubMask_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubMask_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubMask_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPort As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_3 As System.Windows.Forms.TextBox
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents lblSubMask As System.Windows.Forms.Label
    Friend WithEvents lblGateWay As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents picXXX As System.Windows.Forms.PictureBox
    Friend WithEvents panTitle As System.Windows.Forms.Panel
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIP_4 As System.Windows.Forms.TextBox
    Friend WithEvents pnlLock As System.Windows.Forms.Panel
    Friend WithEvents chkIsDhcp As System.Windows.Forms.CheckBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grpLockOnly As System.Windows.Forms.GroupBox
    Friend WithEvents btnLockSet As System.Windows.Forms.Button
    Friend WithEvents lblLockInfo As System.Windows.Forms.Label
    Friend WithEvents rdoUnlockOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoLockOnly As System.Windows.Forms.RadioButton
End Class
