Imports System.Windows.Forms
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCGI_SetIP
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
        Me.chkDhcp = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblGateway = New System.Windows.Forms.Label
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.lblPwd = New System.Windows.Forms.Label
        Me.txtUid = New System.Windows.Forms.TextBox
        Me.lblUid = New System.Windows.Forms.Label
        Me.lblSubMask = New System.Windows.Forms.Label
        Me.lblNewIP = New System.Windows.Forms.Label
        Me.lblOldIP = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtGateWay = New IPTextBox
        Me.txtSubMask = New IPTextBox
        Me.txtNewIP = New IPTextBox
        Me.txtOldIP = New IPTextBox
        Me.SuspendLayout()
        '
        'chkDhcp
        '
        Me.chkDhcp.AutoSize = True
        Me.chkDhcp.ForeColor = System.Drawing.Color.White
        Me.chkDhcp.Location = New System.Drawing.Point(105, 12)
        Me.chkDhcp.Name = "chkDhcp"
        Me.chkDhcp.Size = New System.Drawing.Size(64, 21)
        Me.chkDhcp.TabIndex = 29
        Me.chkDhcp.Text = "DHCP"
        Me.chkDhcp.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(59, 218)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 32)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblGateway
        '
        Me.lblGateway.ForeColor = System.Drawing.Color.White
        Me.lblGateway.Location = New System.Drawing.Point(12, 115)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.Size = New System.Drawing.Size(89, 20)
        Me.lblGateway.TabIndex = 26
        Me.lblGateway.Text = "GateWay"
        Me.lblGateway.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(105, 172)
        Me.txtPwd.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPwd.MaxLength = 8
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(138, 25)
        Me.txtPwd.TabIndex = 25
        Me.txtPwd.Text = "99999999"
        Me.txtPwd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPwd
        '
        Me.lblPwd.ForeColor = System.Drawing.Color.White
        Me.lblPwd.Location = New System.Drawing.Point(12, 173)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(89, 20)
        Me.lblPwd.TabIndex = 24
        Me.lblPwd.Text = "PWD"
        Me.lblPwd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUid
        '
        Me.txtUid.Location = New System.Drawing.Point(105, 145)
        Me.txtUid.Margin = New System.Windows.Forms.Padding(1)
        Me.txtUid.MaxLength = 8
        Me.txtUid.Name = "txtUid"
        Me.txtUid.Size = New System.Drawing.Size(138, 25)
        Me.txtUid.TabIndex = 23
        Me.txtUid.Text = "admin"
        Me.txtUid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUid
        '
        Me.lblUid.ForeColor = System.Drawing.Color.White
        Me.lblUid.Location = New System.Drawing.Point(12, 146)
        Me.lblUid.Name = "lblUid"
        Me.lblUid.Size = New System.Drawing.Size(89, 20)
        Me.lblUid.TabIndex = 22
        Me.lblUid.Text = "UID"
        Me.lblUid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubMask
        '
        Me.lblSubMask.ForeColor = System.Drawing.Color.White
        Me.lblSubMask.Location = New System.Drawing.Point(12, 89)
        Me.lblSubMask.Name = "lblSubMask"
        Me.lblSubMask.Size = New System.Drawing.Size(89, 20)
        Me.lblSubMask.TabIndex = 20
        Me.lblSubMask.Text = "SubMask"
        Me.lblSubMask.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNewIP
        '
        Me.lblNewIP.ForeColor = System.Drawing.Color.White
        Me.lblNewIP.Location = New System.Drawing.Point(12, 63)
        Me.lblNewIP.Name = "lblNewIP"
        Me.lblNewIP.Size = New System.Drawing.Size(89, 20)
        Me.lblNewIP.TabIndex = 18
        Me.lblNewIP.Text = "New IP"
        Me.lblNewIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOldIP
        '
        Me.lblOldIP.ForeColor = System.Drawing.Color.White
        Me.lblOldIP.Location = New System.Drawing.Point(12, 37)
        Me.lblOldIP.Name = "lblOldIP"
        Me.lblOldIP.Size = New System.Drawing.Size(89, 20)
        Me.lblOldIP.TabIndex = 16
        Me.lblOldIP.Text = "Current IP"
        Me.lblOldIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(175, 218)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 32)
        Me.btnCancel.TabIndex = 30
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtGateWay
        '
        Me.txtGateWay.BackColor = System.Drawing.Color.Black
        Me.txtGateWay.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtGateWay.IPAddr = ""
        Me.txtGateWay.Location = New System.Drawing.Point(105, 115)
        Me.txtGateWay.MaximumSize = New System.Drawing.Size(300, 20)
        Me.txtGateWay.MinimumSize = New System.Drawing.Size(180, 20)
        Me.txtGateWay.Name = "txtGateWay"
        Me.txtGateWay.Padding = New System.Windows.Forms.Padding(1)
        Me.txtGateWay.Size = New System.Drawing.Size(180, 20)
        Me.txtGateWay.TabIndex = 34
        '
        'txtSubMask
        '
        Me.txtSubMask.BackColor = System.Drawing.Color.Black
        Me.txtSubMask.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubMask.IPAddr = ""
        Me.txtSubMask.Location = New System.Drawing.Point(105, 89)
        Me.txtSubMask.MaximumSize = New System.Drawing.Size(300, 20)
        Me.txtSubMask.MinimumSize = New System.Drawing.Size(180, 20)
        Me.txtSubMask.Name = "txtSubMask"
        Me.txtSubMask.Padding = New System.Windows.Forms.Padding(1)
        Me.txtSubMask.Size = New System.Drawing.Size(180, 20)
        Me.txtSubMask.TabIndex = 33
        '
        'txtNewIP
        '
        Me.txtNewIP.BackColor = System.Drawing.Color.Black
        Me.txtNewIP.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewIP.IPAddr = ""
        Me.txtNewIP.Location = New System.Drawing.Point(105, 63)
        Me.txtNewIP.MaximumSize = New System.Drawing.Size(300, 20)
        Me.txtNewIP.MinimumSize = New System.Drawing.Size(180, 20)
        Me.txtNewIP.Name = "txtNewIP"
        Me.txtNewIP.Padding = New System.Windows.Forms.Padding(1)
        Me.txtNewIP.Size = New System.Drawing.Size(180, 20)
        Me.txtNewIP.TabIndex = 32
        '
        'txtOldIP
        '
        Me.txtOldIP.BackColor = System.Drawing.Color.Black
        Me.txtOldIP.Enabled = False
        Me.txtOldIP.Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldIP.IPAddr = ""
        Me.txtOldIP.Location = New System.Drawing.Point(105, 37)
        Me.txtOldIP.MaximumSize = New System.Drawing.Size(300, 20)
        Me.txtOldIP.MinimumSize = New System.Drawing.Size(180, 20)
        Me.txtOldIP.Name = "txtOldIP"
        Me.txtOldIP.Padding = New System.Windows.Forms.Padding(1)
        Me.txtOldIP.Size = New System.Drawing.Size(180, 20)
        Me.txtOldIP.TabIndex = 31
        '
        'frmCGI_SetIP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(320, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtGateWay)
        Me.Controls.Add(Me.txtSubMask)
        Me.Controls.Add(Me.txtNewIP)
        Me.Controls.Add(Me.txtOldIP)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.chkDhcp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblGateway)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.lblPwd)
        Me.Controls.Add(Me.txtUid)
        Me.Controls.Add(Me.lblUid)
        Me.Controls.Add(Me.lblSubMask)
        Me.Controls.Add(Me.lblNewIP)
        Me.Controls.Add(Me.lblOldIP)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCGI_SetIP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "    "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkDhcp As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblGateway As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents txtUid As System.Windows.Forms.TextBox
    Friend WithEvents lblUid As System.Windows.Forms.Label
    Friend WithEvents lblSubMask As System.Windows.Forms.Label
    Friend WithEvents lblNewIP As System.Windows.Forms.Label
    Friend WithEvents lblOldIP As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtOldIP As IPTextBox
    Friend WithEvents txtNewIP As IPTextBox
    Friend WithEvents txtSubMask As IPTextBox
    Friend WithEvents txtGateWay As IPTextBox
End Class
