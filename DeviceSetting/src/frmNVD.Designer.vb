<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNVD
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
        Me.tlpMainBtn = New System.Windows.Forms.TableLayoutPanel
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPWD = New System.Windows.Forms.TextBox
        Me.txtConfirm = New System.Windows.Forms.TextBox
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.gbCam = New System.Windows.Forms.GroupBox
        Me.lblOutDev = New System.Windows.Forms.Label
        Me.cboOutDevice = New System.Windows.Forms.ComboBox
        Me.gbDevName = New System.Windows.Forms.GroupBox
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.rbPAL = New System.Windows.Forms.RadioButton
        Me.rbNTSC = New System.Windows.Forms.RadioButton
        Me.txtDeviceName = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.gbSensor = New System.Windows.Forms.GroupBox
        Me.chkNC = New System.Windows.Forms.CheckBox
        Me.chkSensorEn = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblBaudrate = New System.Windows.Forms.Label
        Me.cboRate = New System.Windows.Forms.ComboBox
        Me.gbFW = New System.Windows.Forms.GroupBox
        Me.lblStat = New System.Windows.Forms.Label
        Me.pbFW = New System.Windows.Forms.ProgressBar
        Me.lblFWInfo = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnLoadFW = New System.Windows.Forms.Button
        Me.txtFW = New System.Windows.Forms.TextBox
        Me.tmrFW = New System.Windows.Forms.Timer(Me.components)
        Me.gbLang = New System.Windows.Forms.GroupBox
        Me.lblMsg14 = New System.Windows.Forms.Label
        Me.lblMsg13 = New System.Windows.Forms.Label
        Me.lblMsg12 = New System.Windows.Forms.Label
        Me.lblMsg11 = New System.Windows.Forms.Label
        Me.lblMsg10 = New System.Windows.Forms.Label
        Me.lblMsg3 = New System.Windows.Forms.Label
        Me.lblMsg9 = New System.Windows.Forms.Label
        Me.lblMsg8 = New System.Windows.Forms.Label
        Me.lblMsg7 = New System.Windows.Forms.Label
        Me.lblMsg6 = New System.Windows.Forms.Label
        Me.lblMsg5 = New System.Windows.Forms.Label
        Me.lblMsg4 = New System.Windows.Forms.Label
        Me.lblMsg2 = New System.Windows.Forms.Label
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.lblMsg0 = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.tlpMainBtn.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.gbCam.SuspendLayout()
        Me.gbDevName.SuspendLayout()
        Me.gbSensor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbFW.SuspendLayout()
        Me.gbLang.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMainBtn
        '
        Me.tlpMainBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpMainBtn.BackColor = System.Drawing.Color.Transparent
        Me.tlpMainBtn.ColumnCount = 2
        Me.tlpMainBtn.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMainBtn.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMainBtn.Controls.Add(Me.btnExit, 1, 0)
        Me.tlpMainBtn.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpMainBtn.Location = New System.Drawing.Point(286, 546)
        Me.tlpMainBtn.Name = "tlpMainBtn"
        Me.tlpMainBtn.RowCount = 1
        Me.tlpMainBtn.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMainBtn.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMainBtn.Size = New System.Drawing.Size(160, 32)
        Me.tlpMainBtn.TabIndex = 20
        '
        'btnExit
        '
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExit.Location = New System.Drawing.Point(83, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(74, 26)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(74, 26)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 32)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Co&nfirm :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPWD
        '
        Me.txtPWD.Location = New System.Drawing.Point(127, 101)
        Me.txtPWD.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPWD.MaxLength = 8
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.Size = New System.Drawing.Size(146, 24)
        Me.txtPWD.TabIndex = 3
        Me.txtPWD.UseSystemPasswordChar = True
        '
        'txtConfirm
        '
        Me.txtConfirm.Location = New System.Drawing.Point(127, 133)
        Me.txtConfirm.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtConfirm.MaxLength = 8
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.Size = New System.Drawing.Size(146, 24)
        Me.txtConfirm.TabIndex = 4
        Me.txtConfirm.UseSystemPasswordChar = True
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tlpMain.Controls.Add(Me.txtConfirm, 1, 4)
        Me.tlpMain.Controls.Add(Me.Label5, 0, 4)
        Me.tlpMain.Controls.Add(Me.txtPWD, 1, 3)
        Me.tlpMain.Controls.Add(Me.Label4, 0, 3)
        Me.tlpMain.Controls.Add(Me.txtUID, 1, 2)
        Me.tlpMain.Controls.Add(Me.Label3, 0, 2)
        Me.tlpMain.Controls.Add(Me.txtPort, 1, 1)
        Me.tlpMain.Controls.Add(Me.Label2, 0, 1)
        Me.tlpMain.Controls.Add(Me.label6, 0, 0)
        Me.tlpMain.Controls.Add(Me.txtIP, 1, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(3, 20)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(414, 160)
        Me.tlpMain.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 32)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "P&assword : "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(127, 69)
        Me.txtUID.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtUID.MaxLength = 8
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(146, 24)
        Me.txtUID.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 32)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "&Login : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(127, 37)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(85, 24)
        Me.txtPort.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "&Port : "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label6.Location = New System.Drawing.Point(3, 0)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(118, 32)
        Me.label6.TabIndex = 0
        Me.label6.Text = "&IP Address: "
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIP
        '
        Me.txtIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIP.Location = New System.Drawing.Point(127, 5)
        Me.txtIP.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtIP.MaxLength = 255
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(284, 24)
        Me.txtIP.TabIndex = 0
        '
        'gbCam
        '
        Me.gbCam.BackColor = System.Drawing.Color.Transparent
        Me.gbCam.Controls.Add(Me.tlpMain)
        Me.gbCam.Location = New System.Drawing.Point(26, 256)
        Me.gbCam.Name = "gbCam"
        Me.gbCam.Size = New System.Drawing.Size(420, 183)
        Me.gbCam.TabIndex = 19
        Me.gbCam.TabStop = False
        Me.gbCam.Text = "Camera"
        '
        'lblOutDev
        '
        Me.lblOutDev.AutoSize = True
        Me.lblOutDev.Location = New System.Drawing.Point(170, 17)
        Me.lblOutDev.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblOutDev.Name = "lblOutDev"
        Me.lblOutDev.Size = New System.Drawing.Size(105, 17)
        Me.lblOutDev.TabIndex = 9
        Me.lblOutDev.Text = "Output Device:"
        Me.lblOutDev.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOutDevice
        '
        Me.cboOutDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutDevice.FormattingEnabled = True
        Me.cboOutDevice.Items.AddRange(New Object() {"VGA", "CVBS", "YPbPr"})
        Me.cboOutDevice.Location = New System.Drawing.Point(169, 35)
        Me.cboOutDevice.Margin = New System.Windows.Forms.Padding(3, 0, 9, 0)
        Me.cboOutDevice.Name = "cboOutDevice"
        Me.cboOutDevice.Size = New System.Drawing.Size(140, 25)
        Me.cboOutDevice.TabIndex = 10
        Me.cboOutDevice.Tag = False
        '
        'gbDevName
        '
        Me.gbDevName.BackColor = System.Drawing.Color.Transparent
        Me.gbDevName.Controls.Add(Me.cboMode)
        Me.gbDevName.Controls.Add(Me.Label7)
        Me.gbDevName.Controls.Add(Me.rbPAL)
        Me.gbDevName.Controls.Add(Me.rbNTSC)
        Me.gbDevName.Controls.Add(Me.cboOutDevice)
        Me.gbDevName.Controls.Add(Me.txtDeviceName)
        Me.gbDevName.Controls.Add(Me.label1)
        Me.gbDevName.Controls.Add(Me.lblOutDev)
        Me.gbDevName.Location = New System.Drawing.Point(26, 65)
        Me.gbDevName.Name = "gbDevName"
        Me.gbDevName.Size = New System.Drawing.Size(420, 92)
        Me.gbDevName.TabIndex = 18
        Me.gbDevName.TabStop = False
        Me.gbDevName.Text = "Device"
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.Items.AddRange(New Object() {"High Speed", "Low Bandwidth"})
        Me.cboMode.Location = New System.Drawing.Point(66, 63)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(145, 25)
        Me.cboMode.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Mode:"
        '
        'rbPAL
        '
        Me.rbPAL.AutoSize = True
        Me.rbPAL.Location = New System.Drawing.Point(337, 52)
        Me.rbPAL.Name = "rbPAL"
        Me.rbPAL.Size = New System.Drawing.Size(53, 21)
        Me.rbPAL.TabIndex = 12
        Me.rbPAL.TabStop = True
        Me.rbPAL.Text = "PAL"
        Me.rbPAL.UseVisualStyleBackColor = True
        '
        'rbNTSC
        '
        Me.rbNTSC.AutoSize = True
        Me.rbNTSC.Location = New System.Drawing.Point(337, 25)
        Me.rbNTSC.Name = "rbNTSC"
        Me.rbNTSC.Size = New System.Drawing.Size(66, 21)
        Me.rbNTSC.TabIndex = 11
        Me.rbNTSC.TabStop = True
        Me.rbNTSC.Text = "NTSC"
        Me.rbNTSC.UseVisualStyleBackColor = True
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Location = New System.Drawing.Point(9, 35)
        Me.txtDeviceName.MaxLength = 8
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(140, 24)
        Me.txtDeviceName.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(9, 17)
        Me.label1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(100, 17)
        Me.label1.TabIndex = 9
        Me.label1.Text = "Device Name:"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbSensor
        '
        Me.gbSensor.BackColor = System.Drawing.Color.Transparent
        Me.gbSensor.Controls.Add(Me.chkNC)
        Me.gbSensor.Controls.Add(Me.chkSensorEn)
        Me.gbSensor.Location = New System.Drawing.Point(26, 158)
        Me.gbSensor.Name = "gbSensor"
        Me.gbSensor.Size = New System.Drawing.Size(420, 48)
        Me.gbSensor.TabIndex = 21
        Me.gbSensor.TabStop = False
        Me.gbSensor.Text = "Sensor"
        '
        'chkNC
        '
        Me.chkNC.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkNC.FlatAppearance.BorderSize = 0
        Me.chkNC.Location = New System.Drawing.Point(130, 18)
        Me.chkNC.Name = "chkNC"
        Me.chkNC.Size = New System.Drawing.Size(57, 25)
        Me.chkNC.TabIndex = 3
        Me.chkNC.Text = "NO"
        Me.chkNC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNC.UseVisualStyleBackColor = True
        '
        'chkSensorEn
        '
        Me.chkSensorEn.AutoSize = True
        Me.chkSensorEn.Location = New System.Drawing.Point(27, 21)
        Me.chkSensorEn.Name = "chkSensorEn"
        Me.chkSensorEn.Size = New System.Drawing.Size(80, 21)
        Me.chkSensorEn.TabIndex = 0
        Me.chkSensorEn.Text = "Enabled"
        Me.chkSensorEn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblBaudrate)
        Me.GroupBox1.Controls.Add(Me.cboRate)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 207)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 48)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "RS485"
        '
        'lblBaudrate
        '
        Me.lblBaudrate.AutoSize = True
        Me.lblBaudrate.Location = New System.Drawing.Point(24, 20)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(67, 17)
        Me.lblBaudrate.TabIndex = 2
        Me.lblBaudrate.Text = "Baudrate"
        '
        'cboRate
        '
        Me.cboRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRate.FormattingEnabled = True
        Me.cboRate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200"})
        Me.cboRate.Location = New System.Drawing.Point(97, 17)
        Me.cboRate.Name = "cboRate"
        Me.cboRate.Size = New System.Drawing.Size(114, 25)
        Me.cboRate.TabIndex = 1
        '
        'gbFW
        '
        Me.gbFW.BackColor = System.Drawing.Color.Transparent
        Me.gbFW.Controls.Add(Me.lblStat)
        Me.gbFW.Controls.Add(Me.pbFW)
        Me.gbFW.Controls.Add(Me.lblFWInfo)
        Me.gbFW.Controls.Add(Me.btnUpdate)
        Me.gbFW.Controls.Add(Me.btnLoadFW)
        Me.gbFW.Controls.Add(Me.txtFW)
        Me.gbFW.Location = New System.Drawing.Point(26, 440)
        Me.gbFW.Name = "gbFW"
        Me.gbFW.Size = New System.Drawing.Size(420, 100)
        Me.gbFW.TabIndex = 23
        Me.gbFW.TabStop = False
        Me.gbFW.Text = "Firmware"
        '
        'lblStat
        '
        Me.lblStat.AutoSize = True
        Me.lblStat.Location = New System.Drawing.Point(19, 74)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.Size = New System.Drawing.Size(0, 17)
        Me.lblStat.TabIndex = 5
        '
        'pbFW
        '
        Me.pbFW.Location = New System.Drawing.Point(109, 54)
        Me.pbFW.Name = "pbFW"
        Me.pbFW.Size = New System.Drawing.Size(219, 13)
        Me.pbFW.TabIndex = 4
        '
        'lblFWInfo
        '
        Me.lblFWInfo.AutoSize = True
        Me.lblFWInfo.Location = New System.Drawing.Point(9, 50)
        Me.lblFWInfo.Name = "lblFWInfo"
        Me.lblFWInfo.Size = New System.Drawing.Size(94, 17)
        Me.lblFWInfo.TabIndex = 3
        Me.lblFWInfo.Text = "Size: 0 Bytes"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(315, 23)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(84, 24)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnLoadFW
        '
        Me.btnLoadFW.Location = New System.Drawing.Point(281, 23)
        Me.btnLoadFW.Name = "btnLoadFW"
        Me.btnLoadFW.Size = New System.Drawing.Size(28, 24)
        Me.btnLoadFW.TabIndex = 1
        Me.btnLoadFW.Text = "..."
        Me.btnLoadFW.UseVisualStyleBackColor = True
        '
        'txtFW
        '
        Me.txtFW.BackColor = System.Drawing.Color.White
        Me.txtFW.Location = New System.Drawing.Point(12, 20)
        Me.txtFW.Name = "txtFW"
        Me.txtFW.ReadOnly = True
        Me.txtFW.Size = New System.Drawing.Size(263, 24)
        Me.txtFW.TabIndex = 0
        '
        'tmrFW
        '
        Me.tmrFW.Interval = 1000
        '
        'gbLang
        '
        Me.gbLang.Controls.Add(Me.lblMsg14)
        Me.gbLang.Controls.Add(Me.lblMsg13)
        Me.gbLang.Controls.Add(Me.lblMsg12)
        Me.gbLang.Controls.Add(Me.lblMsg11)
        Me.gbLang.Controls.Add(Me.lblMsg10)
        Me.gbLang.Controls.Add(Me.lblMsg3)
        Me.gbLang.Controls.Add(Me.lblMsg9)
        Me.gbLang.Controls.Add(Me.lblMsg8)
        Me.gbLang.Controls.Add(Me.lblMsg7)
        Me.gbLang.Controls.Add(Me.lblMsg6)
        Me.gbLang.Controls.Add(Me.lblMsg5)
        Me.gbLang.Controls.Add(Me.lblMsg4)
        Me.gbLang.Controls.Add(Me.lblMsg2)
        Me.gbLang.Controls.Add(Me.lblMsg1)
        Me.gbLang.Controls.Add(Me.lblMsg0)
        Me.gbLang.Location = New System.Drawing.Point(286, 242)
        Me.gbLang.Name = "gbLang"
        Me.gbLang.Size = New System.Drawing.Size(405, 229)
        Me.gbLang.TabIndex = 24
        Me.gbLang.TabStop = False
        Me.gbLang.Visible = False
        '
        'lblMsg14
        '
        Me.lblMsg14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg14.Location = New System.Drawing.Point(202, 90)
        Me.lblMsg14.Name = "lblMsg14"
        Me.lblMsg14.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg14.TabIndex = 16
        Me.lblMsg14.Text = "Update Timeout."
        '
        'lblMsg13
        '
        Me.lblMsg13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg13.Location = New System.Drawing.Point(202, 71)
        Me.lblMsg13.Name = "lblMsg13"
        Me.lblMsg13.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg13.TabIndex = 16
        Me.lblMsg13.Text = "Upgrading"
        '
        'lblMsg12
        '
        Me.lblMsg12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg12.Location = New System.Drawing.Point(202, 52)
        Me.lblMsg12.Name = "lblMsg12"
        Me.lblMsg12.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg12.TabIndex = 16
        Me.lblMsg12.Text = "Update Success, Device Reboot"
        '
        'lblMsg11
        '
        Me.lblMsg11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg11.Location = New System.Drawing.Point(202, 33)
        Me.lblMsg11.Name = "lblMsg11"
        Me.lblMsg11.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg11.TabIndex = 16
        Me.lblMsg11.Text = "Update Failed"
        '
        'lblMsg10
        '
        Me.lblMsg10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg10.Location = New System.Drawing.Point(202, 14)
        Me.lblMsg10.Name = "lblMsg10"
        Me.lblMsg10.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg10.TabIndex = 16
        Me.lblMsg10.Text = "Send Failed"
        '
        'lblMsg3
        '
        Me.lblMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg3.Location = New System.Drawing.Point(6, 71)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg3.TabIndex = 13
        Me.lblMsg3.Text = "Please Enter Port."
        '
        'lblMsg9
        '
        Me.lblMsg9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg9.Location = New System.Drawing.Point(6, 185)
        Me.lblMsg9.Name = "lblMsg9"
        Me.lblMsg9.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg9.TabIndex = 15
        Me.lblMsg9.Text = "Sending..."
        '
        'lblMsg8
        '
        Me.lblMsg8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg8.Location = New System.Drawing.Point(6, 166)
        Me.lblMsg8.Name = "lblMsg8"
        Me.lblMsg8.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg8.TabIndex = 15
        Me.lblMsg8.Text = "Update firmware ?"
        '
        'lblMsg7
        '
        Me.lblMsg7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg7.Location = New System.Drawing.Point(6, 147)
        Me.lblMsg7.Name = "lblMsg7"
        Me.lblMsg7.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg7.TabIndex = 15
        Me.lblMsg7.Text = "Password and Confirm password must be the same."
        '
        'lblMsg6
        '
        Me.lblMsg6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg6.Location = New System.Drawing.Point(6, 128)
        Me.lblMsg6.Name = "lblMsg6"
        Me.lblMsg6.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg6.TabIndex = 15
        Me.lblMsg6.Text = "Please Enter Confirm password."
        '
        'lblMsg5
        '
        Me.lblMsg5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg5.Location = New System.Drawing.Point(6, 109)
        Me.lblMsg5.Name = "lblMsg5"
        Me.lblMsg5.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg5.TabIndex = 15
        Me.lblMsg5.Text = "Please Enter Password."
        '
        'lblMsg4
        '
        Me.lblMsg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg4.Location = New System.Drawing.Point(6, 90)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg4.TabIndex = 15
        Me.lblMsg4.Text = "Please Enter Login name."
        '
        'lblMsg2
        '
        Me.lblMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg2.Location = New System.Drawing.Point(6, 52)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg2.TabIndex = 15
        Me.lblMsg2.Text = "Please Enter IP."
        '
        'lblMsg1
        '
        Me.lblMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg1.Location = New System.Drawing.Point(6, 33)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg1.TabIndex = 14
        Me.lblMsg1.Text = "Please Enter DeviceName."
        '
        'lblMsg0
        '
        Me.lblMsg0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg0.Location = New System.Drawing.Point(6, 14)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(194, 19)
        Me.lblMsg0.TabIndex = 12
        Me.lblMsg0.Text = "Exit without save?"
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Location = New System.Drawing.Point(323, 5)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(120, 55)
        Me.picLogo.TabIndex = 163
        Me.picLogo.TabStop = False
        '
        'frmNVD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.big_NoLogo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(460, 588)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.gbLang)
        Me.Controls.Add(Me.gbFW)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbSensor)
        Me.Controls.Add(Me.tlpMainBtn)
        Me.Controls.Add(Me.gbCam)
        Me.Controls.Add(Me.gbDevName)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmNVD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tlpMainBtn.ResumeLayout(False)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.gbCam.ResumeLayout(False)
        Me.gbDevName.ResumeLayout(False)
        Me.gbDevName.PerformLayout()
        Me.gbSensor.ResumeLayout(False)
        Me.gbSensor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbFW.ResumeLayout(False)
        Me.gbFW.PerformLayout()
        Me.gbLang.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tlpMainBtn As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPWD As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Private WithEvents gbCam As System.Windows.Forms.GroupBox
    Friend WithEvents lblOutDev As System.Windows.Forms.Label
    Friend WithEvents cboOutDevice As System.Windows.Forms.ComboBox
    Private WithEvents gbDevName As System.Windows.Forms.GroupBox
    Private WithEvents txtDeviceName As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rbPAL As System.Windows.Forms.RadioButton
    Friend WithEvents rbNTSC As System.Windows.Forms.RadioButton
    Friend WithEvents gbSensor As System.Windows.Forms.GroupBox
    Friend WithEvents chkSensorEn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBaudrate As System.Windows.Forms.Label
    Friend WithEvents cboRate As System.Windows.Forms.ComboBox
    Private WithEvents chkNC As System.Windows.Forms.CheckBox
    Friend WithEvents gbFW As System.Windows.Forms.GroupBox
    Friend WithEvents txtFW As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadFW As System.Windows.Forms.Button
    Friend WithEvents pbFW As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFWInfo As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblStat As System.Windows.Forms.Label
    Friend WithEvents tmrFW As System.Windows.Forms.Timer
    Friend WithEvents gbLang As System.Windows.Forms.GroupBox
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents lblMsg6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents lblMsg8 As System.Windows.Forms.Label
    Friend WithEvents lblMsg7 As System.Windows.Forms.Label
    Friend WithEvents lblMsg9 As System.Windows.Forms.Label
    Friend WithEvents lblMsg13 As System.Windows.Forms.Label
    Friend WithEvents lblMsg12 As System.Windows.Forms.Label
    Friend WithEvents lblMsg11 As System.Windows.Forms.Label
    Friend WithEvents lblMsg10 As System.Windows.Forms.Label
    Friend WithEvents lblMsg14 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
End Class
