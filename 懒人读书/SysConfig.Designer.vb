<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysConfig
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.下载图片到本地 = New System.Windows.Forms.CheckBox()
        Me.下载TXT到本地 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.自动更新书籍 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.自动更新缺图章节 = New System.Windows.Forms.CheckBox()
        Me.章节下载间隔 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        '下载图片到本地
        '
        Me.下载图片到本地.AutoSize = True
        Me.下载图片到本地.Location = New System.Drawing.Point(188, 35)
        Me.下载图片到本地.Name = "下载图片到本地"
        Me.下载图片到本地.Size = New System.Drawing.Size(108, 16)
        Me.下载图片到本地.TabIndex = 0
        Me.下载图片到本地.Text = "下载图片到本地"
        Me.下载图片到本地.UseVisualStyleBackColor = True
        '
        '下载TXT到本地
        '
        Me.下载TXT到本地.AutoSize = True
        Me.下载TXT到本地.Location = New System.Drawing.Point(9, 35)
        Me.下载TXT到本地.Name = "下载TXT到本地"
        Me.下载TXT到本地.Size = New System.Drawing.Size(126, 16)
        Me.下载TXT到本地.TabIndex = 1
        Me.下载TXT到本地.Text = "TXT章节存储到本地"
        Me.下载TXT到本地.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(9, 31)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "自动更新主程序"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(188, 31)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "自动更新采集规则"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        '自动更新书籍
        '
        Me.自动更新书籍.AutoSize = True
        Me.自动更新书籍.Location = New System.Drawing.Point(9, 62)
        Me.自动更新书籍.Name = "自动更新书籍"
        Me.自动更新书籍.Size = New System.Drawing.Size(96, 16)
        Me.自动更新书籍.TabIndex = 4
        Me.自动更新书籍.Text = "自动更新书籍"
        Me.自动更新书籍.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Location = New System.Drawing.Point(188, 62)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "显示上次阅读位置"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.自动更新书籍)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.CheckBox6)
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(362, 94)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "启动"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.自动更新缺图章节)
        Me.GroupBox2.Controls.Add(Me.章节下载间隔)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.下载TXT到本地)
        Me.GroupBox2.Controls.Add(Me.下载图片到本地)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 114)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "下载"
        '
        '自动更新缺图章节
        '
        Me.自动更新缺图章节.AutoSize = True
        Me.自动更新缺图章节.Location = New System.Drawing.Point(9, 70)
        Me.自动更新缺图章节.Name = "自动更新缺图章节"
        Me.自动更新缺图章节.Size = New System.Drawing.Size(120, 16)
        Me.自动更新缺图章节.TabIndex = 9
        Me.自动更新缺图章节.Text = "自动更新缺图章节"
        Me.自动更新缺图章节.UseVisualStyleBackColor = True
        '
        '章节下载间隔
        '
        Me.章节下载间隔.FormattingEnabled = True
        Me.章节下载间隔.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "8", "10", "12", "14", "16", "18", "20"})
        Me.章节下载间隔.Location = New System.Drawing.Point(291, 65)
        Me.章节下载间隔.Name = "章节下载间隔"
        Me.章节下载间隔.Size = New System.Drawing.Size(41, 20)
        Me.章节下载间隔.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(183, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "每章下载间隔（秒）"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(147, 249)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 38)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "确 定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SysConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 315)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SysConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 下载图片到本地 As System.Windows.Forms.CheckBox
    Friend WithEvents 下载TXT到本地 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents 自动更新书籍 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 自动更新缺图章节 As System.Windows.Forms.CheckBox
    Friend WithEvents 章节下载间隔 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
