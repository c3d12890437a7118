Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IPTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl 重寫 Dispose 以清除元件清單。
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
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBox2 = New System.Windows.Forms.TextBox()
        Me.txtBox1 = New System.Windows.Forms.TextBox()
        Me.txtBox0 = New System.Windows.Forms.TextBox()
        Me.txtBox3 = New System.Windows.Forms.TextBox()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.Color.Gray
        Me.tlpMain.ColumnCount = 7
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpMain.Controls.Add(Me.Label3, 5, 0)
        Me.tlpMain.Controls.Add(Me.Label2, 3, 0)
        Me.tlpMain.Controls.Add(Me.Label1, 1, 0)
        Me.tlpMain.Controls.Add(Me.txtBox2, 4, 0)
        Me.tlpMain.Controls.Add(Me.txtBox1, 2, 0)
        Me.tlpMain.Controls.Add(Me.txtBox0, 0, 0)
        Me.tlpMain.Controls.Add(Me.txtBox3, 6, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(1, 1)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(178, 18)
        Me.tlpMain.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(131, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(84, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(37, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBox2
        '
        Me.txtBox2.BackColor = System.Drawing.Color.White
        Me.txtBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBox2.Location = New System.Drawing.Point(94, 0)
        Me.txtBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBox2.MaxLength = 3
        Me.txtBox2.Multiline = True
        Me.txtBox2.Name = "txtBox2"
        Me.txtBox2.Size = New System.Drawing.Size(37, 18)
        Me.txtBox2.TabIndex = 2
        Me.txtBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBox2.WordWrap = False
        '
        'txtBox1
        '
        Me.txtBox1.BackColor = System.Drawing.Color.White
        Me.txtBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBox1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtBox1.Location = New System.Drawing.Point(47, 0)
        Me.txtBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBox1.MaxLength = 3
        Me.txtBox1.Multiline = True
        Me.txtBox1.Name = "txtBox1"
        Me.txtBox1.Size = New System.Drawing.Size(37, 18)
        Me.txtBox1.TabIndex = 1
        Me.txtBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBox1.WordWrap = False
        '
        'txtBox0
        '
        Me.txtBox0.BackColor = System.Drawing.Color.White
        Me.txtBox0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBox0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBox0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBox0.Location = New System.Drawing.Point(0, 0)
        Me.txtBox0.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBox0.MaxLength = 3
        Me.txtBox0.Multiline = True
        Me.txtBox0.Name = "txtBox0"
        Me.txtBox0.Size = New System.Drawing.Size(37, 18)
        Me.txtBox0.TabIndex = 0
        Me.txtBox0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBox0.WordWrap = False
        '
        'txtBox3
        '
        Me.txtBox3.BackColor = System.Drawing.Color.White
        Me.txtBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBox3.Location = New System.Drawing.Point(141, 0)
        Me.txtBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBox3.MaxLength = 3
        Me.txtBox3.Multiline = True
        Me.txtBox3.Name = "txtBox3"
        Me.txtBox3.Size = New System.Drawing.Size(37, 18)
        Me.txtBox3.TabIndex = 3
        Me.txtBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBox3.WordWrap = False
        '
        'IPTextBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximumSize = New System.Drawing.Size(300, 20)
        Me.MinimumSize = New System.Drawing.Size(180, 20)
        Me.Name = "IPTextBox"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(180, 20)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBox0 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
