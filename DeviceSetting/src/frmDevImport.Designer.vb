<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevImport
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.lvwDevices = New System.Windows.Forms.ListView
        Me.cohType = New System.Windows.Forms.ColumnHeader
        Me.cohMac = New System.Windows.Forms.ColumnHeader
        Me.cohPort = New System.Windows.Forms.ColumnHeader
        Me.cohStaticIP = New System.Windows.Forms.ColumnHeader
        Me.cohGateway = New System.Windows.Forms.ColumnHeader
        Me.cohTimeOut = New System.Windows.Forms.ColumnHeader
        Me.cohUid = New System.Windows.Forms.ColumnHeader
        Me.cohPwd = New System.Windows.Forms.ColumnHeader
        Me.cohSubMask = New System.Windows.Forms.ColumnHeader
        Me.cohDevName = New System.Windows.Forms.ColumnHeader
        Me.btnExit = New System.Windows.Forms.Button
        Me.pbr = New System.Windows.Forms.ProgressBar
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.txtSubMask = New System.Windows.Forms.TextBox
        Me.lblSubMask = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.lblPwd = New System.Windows.Forms.Label
        Me.txtUid = New System.Windows.Forms.TextBox
        Me.lblUid = New System.Windows.Forms.Label
        Me.txtDhcpTimeOut = New System.Windows.Forms.TextBox
        Me.lblDhcpTimeOut = New System.Windows.Forms.Label
        Me.txtGateway = New System.Windows.Forms.TextBox
        Me.lblGateway = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtStaticIP = New System.Windows.Forms.TextBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.lblStaticIP = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.chkIpLock = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tpgDev = New System.Windows.Forms.TabControl
        Me.pgDev = New System.Windows.Forms.TabPage
        Me.pgMtcst = New System.Windows.Forms.TabPage
        Me.lvwMtcst = New System.Windows.Forms.ListView
        Me.colMac = New System.Windows.Forms.ColumnHeader
        Me.colUniPort = New System.Windows.Forms.ColumnHeader
        Me.colEnable = New System.Windows.Forms.ColumnHeader
        Me.colJoinIP = New System.Windows.Forms.ColumnHeader
        Me.colVdoPort = New System.Windows.Forms.ColumnHeader
        Me.colSapName = New System.Windows.Forms.ColumnHeader
        Me.colFps = New System.Windows.Forms.ColumnHeader
        Me.tlpMain.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.tpgDev.SuspendLayout()
        Me.pgDev.SuspendLayout()
        Me.pgMtcst.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.Color.Gray
        Me.tlpMain.ColumnCount = 7
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpMain.Controls.Add(Me.btnExit, 6, 2)
        Me.tlpMain.Controls.Add(Me.pbr, 1, 3)
        Me.tlpMain.Controls.Add(Me.pnlEdit, 0, 1)
        Me.tlpMain.Controls.Add(Me.btnWrite, 4, 2)
        Me.tlpMain.Controls.Add(Me.btnEdit, 5, 2)
        Me.tlpMain.Controls.Add(Me.chkIpLock, 3, 3)
        Me.tlpMain.Controls.Add(Me.tpgDev, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.Size = New System.Drawing.Size(650, 511)
        Me.tlpMain.TabIndex = 0
        '
        'lvwDevices
        '
        Me.lvwDevices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cohType, Me.cohMac, Me.cohPort, Me.cohStaticIP, Me.cohGateway, Me.cohTimeOut, Me.cohUid, Me.cohPwd, Me.cohSubMask, Me.cohDevName})
        Me.lvwDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwDevices.FullRowSelect = True
        Me.lvwDevices.GridLines = True
        Me.lvwDevices.HideSelection = False
        Me.lvwDevices.Location = New System.Drawing.Point(3, 3)
        Me.lvwDevices.Margin = New System.Windows.Forms.Padding(1)
        Me.lvwDevices.Name = "lvwDevices"
        Me.lvwDevices.Size = New System.Drawing.Size(630, 320)
        Me.lvwDevices.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwDevices.TabIndex = 72
        Me.lvwDevices.UseCompatibleStateImageBehavior = False
        Me.lvwDevices.View = System.Windows.Forms.View.Details
        '
        'cohType
        '
        Me.cohType.Text = "TYPE"
        Me.cohType.Width = 140
        '
        'cohMac
        '
        Me.cohMac.Text = "MAC"
        Me.cohMac.Width = 140
        '
        'cohPort
        '
        Me.cohPort.Text = "Port"
        '
        'cohStaticIP
        '
        Me.cohStaticIP.Text = "Static IP"
        Me.cohStaticIP.Width = 153
        '
        'cohGateway
        '
        Me.cohGateway.Text = "Default Gateway"
        Me.cohGateway.Width = 140
        '
        'cohTimeOut
        '
        Me.cohTimeOut.Text = "TimeOut"
        Me.cohTimeOut.Width = 140
        '
        'cohUid
        '
        Me.cohUid.Text = "UID"
        Me.cohUid.Width = 100
        '
        'cohPwd
        '
        Me.cohPwd.Text = "PWD"
        Me.cohPwd.Width = 100
        '
        'cohSubMask
        '
        Me.cohSubMask.Text = "Default SubMask"
        Me.cohSubMask.Width = 140
        '
        'cohDevName
        '
        Me.cohDevName.Text = "Dev Name"
        Me.cohDevName.Width = 140
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Silver
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExit.Image = My.Resources.Resources.Exit2
        Me.btnExit.Location = New System.Drawing.Point(571, 462)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnExit.Name = "btnExit"
        Me.tlpMain.SetRowSpan(Me.btnExit, 3)
        Me.btnExit.Size = New System.Drawing.Size(78, 48)
        Me.btnExit.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.btnExit, "Exit")
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'pbr
        '
        Me.pbr.BackColor = System.Drawing.Color.White
        Me.pbr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbr.Location = New System.Drawing.Point(101, 472)
        Me.pbr.Margin = New System.Windows.Forms.Padding(1)
        Me.pbr.Name = "pbr"
        Me.pbr.Size = New System.Drawing.Size(188, 28)
        Me.pbr.TabIndex = 75
        Me.pbr.Visible = False
        '
        'pnlEdit
        '
        Me.pnlEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tlpMain.SetColumnSpan(Me.pnlEdit, 7)
        Me.pnlEdit.Controls.Add(Me.txtSubMask)
        Me.pnlEdit.Controls.Add(Me.lblSubMask)
        Me.pnlEdit.Controls.Add(Me.btnClose)
        Me.pnlEdit.Controls.Add(Me.btnSave)
        Me.pnlEdit.Controls.Add(Me.txtPwd)
        Me.pnlEdit.Controls.Add(Me.lblPwd)
        Me.pnlEdit.Controls.Add(Me.txtUid)
        Me.pnlEdit.Controls.Add(Me.lblUid)
        Me.pnlEdit.Controls.Add(Me.txtDhcpTimeOut)
        Me.pnlEdit.Controls.Add(Me.lblDhcpTimeOut)
        Me.pnlEdit.Controls.Add(Me.txtGateway)
        Me.pnlEdit.Controls.Add(Me.lblGateway)
        Me.pnlEdit.Controls.Add(Me.txtPort)
        Me.pnlEdit.Controls.Add(Me.txtStaticIP)
        Me.pnlEdit.Controls.Add(Me.lblPort)
        Me.pnlEdit.Controls.Add(Me.lblStaticIP)
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEdit.Location = New System.Drawing.Point(1, 362)
        Me.pnlEdit.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(648, 98)
        Me.pnlEdit.TabIndex = 76
        '
        'txtSubMask
        '
        Me.txtSubMask.BackColor = System.Drawing.Color.White
        Me.txtSubMask.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask.ForeColor = System.Drawing.Color.Blue
        Me.txtSubMask.Location = New System.Drawing.Point(127, 49)
        Me.txtSubMask.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSubMask.MaxLength = 15
        Me.txtSubMask.Name = "txtSubMask"
        Me.txtSubMask.Size = New System.Drawing.Size(121, 21)
        Me.txtSubMask.TabIndex = 78
        Me.txtSubMask.Text = "255.255.255.0"
        '
        'lblSubMask
        '
        Me.lblSubMask.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSubMask.ForeColor = System.Drawing.Color.White
        Me.lblSubMask.Location = New System.Drawing.Point(2, 50)
        Me.lblSubMask.Margin = New System.Windows.Forms.Padding(1)
        Me.lblSubMask.Name = "lblSubMask"
        Me.lblSubMask.Size = New System.Drawing.Size(120, 19)
        Me.lblSubMask.TabIndex = 77
        Me.lblSubMask.Text = "SubMask"
        Me.lblSubMask.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Silver
        Me.btnClose.Image = My.Resources.Resources.down
        Me.btnClose.Location = New System.Drawing.Point(584, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(55, 42)
        Me.btnClose.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.btnClose, "Colse Setting")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Silver
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(527, 6)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(55, 42)
        Me.btnSave.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save Setting")
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'txtPwd
        '
        Me.txtPwd.BackColor = System.Drawing.Color.White
        Me.txtPwd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPwd.ForeColor = System.Drawing.Color.Blue
        Me.txtPwd.Location = New System.Drawing.Point(373, 27)
        Me.txtPwd.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPwd.MaxLength = 8
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(110, 21)
        Me.txtPwd.TabIndex = 11
        Me.txtPwd.Text = "99999999"
        '
        'lblPwd
        '
        Me.lblPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPwd.ForeColor = System.Drawing.Color.White
        Me.lblPwd.Location = New System.Drawing.Point(251, 28)
        Me.lblPwd.Margin = New System.Windows.Forms.Padding(1)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(120, 19)
        Me.lblPwd.TabIndex = 10
        Me.lblPwd.Text = "PWD"
        Me.lblPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUid
        '
        Me.txtUid.BackColor = System.Drawing.Color.White
        Me.txtUid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUid.ForeColor = System.Drawing.Color.Blue
        Me.txtUid.Location = New System.Drawing.Point(373, 6)
        Me.txtUid.Margin = New System.Windows.Forms.Padding(1)
        Me.txtUid.MaxLength = 8
        Me.txtUid.Name = "txtUid"
        Me.txtUid.Size = New System.Drawing.Size(110, 21)
        Me.txtUid.TabIndex = 9
        Me.txtUid.Text = "admin"
        '
        'lblUid
        '
        Me.lblUid.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUid.ForeColor = System.Drawing.Color.White
        Me.lblUid.Location = New System.Drawing.Point(251, 7)
        Me.lblUid.Margin = New System.Windows.Forms.Padding(1)
        Me.lblUid.Name = "lblUid"
        Me.lblUid.Size = New System.Drawing.Size(120, 19)
        Me.lblUid.TabIndex = 8
        Me.lblUid.Text = "UID"
        Me.lblUid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDhcpTimeOut
        '
        Me.txtDhcpTimeOut.BackColor = System.Drawing.Color.White
        Me.txtDhcpTimeOut.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDhcpTimeOut.ForeColor = System.Drawing.Color.Blue
        Me.txtDhcpTimeOut.Location = New System.Drawing.Point(373, 71)
        Me.txtDhcpTimeOut.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDhcpTimeOut.MaxLength = 3
        Me.txtDhcpTimeOut.Name = "txtDhcpTimeOut"
        Me.txtDhcpTimeOut.Size = New System.Drawing.Size(68, 21)
        Me.txtDhcpTimeOut.TabIndex = 7
        Me.txtDhcpTimeOut.Text = "30"
        '
        'lblDhcpTimeOut
        '
        Me.lblDhcpTimeOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDhcpTimeOut.ForeColor = System.Drawing.Color.White
        Me.lblDhcpTimeOut.Location = New System.Drawing.Point(251, 72)
        Me.lblDhcpTimeOut.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDhcpTimeOut.Name = "lblDhcpTimeOut"
        Me.lblDhcpTimeOut.Size = New System.Drawing.Size(120, 19)
        Me.lblDhcpTimeOut.TabIndex = 6
        Me.lblDhcpTimeOut.Text = "DHCP TimeOut"
        Me.lblDhcpTimeOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGateway
        '
        Me.txtGateway.BackColor = System.Drawing.Color.White
        Me.txtGateway.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateway.ForeColor = System.Drawing.Color.Blue
        Me.txtGateway.Location = New System.Drawing.Point(127, 27)
        Me.txtGateway.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGateway.MaxLength = 15
        Me.txtGateway.Name = "txtGateway"
        Me.txtGateway.Size = New System.Drawing.Size(121, 21)
        Me.txtGateway.TabIndex = 5
        Me.txtGateway.Text = "192.168.2.254"
        '
        'lblGateway
        '
        Me.lblGateway.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblGateway.ForeColor = System.Drawing.Color.White
        Me.lblGateway.Location = New System.Drawing.Point(2, 28)
        Me.lblGateway.Margin = New System.Windows.Forms.Padding(1)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.Size = New System.Drawing.Size(120, 19)
        Me.lblGateway.TabIndex = 4
        Me.lblGateway.Text = "Gateway"
        Me.lblGateway.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.Color.White
        Me.txtPort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.ForeColor = System.Drawing.Color.Blue
        Me.txtPort.Location = New System.Drawing.Point(373, 50)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(68, 21)
        Me.txtPort.TabIndex = 3
        Me.txtPort.Text = "34000"
        '
        'txtStaticIP
        '
        Me.txtStaticIP.BackColor = System.Drawing.Color.White
        Me.txtStaticIP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaticIP.ForeColor = System.Drawing.Color.Blue
        Me.txtStaticIP.Location = New System.Drawing.Point(127, 6)
        Me.txtStaticIP.Margin = New System.Windows.Forms.Padding(1)
        Me.txtStaticIP.MaxLength = 15
        Me.txtStaticIP.Name = "txtStaticIP"
        Me.txtStaticIP.Size = New System.Drawing.Size(121, 21)
        Me.txtStaticIP.TabIndex = 2
        Me.txtStaticIP.Text = "192.168.2.1"
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPort.ForeColor = System.Drawing.Color.White
        Me.lblPort.Location = New System.Drawing.Point(251, 51)
        Me.lblPort.Margin = New System.Windows.Forms.Padding(1)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(120, 19)
        Me.lblPort.TabIndex = 1
        Me.lblPort.Text = "Port"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStaticIP
        '
        Me.lblStaticIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStaticIP.ForeColor = System.Drawing.Color.White
        Me.lblStaticIP.Location = New System.Drawing.Point(2, 7)
        Me.lblStaticIP.Margin = New System.Windows.Forms.Padding(1)
        Me.lblStaticIP.Name = "lblStaticIP"
        Me.lblStaticIP.Size = New System.Drawing.Size(120, 19)
        Me.lblStaticIP.TabIndex = 0
        Me.lblStaticIP.Text = "Static IP"
        Me.lblStaticIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.Color.Silver
        Me.btnWrite.Image = My.Resources.Resources.Modify
        Me.btnWrite.Location = New System.Drawing.Point(411, 462)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(1)
        Me.btnWrite.Name = "btnWrite"
        Me.tlpMain.SetRowSpan(Me.btnWrite, 3)
        Me.btnWrite.Size = New System.Drawing.Size(78, 48)
        Me.btnWrite.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.btnWrite, "Update Setting")
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.Silver
        Me.btnEdit.Image = My.Resources.Resources.Edit
        Me.btnEdit.Location = New System.Drawing.Point(491, 462)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEdit.Name = "btnEdit"
        Me.tlpMain.SetRowSpan(Me.btnEdit, 3)
        Me.btnEdit.Size = New System.Drawing.Size(78, 48)
        Me.btnEdit.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.btnEdit, "Edit Setting")
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'chkIpLock
        '
        Me.chkIpLock.AutoSize = True
        Me.chkIpLock.Checked = True
        Me.chkIpLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIpLock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkIpLock.Location = New System.Drawing.Point(313, 474)
        Me.chkIpLock.Name = "chkIpLock"
        Me.chkIpLock.Size = New System.Drawing.Size(94, 24)
        Me.chkIpLock.TabIndex = 77
        Me.chkIpLock.Text = "IP Lock"
        Me.chkIpLock.UseVisualStyleBackColor = True
        '
        'tpgDev
        '
        Me.tlpMain.SetColumnSpan(Me.tpgDev, 7)
        Me.tpgDev.Controls.Add(Me.pgDev)
        Me.tpgDev.Controls.Add(Me.pgMtcst)
        Me.tpgDev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpgDev.Location = New System.Drawing.Point(3, 3)
        Me.tpgDev.Name = "tpgDev"
        Me.tpgDev.SelectedIndex = 0
        Me.tpgDev.Size = New System.Drawing.Size(644, 355)
        Me.tpgDev.TabIndex = 85
        '
        'pgDev
        '
        Me.pgDev.Controls.Add(Me.lvwDevices)
        Me.pgDev.Location = New System.Drawing.Point(4, 25)
        Me.pgDev.Name = "pgDev"
        Me.pgDev.Padding = New System.Windows.Forms.Padding(3)
        Me.pgDev.Size = New System.Drawing.Size(636, 326)
        Me.pgDev.TabIndex = 0
        Me.pgDev.Text = "Device List"
        Me.pgDev.UseVisualStyleBackColor = True
        '
        'pgMtcst
        '
        Me.pgMtcst.Controls.Add(Me.lvwMtcst)
        Me.pgMtcst.Location = New System.Drawing.Point(4, 25)
        Me.pgMtcst.Name = "pgMtcst"
        Me.pgMtcst.Padding = New System.Windows.Forms.Padding(3)
        Me.pgMtcst.Size = New System.Drawing.Size(636, 326)
        Me.pgMtcst.TabIndex = 1
        Me.pgMtcst.Text = "Multicast Seting"
        Me.pgMtcst.UseVisualStyleBackColor = True
        '
        'lvwMtcst
        '
        Me.lvwMtcst.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMac, Me.colUniPort, Me.colEnable, Me.colJoinIP, Me.colVdoPort, Me.colSapName, Me.colFps})
        Me.lvwMtcst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwMtcst.FullRowSelect = True
        Me.lvwMtcst.GridLines = True
        Me.lvwMtcst.HideSelection = False
        Me.lvwMtcst.Location = New System.Drawing.Point(3, 3)
        Me.lvwMtcst.Name = "lvwMtcst"
        Me.lvwMtcst.Size = New System.Drawing.Size(630, 320)
        Me.lvwMtcst.TabIndex = 72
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
        'frmDevImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(650, 511)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlEdit.PerformLayout()
        Me.tpgDev.ResumeLayout(False)
        Me.pgDev.ResumeLayout(False)
        Me.pgMtcst.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvwDevices As System.Windows.Forms.ListView
    Friend WithEvents cohPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohMac As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohStaticIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohGateway As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohTimeOut As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pbr As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents lblStaticIP As System.Windows.Forms.Label
    Friend WithEvents txtGateway As System.Windows.Forms.TextBox
    Friend WithEvents lblGateway As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtStaticIP As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtDhcpTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents lblDhcpTimeOut As System.Windows.Forms.Label
    Friend WithEvents txtUid As System.Windows.Forms.TextBox
    Friend WithEvents lblUid As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cohUid As System.Windows.Forms.ColumnHeader
    Friend WithEvents cohPwd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkIpLock As System.Windows.Forms.CheckBox
    Friend WithEvents cohType As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtSubMask As System.Windows.Forms.TextBox
    Friend WithEvents lblSubMask As System.Windows.Forms.Label
    Friend WithEvents cohSubMask As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cohDevName As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpgDev As System.Windows.Forms.TabControl
    Friend WithEvents pgDev As System.Windows.Forms.TabPage
    Friend WithEvents pgMtcst As System.Windows.Forms.TabPage
    Friend WithEvents lvwMtcst As System.Windows.Forms.ListView
    Friend WithEvents colMac As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUniPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEnable As System.Windows.Forms.ColumnHeader
    Friend WithEvents colJoinIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVdoPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSapName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFps As System.Windows.Forms.ColumnHeader
End Class
