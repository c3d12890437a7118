<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.gbxIPort = New System.Windows.Forms.GroupBox()
        Me.rdoStatic = New System.Windows.Forms.RadioButton()
        Me.rdoDHCP = New System.Windows.Forms.RadioButton()
        Me.pnlLock = New System.Windows.Forms.Panel()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.txtSubMask_3 = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblGateWay = New System.Windows.Forms.Label()
        Me.txtSubMask_2 = New System.Windows.Forms.TextBox()
        Me.lblSubMask = New System.Windows.Forms.Label()
        Me.txtSubMask_1 = New System.Windows.Forms.TextBox()
        Me.txtGateway_3 = New System.Windows.Forms.TextBox()
        Me.txtSubMask_0 = New System.Windows.Forms.TextBox()
        Me.txtIP_3 = New System.Windows.Forms.TextBox()
        Me.txtIP_0 = New System.Windows.Forms.TextBox()
        Me.txtIP_2 = New System.Windows.Forms.TextBox()
        Me.txtGateway_1 = New System.Windows.Forms.TextBox()
        Me.txtGateway_2 = New System.Windows.Forms.TextBox()
        Me.txtIP_1 = New System.Windows.Forms.TextBox()
        Me.txtNewPort = New System.Windows.Forms.TextBox()
        Me.txtGateway_0 = New System.Windows.Forms.TextBox()
        Me.butModifyDevice = New System.Windows.Forms.Button()
        Me.chkDHCP = New System.Windows.Forms.CheckBox()
        Me.btnUid = New System.Windows.Forms.Button()
        Me.gbxUPx = New System.Windows.Forms.GroupBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.txtUsr = New System.Windows.Forms.TextBox()
        Me.lblUsr = New System.Windows.Forms.Label()
        Me.gbxStatic = New System.Windows.Forms.GroupBox()
        Me.lblDataDeafultSubMask = New System.Windows.Forms.Label()
        Me.lblDeafultSubMask = New System.Windows.Forms.Label()
        Me.lblDataDeafultGateway = New System.Windows.Forms.Label()
        Me.lblDeafultGateway = New System.Windows.Forms.Label()
        Me.lblDataStaticIP = New System.Windows.Forms.Label()
        Me.lblStaticIP = New System.Windows.Forms.Label()
        Me.lblDataDhcpTimeout = New System.Windows.Forms.Label()
        Me.lblDhcpTimeout = New System.Windows.Forms.Label()
        Me.gbxNetwork = New System.Windows.Forms.GroupBox()
        Me.lblDataMAC = New System.Windows.Forms.Label()
        Me.lblDataPort = New System.Windows.Forms.Label()
        Me.lblDataIP = New System.Windows.Forms.Label()
        Me.lblOriMAC = New System.Windows.Forms.Label()
        Me.lblOriPort = New System.Windows.Forms.Label()
        Me.lblOriIP = New System.Windows.Forms.Label()
        Me.lblDataType = New System.Windows.Forms.Label()
        Me.lblOriType = New System.Windows.Forms.Label()
        Me.panTitle = New System.Windows.Forms.Panel()
        Me.picXXX = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picExit = New System.Windows.Forms.PictureBox()
        Me.gbxDNSRegister = New System.Windows.Forms.GroupBox()
        Me.btnDNSRegister = New System.Windows.Forms.Button()
        Me.cbxDNSRegister = New System.Windows.Forms.ComboBox()
        Me.lblDNSRegister = New System.Windows.Forms.Label()
        Me.lblCamName = New System.Windows.Forms.Label()
        Me.txtCamName = New System.Windows.Forms.TextBox()
        Me.btnUpdateName = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.gbxBaudrate = New System.Windows.Forms.GroupBox()
        Me.btnBaudrate = New System.Windows.Forms.Button()
        Me.cbxBaudrate = New System.Windows.Forms.ComboBox()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.btnCGI_IpSet = New System.Windows.Forms.Button()
        Me.gbxIPort.SuspendLayout()
        Me.pnlLock.SuspendLayout()
        Me.gbxUPx.SuspendLayout()
        Me.gbxStatic.SuspendLayout()
        Me.gbxNetwork.SuspendLayout()
        Me.panTitle.SuspendLayout()
        CType(Me.picXXX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDNSRegister.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxBaudrate.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxIPort
        '
        Me.gbxIPort.BackColor = System.Drawing.Color.Transparent
        Me.gbxIPort.Controls.Add(Me.btnCGI_IpSet)
        Me.gbxIPort.Controls.Add(Me.rdoStatic)
        Me.gbxIPort.Controls.Add(Me.rdoDHCP)
        Me.gbxIPort.Controls.Add(Me.pnlLock)
        Me.gbxIPort.Controls.Add(Me.butModifyDevice)
        Me.gbxIPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxIPort.ForeColor = System.Drawing.Color.Blue
        Me.gbxIPort.Location = New System.Drawing.Point(12, 203)
        Me.gbxIPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gbxIPort.Name = "gbxIPort"
        Me.gbxIPort.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gbxIPort.Size = New System.Drawing.Size(312, 201)
        Me.gbxIPort.TabIndex = 45
        Me.gbxIPort.TabStop = False
        Me.gbxIPort.Text = "Static IP/Port Settings"
        '
        'rdoStatic
        '
        Me.rdoStatic.AutoSize = True
        Me.rdoStatic.Location = New System.Drawing.Point(206, 17)
        Me.rdoStatic.Name = "rdoStatic"
        Me.rdoStatic.Size = New System.Drawing.Size(75, 21)
        Me.rdoStatic.TabIndex = 112
        Me.rdoStatic.Text = "STATIC"
        Me.rdoStatic.UseVisualStyleBackColor = True
        '
        'rdoDHCP
        '
        Me.rdoDHCP.AutoSize = True
        Me.rdoDHCP.Checked = True
        Me.rdoDHCP.Location = New System.Drawing.Point(111, 17)
        Me.rdoDHCP.Name = "rdoDHCP"
        Me.rdoDHCP.Size = New System.Drawing.Size(68, 21)
        Me.rdoDHCP.TabIndex = 111
        Me.rdoDHCP.TabStop = True
        Me.rdoDHCP.Text = "DHCP"
        Me.rdoDHCP.UseVisualStyleBackColor = True
        '
        'pnlLock
        '
        Me.pnlLock.Controls.Add(Me.lblIP)
        Me.pnlLock.Controls.Add(Me.txtSubMask_3)
        Me.pnlLock.Controls.Add(Me.lblPort)
        Me.pnlLock.Controls.Add(Me.lblGateWay)
        Me.pnlLock.Controls.Add(Me.txtSubMask_2)
        Me.pnlLock.Controls.Add(Me.lblSubMask)
        Me.pnlLock.Controls.Add(Me.txtSubMask_1)
        Me.pnlLock.Controls.Add(Me.txtGateway_3)
        Me.pnlLock.Controls.Add(Me.txtSubMask_0)
        Me.pnlLock.Controls.Add(Me.txtIP_3)
        Me.pnlLock.Controls.Add(Me.txtIP_0)
        Me.pnlLock.Controls.Add(Me.txtIP_2)
        Me.pnlLock.Controls.Add(Me.txtGateway_1)
        Me.pnlLock.Controls.Add(Me.txtGateway_2)
        Me.pnlLock.Controls.Add(Me.txtIP_1)
        Me.pnlLock.Controls.Add(Me.txtNewPort)
        Me.pnlLock.Controls.Add(Me.txtGateway_0)
        Me.pnlLock.Location = New System.Drawing.Point(14, 42)
        Me.pnlLock.Name = "pnlLock"
        Me.pnlLock.Size = New System.Drawing.Size(283, 114)
        Me.pnlLock.TabIndex = 110
        '
        'lblIP
        '
        Me.lblIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.Black
        Me.lblIP.Location = New System.Drawing.Point(6, 6)
        Me.lblIP.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(89, 20)
        Me.lblIP.TabIndex = 34
        Me.lblIP.Text = "Static IP"
        '
        'txtSubMask_3
        '
        Me.txtSubMask_3.BackColor = System.Drawing.Color.White
        Me.txtSubMask_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_3.ForeColor = System.Drawing.Color.Black
        Me.txtSubMask_3.Location = New System.Drawing.Point(238, 57)
        Me.txtSubMask_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_3.MaxLength = 3
        Me.txtSubMask_3.Name = "txtSubMask_3"
        Me.txtSubMask_3.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_3.TabIndex = 105
        Me.txtSubMask_3.Text = "0"
        Me.txtSubMask_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPort
        '
        Me.lblPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.ForeColor = System.Drawing.Color.Black
        Me.lblPort.Location = New System.Drawing.Point(6, 90)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(71, 20)
        Me.lblPort.TabIndex = 36
        Me.lblPort.Text = "New Port"
        '
        'lblGateWay
        '
        Me.lblGateWay.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGateWay.ForeColor = System.Drawing.Color.Black
        Me.lblGateWay.Location = New System.Drawing.Point(6, 33)
        Me.lblGateWay.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblGateWay.Name = "lblGateWay"
        Me.lblGateWay.Size = New System.Drawing.Size(89, 20)
        Me.lblGateWay.TabIndex = 40
        Me.lblGateWay.Text = "GateWay"
        '
        'txtSubMask_2
        '
        Me.txtSubMask_2.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtSubMask_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_2.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_2.Location = New System.Drawing.Point(192, 57)
        Me.txtSubMask_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_2.MaxLength = 3
        Me.txtSubMask_2.Name = "txtSubMask_2"
        Me.txtSubMask_2.ReadOnly = True
        Me.txtSubMask_2.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_2.TabIndex = 108
        Me.txtSubMask_2.Text = "255"
        Me.txtSubMask_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSubMask
        '
        Me.lblSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblSubMask.Location = New System.Drawing.Point(6, 60)
        Me.lblSubMask.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblSubMask.Name = "lblSubMask"
        Me.lblSubMask.Size = New System.Drawing.Size(89, 20)
        Me.lblSubMask.TabIndex = 104
        Me.lblSubMask.Text = "SubMask"
        '
        'txtSubMask_1
        '
        Me.txtSubMask_1.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtSubMask_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_1.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_1.Location = New System.Drawing.Point(146, 57)
        Me.txtSubMask_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_1.MaxLength = 3
        Me.txtSubMask_1.Name = "txtSubMask_1"
        Me.txtSubMask_1.ReadOnly = True
        Me.txtSubMask_1.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_1.TabIndex = 107
        Me.txtSubMask_1.Text = "255"
        Me.txtSubMask_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_3
        '
        Me.txtGateway_3.BackColor = System.Drawing.Color.White
        Me.txtGateway_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_3.ForeColor = System.Drawing.Color.Black
        Me.txtGateway_3.Location = New System.Drawing.Point(238, 30)
        Me.txtGateway_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_3.MaxLength = 3
        Me.txtGateway_3.Name = "txtGateway_3"
        Me.txtGateway_3.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_3.TabIndex = 64
        Me.txtGateway_3.Text = "254"
        Me.txtGateway_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSubMask_0
        '
        Me.txtSubMask_0.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtSubMask_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask_0.ForeColor = System.Drawing.Color.Silver
        Me.txtSubMask_0.Location = New System.Drawing.Point(96, 57)
        Me.txtSubMask_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask_0.MaxLength = 3
        Me.txtSubMask_0.Name = "txtSubMask_0"
        Me.txtSubMask_0.ReadOnly = True
        Me.txtSubMask_0.Size = New System.Drawing.Size(36, 25)
        Me.txtSubMask_0.TabIndex = 106
        Me.txtSubMask_0.Text = "255"
        Me.txtSubMask_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_3
        '
        Me.txtIP_3.BackColor = System.Drawing.Color.White
        Me.txtIP_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_3.ForeColor = System.Drawing.Color.Black
        Me.txtIP_3.Location = New System.Drawing.Point(238, 3)
        Me.txtIP_3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_3.MaxLength = 3
        Me.txtIP_3.Name = "txtIP_3"
        Me.txtIP_3.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_3.TabIndex = 63
        Me.txtIP_3.Text = "255"
        Me.txtIP_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_0
        '
        Me.txtIP_0.BackColor = System.Drawing.Color.White
        Me.txtIP_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_0.ForeColor = System.Drawing.Color.Black
        Me.txtIP_0.Location = New System.Drawing.Point(96, 3)
        Me.txtIP_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_0.MaxLength = 3
        Me.txtIP_0.Name = "txtIP_0"
        Me.txtIP_0.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_0.TabIndex = 60
        Me.txtIP_0.Text = "255"
        Me.txtIP_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_2
        '
        Me.txtIP_2.BackColor = System.Drawing.Color.White
        Me.txtIP_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_2.ForeColor = System.Drawing.Color.Black
        Me.txtIP_2.Location = New System.Drawing.Point(192, 3)
        Me.txtIP_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_2.MaxLength = 3
        Me.txtIP_2.Name = "txtIP_2"
        Me.txtIP_2.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_2.TabIndex = 62
        Me.txtIP_2.Text = "255"
        Me.txtIP_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_1
        '
        Me.txtGateway_1.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtGateway_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_1.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_1.Location = New System.Drawing.Point(146, 30)
        Me.txtGateway_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_1.MaxLength = 3
        Me.txtGateway_1.Name = "txtGateway_1"
        Me.txtGateway_1.ReadOnly = True
        Me.txtGateway_1.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_1.TabIndex = 101
        Me.txtGateway_1.Text = "255"
        Me.txtGateway_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_2
        '
        Me.txtGateway_2.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtGateway_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_2.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_2.Location = New System.Drawing.Point(192, 30)
        Me.txtGateway_2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_2.MaxLength = 3
        Me.txtGateway_2.Name = "txtGateway_2"
        Me.txtGateway_2.ReadOnly = True
        Me.txtGateway_2.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_2.TabIndex = 102
        Me.txtGateway_2.Text = "255"
        Me.txtGateway_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP_1
        '
        Me.txtIP_1.BackColor = System.Drawing.Color.White
        Me.txtIP_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP_1.ForeColor = System.Drawing.Color.Black
        Me.txtIP_1.Location = New System.Drawing.Point(146, 3)
        Me.txtIP_1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtIP_1.MaxLength = 3
        Me.txtIP_1.Name = "txtIP_1"
        Me.txtIP_1.Size = New System.Drawing.Size(36, 25)
        Me.txtIP_1.TabIndex = 61
        Me.txtIP_1.Text = "255"
        Me.txtIP_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNewPort
        '
        Me.txtNewPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPort.Location = New System.Drawing.Point(96, 85)
        Me.txtNewPort.MaxLength = 5
        Me.txtNewPort.Name = "txtNewPort"
        Me.txtNewPort.Size = New System.Drawing.Size(132, 25)
        Me.txtNewPort.TabIndex = 65
        Me.txtNewPort.Text = "34000"
        Me.txtNewPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGateway_0
        '
        Me.txtGateway_0.BackColor = System.Drawing.SystemColors.GrayText
        Me.txtGateway_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway_0.ForeColor = System.Drawing.Color.Silver
        Me.txtGateway_0.Location = New System.Drawing.Point(96, 30)
        Me.txtGateway_0.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway_0.MaxLength = 3
        Me.txtGateway_0.Name = "txtGateway_0"
        Me.txtGateway_0.ReadOnly = True
        Me.txtGateway_0.Size = New System.Drawing.Size(36, 25)
        Me.txtGateway_0.TabIndex = 100
        Me.txtGateway_0.Text = "255"
        Me.txtGateway_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'butModifyDevice
        '
        Me.butModifyDevice.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butModifyDevice.ForeColor = System.Drawing.Color.Black
        Me.butModifyDevice.Location = New System.Drawing.Point(138, 161)
        Me.butModifyDevice.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.butModifyDevice.Name = "butModifyDevice"
        Me.butModifyDevice.Size = New System.Drawing.Size(159, 30)
        Me.butModifyDevice.TabIndex = 66
        Me.butModifyDevice.Text = "Update IP/Port"
        Me.butModifyDevice.UseVisualStyleBackColor = True
        '
        'chkDHCP
        '
        Me.chkDHCP.AutoSize = True
        Me.chkDHCP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDHCP.ForeColor = System.Drawing.Color.Black
        Me.chkDHCP.Location = New System.Drawing.Point(388, 539)
        Me.chkDHCP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkDHCP.Name = "chkDHCP"
        Me.chkDHCP.Size = New System.Drawing.Size(118, 21)
        Me.chkDHCP.TabIndex = 58
        Me.chkDHCP.Text = "DHCP Enable"
        Me.chkDHCP.UseVisualStyleBackColor = True
        '
        'btnUid
        '
        Me.btnUid.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUid.ForeColor = System.Drawing.Color.Black
        Me.btnUid.Location = New System.Drawing.Point(101, 80)
        Me.btnUid.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.btnUid.Name = "btnUid"
        Me.btnUid.Size = New System.Drawing.Size(189, 30)
        Me.btnUid.TabIndex = 69
        Me.btnUid.Text = "Update Uid/Pwd"
        Me.btnUid.UseVisualStyleBackColor = True
        '
        'gbxUPx
        '
        Me.gbxUPx.BackColor = System.Drawing.Color.Transparent
        Me.gbxUPx.Controls.Add(Me.btnUid)
        Me.gbxUPx.Controls.Add(Me.txtPass)
        Me.gbxUPx.Controls.Add(Me.lblPass)
        Me.gbxUPx.Controls.Add(Me.txtUsr)
        Me.gbxUPx.Controls.Add(Me.lblUsr)
        Me.gbxUPx.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxUPx.ForeColor = System.Drawing.Color.Blue
        Me.gbxUPx.Location = New System.Drawing.Point(336, 201)
        Me.gbxUPx.Name = "gbxUPx"
        Me.gbxUPx.Size = New System.Drawing.Size(311, 112)
        Me.gbxUPx.TabIndex = 46
        Me.gbxUPx.TabStop = False
        Me.gbxUPx.Text = "UID/PWD Settings"
        '
        'txtPass
        '
        Me.txtPass.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass.ForeColor = System.Drawing.Color.Red
        Me.txtPass.Location = New System.Drawing.Point(101, 51)
        Me.txtPass.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.txtPass.MaxLength = 8
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(189, 25)
        Me.txtPass.TabIndex = 68
        Me.txtPass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPass.UseSystemPasswordChar = True
        '
        'lblPass
        '
        Me.lblPass.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPass.ForeColor = System.Drawing.Color.Black
        Me.lblPass.Location = New System.Drawing.Point(14, 53)
        Me.lblPass.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(83, 20)
        Me.lblPass.TabIndex = 32
        Me.lblPass.Text = "New PWD"
        '
        'txtUsr
        '
        Me.txtUsr.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsr.ForeColor = System.Drawing.Color.Red
        Me.txtUsr.Location = New System.Drawing.Point(101, 23)
        Me.txtUsr.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.txtUsr.MaxLength = 8
        Me.txtUsr.Name = "txtUsr"
        Me.txtUsr.Size = New System.Drawing.Size(189, 25)
        Me.txtUsr.TabIndex = 67
        Me.txtUsr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUsr
        '
        Me.lblUsr.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsr.ForeColor = System.Drawing.Color.Black
        Me.lblUsr.Location = New System.Drawing.Point(14, 26)
        Me.lblUsr.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblUsr.Name = "lblUsr"
        Me.lblUsr.Size = New System.Drawing.Size(83, 20)
        Me.lblUsr.TabIndex = 30
        Me.lblUsr.Text = "New UID"
        '
        'gbxStatic
        '
        Me.gbxStatic.BackColor = System.Drawing.Color.Transparent
        Me.gbxStatic.Controls.Add(Me.lblDataDeafultSubMask)
        Me.gbxStatic.Controls.Add(Me.lblDeafultSubMask)
        Me.gbxStatic.Controls.Add(Me.lblDataDeafultGateway)
        Me.gbxStatic.Controls.Add(Me.lblDeafultGateway)
        Me.gbxStatic.Controls.Add(Me.lblDataStaticIP)
        Me.gbxStatic.Controls.Add(Me.lblStaticIP)
        Me.gbxStatic.Controls.Add(Me.lblDataDhcpTimeout)
        Me.gbxStatic.Controls.Add(Me.lblDhcpTimeout)
        Me.gbxStatic.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxStatic.ForeColor = System.Drawing.Color.Blue
        Me.gbxStatic.Location = New System.Drawing.Point(335, 97)
        Me.gbxStatic.Name = "gbxStatic"
        Me.gbxStatic.Size = New System.Drawing.Size(312, 104)
        Me.gbxStatic.TabIndex = 57
        Me.gbxStatic.TabStop = False
        Me.gbxStatic.Text = "Static Infomation"
        '
        'lblDataDeafultSubMask
        '
        Me.lblDataDeafultSubMask.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataDeafultSubMask.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDeafultSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDeafultSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblDataDeafultSubMask.Location = New System.Drawing.Point(149, 59)
        Me.lblDataDeafultSubMask.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDeafultSubMask.Name = "lblDataDeafultSubMask"
        Me.lblDataDeafultSubMask.Size = New System.Drawing.Size(142, 20)
        Me.lblDataDeafultSubMask.TabIndex = 60
        '
        'lblDeafultSubMask
        '
        Me.lblDeafultSubMask.BackColor = System.Drawing.Color.Transparent
        Me.lblDeafultSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeafultSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblDeafultSubMask.Location = New System.Drawing.Point(10, 60)
        Me.lblDeafultSubMask.Name = "lblDeafultSubMask"
        Me.lblDeafultSubMask.Size = New System.Drawing.Size(130, 20)
        Me.lblDeafultSubMask.TabIndex = 59
        Me.lblDeafultSubMask.Text = "Default SubMask"
        '
        'lblDataDeafultGateway
        '
        Me.lblDataDeafultGateway.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataDeafultGateway.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDeafultGateway.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDeafultGateway.ForeColor = System.Drawing.Color.Black
        Me.lblDataDeafultGateway.Location = New System.Drawing.Point(149, 38)
        Me.lblDataDeafultGateway.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDeafultGateway.Name = "lblDataDeafultGateway"
        Me.lblDataDeafultGateway.Size = New System.Drawing.Size(142, 20)
        Me.lblDataDeafultGateway.TabIndex = 52
        '
        'lblDeafultGateway
        '
        Me.lblDeafultGateway.BackColor = System.Drawing.Color.Transparent
        Me.lblDeafultGateway.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeafultGateway.ForeColor = System.Drawing.Color.Black
        Me.lblDeafultGateway.Location = New System.Drawing.Point(10, 39)
        Me.lblDeafultGateway.Name = "lblDeafultGateway"
        Me.lblDeafultGateway.Size = New System.Drawing.Size(130, 20)
        Me.lblDeafultGateway.TabIndex = 51
        Me.lblDeafultGateway.Text = "Default Gateway"
        '
        'lblDataStaticIP
        '
        Me.lblDataStaticIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataStaticIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataStaticIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataStaticIP.ForeColor = System.Drawing.Color.Black
        Me.lblDataStaticIP.Location = New System.Drawing.Point(149, 17)
        Me.lblDataStaticIP.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataStaticIP.Name = "lblDataStaticIP"
        Me.lblDataStaticIP.Size = New System.Drawing.Size(142, 20)
        Me.lblDataStaticIP.TabIndex = 56
        '
        'lblStaticIP
        '
        Me.lblStaticIP.BackColor = System.Drawing.Color.Transparent
        Me.lblStaticIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaticIP.ForeColor = System.Drawing.Color.Black
        Me.lblStaticIP.Location = New System.Drawing.Point(10, 19)
        Me.lblStaticIP.Name = "lblStaticIP"
        Me.lblStaticIP.Size = New System.Drawing.Size(130, 20)
        Me.lblStaticIP.TabIndex = 55
        Me.lblStaticIP.Text = "Static IP"
        '
        'lblDataDhcpTimeout
        '
        Me.lblDataDhcpTimeout.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataDhcpTimeout.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDhcpTimeout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDhcpTimeout.ForeColor = System.Drawing.Color.Black
        Me.lblDataDhcpTimeout.Location = New System.Drawing.Point(149, 80)
        Me.lblDataDhcpTimeout.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDhcpTimeout.Name = "lblDataDhcpTimeout"
        Me.lblDataDhcpTimeout.Size = New System.Drawing.Size(66, 20)
        Me.lblDataDhcpTimeout.TabIndex = 54
        Me.lblDataDhcpTimeout.Visible = False
        '
        'lblDhcpTimeout
        '
        Me.lblDhcpTimeout.BackColor = System.Drawing.Color.Transparent
        Me.lblDhcpTimeout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDhcpTimeout.ForeColor = System.Drawing.Color.Black
        Me.lblDhcpTimeout.Location = New System.Drawing.Point(10, 80)
        Me.lblDhcpTimeout.Name = "lblDhcpTimeout"
        Me.lblDhcpTimeout.Size = New System.Drawing.Size(130, 20)
        Me.lblDhcpTimeout.TabIndex = 53
        Me.lblDhcpTimeout.Text = "DHCP TimeOut"
        Me.lblDhcpTimeout.Visible = False
        '
        'gbxNetwork
        '
        Me.gbxNetwork.BackColor = System.Drawing.Color.Transparent
        Me.gbxNetwork.Controls.Add(Me.lblDataMAC)
        Me.gbxNetwork.Controls.Add(Me.lblDataPort)
        Me.gbxNetwork.Controls.Add(Me.lblDataIP)
        Me.gbxNetwork.Controls.Add(Me.lblOriMAC)
        Me.gbxNetwork.Controls.Add(Me.lblOriPort)
        Me.gbxNetwork.Controls.Add(Me.lblOriIP)
        Me.gbxNetwork.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxNetwork.ForeColor = System.Drawing.Color.Blue
        Me.gbxNetwork.Location = New System.Drawing.Point(13, 98)
        Me.gbxNetwork.Name = "gbxNetwork"
        Me.gbxNetwork.Size = New System.Drawing.Size(312, 99)
        Me.gbxNetwork.TabIndex = 58
        Me.gbxNetwork.TabStop = False
        Me.gbxNetwork.Text = "Network Infomation"
        '
        'lblDataMAC
        '
        Me.lblDataMAC.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataMAC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataMAC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataMAC.ForeColor = System.Drawing.Color.Black
        Me.lblDataMAC.Location = New System.Drawing.Point(111, 23)
        Me.lblDataMAC.Name = "lblDataMAC"
        Me.lblDataMAC.Size = New System.Drawing.Size(142, 20)
        Me.lblDataMAC.TabIndex = 46
        '
        'lblDataPort
        '
        Me.lblDataPort.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataPort.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataPort.ForeColor = System.Drawing.Color.Black
        Me.lblDataPort.Location = New System.Drawing.Point(111, 67)
        Me.lblDataPort.Name = "lblDataPort"
        Me.lblDataPort.Size = New System.Drawing.Size(66, 20)
        Me.lblDataPort.TabIndex = 45
        '
        'lblDataIP
        '
        Me.lblDataIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataIP.ForeColor = System.Drawing.Color.Black
        Me.lblDataIP.Location = New System.Drawing.Point(111, 45)
        Me.lblDataIP.Name = "lblDataIP"
        Me.lblDataIP.Size = New System.Drawing.Size(142, 20)
        Me.lblDataIP.TabIndex = 44
        '
        'lblOriMAC
        '
        Me.lblOriMAC.BackColor = System.Drawing.Color.Transparent
        Me.lblOriMAC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriMAC.ForeColor = System.Drawing.Color.Black
        Me.lblOriMAC.Location = New System.Drawing.Point(10, 24)
        Me.lblOriMAC.Name = "lblOriMAC"
        Me.lblOriMAC.Size = New System.Drawing.Size(95, 20)
        Me.lblOriMAC.TabIndex = 43
        Me.lblOriMAC.Text = "MAC"
        '
        'lblOriPort
        '
        Me.lblOriPort.BackColor = System.Drawing.Color.Transparent
        Me.lblOriPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriPort.ForeColor = System.Drawing.Color.Black
        Me.lblOriPort.Location = New System.Drawing.Point(10, 68)
        Me.lblOriPort.Name = "lblOriPort"
        Me.lblOriPort.Size = New System.Drawing.Size(95, 20)
        Me.lblOriPort.TabIndex = 42
        Me.lblOriPort.Text = "Port"
        '
        'lblOriIP
        '
        Me.lblOriIP.BackColor = System.Drawing.Color.Transparent
        Me.lblOriIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriIP.ForeColor = System.Drawing.Color.Black
        Me.lblOriIP.Location = New System.Drawing.Point(10, 46)
        Me.lblOriIP.Name = "lblOriIP"
        Me.lblOriIP.Size = New System.Drawing.Size(95, 20)
        Me.lblOriIP.TabIndex = 41
        Me.lblOriIP.Text = "IP Address"
        '
        'lblDataType
        '
        Me.lblDataType.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataType.Font = New System.Drawing.Font("SimSun", 11.25!)
        Me.lblDataType.ForeColor = System.Drawing.Color.Black
        Me.lblDataType.Location = New System.Drawing.Point(71, 52)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(232, 20)
        Me.lblDataType.TabIndex = 60
        '
        'lblOriType
        '
        Me.lblOriType.BackColor = System.Drawing.Color.Transparent
        Me.lblOriType.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriType.ForeColor = System.Drawing.Color.Black
        Me.lblOriType.Location = New System.Drawing.Point(18, 53)
        Me.lblOriType.Name = "lblOriType"
        Me.lblOriType.Size = New System.Drawing.Size(47, 20)
        Me.lblOriType.TabIndex = 59
        Me.lblOriType.Text = "Type:"
        '
        'panTitle
        '
        Me.panTitle.BackColor = System.Drawing.Color.Transparent
        Me.panTitle.Controls.Add(Me.picXXX)
        Me.panTitle.Controls.Add(Me.lblTitle)
        Me.panTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTitle.Location = New System.Drawing.Point(0, 0)
        Me.panTitle.Name = "panTitle"
        Me.panTitle.Size = New System.Drawing.Size(660, 62)
        Me.panTitle.TabIndex = 64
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
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'picExit
        '
        Me.picExit.Image = CType(resources.GetObject("picExit.Image"), System.Drawing.Image)
        Me.picExit.Location = New System.Drawing.Point(615, 22)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(20, 20)
        Me.picExit.TabIndex = 71
        Me.picExit.TabStop = False
        '
        'gbxDNSRegister
        '
        Me.gbxDNSRegister.BackColor = System.Drawing.Color.Transparent
        Me.gbxDNSRegister.Controls.Add(Me.btnDNSRegister)
        Me.gbxDNSRegister.Controls.Add(Me.cbxDNSRegister)
        Me.gbxDNSRegister.Controls.Add(Me.lblDNSRegister)
        Me.gbxDNSRegister.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDNSRegister.ForeColor = System.Drawing.Color.Blue
        Me.gbxDNSRegister.Location = New System.Drawing.Point(336, 282)
        Me.gbxDNSRegister.Name = "gbxDNSRegister"
        Me.gbxDNSRegister.Size = New System.Drawing.Size(312, 56)
        Me.gbxDNSRegister.TabIndex = 72
        Me.gbxDNSRegister.TabStop = False
        Me.gbxDNSRegister.Text = "DNS Register Settings"
        Me.gbxDNSRegister.Visible = False
        '
        'btnDNSRegister
        '
        Me.btnDNSRegister.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDNSRegister.ForeColor = System.Drawing.Color.Black
        Me.btnDNSRegister.Location = New System.Drawing.Point(216, 18)
        Me.btnDNSRegister.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.btnDNSRegister.Name = "btnDNSRegister"
        Me.btnDNSRegister.Size = New System.Drawing.Size(84, 30)
        Me.btnDNSRegister.TabIndex = 70
        Me.btnDNSRegister.Text = "Update"
        Me.btnDNSRegister.UseVisualStyleBackColor = True
        '
        'cbxDNSRegister
        '
        Me.cbxDNSRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDNSRegister.FormattingEnabled = True
        Me.cbxDNSRegister.Items.AddRange(New Object() {"YES", "NO"})
        Me.cbxDNSRegister.Location = New System.Drawing.Point(118, 20)
        Me.cbxDNSRegister.Name = "cbxDNSRegister"
        Me.cbxDNSRegister.Size = New System.Drawing.Size(89, 25)
        Me.cbxDNSRegister.TabIndex = 32
        '
        'lblDNSRegister
        '
        Me.lblDNSRegister.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNSRegister.ForeColor = System.Drawing.Color.Black
        Me.lblDNSRegister.Location = New System.Drawing.Point(14, 24)
        Me.lblDNSRegister.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblDNSRegister.Name = "lblDNSRegister"
        Me.lblDNSRegister.Size = New System.Drawing.Size(135, 20)
        Me.lblDNSRegister.TabIndex = 31
        Me.lblDNSRegister.Text = "DNS Register"
        '
        'lblCamName
        '
        Me.lblCamName.BackColor = System.Drawing.Color.Transparent
        Me.lblCamName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCamName.ForeColor = System.Drawing.Color.Black
        Me.lblCamName.Location = New System.Drawing.Point(18, 75)
        Me.lblCamName.Name = "lblCamName"
        Me.lblCamName.Size = New System.Drawing.Size(59, 20)
        Me.lblCamName.TabIndex = 74
        Me.lblCamName.Text = "Name:"
        '
        'txtCamName
        '
        Me.txtCamName.BackColor = System.Drawing.Color.White
        Me.txtCamName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCamName.ForeColor = System.Drawing.Color.Black
        Me.txtCamName.Location = New System.Drawing.Point(71, 73)
        Me.txtCamName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCamName.MaxLength = 20
        Me.txtCamName.Name = "txtCamName"
        Me.txtCamName.Size = New System.Drawing.Size(157, 25)
        Me.txtCamName.TabIndex = 75
        '
        'btnUpdateName
        '
        Me.btnUpdateName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateName.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateName.Location = New System.Drawing.Point(235, 73)
        Me.btnUpdateName.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.btnUpdateName.Name = "btnUpdateName"
        Me.btnUpdateName.Size = New System.Drawing.Size(69, 25)
        Me.btnUpdateName.TabIndex = 77
        Me.btnUpdateName.Text = "Update"
        Me.btnUpdateName.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Location = New System.Drawing.Point(484, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(120, 55)
        Me.picLogo.TabIndex = 165
        Me.picLogo.TabStop = False
        '
        'gbxBaudrate
        '
        Me.gbxBaudrate.BackColor = System.Drawing.Color.Transparent
        Me.gbxBaudrate.Controls.Add(Me.btnBaudrate)
        Me.gbxBaudrate.Controls.Add(Me.cbxBaudrate)
        Me.gbxBaudrate.Controls.Add(Me.lblBaudrate)
        Me.gbxBaudrate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxBaudrate.ForeColor = System.Drawing.Color.Blue
        Me.gbxBaudrate.Location = New System.Drawing.Point(336, 348)
        Me.gbxBaudrate.Name = "gbxBaudrate"
        Me.gbxBaudrate.Size = New System.Drawing.Size(312, 56)
        Me.gbxBaudrate.TabIndex = 166
        Me.gbxBaudrate.TabStop = False
        Me.gbxBaudrate.Text = "Baudrate Settings"
        '
        'btnBaudrate
        '
        Me.btnBaudrate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBaudrate.ForeColor = System.Drawing.Color.Black
        Me.btnBaudrate.Location = New System.Drawing.Point(216, 18)
        Me.btnBaudrate.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.btnBaudrate.Name = "btnBaudrate"
        Me.btnBaudrate.Size = New System.Drawing.Size(84, 30)
        Me.btnBaudrate.TabIndex = 70
        Me.btnBaudrate.Text = "Update"
        Me.btnBaudrate.UseVisualStyleBackColor = True
        '
        'cbxBaudrate
        '
        Me.cbxBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBaudrate.FormattingEnabled = True
        Me.cbxBaudrate.Items.AddRange(New Object() {"2400", "4800", "9600"})
        Me.cbxBaudrate.Location = New System.Drawing.Point(118, 20)
        Me.cbxBaudrate.Name = "cbxBaudrate"
        Me.cbxBaudrate.Size = New System.Drawing.Size(89, 25)
        Me.cbxBaudrate.TabIndex = 32
        '
        'lblBaudrate
        '
        Me.lblBaudrate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaudrate.ForeColor = System.Drawing.Color.Black
        Me.lblBaudrate.Location = New System.Drawing.Point(14, 24)
        Me.lblBaudrate.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(100, 20)
        Me.lblBaudrate.TabIndex = 31
        Me.lblBaudrate.Text = "Baudrate"
        '
        'btnCGI_IpSet
        '
        Me.btnCGI_IpSet.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCGI_IpSet.ForeColor = System.Drawing.Color.Black
        Me.btnCGI_IpSet.Location = New System.Drawing.Point(14, 160)
        Me.btnCGI_IpSet.Margin = New System.Windows.Forms.Padding(6, 2, 6, 2)
        Me.btnCGI_IpSet.Name = "btnCGI_IpSet"
        Me.btnCGI_IpSet.Size = New System.Drawing.Size(95, 30)
        Me.btnCGI_IpSet.TabIndex = 113
        Me.btnCGI_IpSet.Text = "Web CGI"
        Me.btnCGI_IpSet.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.s_NoLogo
        Me.ClientSize = New System.Drawing.Size(660, 420)
        Me.Controls.Add(Me.gbxStatic)
        Me.Controls.Add(Me.gbxUPx)
        Me.Controls.Add(Me.gbxBaudrate)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.btnUpdateName)
        Me.Controls.Add(Me.txtCamName)
        Me.Controls.Add(Me.lblCamName)
        Me.Controls.Add(Me.chkDHCP)
        Me.Controls.Add(Me.gbxDNSRegister)
        Me.Controls.Add(Me.picExit)
        Me.Controls.Add(Me.lblDataType)
        Me.Controls.Add(Me.lblOriType)
        Me.Controls.Add(Me.gbxNetwork)
        Me.Controls.Add(Me.gbxIPort)
        Me.Controls.Add(Me.panTitle)
        Me.Font = New System.Drawing.Font("SimSun", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Setting"
        Me.gbxIPort.ResumeLayout(False)
        Me.gbxIPort.PerformLayout()
        Me.pnlLock.ResumeLayout(False)
        Me.pnlLock.PerformLayout()
        Me.gbxUPx.ResumeLayout(False)
        Me.gbxUPx.PerformLayout()
        Me.gbxStatic.ResumeLayout(False)
        Me.gbxNetwork.ResumeLayout(False)
        Me.panTitle.ResumeLayout(False)
        CType(Me.picXXX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDNSRegister.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxBaudrate.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxIPort As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewPort As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGateway_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP_0 As System.Windows.Forms.TextBox
    Friend WithEvents lblGateWay As System.Windows.Forms.Label
    Friend WithEvents butModifyDevice As System.Windows.Forms.Button
    Friend WithEvents chkDHCP As System.Windows.Forms.CheckBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents btnUid As System.Windows.Forms.Button
    Friend WithEvents gbxUPx As System.Windows.Forms.GroupBox
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents txtUsr As System.Windows.Forms.TextBox
    Friend WithEvents lblUsr As System.Windows.Forms.Label
    Friend WithEvents gbxStatic As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataDeafultGateway As System.Windows.Forms.Label
    Friend WithEvents lblDeafultGateway As System.Windows.Forms.Label
    Friend WithEvents lblDataStaticIP As System.Windows.Forms.Label
    Friend WithEvents lblStaticIP As System.Windows.Forms.Label
    Friend WithEvents lblDataDhcpTimeout As System.Windows.Forms.Label
    Friend WithEvents lblDhcpTimeout As System.Windows.Forms.Label
    Friend WithEvents gbxNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataMAC As System.Windows.Forms.Label
    Friend WithEvents lblDataPort As System.Windows.Forms.Label
    Friend WithEvents lblDataIP As System.Windows.Forms.Label
    Friend WithEvents lblOriMAC As System.Windows.Forms.Label
    Friend WithEvents lblOriPort As System.Windows.Forms.Label
    Friend WithEvents lblOriIP As System.Windows.Forms.Label
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents lblOriType As System.Windows.Forms.Label
    Friend WithEvents panTitle As System.Windows.Forms.Panel
    Friend WithEvents picXXX As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents gbxDNSRegister As System.Windows.Forms.GroupBox
    Friend WithEvents cbxDNSRegister As System.Windows.Forms.ComboBox
    Friend WithEvents lblDNSRegister As System.Windows.Forms.Label
    Friend WithEvents btnDNSRegister As System.Windows.Forms.Button
    Friend WithEvents txtSubMask_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubMask_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubMask_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSubMask_0 As System.Windows.Forms.TextBox
    Friend WithEvents lblSubMask As System.Windows.Forms.Label
    Friend WithEvents lblDataDeafultSubMask As System.Windows.Forms.Label
    Friend WithEvents lblDeafultSubMask As System.Windows.Forms.Label
    Friend WithEvents lblCamName As System.Windows.Forms.Label
    Friend WithEvents txtCamName As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateName As System.Windows.Forms.Button
    Friend WithEvents pnlLock As System.Windows.Forms.Panel
    Friend WithEvents rdoStatic As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDHCP As System.Windows.Forms.RadioButton
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents gbxBaudrate As System.Windows.Forms.GroupBox
    Friend WithEvents btnBaudrate As System.Windows.Forms.Button
    Friend WithEvents cbxBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents btnCGI_IpSet As System.Windows.Forms.Button
End Class
