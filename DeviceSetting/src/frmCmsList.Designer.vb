<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCmsList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dgvCMS = New System.Windows.Forms.DataGridView
        Me.pnlCmsInfo = New System.Windows.Forms.Panel
        Me.btnEditCancel = New System.Windows.Forms.Button
        Me.btnEditOk = New System.Windows.Forms.Button
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.colCmsIP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tlpMain.SuspendLayout()
        CType(Me.dgvCMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmsInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 6
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlpMain.Controls.Add(Me.btnAdd, 1, 2)
        Me.tlpMain.Controls.Add(Me.btnEdit, 2, 2)
        Me.tlpMain.Controls.Add(Me.btnDel, 3, 2)
        Me.tlpMain.Controls.Add(Me.btnOK, 4, 2)
        Me.tlpMain.Controls.Add(Me.btnCancel, 5, 2)
        Me.tlpMain.Controls.Add(Me.dgvCMS, 0, 0)
        Me.tlpMain.Controls.Add(Me.pnlCmsInfo, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpMain.Size = New System.Drawing.Size(310, 313)
        Me.tlpMain.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.Location = New System.Drawing.Point(13, 281)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(54, 29)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.Location = New System.Drawing.Point(73, 281)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(54, 29)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDel.Location = New System.Drawing.Point(133, 281)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(54, 29)
        Me.btnDel.TabIndex = 2
        Me.btnDel.Text = "Delete"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOK.Location = New System.Drawing.Point(193, 281)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(54, 29)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.Location = New System.Drawing.Point(253, 281)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(54, 29)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'dgvCMS
        '
        Me.dgvCMS.AllowUserToAddRows = False
        Me.dgvCMS.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvCMS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCMS.ColumnHeadersHeight = 25
        Me.dgvCMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCmsIP})
        Me.tlpMain.SetColumnSpan(Me.dgvCMS, 6)
        Me.dgvCMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCMS.Location = New System.Drawing.Point(3, 3)
        Me.dgvCMS.MultiSelect = False
        Me.dgvCMS.Name = "dgvCMS"
        Me.dgvCMS.RowHeadersVisible = False
        Me.dgvCMS.RowTemplate.Height = 24
        Me.dgvCMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCMS.Size = New System.Drawing.Size(304, 237)
        Me.dgvCMS.TabIndex = 5
        '
        'pnlCmsInfo
        '
        Me.tlpMain.SetColumnSpan(Me.pnlCmsInfo, 6)
        Me.pnlCmsInfo.Controls.Add(Me.btnEditCancel)
        Me.pnlCmsInfo.Controls.Add(Me.btnEditOk)
        Me.pnlCmsInfo.Controls.Add(Me.txtIP)
        Me.pnlCmsInfo.Controls.Add(Me.Label1)
        Me.pnlCmsInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCmsInfo.Location = New System.Drawing.Point(3, 246)
        Me.pnlCmsInfo.Name = "pnlCmsInfo"
        Me.pnlCmsInfo.Size = New System.Drawing.Size(304, 29)
        Me.pnlCmsInfo.TabIndex = 6
        '
        'btnEditCancel
        '
        Me.btnEditCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnEditCancel.Location = New System.Drawing.Point(240, 2)
        Me.btnEditCancel.Name = "btnEditCancel"
        Me.btnEditCancel.Size = New System.Drawing.Size(63, 25)
        Me.btnEditCancel.TabIndex = 9
        Me.btnEditCancel.Text = "Cancel"
        Me.btnEditCancel.UseVisualStyleBackColor = False
        '
        'btnEditOk
        '
        Me.btnEditOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnEditOk.Location = New System.Drawing.Point(177, 2)
        Me.btnEditOk.Name = "btnEditOk"
        Me.btnEditOk.Size = New System.Drawing.Size(63, 25)
        Me.btnEditOk.TabIndex = 8
        Me.btnEditOk.Text = "OK"
        Me.btnEditOk.UseVisualStyleBackColor = False
        '
        'txtIP
        '
        Me.txtIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIP.Location = New System.Drawing.Point(83, 4)
        Me.txtIP.MaxLength = 30
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(93, 22)
        Me.txtIP.TabIndex = 1
        Me.txtIP.Text = "127.0.0.1"
        Me.txtIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CMS IP"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'colCmsIP
        '
        Me.colCmsIP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colCmsIP.HeaderText = "CMS IP"
        Me.colCmsIP.Name = "colCmsIP"
        '
        'frmCmsList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(310, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCmsList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CMS LIST"
        Me.tlpMain.ResumeLayout(False)
        CType(Me.dgvCMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmsInfo.ResumeLayout(False)
        Me.pnlCmsInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dgvCMS As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCmsInfo As System.Windows.Forms.Panel
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEditCancel As System.Windows.Forms.Button
    Friend WithEvents btnEditOk As System.Windows.Forms.Button
    Friend WithEvents colCmsIP As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
