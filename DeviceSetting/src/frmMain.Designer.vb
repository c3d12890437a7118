Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.imgLst16 = New System.Windows.Forms.ImageList(Me.components)
        Me.gbLang = New System.Windows.Forms.GroupBox
        Me.lblMsg14 = New System.Windows.Forms.Label
        Me.lblMsg13 = New System.Windows.Forms.Label
        Me.lblMsg12 = New System.Windows.Forms.Label
        Me.lblMsg11 = New System.Windows.Forms.Label
        Me.lblMsg10 = New System.Windows.Forms.Label
        Me.lblMsg9 = New System.Windows.Forms.Label
        Me.lblMsg8 = New System.Windows.Forms.Label
        Me.lblCol15 = New System.Windows.Forms.Label
        Me.lblMsg7 = New System.Windows.Forms.Label
        Me.lblMsg6 = New System.Windows.Forms.Label
        Me.lblMsg5 = New System.Windows.Forms.Label
        Me.lblMsg4 = New System.Windows.Forms.Label
        Me.lblCol14 = New System.Windows.Forms.Label
        Me.lblCol13 = New System.Windows.Forms.Label
        Me.lblCol12 = New System.Windows.Forms.Label
        Me.lblCol11 = New System.Windows.Forms.Label
        Me.lblPwd = New System.Windows.Forms.Label
        Me.lblUid = New System.Windows.Forms.Label
        Me.lblCol10 = New System.Windows.Forms.Label
        Me.lblMsg3 = New System.Windows.Forms.Label
        Me.lblMsg2 = New System.Windows.Forms.Label
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.lblCol9 = New System.Windows.Forms.Label
        Me.lblCol8 = New System.Windows.Forms.Label
        Me.lblCol7 = New System.Windows.Forms.Label
        Me.lblCol6 = New System.Windows.Forms.Label
        Me.lblCol5 = New System.Windows.Forms.Label
        Me.lblCol4 = New System.Windows.Forms.Label
        Me.lblCol3 = New System.Windows.Forms.Label
        Me.lblCol2 = New System.Windows.Forms.Label
        Me.lblCol1 = New System.Windows.Forms.Label
        Me.lblCol0 = New System.Windows.Forms.Label
        Me.lblMsg0 = New System.Windows.Forms.Label
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.tlpBg0 = New System.Windows.Forms.TableLayoutPanel
        Me.btnFwUpdate = New System.Windows.Forms.Button
        Me.tlpBg1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblClock = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblLockCount = New System.Windows.Forms.Label
        Me.tlpLogo = New System.Windows.Forms.TableLayoutPanel
        Me.picMax = New System.Windows.Forms.PictureBox
        Me.picIco = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picMin = New System.Windows.Forms.PictureBox
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.lblOriType = New System.Windows.Forms.Label
        Me.lblDataType = New System.Windows.Forms.Label
        Me.btnExportLang = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.btnCMS = New System.Windows.Forms.Button
        Me.gbxLinkInfo = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lvwDevCount = New System.Windows.Forms.ListView
        Me.colType = New System.Windows.Forms.ColumnHeader
        Me.colCount = New System.Windows.Forms.ColumnHeader
        Me.lblDevCount = New System.Windows.Forms.Label
        Me.lblDataDevCount = New System.Windows.Forms.Label
        Me.gbxNetwork = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblDataPort = New System.Windows.Forms.Label
        Me.lblDataMAC = New System.Windows.Forms.Label
        Me.lblDataIP = New System.Windows.Forms.Label
        Me.lblOriMAC = New System.Windows.Forms.Label
        Me.lblOriIP = New System.Windows.Forms.Label
        Me.lblOriPort = New System.Windows.Forms.Label
        Me.btnFix = New System.Windows.Forms.Button
        Me.cbxLanguage = New System.Windows.Forms.ComboBox
        Me.gbxStatic = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblDataDhcpTimeout = New System.Windows.Forms.Label
        Me.lblDataDeafultSubMask = New System.Windows.Forms.Label
        Me.lblStaticIP = New System.Windows.Forms.Label
        Me.lblDataDeafultGateway = New System.Windows.Forms.Label
        Me.lblDeafultSubMask = New System.Windows.Forms.Label
        Me.lblDataStaticIP = New System.Windows.Forms.Label
        Me.lblDeafultGateway = New System.Windows.Forms.Label
        Me.lblDhcpTimeout = New System.Windows.Forms.Label
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.gbxWAN = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblDataDNSRegister = New System.Windows.Forms.Label
        Me.lblDomainName = New System.Windows.Forms.Label
        Me.lblDNSRegister = New System.Windows.Forms.Label
        Me.lblDataDomainName = New System.Windows.Forms.Label
        Me.lblDataPortNumber = New System.Windows.Forms.Label
        Me.lblPortNumber = New System.Windows.Forms.Label
        Me.btnReload = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnModifyDevice = New System.Windows.Forms.Button
        Me.tpgDev = New System.Windows.Forms.TabControl
        Me.pgDev = New System.Windows.Forms.TabPage
        Me.lvwDevices = New DeviceSetting.ListViewNF
        Me.cohType = New System.Windows.Forms.ColumnHeader
        Me.cohIP = New System.Windows.Forms.ColumnHeader
        Me.cohPort = New System.Windows.Forms.ColumnHeader
        Me.cohMac = New System.Windows.Forms.ColumnHeader
        Me.cohStaticIP = New System.Windows.Forms.ColumnHeader
        Me.cohDeafultGateway = New System.Windows.Forms.ColumnHeader
        Me.cohDHCP_TimeOut = New System.Windows.Forms.ColumnHeader
        Me.cohDNS = New System.Windows.Forms.ColumnHeader
        Me.cohWanDN = New System.Windows.Forms.ColumnHeader
        Me.cohWanPN = New System.Windows.Forms.ColumnHeader
        Me.cohSubMask = New System.Windows.Forms.ColumnHeader
        Me.cohName = New System.Windows.Forms.ColumnHeader
        Me.cohMapNo = New System.Windows.Forms.ColumnHeader
        Me.cohFwVer = New System.Windows.Forms.ColumnHeader
        Me.cohFlashCount = New System.Windows.Forms.ColumnHeader
        Me.coBaudrate = New System.Windows.Forms.ColumnHeader
        Me.pgMtcst = New System.Windows.Forms.TabPage
        Me.lvwMtcst = New DeviceSetting.ListViewNF
        Me.colMac = New System.Windows.Forms.ColumnHeader
        Me.colUniPort = New System.Windows.Forms.ColumnHeader
        Me.colEnable = New System.Windows.Forms.ColumnHeader
        Me.colJoinIP = New System.Windows.Forms.ColumnHeader
        Me.colVdoPort = New System.Windows.Forms.ColumnHeader
        Me.colSapName = New System.Windows.Forms.ColumnHeader
        Me.colFps = New System.Windows.Forms.ColumnHeader
        Me.btnExpansion = New System.Windows.Forms.Button
        Me.btnSetNameToMac = New System.Windows.Forms.Button
        Me.tmrUpdateUI = New System.Windows.Forms.Timer(Me.components)
        Me.gbLang.SuspendLayout()
        Me.tlpBg0.SuspendLayout()
        Me.tlpBg1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpLogo.SuspendLayout()
        CType(Me.picMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxLinkInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxNetwork.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.gbxStatic.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.gbxWAN.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tpgDev.SuspendLayout()
        Me.pgDev.SuspendLayout()
        Me.pgMtcst.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 1000
        '
        'imgLst16
        '
        Me.imgLst16.ImageStream = CType(resources.GetObject("imgLst16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst16.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst16.Images.SetKeyName(0, "Unlock.png")
        Me.imgLst16.Images.SetKeyName(1, "lock.png")
        '
        'gbLang
        '
        Me.gbLang.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gbLang.Controls.Add(Me.lblMsg14)
        Me.gbLang.Controls.Add(Me.lblMsg13)
        Me.gbLang.Controls.Add(Me.lblMsg12)
        Me.gbLang.Controls.Add(Me.lblMsg11)
        Me.gbLang.Controls.Add(Me.lblMsg10)
        Me.gbLang.Controls.Add(Me.lblMsg9)
        Me.gbLang.Controls.Add(Me.lblMsg8)
        Me.gbLang.Controls.Add(Me.lblCol15)
        Me.gbLang.Controls.Add(Me.lblMsg7)
        Me.gbLang.Controls.Add(Me.lblMsg6)
        Me.gbLang.Controls.Add(Me.lblMsg5)
        Me.gbLang.Controls.Add(Me.lblMsg4)
        Me.gbLang.Controls.Add(Me.lblCol14)
        Me.gbLang.Controls.Add(Me.lblCol13)
        Me.gbLang.Controls.Add(Me.lblCol12)
        Me.gbLang.Controls.Add(Me.lblCol11)
        Me.gbLang.Controls.Add(Me.lblPwd)
        Me.gbLang.Controls.Add(Me.lblUid)
        Me.gbLang.Controls.Add(Me.lblCol10)
        Me.gbLang.Controls.Add(Me.lblMsg3)
        Me.gbLang.Controls.Add(Me.lblMsg2)
        Me.gbLang.Controls.Add(Me.lblMsg1)
        Me.gbLang.Controls.Add(Me.lblCol9)
        Me.gbLang.Controls.Add(Me.lblCol8)
        Me.gbLang.Controls.Add(Me.lblCol7)
        Me.gbLang.Controls.Add(Me.lblCol6)
        Me.gbLang.Controls.Add(Me.lblCol5)
        Me.gbLang.Controls.Add(Me.lblCol4)
        Me.gbLang.Controls.Add(Me.lblCol3)
        Me.gbLang.Controls.Add(Me.lblCol2)
        Me.gbLang.Controls.Add(Me.lblCol1)
        Me.gbLang.Controls.Add(Me.lblCol0)
        Me.gbLang.Controls.Add(Me.lblMsg0)
        Me.gbLang.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLang.Location = New System.Drawing.Point(125, 392)
        Me.gbLang.Name = "gbLang"
        Me.gbLang.Size = New System.Drawing.Size(635, 120)
        Me.gbLang.TabIndex = 73
        Me.gbLang.TabStop = False
        Me.gbLang.Visible = False
        '
        'lblMsg14
        '
        Me.lblMsg14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg14.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg14.Location = New System.Drawing.Point(455, 21)
        Me.lblMsg14.Name = "lblMsg14"
        Me.lblMsg14.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg14.TabIndex = 30
        Me.lblMsg14.Text = "FPS"
        '
        'lblMsg13
        '
        Me.lblMsg13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg13.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg13.Location = New System.Drawing.Point(366, 96)
        Me.lblMsg13.Name = "lblMsg13"
        Me.lblMsg13.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg13.TabIndex = 29
        Me.lblMsg13.Text = "Sap Name"
        '
        'lblMsg12
        '
        Me.lblMsg12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg12.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg12.Location = New System.Drawing.Point(366, 81)
        Me.lblMsg12.Name = "lblMsg12"
        Me.lblMsg12.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg12.TabIndex = 28
        Me.lblMsg12.Text = "Video Port"
        '
        'lblMsg11
        '
        Me.lblMsg11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg11.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg11.Location = New System.Drawing.Point(366, 66)
        Me.lblMsg11.Name = "lblMsg11"
        Me.lblMsg11.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg11.TabIndex = 27
        Me.lblMsg11.Text = "Join IP"
        '
        'lblMsg10
        '
        Me.lblMsg10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg10.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg10.Location = New System.Drawing.Point(366, 51)
        Me.lblMsg10.Name = "lblMsg10"
        Me.lblMsg10.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg10.TabIndex = 26
        Me.lblMsg10.Text = "Enable"
        '
        'lblMsg9
        '
        Me.lblMsg9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg9.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg9.Location = New System.Drawing.Point(366, 36)
        Me.lblMsg9.Name = "lblMsg9"
        Me.lblMsg9.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg9.TabIndex = 25
        Me.lblMsg9.Text = "Unicast Port"
        '
        'lblMsg8
        '
        Me.lblMsg8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg8.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg8.Location = New System.Drawing.Point(366, 21)
        Me.lblMsg8.Name = "lblMsg8"
        Me.lblMsg8.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg8.TabIndex = 24
        Me.lblMsg8.Text = "MAC"
        '
        'lblCol15
        '
        Me.lblCol15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol15.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol15.Location = New System.Drawing.Point(188, 66)
        Me.lblCol15.Name = "lblCol15"
        Me.lblCol15.Size = New System.Drawing.Size(83, 15)
        Me.lblCol15.TabIndex = 23
        Me.lblCol15.Text = "Baudrate"
        '
        'lblMsg7
        '
        Me.lblMsg7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg7.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg7.Location = New System.Drawing.Point(277, 96)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg7.TabIndex = 22
        Me.lblMsg7.Text = "Count"
        '
        'lblMsg6
        '
        Me.lblMsg6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg6.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg6.Location = New System.Drawing.Point(277, 81)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg6.TabIndex = 21
        Me.lblMsg6.Text = "Type"
        '
        'lblMsg5
        '
        Me.lblMsg5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg5.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg5.Location = New System.Drawing.Point(277, 66)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg5.TabIndex = 20
        Me.lblMsg5.Text = "Close"
        '
        'lblMsg4
        '
        Me.lblMsg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg4.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg4.Location = New System.Drawing.Point(277, 51)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg4.TabIndex = 19
        Me.lblMsg4.Text = "Expand"
        '
        'lblCol14
        '
        Me.lblCol14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol14.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol14.Location = New System.Drawing.Point(188, 51)
        Me.lblCol14.Name = "lblCol14"
        Me.lblCol14.Size = New System.Drawing.Size(83, 15)
        Me.lblCol14.TabIndex = 18
        Me.lblCol14.Text = "Flash Time"
        '
        'lblCol13
        '
        Me.lblCol13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol13.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol13.Location = New System.Drawing.Point(188, 36)
        Me.lblCol13.Name = "lblCol13"
        Me.lblCol13.Size = New System.Drawing.Size(83, 15)
        Me.lblCol13.TabIndex = 17
        Me.lblCol13.Text = "Fw Ver"
        '
        'lblCol12
        '
        Me.lblCol12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol12.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol12.Location = New System.Drawing.Point(188, 21)
        Me.lblCol12.Name = "lblCol12"
        Me.lblCol12.Size = New System.Drawing.Size(83, 15)
        Me.lblCol12.TabIndex = 16
        Me.lblCol12.Text = "Mappin NO"
        '
        'lblCol11
        '
        Me.lblCol11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol11.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol11.Location = New System.Drawing.Point(99, 96)
        Me.lblCol11.Name = "lblCol11"
        Me.lblCol11.Size = New System.Drawing.Size(83, 15)
        Me.lblCol11.TabIndex = 15
        Me.lblCol11.Text = "Device Name"
        '
        'lblPwd
        '
        Me.lblPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPwd.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPwd.Location = New System.Drawing.Point(542, 36)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(83, 15)
        Me.lblPwd.TabIndex = 14
        Me.lblPwd.Text = "PWD"
        '
        'lblUid
        '
        Me.lblUid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUid.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUid.Location = New System.Drawing.Point(542, 21)
        Me.lblUid.Name = "lblUid"
        Me.lblUid.Size = New System.Drawing.Size(83, 15)
        Me.lblUid.TabIndex = 13
        Me.lblUid.Text = "UID"
        '
        'lblCol10
        '
        Me.lblCol10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol10.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol10.Location = New System.Drawing.Point(99, 81)
        Me.lblCol10.Name = "lblCol10"
        Me.lblCol10.Size = New System.Drawing.Size(83, 15)
        Me.lblCol10.TabIndex = 12
        Me.lblCol10.Text = "Default SubMask"
        '
        'lblMsg3
        '
        Me.lblMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg3.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg3.Location = New System.Drawing.Point(277, 36)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg3.TabIndex = 11
        Me.lblMsg3.Text = "Are you sure to do reset device?"
        '
        'lblMsg2
        '
        Me.lblMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg2.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(277, 21)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg2.TabIndex = 11
        Me.lblMsg2.Text = "Exit Program?"
        '
        'lblMsg1
        '
        Me.lblMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg1.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(188, 96)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg1.TabIndex = 11
        Me.lblMsg1.Text = "No Network Service!!"
        '
        'lblCol9
        '
        Me.lblCol9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol9.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol9.Location = New System.Drawing.Point(99, 66)
        Me.lblCol9.Name = "lblCol9"
        Me.lblCol9.Size = New System.Drawing.Size(83, 15)
        Me.lblCol9.TabIndex = 10
        Me.lblCol9.Text = "Port NO."
        '
        'lblCol8
        '
        Me.lblCol8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol8.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol8.Location = New System.Drawing.Point(99, 51)
        Me.lblCol8.Name = "lblCol8"
        Me.lblCol8.Size = New System.Drawing.Size(83, 15)
        Me.lblCol8.TabIndex = 9
        Me.lblCol8.Text = "Domain Name"
        '
        'lblCol7
        '
        Me.lblCol7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol7.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol7.Location = New System.Drawing.Point(99, 36)
        Me.lblCol7.Name = "lblCol7"
        Me.lblCol7.Size = New System.Drawing.Size(83, 15)
        Me.lblCol7.TabIndex = 8
        Me.lblCol7.Text = "USE DNS Register"
        '
        'lblCol6
        '
        Me.lblCol6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol6.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol6.Location = New System.Drawing.Point(99, 21)
        Me.lblCol6.Name = "lblCol6"
        Me.lblCol6.Size = New System.Drawing.Size(83, 15)
        Me.lblCol6.TabIndex = 7
        Me.lblCol6.Text = "DHCP TimeOut"
        '
        'lblCol5
        '
        Me.lblCol5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol5.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol5.Location = New System.Drawing.Point(11, 96)
        Me.lblCol5.Name = "lblCol5"
        Me.lblCol5.Size = New System.Drawing.Size(83, 15)
        Me.lblCol5.TabIndex = 6
        Me.lblCol5.Text = "Default Gateway"
        '
        'lblCol4
        '
        Me.lblCol4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol4.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol4.Location = New System.Drawing.Point(11, 81)
        Me.lblCol4.Name = "lblCol4"
        Me.lblCol4.Size = New System.Drawing.Size(83, 15)
        Me.lblCol4.TabIndex = 5
        Me.lblCol4.Text = "Static IP"
        '
        'lblCol3
        '
        Me.lblCol3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol3.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol3.Location = New System.Drawing.Point(11, 66)
        Me.lblCol3.Name = "lblCol3"
        Me.lblCol3.Size = New System.Drawing.Size(83, 15)
        Me.lblCol3.TabIndex = 4
        Me.lblCol3.Text = "MAC"
        '
        'lblCol2
        '
        Me.lblCol2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol2.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol2.Location = New System.Drawing.Point(11, 51)
        Me.lblCol2.Name = "lblCol2"
        Me.lblCol2.Size = New System.Drawing.Size(83, 15)
        Me.lblCol2.TabIndex = 3
        Me.lblCol2.Text = "Port"
        '
        'lblCol1
        '
        Me.lblCol1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol1.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol1.Location = New System.Drawing.Point(11, 36)
        Me.lblCol1.Name = "lblCol1"
        Me.lblCol1.Size = New System.Drawing.Size(83, 15)
        Me.lblCol1.TabIndex = 2
        Me.lblCol1.Text = "IP Address"
        '
        'lblCol0
        '
        Me.lblCol0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol0.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol0.Location = New System.Drawing.Point(11, 21)
        Me.lblCol0.Name = "lblCol0"
        Me.lblCol0.Size = New System.Drawing.Size(83, 15)
        Me.lblCol0.TabIndex = 1
        Me.lblCol0.Text = "Type"
        '
        'lblMsg0
        '
        Me.lblMsg0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg0.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg0.Location = New System.Drawing.Point(188, 81)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(83, 15)
        Me.lblMsg0.TabIndex = 0
        Me.lblMsg0.Text = "Devices Setting"
        '
        'btnExport
        '
        Me.btnExport.BackgroundImage = My.Resources.Resources.VBar
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnExport, 3)
        Me.btnExport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExport.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExport.Location = New System.Drawing.Point(591, 266)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(1)
        Me.btnExport.Name = "btnExport"
        Me.tlpBg0.SetRowSpan(Me.btnExport, 2)
        Me.btnExport.Size = New System.Drawing.Size(58, 58)
        Me.btnExport.TabIndex = 77
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipMain.SetToolTip(Me.btnExport, "Export")
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackgroundImage = My.Resources.Resources.VBar
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImport.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.White
        Me.btnImport.Image = My.Resources.Resources.ImPort
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImport.Location = New System.Drawing.Point(526, 266)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(1)
        Me.btnImport.Name = "btnImport"
        Me.tlpBg0.SetRowSpan(Me.btnImport, 2)
        Me.btnImport.Size = New System.Drawing.Size(63, 58)
        Me.btnImport.TabIndex = 76
        Me.btnImport.Text = "Import"
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipMain.SetToolTip(Me.btnImport, "Import")
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'tlpBg0
        '
        Me.tlpBg0.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpBg0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.ColumnCount = 14
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpBg0.Controls.Add(Me.btnFwUpdate, 5, 4)
        Me.tlpBg0.Controls.Add(Me.tlpBg1, 0, 6)
        Me.tlpBg0.Controls.Add(Me.tlpLogo, 0, 0)
        Me.tlpBg0.Controls.Add(Me.btnExport, 10, 3)
        Me.tlpBg0.Controls.Add(Me.gbxLinkInfo, 9, 1)
        Me.tlpBg0.Controls.Add(Me.btnImport, 9, 3)
        Me.tlpBg0.Controls.Add(Me.gbxNetwork, 1, 1)
        Me.tlpBg0.Controls.Add(Me.btnFix, 3, 4)
        Me.tlpBg0.Controls.Add(Me.cbxLanguage, 7, 4)
        Me.tlpBg0.Controls.Add(Me.gbxStatic, 5, 1)
        Me.tlpBg0.Controls.Add(Me.lblLanguage, 7, 3)
        Me.tlpBg0.Controls.Add(Me.gbxWAN, 1, 2)
        Me.tlpBg0.Controls.Add(Me.btnReload, 1, 3)
        Me.tlpBg0.Controls.Add(Me.btnConnect, 1, 4)
        Me.tlpBg0.Controls.Add(Me.btnReset, 3, 3)
        Me.tlpBg0.Controls.Add(Me.btnModifyDevice, 5, 3)
        Me.tlpBg0.Controls.Add(Me.tpgDev, 1, 5)
        Me.tlpBg0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBg0.Location = New System.Drawing.Point(0, 0)
        Me.tlpBg0.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBg0.Name = "tlpBg0"
        Me.tlpBg0.RowCount = 7
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg0.Size = New System.Drawing.Size(660, 540)
        Me.tlpBg0.TabIndex = 82
        '
        'btnFwUpdate
        '
        Me.btnFwUpdate.BackgroundImage = CType(resources.GetObject("btnFwUpdate.BackgroundImage"), System.Drawing.Image)
        Me.btnFwUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnFwUpdate, 2)
        Me.btnFwUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFwUpdate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFwUpdate.ForeColor = System.Drawing.Color.White
        Me.btnFwUpdate.Location = New System.Drawing.Point(266, 296)
        Me.btnFwUpdate.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFwUpdate.Name = "btnFwUpdate"
        Me.btnFwUpdate.Size = New System.Drawing.Size(128, 28)
        Me.btnFwUpdate.TabIndex = 80
        Me.btnFwUpdate.Text = "Fw Update"
        Me.btnFwUpdate.UseVisualStyleBackColor = True
        '
        'tlpBg1
        '
        Me.tlpBg1.BackgroundImage = My.Resources.Resources.bg1
        Me.tlpBg1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg1.ColumnCount = 23
        Me.tlpBg0.SetColumnSpan(Me.tlpBg1, 14)
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262949!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.263475!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262949!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.262853!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpBg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpBg1.Controls.Add(Me.lblClock, 2, 1)
        Me.tlpBg1.Controls.Add(Me.PictureBox1, 1, 1)
        Me.tlpBg1.Controls.Add(Me.lblVersion, 11, 1)
        Me.tlpBg1.Controls.Add(Me.PictureBox2, 6, 1)
        Me.tlpBg1.Controls.Add(Me.lblLockCount, 7, 1)
        Me.tlpBg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBg1.Location = New System.Drawing.Point(0, 505)
        Me.tlpBg1.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpBg1.Name = "tlpBg1"
        Me.tlpBg1.RowCount = 3
        Me.tlpBg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpBg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.tlpBg1.Size = New System.Drawing.Size(660, 35)
        Me.tlpBg1.TabIndex = 83
        '
        'lblClock
        '
        Me.lblClock.BackColor = System.Drawing.Color.Transparent
        Me.tlpBg1.SetColumnSpan(Me.lblClock, 4)
        Me.lblClock.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClock.Location = New System.Drawing.Point(40, 13)
        Me.lblClock.Margin = New System.Windows.Forms.Padding(3)
        Me.lblClock.Name = "lblClock"
        Me.lblClock.Size = New System.Drawing.Size(122, 16)
        Me.lblClock.TabIndex = 67
        Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(14, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox1.TabIndex = 70
        Me.PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.tlpBg1.SetColumnSpan(Me.lblVersion, 10)
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(328, 10)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(302, 22)
        Me.lblVersion.TabIndex = 64
        Me.lblVersion.Text = "Copyright(C)Welbeza International Inc., 1998-2009."
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.lock
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox2.Location = New System.Drawing.Point(174, 13)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox2.TabIndex = 71
        Me.PictureBox2.TabStop = False
        '
        'lblLockCount
        '
        Me.lblLockCount.AutoSize = True
        Me.lblLockCount.BackColor = System.Drawing.Color.Transparent
        Me.tlpBg1.SetColumnSpan(Me.lblLockCount, 2)
        Me.lblLockCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLockCount.Font = New System.Drawing.Font("SimSun", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLockCount.Location = New System.Drawing.Point(200, 10)
        Me.lblLockCount.Name = "lblLockCount"
        Me.lblLockCount.Size = New System.Drawing.Size(58, 22)
        Me.lblLockCount.TabIndex = 72
        Me.lblLockCount.Text = "0"
        Me.lblLockCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpLogo
        '
        Me.tlpLogo.BackgroundImage = My.Resources.Resources.NoLogo
        Me.tlpLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpLogo.ColumnCount = 14
        Me.tlpBg0.SetColumnSpan(Me.tlpLogo, 14)
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tlpLogo.Controls.Add(Me.picMax, 11, 1)
        Me.tlpLogo.Controls.Add(Me.picIco, 1, 1)
        Me.tlpLogo.Controls.Add(Me.lblTitle, 2, 1)
        Me.tlpLogo.Controls.Add(Me.picMin, 10, 1)
        Me.tlpLogo.Controls.Add(Me.picExit, 12, 1)
        Me.tlpLogo.Controls.Add(Me.lblOriType, 1, 2)
        Me.tlpLogo.Controls.Add(Me.lblDataType, 2, 2)
        Me.tlpLogo.Controls.Add(Me.btnExportLang, 7, 1)
        Me.tlpLogo.Controls.Add(Me.picLogo, 8, 1)
        Me.tlpLogo.Controls.Add(Me.btnCMS, 10, 2)
        Me.tlpLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLogo.Location = New System.Drawing.Point(0, 0)
        Me.tlpLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpLogo.Name = "tlpLogo"
        Me.tlpLogo.RowCount = 3
        Me.tlpLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.tlpLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpLogo.Size = New System.Drawing.Size(660, 65)
        Me.tlpLogo.TabIndex = 0
        '
        'picMax
        '
        Me.picMax.Image = My.Resources.Resources.setup_3_1
        Me.picMax.Location = New System.Drawing.Point(610, 3)
        Me.picMax.Margin = New System.Windows.Forms.Padding(0)
        Me.picMax.Name = "picMax"
        Me.picMax.Size = New System.Drawing.Size(20, 20)
        Me.picMax.TabIndex = 76
        Me.picMax.TabStop = False
        '
        'picIco
        '
        Me.picIco.BackColor = System.Drawing.Color.Transparent
        Me.picIco.Dock = System.Windows.Forms.DockStyle.Right
        Me.picIco.Image = CType(resources.GetObject("picIco.Image"), System.Drawing.Image)
        Me.picIco.InitialImage = Nothing
        Me.picIco.Location = New System.Drawing.Point(47, 6)
        Me.picIco.Name = "picIco"
        Me.picIco.Size = New System.Drawing.Size(20, 25)
        Me.picIco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIco.TabIndex = 63
        Me.picIco.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.tlpLogo.SetColumnSpan(Me.lblTitle, 5)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(73, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(319, 31)
        Me.lblTitle.TabIndex = 64
        Me.lblTitle.Text = "Devices Setting"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picMin
        '
        Me.picMin.Image = My.Resources.Resources.setup_4_1
        Me.picMin.Location = New System.Drawing.Point(590, 3)
        Me.picMin.Margin = New System.Windows.Forms.Padding(0)
        Me.picMin.Name = "picMin"
        Me.picMin.Size = New System.Drawing.Size(20, 20)
        Me.picMin.TabIndex = 68
        Me.picMin.TabStop = False
        '
        'picExit
        '
        Me.picExit.Image = My.Resources.Resources.setup_5_1
        Me.picExit.Location = New System.Drawing.Point(630, 3)
        Me.picExit.Margin = New System.Windows.Forms.Padding(0)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(20, 20)
        Me.picExit.TabIndex = 69
        Me.picExit.TabStop = False
        '
        'lblOriType
        '
        Me.lblOriType.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblOriType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriType.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriType.ForeColor = System.Drawing.Color.Black
        Me.lblOriType.Location = New System.Drawing.Point(8, 34)
        Me.lblOriType.Name = "lblOriType"
        Me.lblOriType.Size = New System.Drawing.Size(59, 31)
        Me.lblOriType.TabIndex = 33
        Me.lblOriType.Text = "Type:"
        Me.lblOriType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataType
        '
        Me.lblDataType.BackColor = System.Drawing.Color.White
        Me.lblDataType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlpLogo.SetColumnSpan(Me.lblDataType, 3)
        Me.lblDataType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataType.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataType.ForeColor = System.Drawing.Color.Black
        Me.lblDataType.Location = New System.Drawing.Point(75, 39)
        Me.lblDataType.Margin = New System.Windows.Forms.Padding(5)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(185, 21)
        Me.lblDataType.TabIndex = 37
        '
        'btnExportLang
        '
        Me.btnExportLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExportLang.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnExportLang.Location = New System.Drawing.Point(398, 6)
        Me.btnExportLang.Name = "btnExportLang"
        Me.btnExportLang.Size = New System.Drawing.Size(59, 25)
        Me.btnExportLang.TabIndex = 73
        Me.btnExportLang.Text = "Export Lang File"
        Me.btnExportLang.UseVisualStyleBackColor = True
        Me.btnExportLang.Visible = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tlpLogo.SetColumnSpan(Me.picLogo, 2)
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Location = New System.Drawing.Point(463, 6)
        Me.picLogo.Name = "picLogo"
        Me.tlpLogo.SetRowSpan(Me.picLogo, 2)
        Me.picLogo.Size = New System.Drawing.Size(124, 56)
        Me.picLogo.TabIndex = 77
        Me.picLogo.TabStop = False
        '
        'btnCMS
        '
        Me.tlpLogo.SetColumnSpan(Me.btnCMS, 3)
        Me.btnCMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCMS.Location = New System.Drawing.Point(593, 34)
        Me.btnCMS.Margin = New System.Windows.Forms.Padding(3, 0, 6, 6)
        Me.btnCMS.Name = "btnCMS"
        Me.btnCMS.Size = New System.Drawing.Size(51, 25)
        Me.btnCMS.TabIndex = 78
        Me.btnCMS.Text = "CMS"
        Me.btnCMS.UseVisualStyleBackColor = True
        Me.btnCMS.Visible = False
        '
        'gbxLinkInfo
        '
        Me.gbxLinkInfo.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpBg0.SetColumnSpan(Me.gbxLinkInfo, 4)
        Me.gbxLinkInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.gbxLinkInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxLinkInfo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxLinkInfo.ForeColor = System.Drawing.Color.Blue
        Me.gbxLinkInfo.Location = New System.Drawing.Point(526, 66)
        Me.gbxLinkInfo.Margin = New System.Windows.Forms.Padding(1)
        Me.gbxLinkInfo.Name = "gbxLinkInfo"
        Me.gbxLinkInfo.Padding = New System.Windows.Forms.Padding(2)
        Me.tlpBg0.SetRowSpan(Me.gbxLinkInfo, 2)
        Me.gbxLinkInfo.Size = New System.Drawing.Size(123, 198)
        Me.gbxLinkInfo.TabIndex = 78
        Me.gbxLinkInfo.TabStop = False
        Me.gbxLinkInfo.Text = "Link Info"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lvwDevCount, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDevCount, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataDevCount, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 20)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(119, 176)
        Me.TableLayoutPanel1.TabIndex = 83
        '
        'lvwDevCount
        '
        Me.lvwDevCount.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colType, Me.colCount})
        Me.TableLayoutPanel1.SetColumnSpan(Me.lvwDevCount, 2)
        Me.lvwDevCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwDevCount.HideSelection = False
        Me.lvwDevCount.Location = New System.Drawing.Point(3, 33)
        Me.lvwDevCount.Name = "lvwDevCount"
        Me.lvwDevCount.Size = New System.Drawing.Size(113, 140)
        Me.lvwDevCount.TabIndex = 51
        Me.lvwDevCount.UseCompatibleStateImageBehavior = False
        Me.lvwDevCount.View = System.Windows.Forms.View.Details
        '
        'colType
        '
        Me.colType.Text = "Type"
        '
        'colCount
        '
        Me.colCount.Text = "Count"
        Me.colCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCount.Width = 53
        '
        'lblDevCount
        '
        Me.lblDevCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDevCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevCount.ForeColor = System.Drawing.Color.Black
        Me.lblDevCount.Location = New System.Drawing.Point(3, 3)
        Me.lblDevCount.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDevCount.Name = "lblDevCount"
        Me.lblDevCount.Size = New System.Drawing.Size(71, 24)
        Me.lblDevCount.TabIndex = 49
        Me.lblDevCount.Text = "dev count"
        Me.lblDevCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataDevCount
        '
        Me.lblDataDevCount.BackColor = System.Drawing.Color.White
        Me.lblDataDevCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDevCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDevCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDevCount.ForeColor = System.Drawing.Color.Black
        Me.lblDataDevCount.Location = New System.Drawing.Point(80, 3)
        Me.lblDataDevCount.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataDevCount.Name = "lblDataDevCount"
        Me.lblDataDevCount.Size = New System.Drawing.Size(36, 24)
        Me.lblDataDevCount.TabIndex = 50
        Me.lblDataDevCount.Text = "0"
        Me.lblDataDevCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxNetwork
        '
        Me.gbxNetwork.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpBg0.SetColumnSpan(Me.gbxNetwork, 4)
        Me.gbxNetwork.Controls.Add(Me.TableLayoutPanel2)
        Me.gbxNetwork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxNetwork.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxNetwork.ForeColor = System.Drawing.Color.Blue
        Me.gbxNetwork.Location = New System.Drawing.Point(6, 66)
        Me.gbxNetwork.Margin = New System.Windows.Forms.Padding(1)
        Me.gbxNetwork.Name = "gbxNetwork"
        Me.gbxNetwork.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxNetwork.Size = New System.Drawing.Size(258, 118)
        Me.gbxNetwork.TabIndex = 66
        Me.gbxNetwork.TabStop = False
        Me.gbxNetwork.Text = "Network Infomation"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblDataPort, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDataMAC, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDataIP, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOriMAC, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOriIP, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOriPort, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 20)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(254, 96)
        Me.TableLayoutPanel2.TabIndex = 83
        '
        'lblDataPort
        '
        Me.lblDataPort.BackColor = System.Drawing.Color.White
        Me.lblDataPort.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataPort.ForeColor = System.Drawing.Color.Black
        Me.lblDataPort.Location = New System.Drawing.Point(105, 64)
        Me.lblDataPort.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataPort.Name = "lblDataPort"
        Me.lblDataPort.Size = New System.Drawing.Size(141, 24)
        Me.lblDataPort.TabIndex = 45
        Me.lblDataPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataMAC
        '
        Me.lblDataMAC.BackColor = System.Drawing.Color.White
        Me.lblDataMAC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataMAC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataMAC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataMAC.ForeColor = System.Drawing.Color.Black
        Me.lblDataMAC.Location = New System.Drawing.Point(105, 8)
        Me.lblDataMAC.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataMAC.Name = "lblDataMAC"
        Me.lblDataMAC.Size = New System.Drawing.Size(141, 22)
        Me.lblDataMAC.TabIndex = 46
        Me.lblDataMAC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataIP
        '
        Me.lblDataIP.BackColor = System.Drawing.Color.White
        Me.lblDataIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataIP.ForeColor = System.Drawing.Color.Black
        Me.lblDataIP.Location = New System.Drawing.Point(105, 36)
        Me.lblDataIP.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataIP.Name = "lblDataIP"
        Me.lblDataIP.Size = New System.Drawing.Size(141, 22)
        Me.lblDataIP.TabIndex = 44
        Me.lblDataIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOriMAC
        '
        Me.lblOriMAC.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblOriMAC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriMAC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriMAC.ForeColor = System.Drawing.Color.Black
        Me.lblOriMAC.Location = New System.Drawing.Point(8, 8)
        Me.lblOriMAC.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOriMAC.Name = "lblOriMAC"
        Me.lblOriMAC.Size = New System.Drawing.Size(91, 22)
        Me.lblOriMAC.TabIndex = 43
        Me.lblOriMAC.Text = "MAC"
        Me.lblOriMAC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOriIP
        '
        Me.lblOriIP.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblOriIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriIP.ForeColor = System.Drawing.Color.Black
        Me.lblOriIP.Location = New System.Drawing.Point(8, 36)
        Me.lblOriIP.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOriIP.Name = "lblOriIP"
        Me.lblOriIP.Size = New System.Drawing.Size(91, 22)
        Me.lblOriIP.TabIndex = 41
        Me.lblOriIP.Text = "IP Address"
        Me.lblOriIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOriPort
        '
        Me.lblOriPort.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblOriPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOriPort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriPort.ForeColor = System.Drawing.Color.Black
        Me.lblOriPort.Location = New System.Drawing.Point(8, 64)
        Me.lblOriPort.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOriPort.Name = "lblOriPort"
        Me.lblOriPort.Size = New System.Drawing.Size(91, 24)
        Me.lblOriPort.TabIndex = 42
        Me.lblOriPort.Text = "Port"
        Me.lblOriPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnFix
        '
        Me.btnFix.BackgroundImage = CType(resources.GetObject("btnFix.BackgroundImage"), System.Drawing.Image)
        Me.btnFix.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnFix, 2)
        Me.btnFix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFix.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFix.ForeColor = System.Drawing.Color.White
        Me.btnFix.Location = New System.Drawing.Point(136, 296)
        Me.btnFix.Margin = New System.Windows.Forms.Padding(1)
        Me.btnFix.Name = "btnFix"
        Me.btnFix.Size = New System.Drawing.Size(128, 28)
        Me.btnFix.TabIndex = 79
        Me.btnFix.Text = "Batch Setting"
        Me.btnFix.UseVisualStyleBackColor = True
        '
        'cbxLanguage
        '
        Me.cbxLanguage.BackColor = System.Drawing.Color.White
        Me.tlpBg0.SetColumnSpan(Me.cbxLanguage, 2)
        Me.cbxLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLanguage.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cbxLanguage.FormattingEnabled = True
        Me.cbxLanguage.Items.AddRange(New Object() {"English", "ChineseT"})
        Me.cbxLanguage.Location = New System.Drawing.Point(400, 298)
        Me.cbxLanguage.Margin = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.cbxLanguage.Name = "cbxLanguage"
        Me.cbxLanguage.Size = New System.Drawing.Size(120, 23)
        Me.cbxLanguage.TabIndex = 53
        '
        'gbxStatic
        '
        Me.gbxStatic.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpBg0.SetColumnSpan(Me.gbxStatic, 4)
        Me.gbxStatic.Controls.Add(Me.TableLayoutPanel3)
        Me.gbxStatic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxStatic.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxStatic.ForeColor = System.Drawing.Color.Blue
        Me.gbxStatic.Location = New System.Drawing.Point(266, 66)
        Me.gbxStatic.Margin = New System.Windows.Forms.Padding(1)
        Me.gbxStatic.Name = "gbxStatic"
        Me.gbxStatic.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxStatic.Size = New System.Drawing.Size(258, 118)
        Me.gbxStatic.TabIndex = 65
        Me.gbxStatic.TabStop = False
        Me.gbxStatic.Text = "Static Infomation"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblDataDhcpTimeout, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDataDeafultSubMask, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblStaticIP, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDataDeafultGateway, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDeafultSubMask, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDataStaticIP, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDeafultGateway, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblDhcpTimeout, 0, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 20)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(254, 96)
        Me.TableLayoutPanel3.TabIndex = 83
        '
        'lblDataDhcpTimeout
        '
        Me.lblDataDhcpTimeout.BackColor = System.Drawing.Color.White
        Me.lblDataDhcpTimeout.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDhcpTimeout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDhcpTimeout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDhcpTimeout.ForeColor = System.Drawing.Color.Black
        Me.lblDataDhcpTimeout.Location = New System.Drawing.Point(128, 69)
        Me.lblDataDhcpTimeout.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDhcpTimeout.Name = "lblDataDhcpTimeout"
        Me.lblDataDhcpTimeout.Size = New System.Drawing.Size(120, 21)
        Me.lblDataDhcpTimeout.TabIndex = 54
        Me.lblDataDhcpTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataDeafultSubMask
        '
        Me.lblDataDeafultSubMask.BackColor = System.Drawing.Color.White
        Me.lblDataDeafultSubMask.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDeafultSubMask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDeafultSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDeafultSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblDataDeafultSubMask.Location = New System.Drawing.Point(128, 48)
        Me.lblDataDeafultSubMask.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDeafultSubMask.Name = "lblDataDeafultSubMask"
        Me.lblDataDeafultSubMask.Size = New System.Drawing.Size(120, 19)
        Me.lblDataDeafultSubMask.TabIndex = 58
        Me.lblDataDeafultSubMask.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStaticIP
        '
        Me.lblStaticIP.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblStaticIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStaticIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaticIP.ForeColor = System.Drawing.Color.Black
        Me.lblStaticIP.Location = New System.Drawing.Point(8, 5)
        Me.lblStaticIP.Name = "lblStaticIP"
        Me.lblStaticIP.Size = New System.Drawing.Size(116, 21)
        Me.lblStaticIP.TabIndex = 55
        Me.lblStaticIP.Text = "Static IP"
        Me.lblStaticIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataDeafultGateway
        '
        Me.lblDataDeafultGateway.BackColor = System.Drawing.Color.White
        Me.lblDataDeafultGateway.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDeafultGateway.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDeafultGateway.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDeafultGateway.ForeColor = System.Drawing.Color.Black
        Me.lblDataDeafultGateway.Location = New System.Drawing.Point(128, 27)
        Me.lblDataDeafultGateway.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataDeafultGateway.Name = "lblDataDeafultGateway"
        Me.lblDataDeafultGateway.Size = New System.Drawing.Size(120, 19)
        Me.lblDataDeafultGateway.TabIndex = 52
        Me.lblDataDeafultGateway.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeafultSubMask
        '
        Me.lblDeafultSubMask.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblDeafultSubMask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeafultSubMask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeafultSubMask.ForeColor = System.Drawing.Color.Black
        Me.lblDeafultSubMask.Location = New System.Drawing.Point(8, 47)
        Me.lblDeafultSubMask.Name = "lblDeafultSubMask"
        Me.lblDeafultSubMask.Size = New System.Drawing.Size(116, 21)
        Me.lblDeafultSubMask.TabIndex = 57
        Me.lblDeafultSubMask.Text = "Default SubMask"
        Me.lblDeafultSubMask.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataStaticIP
        '
        Me.lblDataStaticIP.BackColor = System.Drawing.Color.White
        Me.lblDataStaticIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataStaticIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataStaticIP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataStaticIP.ForeColor = System.Drawing.Color.Black
        Me.lblDataStaticIP.Location = New System.Drawing.Point(128, 6)
        Me.lblDataStaticIP.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDataStaticIP.Name = "lblDataStaticIP"
        Me.lblDataStaticIP.Size = New System.Drawing.Size(120, 19)
        Me.lblDataStaticIP.TabIndex = 56
        Me.lblDataStaticIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeafultGateway
        '
        Me.lblDeafultGateway.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblDeafultGateway.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeafultGateway.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeafultGateway.ForeColor = System.Drawing.Color.Black
        Me.lblDeafultGateway.Location = New System.Drawing.Point(8, 26)
        Me.lblDeafultGateway.Name = "lblDeafultGateway"
        Me.lblDeafultGateway.Size = New System.Drawing.Size(116, 21)
        Me.lblDeafultGateway.TabIndex = 51
        Me.lblDeafultGateway.Text = "Default Gateway"
        Me.lblDeafultGateway.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDhcpTimeout
        '
        Me.lblDhcpTimeout.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblDhcpTimeout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDhcpTimeout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDhcpTimeout.ForeColor = System.Drawing.Color.Black
        Me.lblDhcpTimeout.Location = New System.Drawing.Point(8, 68)
        Me.lblDhcpTimeout.Name = "lblDhcpTimeout"
        Me.lblDhcpTimeout.Size = New System.Drawing.Size(116, 23)
        Me.lblDhcpTimeout.TabIndex = 53
        Me.lblDhcpTimeout.Text = "DHCP TimeOut"
        Me.lblDhcpTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLanguage
        '
        Me.lblLanguage.BackColor = System.Drawing.Color.Transparent
        Me.tlpBg0.SetColumnSpan(Me.lblLanguage, 2)
        Me.lblLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLanguage.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLanguage.Location = New System.Drawing.Point(400, 270)
        Me.lblLanguage.Margin = New System.Windows.Forms.Padding(5, 5, 5, 3)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(120, 22)
        Me.lblLanguage.TabIndex = 52
        Me.lblLanguage.Text = "Language"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'gbxWAN
        '
        Me.gbxWAN.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpBg0.SetColumnSpan(Me.gbxWAN, 8)
        Me.gbxWAN.Controls.Add(Me.TableLayoutPanel4)
        Me.gbxWAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxWAN.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxWAN.ForeColor = System.Drawing.Color.Blue
        Me.gbxWAN.Location = New System.Drawing.Point(6, 186)
        Me.gbxWAN.Margin = New System.Windows.Forms.Padding(1)
        Me.gbxWAN.Name = "gbxWAN"
        Me.gbxWAN.Padding = New System.Windows.Forms.Padding(2)
        Me.gbxWAN.Size = New System.Drawing.Size(518, 78)
        Me.gbxWAN.TabIndex = 47
        Me.gbxWAN.TabStop = False
        Me.gbxWAN.Text = "WAN Infomation"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblDataDNSRegister, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblDomainName, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblDNSRegister, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblDataDomainName, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblDataPortNumber, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPortNumber, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 20)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(514, 56)
        Me.TableLayoutPanel4.TabIndex = 83
        '
        'lblDataDNSRegister
        '
        Me.lblDataDNSRegister.BackColor = System.Drawing.Color.White
        Me.lblDataDNSRegister.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDNSRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDNSRegister.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDNSRegister.ForeColor = System.Drawing.Color.Black
        Me.lblDataDNSRegister.Location = New System.Drawing.Point(386, 31)
        Me.lblDataDNSRegister.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataDNSRegister.Name = "lblDataDNSRegister"
        Me.lblDataDNSRegister.Size = New System.Drawing.Size(120, 17)
        Me.lblDataDNSRegister.TabIndex = 50
        Me.lblDataDNSRegister.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDomainName
        '
        Me.lblDomainName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDomainName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDomainName.ForeColor = System.Drawing.Color.Black
        Me.lblDomainName.Location = New System.Drawing.Point(8, 8)
        Me.lblDomainName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDomainName.Name = "lblDomainName"
        Me.lblDomainName.Size = New System.Drawing.Size(120, 17)
        Me.lblDomainName.TabIndex = 45
        Me.lblDomainName.Text = "Domain Name"
        Me.lblDomainName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDNSRegister
        '
        Me.lblDNSRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDNSRegister.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNSRegister.ForeColor = System.Drawing.Color.Black
        Me.lblDNSRegister.Location = New System.Drawing.Point(260, 31)
        Me.lblDNSRegister.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDNSRegister.Name = "lblDNSRegister"
        Me.lblDNSRegister.Size = New System.Drawing.Size(120, 17)
        Me.lblDNSRegister.TabIndex = 49
        Me.lblDNSRegister.Text = "DNS Register"
        Me.lblDNSRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataDomainName
        '
        Me.lblDataDomainName.BackColor = System.Drawing.Color.White
        Me.lblDataDomainName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TableLayoutPanel4.SetColumnSpan(Me.lblDataDomainName, 3)
        Me.lblDataDomainName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataDomainName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDomainName.ForeColor = System.Drawing.Color.Black
        Me.lblDataDomainName.Location = New System.Drawing.Point(134, 8)
        Me.lblDataDomainName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataDomainName.Name = "lblDataDomainName"
        Me.lblDataDomainName.Size = New System.Drawing.Size(372, 17)
        Me.lblDataDomainName.TabIndex = 46
        Me.lblDataDomainName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataPortNumber
        '
        Me.lblDataPortNumber.BackColor = System.Drawing.Color.White
        Me.lblDataPortNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataPortNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataPortNumber.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataPortNumber.ForeColor = System.Drawing.Color.Black
        Me.lblDataPortNumber.Location = New System.Drawing.Point(134, 31)
        Me.lblDataPortNumber.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDataPortNumber.Name = "lblDataPortNumber"
        Me.lblDataPortNumber.Size = New System.Drawing.Size(120, 17)
        Me.lblDataPortNumber.TabIndex = 48
        Me.lblDataPortNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortNumber
        '
        Me.lblPortNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPortNumber.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortNumber.ForeColor = System.Drawing.Color.Black
        Me.lblPortNumber.Location = New System.Drawing.Point(8, 31)
        Me.lblPortNumber.Margin = New System.Windows.Forms.Padding(3)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(120, 17)
        Me.lblPortNumber.TabIndex = 47
        Me.lblPortNumber.Text = "Port Number"
        Me.lblPortNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnReload
        '
        Me.btnReload.BackgroundImage = CType(resources.GetObject("btnReload.BackgroundImage"), System.Drawing.Image)
        Me.btnReload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnReload, 2)
        Me.btnReload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReload.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReload.ForeColor = System.Drawing.Color.White
        Me.btnReload.Location = New System.Drawing.Point(6, 266)
        Me.btnReload.Margin = New System.Windows.Forms.Padding(1)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(128, 28)
        Me.btnReload.TabIndex = 42
        Me.btnReload.Text = "Reload Devices"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.BackgroundImage = CType(resources.GetObject("btnConnect.BackgroundImage"), System.Drawing.Image)
        Me.btnConnect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnConnect, 2)
        Me.btnConnect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnect.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.ForeColor = System.Drawing.Color.White
        Me.btnConnect.Location = New System.Drawing.Point(6, 296)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(1)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(128, 28)
        Me.btnConnect.TabIndex = 72
        Me.btnConnect.Text = "Connect Device"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.BackgroundImage = CType(resources.GetObject("btnReset.BackgroundImage"), System.Drawing.Image)
        Me.btnReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnReset, 2)
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReset.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(136, 266)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(1)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(128, 28)
        Me.btnReset.TabIndex = 51
        Me.btnReset.Text = "Reset Device"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnModifyDevice
        '
        Me.btnModifyDevice.BackgroundImage = CType(resources.GetObject("btnModifyDevice.BackgroundImage"), System.Drawing.Image)
        Me.btnModifyDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlpBg0.SetColumnSpan(Me.btnModifyDevice, 2)
        Me.btnModifyDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnModifyDevice.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifyDevice.ForeColor = System.Drawing.Color.White
        Me.btnModifyDevice.Location = New System.Drawing.Point(266, 266)
        Me.btnModifyDevice.Margin = New System.Windows.Forms.Padding(1)
        Me.btnModifyDevice.Name = "btnModifyDevice"
        Me.btnModifyDevice.Size = New System.Drawing.Size(128, 28)
        Me.btnModifyDevice.TabIndex = 41
        Me.btnModifyDevice.Text = "Modify Settings"
        Me.btnModifyDevice.UseVisualStyleBackColor = True
        '
        'tpgDev
        '
        Me.tlpBg0.SetColumnSpan(Me.tpgDev, 12)
        Me.tpgDev.Controls.Add(Me.pgDev)
        Me.tpgDev.Controls.Add(Me.pgMtcst)
        Me.tpgDev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpgDev.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.tpgDev.Location = New System.Drawing.Point(8, 328)
        Me.tpgDev.Name = "tpgDev"
        Me.tpgDev.SelectedIndex = 0
        Me.tpgDev.Size = New System.Drawing.Size(639, 174)
        Me.tpgDev.TabIndex = 84
        Me.tpgDev.TabStop = False
        '
        'pgDev
        '
        Me.pgDev.BackColor = System.Drawing.Color.DimGray
        Me.pgDev.Controls.Add(Me.lvwDevices)
        Me.pgDev.Location = New System.Drawing.Point(4, 26)
        Me.pgDev.Name = "pgDev"
        Me.pgDev.Padding = New System.Windows.Forms.Padding(3)
        Me.pgDev.Size = New System.Drawing.Size(631, 144)
        Me.pgDev.TabIndex = 0
        Me.pgDev.Text = "Device List"
        Me.pgDev.UseVisualStyleBackColor = True
        '
        'lvwDevices
        '
        Me.lvwDevices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cohType, Me.cohIP, Me.cohPort, Me.cohMac, Me.cohStaticIP, Me.cohDeafultGateway, Me.cohDHCP_TimeOut, Me.cohDNS, Me.cohWanDN, Me.cohWanPN, Me.cohSubMask, Me.cohName, Me.cohMapNo, Me.cohFwVer, Me.cohFlashCount, Me.coBaudrate})
        Me.lvwDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.lvwDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwDevices.FullRowSelect = True
        Me.lvwDevices.GridLines = True
        Me.lvwDevices.HideSelection = False
        Me.lvwDevices.Location = New System.Drawing.Point(3, 3)
        Me.lvwDevices.Name = "lvwDevices"
        Me.lvwDevices.Size = New System.Drawing.Size(625, 138)
        Me.lvwDevices.StateImageList = Me.imgLst16
        Me.lvwDevices.TabIndex = 73
        Me.lvwDevices.UseCompatibleStateImageBehavior = False
        Me.lvwDevices.View = System.Windows.Forms.View.Details
        '
        'cohType
        '
        Me.cohType.Text = "Type"
        Me.cohType.Width = 180
        '
        'cohIP
        '
        Me.cohIP.Text = "IP Address"
        Me.cohIP.Width = 140
        '
        'cohPort
        '
        Me.cohPort.Text = "Port"
        '
        'cohMac
        '
        Me.cohMac.Text = "MAC"
        Me.cohMac.Width = 140
        '
        'cohStaticIP
        '
        Me.cohStaticIP.Text = "Static IP"
        Me.cohStaticIP.Width = 153
        '
        'cohDeafultGateway
        '
        Me.cohDeafultGateway.Text = "Default Gateway"
        Me.cohDeafultGateway.Width = 140
        '
        'cohDHCP_TimeOut
        '
        Me.cohDHCP_TimeOut.Text = "TimeOut"
        Me.cohDHCP_TimeOut.Width = 140
        '
        'cohDNS
        '
        Me.cohDNS.Text = "DNSxx"
        Me.cohDNS.Width = 0
        '
        'cohWanDN
        '
        Me.cohWanDN.Text = "WAN DNS"
        Me.cohWanDN.Width = 0
        '
        'cohWanPN
        '
        Me.cohWanPN.Text = "Port"
        Me.cohWanPN.Width = 0
        '
        'cohSubMask
        '
        Me.cohSubMask.Text = "SubMask"
        Me.cohSubMask.Width = 120
        '
        'cohName
        '
        Me.cohName.Text = "Dev Name"
        Me.cohName.Width = 100
        '
        'cohMapNo
        '
        Me.cohMapNo.Text = "Mapping NO"
        '
        'cohFwVer
        '
        Me.cohFwVer.Text = "Fw Ver"
        '
        'cohFlashCount
        '
        Me.cohFlashCount.Text = "Flash Time"
        Me.cohFlashCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'coBaudrate
        '
        Me.coBaudrate.Text = "Baudrate"
        '
        'pgMtcst
        '
        Me.pgMtcst.BackColor = System.Drawing.Color.DimGray
        Me.pgMtcst.Controls.Add(Me.lvwMtcst)
        Me.pgMtcst.Location = New System.Drawing.Point(4, 26)
        Me.pgMtcst.Name = "pgMtcst"
        Me.pgMtcst.Padding = New System.Windows.Forms.Padding(3)
        Me.pgMtcst.Size = New System.Drawing.Size(631, 144)
        Me.pgMtcst.TabIndex = 1
        Me.pgMtcst.Text = "Multicast Setting"
        Me.pgMtcst.UseVisualStyleBackColor = True
        '
        'lvwMtcst
        '
        Me.lvwMtcst.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMac, Me.colUniPort, Me.colEnable, Me.colJoinIP, Me.colVdoPort, Me.colSapName, Me.colFps})
        Me.lvwMtcst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lvwMtcst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwMtcst.FullRowSelect = True
        Me.lvwMtcst.GridLines = True
        Me.lvwMtcst.HideSelection = False
        Me.lvwMtcst.Location = New System.Drawing.Point(3, 3)
        Me.lvwMtcst.Name = "lvwMtcst"
        Me.lvwMtcst.Size = New System.Drawing.Size(625, 138)
        Me.lvwMtcst.TabIndex = 74
        Me.lvwMtcst.UseCompatibleStateImageBehavior = False
        Me.lvwMtcst.View = System.Windows.Forms.View.Details
        '
        'colMac
        '
        Me.colMac.Text = "MAC"
        Me.colMac.Width = 130
        '
        'colUniPort
        '
        Me.colUniPort.Text = "Unicast Port"
        Me.colUniPort.Width = 110
        '
        'colEnable
        '
        Me.colEnable.Text = "Enable"
        Me.colEnable.Width = 90
        '
        'colJoinIP
        '
        Me.colJoinIP.Text = "Join IP"
        Me.colJoinIP.Width = 100
        '
        'colVdoPort
        '
        Me.colVdoPort.Text = "Video Port"
        Me.colVdoPort.Width = 100
        '
        'colSapName
        '
        Me.colSapName.Text = "Sap Name"
        Me.colSapName.Width = 150
        '
        'colFps
        '
        Me.colFps.Text = "FPS"
        Me.colFps.Width = 80
        '
        'btnExpansion
        '
        Me.btnExpansion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpansion.Location = New System.Drawing.Point(528, 328)
        Me.btnExpansion.Name = "btnExpansion"
        Me.btnExpansion.Size = New System.Drawing.Size(120, 23)
        Me.btnExpansion.TabIndex = 83
        Me.btnExpansion.Text = "Close"
        Me.btnExpansion.UseVisualStyleBackColor = True
        '
        'btnSetNameToMac
        '
        Me.btnSetNameToMac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetNameToMac.Font = New System.Drawing.Font("SimSun", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetNameToMac.Location = New System.Drawing.Point(331, 328)
        Me.btnSetNameToMac.Name = "btnSetNameToMac"
        Me.btnSetNameToMac.Size = New System.Drawing.Size(190, 23)
        Me.btnSetNameToMac.TabIndex = 84
        Me.btnSetNameToMac.Text = "設定 攝影機名稱為MAC"
        Me.btnSetNameToMac.UseVisualStyleBackColor = True
        Me.btnSetNameToMac.Visible = False
        '
        'tmrUpdateUI
        '
        Me.tmrUpdateUI.Enabled = True
        Me.tmrUpdateUI.Interval = 5000
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(660, 540)
        Me.Controls.Add(Me.btnSetNameToMac)
        Me.Controls.Add(Me.gbLang)
        Me.Controls.Add(Me.btnExpansion)
        Me.Controls.Add(Me.tlpBg0)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("SimSun", 11.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Devices Setting"
        Me.gbLang.ResumeLayout(False)
        Me.tlpBg0.ResumeLayout(False)
        Me.tlpBg1.ResumeLayout(False)
        Me.tlpBg1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpLogo.ResumeLayout(False)
        CType(Me.picMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxLinkInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxNetwork.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.gbxStatic.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.gbxWAN.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.tpgDev.ResumeLayout(False)
        Me.pgDev.ResumeLayout(False)
        Me.pgMtcst.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
