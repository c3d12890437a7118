<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFwUpdate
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
        Me.components = New System.ComponentModel.Container()
        Me.picExit = New System.Windows.Forms.PictureBox()
        Me.txtFwPath = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.gbLang = New System.Windows.Forms.GroupBox()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.lblMsg3 = New System.Windows.Forms.Label()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.lblMsg0 = New System.Windows.Forms.Label()
        Me.lblCol4 = New System.Windows.Forms.Label()
        Me.lblCol3 = New System.Windows.Forms.Label()
        Me.lblCol0 = New System.Windows.Forms.Label()
        Me.lblCol1 = New System.Windows.Forms.Label()
        Me.lblCol2 = New System.Windows.Forms.Label()
        Me.btnInitEE = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.tmrUI = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckConnect = New System.Windows.Forms.Timer(Me.components)
        Me.dgvCamList = New System.Windows.Forms.DataGridView()
        Me.colIsCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFwVer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProgress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLang.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCamList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picExit
        '
        Me.picExit.Image = My.Resources.Resources.setup_5_1
        Me.picExit.Location = New System.Drawing.Point(620, 12)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(20, 20)
        Me.picExit.TabIndex = 78
        Me.picExit.TabStop = False
        '
        'txtFwPath
        '
        Me.txtFwPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFwPath.Location = New System.Drawing.Point(298, 509)
        Me.txtFwPath.Name = "txtFwPath"
        Me.txtFwPath.Size = New System.Drawing.Size(228, 22)
        Me.txtFwPath.TabIndex = 157
        '
        'btnOpen
        '
        Me.btnOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Location = New System.Drawing.Point(532, 509)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(53, 22)
        Me.btnOpen.TabIndex = 158
        Me.btnOpen.Text = "Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(591, 509)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(57, 22)
        Me.btnUpdate.TabIndex = 159
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'gbLang
        '
        Me.gbLang.Controls.Add(Me.lblMsg4)
        Me.gbLang.Controls.Add(Me.lblMsg3)
        Me.gbLang.Controls.Add(Me.lblMsg2)
        Me.gbLang.Controls.Add(Me.lblMsg1)
        Me.gbLang.Controls.Add(Me.lblMsg0)
        Me.gbLang.Controls.Add(Me.lblCol4)
        Me.gbLang.Controls.Add(Me.lblCol3)
        Me.gbLang.Controls.Add(Me.lblCol0)
        Me.gbLang.Controls.Add(Me.lblCol1)
        Me.gbLang.Controls.Add(Me.lblCol2)
        Me.gbLang.Location = New System.Drawing.Point(57, 227)
        Me.gbLang.Name = "gbLang"
        Me.gbLang.Size = New System.Drawing.Size(547, 168)
        Me.gbLang.TabIndex = 160
        Me.gbLang.TabStop = False
        Me.gbLang.Visible = False
        '
        'lblMsg4
        '
        Me.lblMsg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg4.Location = New System.Drawing.Point(132, 98)
        Me.lblMsg4.Name = "lblMsg4"
        Me.lblMsg4.Size = New System.Drawing.Size(83, 19)
        Me.lblMsg4.TabIndex = 12
        Me.lblMsg4.Text = "Reboot"
        '
        'lblMsg3
        '
        Me.lblMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg3.Location = New System.Drawing.Point(132, 79)
        Me.lblMsg3.Name = "lblMsg3"
        Me.lblMsg3.Size = New System.Drawing.Size(83, 19)
        Me.lblMsg3.TabIndex = 11
        Me.lblMsg3.Text = "Update OK"
        '
        'lblMsg2
        '
        Me.lblMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(132, 60)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(83, 19)
        Me.lblMsg2.TabIndex = 10
        Me.lblMsg2.Text = "Update Now"
        '
        'lblMsg1
        '
        Me.lblMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(132, 41)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(83, 19)
        Me.lblMsg1.TabIndex = 9
        Me.lblMsg1.Text = "Fw VerErr"
        '
        'lblMsg0
        '
        Me.lblMsg0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg0.Location = New System.Drawing.Point(132, 22)
        Me.lblMsg0.Name = "lblMsg0"
        Me.lblMsg0.Size = New System.Drawing.Size(83, 19)
        Me.lblMsg0.TabIndex = 8
        Me.lblMsg0.Text = "Fail"
        '
        'lblCol4
        '
        Me.lblCol4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol4.Location = New System.Drawing.Point(19, 97)
        Me.lblCol4.Name = "lblCol4"
        Me.lblCol4.Size = New System.Drawing.Size(83, 19)
        Me.lblCol4.TabIndex = 7
        Me.lblCol4.Text = "Progerss"
        '
        'lblCol3
        '
        Me.lblCol3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol3.Location = New System.Drawing.Point(19, 78)
        Me.lblCol3.Name = "lblCol3"
        Me.lblCol3.Size = New System.Drawing.Size(83, 19)
        Me.lblCol3.TabIndex = 6
        Me.lblCol3.Text = "Version"
        '
        'lblCol0
        '
        Me.lblCol0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol0.Location = New System.Drawing.Point(19, 21)
        Me.lblCol0.Name = "lblCol0"
        Me.lblCol0.Size = New System.Drawing.Size(83, 19)
        Me.lblCol0.TabIndex = 5
        Me.lblCol0.Text = "Name"
        '
        'lblCol1
        '
        Me.lblCol1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol1.Location = New System.Drawing.Point(19, 40)
        Me.lblCol1.Name = "lblCol1"
        Me.lblCol1.Size = New System.Drawing.Size(83, 19)
        Me.lblCol1.TabIndex = 4
        Me.lblCol1.Text = "Mac Address"
        '
        'lblCol2
        '
        Me.lblCol2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCol2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol2.Location = New System.Drawing.Point(19, 59)
        Me.lblCol2.Name = "lblCol2"
        Me.lblCol2.Size = New System.Drawing.Size(83, 19)
        Me.lblCol2.TabIndex = 2
        Me.lblCol2.Text = "IP Address"
        '
        'btnInitEE
        '
        Me.btnInitEE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInitEE.Location = New System.Drawing.Point(12, 45)
        Me.btnInitEE.Name = "btnInitEE"
        Me.btnInitEE.Size = New System.Drawing.Size(155, 30)
        Me.btnInitEE.TabIndex = 161
        Me.btnInitEE.Text = "EEProm Initialize"
        Me.btnInitEE.UseVisualStyleBackColor = True
        Me.btnInitEE.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Location = New System.Drawing.Point(484, 2)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(120, 55)
        Me.picLogo.TabIndex = 162
        Me.picLogo.TabStop = False
        '
        'tmrUI
        '
        Me.tmrUI.Interval = 2000
        '
        'tmrCheckConnect
        '
        Me.tmrCheckConnect.Interval = 2000
        '
        'dgvCamList
        '
        Me.dgvCamList.AllowUserToAddRows = False
        Me.dgvCamList.AllowUserToDeleteRows = False
        Me.dgvCamList.AllowUserToResizeRows = False
        Me.dgvCamList.ColumnHeadersHeight = 30
        Me.dgvCamList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCamList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIsCheck, Me.colName, Me.colMac, Me.colIP, Me.colFwVer, Me.colProgress})
        Me.dgvCamList.Location = New System.Drawing.Point(12, 82)
        Me.dgvCamList.Name = "dgvCamList"
        Me.dgvCamList.RowHeadersVisible = False
        Me.dgvCamList.RowHeadersWidth = 40
        Me.dgvCamList.RowTemplate.Height = 24
        Me.dgvCamList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCamList.Size = New System.Drawing.Size(636, 421)
        Me.dgvCamList.TabIndex = 163
        '
        'colIsCheck
        '
        Me.colIsCheck.HeaderText = "Select"
        Me.colIsCheck.Name = "colIsCheck"
        Me.colIsCheck.Width = 60
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colName.Width = 150
        '
        'colMac
        '
        Me.colMac.HeaderText = "MAC Address"
        Me.colMac.Name = "colMac"
        Me.colMac.ReadOnly = True
        Me.colMac.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMac.Width = 120
        '
        'colIP
        '
        Me.colIP.HeaderText = "IP"
        Me.colIP.Name = "colIP"
        Me.colIP.ReadOnly = True
        Me.colIP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIP.Width = 120
        '
        'colFwVer
        '
        Me.colFwVer.HeaderText = "Version"
        Me.colFwVer.Name = "colFwVer"
        Me.colFwVer.ReadOnly = True
        Me.colFwVer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colProgress
        '
        Me.colProgress.HeaderText = "Progress"
        Me.colProgress.Name = "colProgress"
        Me.colProgress.ReadOnly = True
        Me.colProgress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colProgress.Width = 80
        '
        'frmFwUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.big_NoLogo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(660, 540)
        Me.Controls.Add(Me.gbLang)
        Me.Controls.Add(Me.dgvCamList)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.btnInitEE)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.txtFwPath)
        Me.Controls.Add(Me.picExit)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmFwUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLang.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCamList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents txtFwPath As System.Windows.Forms.TextBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents gbLang As System.Windows.Forms.GroupBox
    Friend WithEvents lblCol0 As System.Windows.Forms.Label
    Friend WithEvents lblCol1 As System.Windows.Forms.Label
    Friend WithEvents lblCol2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg0 As System.Windows.Forms.Label
    Friend WithEvents lblCol4 As System.Windows.Forms.Label
    Friend WithEvents lblCol3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg3 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label
    Friend WithEvents btnInitEE As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tmrUI As System.Windows.Forms.Timer
    Friend WithEvents tmrCheckConnect As System.Windows.Forms.Timer
    Friend WithEvents dgvCamList As System.Windows.Forms.DataGridView
    Friend WithEvents colIsCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFwVer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProgress As System.Windows.Forms.DataGridViewTextBoxColumn


End Class
