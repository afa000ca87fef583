<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActConfig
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.规则名称 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.搜索预加载 = New System.Windows.Forms.CheckBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.编码 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.优先级 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.超时时间 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.书籍分割 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.搜索列表开始 = New System.Windows.Forms.TextBox
        Me.搜索列表结束 = New System.Windows.Forms.TextBox
        Me.书名开始 = New System.Windows.Forms.TextBox
        Me.书页结束 = New System.Windows.Forms.TextBox
        Me.书页开始 = New System.Windows.Forms.TextBox
        Me.书名结束 = New System.Windows.Forms.TextBox
        Me.搜书地址 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.书页预加载 = New System.Windows.Forms.CheckBox
        Me.包含简介标签 = New System.Windows.Forms.CheckBox
        Me.包含状态标签 = New System.Windows.Forms.CheckBox
        Me.包含封面标签 = New System.Windows.Forms.CheckBox
        Me.包含作者标签 = New System.Windows.Forms.CheckBox
        Me.包含书名标签 = New System.Windows.Forms.CheckBox
        Me.书籍信息结束 = New System.Windows.Forms.TextBox
        Me.书籍信息开始 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.书页绝对地址 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.目录在同一页 = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.书籍状态开始 = New System.Windows.Forms.TextBox
        Me.书籍状态结束 = New System.Windows.Forms.TextBox
        Me.书籍目录开始 = New System.Windows.Forms.TextBox
        Me.书籍目录结束 = New System.Windows.Forms.TextBox
        Me.书籍简介结束 = New System.Windows.Forms.TextBox
        Me.书籍封面结束 = New System.Windows.Forms.TextBox
        Me.书籍简介开始 = New System.Windows.Forms.TextBox
        Me.书籍封面开始 = New System.Windows.Forms.TextBox
        Me.书籍作者结束 = New System.Windows.Forms.TextBox
        Me.书籍作者开始 = New System.Windows.Forms.TextBox
        Me.书籍名称结束 = New System.Windows.Forms.TextBox
        Me.书籍名称开始 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.目录预加载 = New System.Windows.Forms.CheckBox
        Me.包含章链标签 = New System.Windows.Forms.CheckBox
        Me.包含章名标签 = New System.Windows.Forms.CheckBox
        Me.包含分卷标签 = New System.Windows.Forms.CheckBox
        Me.目录结束 = New System.Windows.Forms.TextBox
        Me.目录开始 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.章节链接过滤 = New System.Windows.Forms.Button
        Me.章节名称过滤 = New System.Windows.Forms.Button
        Me.章链结束 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.章链开始 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.章名结束 = New System.Windows.Forms.TextBox
        Me.章名开始 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.章节分割 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.分卷名称过滤 = New System.Windows.Forms.Button
        Me.卷名结束 = New System.Windows.Forms.TextBox
        Me.卷名开始 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.使用分卷 = New System.Windows.Forms.CheckBox
        Me.分卷分割 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.目录绝对地址 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.章节预加载 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TXT文件编码 = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.TXT调用结束 = New System.Windows.Forms.TextBox
        Me.TXT调用开始 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Button11 = New System.Windows.Forms.Button
        Me.章节内容结束 = New System.Windows.Forms.TextBox
        Me.章节内容开始 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.正文绝对地址 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "规则名称："
        '
        '规则名称
        '
        Me.规则名称.Location = New System.Drawing.Point(83, 6)
        Me.规则名称.Name = "规则名称"
        Me.规则名称.Size = New System.Drawing.Size(238, 21)
        Me.规则名称.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(14, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(658, 464)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.搜索预加载)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.编码)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.优先级)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.超时时间)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.书籍分割)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.搜索列表开始)
        Me.TabPage1.Controls.Add(Me.搜索列表结束)
        Me.TabPage1.Controls.Add(Me.书名开始)
        Me.TabPage1.Controls.Add(Me.书页结束)
        Me.TabPage1.Controls.Add(Me.书页开始)
        Me.TabPage1.Controls.Add(Me.书名结束)
        Me.TabPage1.Controls.Add(Me.搜书地址)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(650, 438)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "搜索规则"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        '搜索预加载
        '
        Me.搜索预加载.AutoSize = True
        Me.搜索预加载.Location = New System.Drawing.Point(15, 13)
        Me.搜索预加载.Name = "搜索预加载"
        Me.搜索预加载.Size = New System.Drawing.Size(144, 16)
        Me.搜索预加载.TabIndex = 28
        Me.搜索预加载.Text = "启用客户端预加载技术"
        Me.搜索预加载.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button13.Location = New System.Drawing.Point(569, 45)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(55, 23)
        Me.Button13.TabIndex = 27
        Me.Button13.Text = "{$Key$}"
        Me.Button13.UseVisualStyleBackColor = True
        '
        '编码
        '
        Me.编码.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.编码.FormattingEnabled = True
        Me.编码.Items.AddRange(New Object() {"GB2312", "UTF-8"})
        Me.编码.Location = New System.Drawing.Point(488, 11)
        Me.编码.Name = "编码"
        Me.编码.Size = New System.Drawing.Size(77, 20)
        Me.编码.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(452, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "编码："
        '
        '优先级
        '
        Me.优先级.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.优先级.Location = New System.Drawing.Point(386, 10)
        Me.优先级.Name = "优先级"
        Me.优先级.Size = New System.Drawing.Size(56, 21)
        Me.优先级.TabIndex = 24
        Me.优先级.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(339, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "优先级："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(305, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "毫秒"
        '
        '超时时间
        '
        Me.超时时间.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.超时时间.Location = New System.Drawing.Point(246, 10)
        Me.超时时间.Name = "超时时间"
        Me.超时时间.Size = New System.Drawing.Size(57, 21)
        Me.超时时间.TabIndex = 21
        Me.超时时间.Text = "10000"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(186, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "超时时间："
        '
        '书籍分割
        '
        Me.书籍分割.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍分割.Location = New System.Drawing.Point(74, 154)
        Me.书籍分割.Multiline = True
        Me.书籍分割.Name = "书籍分割"
        Me.书籍分割.Size = New System.Drawing.Size(491, 66)
        Me.书籍分割.TabIndex = 16
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(571, 298)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(38, 66)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "过滤"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(571, 226)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(38, 66)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "过滤"
        Me.Button3.UseVisualStyleBackColor = True
        '
        '搜索列表开始
        '
        Me.搜索列表开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.搜索列表开始.Location = New System.Drawing.Point(74, 82)
        Me.搜索列表开始.Multiline = True
        Me.搜索列表开始.Name = "搜索列表开始"
        Me.搜索列表开始.Size = New System.Drawing.Size(208, 66)
        Me.搜索列表开始.TabIndex = 13
        '
        '搜索列表结束
        '
        Me.搜索列表结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.搜索列表结束.Location = New System.Drawing.Point(357, 82)
        Me.搜索列表结束.Multiline = True
        Me.搜索列表结束.Name = "搜索列表结束"
        Me.搜索列表结束.Size = New System.Drawing.Size(208, 66)
        Me.搜索列表结束.TabIndex = 12
        '
        '书名开始
        '
        Me.书名开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书名开始.Location = New System.Drawing.Point(74, 226)
        Me.书名开始.Multiline = True
        Me.书名开始.Name = "书名开始"
        Me.书名开始.Size = New System.Drawing.Size(208, 66)
        Me.书名开始.TabIndex = 11
        '
        '书页结束
        '
        Me.书页结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书页结束.Location = New System.Drawing.Point(357, 298)
        Me.书页结束.Multiline = True
        Me.书页结束.Name = "书页结束"
        Me.书页结束.Size = New System.Drawing.Size(208, 66)
        Me.书页结束.TabIndex = 10
        '
        '书页开始
        '
        Me.书页开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书页开始.Location = New System.Drawing.Point(74, 298)
        Me.书页开始.Multiline = True
        Me.书页开始.Name = "书页开始"
        Me.书页开始.Size = New System.Drawing.Size(208, 66)
        Me.书页开始.TabIndex = 9
        '
        '书名结束
        '
        Me.书名结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书名结束.Location = New System.Drawing.Point(357, 226)
        Me.书名结束.Multiline = True
        Me.书名结束.Name = "书名结束"
        Me.书名结束.Size = New System.Drawing.Size(208, 66)
        Me.书名结束.TabIndex = 8
        '
        '搜书地址
        '
        Me.搜书地址.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.搜书地址.Location = New System.Drawing.Point(74, 46)
        Me.搜书地址.Name = "搜书地址"
        Me.搜书地址.Size = New System.Drawing.Size(491, 21)
        Me.搜书地址.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "列表开始："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(296, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "书名结束："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "书页开始："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(296, 302)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "书页结束："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "书名开始："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(297, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "列表结束："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "搜书地址："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "书籍分割："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.书页预加载)
        Me.TabPage2.Controls.Add(Me.包含简介标签)
        Me.TabPage2.Controls.Add(Me.包含状态标签)
        Me.TabPage2.Controls.Add(Me.包含封面标签)
        Me.TabPage2.Controls.Add(Me.包含作者标签)
        Me.TabPage2.Controls.Add(Me.包含书名标签)
        Me.TabPage2.Controls.Add(Me.书籍信息结束)
        Me.TabPage2.Controls.Add(Me.书籍信息开始)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.书页绝对地址)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.目录在同一页)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.书籍状态开始)
        Me.TabPage2.Controls.Add(Me.书籍状态结束)
        Me.TabPage2.Controls.Add(Me.书籍目录开始)
        Me.TabPage2.Controls.Add(Me.书籍目录结束)
        Me.TabPage2.Controls.Add(Me.书籍简介结束)
        Me.TabPage2.Controls.Add(Me.书籍封面结束)
        Me.TabPage2.Controls.Add(Me.书籍简介开始)
        Me.TabPage2.Controls.Add(Me.书籍封面开始)
        Me.TabPage2.Controls.Add(Me.书籍作者结束)
        Me.TabPage2.Controls.Add(Me.书籍作者开始)
        Me.TabPage2.Controls.Add(Me.书籍名称结束)
        Me.TabPage2.Controls.Add(Me.书籍名称开始)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(650, 438)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "书籍信息"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        '书页预加载
        '
        Me.书页预加载.AutoSize = True
        Me.书页预加载.Location = New System.Drawing.Point(14, 13)
        Me.书页预加载.Name = "书页预加载"
        Me.书页预加载.Size = New System.Drawing.Size(144, 16)
        Me.书页预加载.TabIndex = 43
        Me.书页预加载.Text = "启用客户端预加载技术"
        Me.书页预加载.UseVisualStyleBackColor = True
        '
        '包含简介标签
        '
        Me.包含简介标签.AutoSize = True
        Me.包含简介标签.Location = New System.Drawing.Point(573, 377)
        Me.包含简介标签.Name = "包含简介标签"
        Me.包含简介标签.Size = New System.Drawing.Size(72, 16)
        Me.包含简介标签.TabIndex = 42
        Me.包含简介标签.Text = "包含标签"
        Me.包含简介标签.UseVisualStyleBackColor = True
        '
        '包含状态标签
        '
        Me.包含状态标签.AutoSize = True
        Me.包含状态标签.Location = New System.Drawing.Point(573, 265)
        Me.包含状态标签.Name = "包含状态标签"
        Me.包含状态标签.Size = New System.Drawing.Size(72, 16)
        Me.包含状态标签.TabIndex = 41
        Me.包含状态标签.Text = "包含标签"
        Me.包含状态标签.UseVisualStyleBackColor = True
        '
        '包含封面标签
        '
        Me.包含封面标签.AutoSize = True
        Me.包含封面标签.Location = New System.Drawing.Point(573, 209)
        Me.包含封面标签.Name = "包含封面标签"
        Me.包含封面标签.Size = New System.Drawing.Size(72, 16)
        Me.包含封面标签.TabIndex = 40
        Me.包含封面标签.Text = "包含标签"
        Me.包含封面标签.UseVisualStyleBackColor = True
        '
        '包含作者标签
        '
        Me.包含作者标签.AutoSize = True
        Me.包含作者标签.Location = New System.Drawing.Point(573, 153)
        Me.包含作者标签.Name = "包含作者标签"
        Me.包含作者标签.Size = New System.Drawing.Size(72, 16)
        Me.包含作者标签.TabIndex = 39
        Me.包含作者标签.Text = "包含标签"
        Me.包含作者标签.UseVisualStyleBackColor = True
        '
        '包含书名标签
        '
        Me.包含书名标签.AutoSize = True
        Me.包含书名标签.Location = New System.Drawing.Point(573, 97)
        Me.包含书名标签.Name = "包含书名标签"
        Me.包含书名标签.Size = New System.Drawing.Size(72, 16)
        Me.包含书名标签.TabIndex = 38
        Me.包含书名标签.Text = "包含标签"
        Me.包含书名标签.UseVisualStyleBackColor = True
        '
        '书籍信息结束
        '
        Me.书籍信息结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍信息结束.Location = New System.Drawing.Point(388, 39)
        Me.书籍信息结束.Multiline = True
        Me.书籍信息结束.Name = "书籍信息结束"
        Me.书籍信息结束.Size = New System.Drawing.Size(179, 50)
        Me.书籍信息结束.TabIndex = 37
        '
        '书籍信息开始
        '
        Me.书籍信息开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍信息开始.Location = New System.Drawing.Point(107, 39)
        Me.书籍信息开始.Multiline = True
        Me.书籍信息开始.Name = "书籍信息开始"
        Me.书籍信息开始.Size = New System.Drawing.Size(177, 50)
        Me.书籍信息开始.TabIndex = 36
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(293, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(89, 12)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "书籍信息结束："
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(12, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(89, 12)
        Me.Label47.TabIndex = 34
        Me.Label47.Text = "书籍信息开始："
        '
        '书页绝对地址
        '
        Me.书页绝对地址.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书页绝对地址.Location = New System.Drawing.Point(258, 12)
        Me.书页绝对地址.Name = "书页绝对地址"
        Me.书页绝对地址.Size = New System.Drawing.Size(329, 21)
        Me.书页绝对地址.TabIndex = 33
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(195, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 12)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "绝对地址："
        '
        '目录在同一页
        '
        Me.目录在同一页.AutoSize = True
        Me.目录在同一页.Location = New System.Drawing.Point(575, 321)
        Me.目录在同一页.Name = "目录在同一页"
        Me.目录在同一页.Size = New System.Drawing.Size(72, 16)
        Me.目录在同一页.TabIndex = 29
        Me.目录在同一页.Text = "书目同页"
        Me.目录在同一页.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(573, 399)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(71, 26)
        Me.Button10.TabIndex = 28
        Me.Button10.Text = "过滤"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(573, 343)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(71, 26)
        Me.Button9.TabIndex = 27
        Me.Button9.Text = "过滤"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(573, 287)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(71, 26)
        Me.Button8.TabIndex = 26
        Me.Button8.Text = "过滤"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(573, 231)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(71, 26)
        Me.Button7.TabIndex = 25
        Me.Button7.Text = "过滤"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(573, 175)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(71, 26)
        Me.Button6.TabIndex = 24
        Me.Button6.Text = "过滤"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(573, 119)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(71, 26)
        Me.Button5.TabIndex = 23
        Me.Button5.Text = "过滤"
        Me.Button5.UseVisualStyleBackColor = True
        '
        '书籍状态开始
        '
        Me.书籍状态开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍状态开始.Location = New System.Drawing.Point(76, 263)
        Me.书籍状态开始.Multiline = True
        Me.书籍状态开始.Name = "书籍状态开始"
        Me.书籍状态开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍状态开始.TabIndex = 22
        '
        '书籍状态结束
        '
        Me.书籍状态结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍状态结束.Location = New System.Drawing.Point(359, 263)
        Me.书籍状态结束.Multiline = True
        Me.书籍状态结束.Name = "书籍状态结束"
        Me.书籍状态结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍状态结束.TabIndex = 21
        '
        '书籍目录开始
        '
        Me.书籍目录开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍目录开始.Location = New System.Drawing.Point(76, 319)
        Me.书籍目录开始.Multiline = True
        Me.书籍目录开始.Name = "书籍目录开始"
        Me.书籍目录开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍目录开始.TabIndex = 20
        '
        '书籍目录结束
        '
        Me.书籍目录结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍目录结束.Location = New System.Drawing.Point(359, 319)
        Me.书籍目录结束.Multiline = True
        Me.书籍目录结束.Name = "书籍目录结束"
        Me.书籍目录结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍目录结束.TabIndex = 19
        '
        '书籍简介结束
        '
        Me.书籍简介结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍简介结束.Location = New System.Drawing.Point(359, 375)
        Me.书籍简介结束.Multiline = True
        Me.书籍简介结束.Name = "书籍简介结束"
        Me.书籍简介结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍简介结束.TabIndex = 18
        '
        '书籍封面结束
        '
        Me.书籍封面结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍封面结束.Location = New System.Drawing.Point(359, 207)
        Me.书籍封面结束.Multiline = True
        Me.书籍封面结束.Name = "书籍封面结束"
        Me.书籍封面结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍封面结束.TabIndex = 17
        '
        '书籍简介开始
        '
        Me.书籍简介开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍简介开始.Location = New System.Drawing.Point(76, 375)
        Me.书籍简介开始.Multiline = True
        Me.书籍简介开始.Name = "书籍简介开始"
        Me.书籍简介开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍简介开始.TabIndex = 17
        '
        '书籍封面开始
        '
        Me.书籍封面开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍封面开始.Location = New System.Drawing.Point(76, 207)
        Me.书籍封面开始.Multiline = True
        Me.书籍封面开始.Name = "书籍封面开始"
        Me.书籍封面开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍封面开始.TabIndex = 16
        '
        '书籍作者结束
        '
        Me.书籍作者结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍作者结束.Location = New System.Drawing.Point(359, 151)
        Me.书籍作者结束.Multiline = True
        Me.书籍作者结束.Name = "书籍作者结束"
        Me.书籍作者结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍作者结束.TabIndex = 15
        '
        '书籍作者开始
        '
        Me.书籍作者开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍作者开始.Location = New System.Drawing.Point(76, 151)
        Me.书籍作者开始.Multiline = True
        Me.书籍作者开始.Name = "书籍作者开始"
        Me.书籍作者开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍作者开始.TabIndex = 14
        '
        '书籍名称结束
        '
        Me.书籍名称结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍名称结束.Location = New System.Drawing.Point(359, 95)
        Me.书籍名称结束.Multiline = True
        Me.书籍名称结束.Name = "书籍名称结束"
        Me.书籍名称结束.Size = New System.Drawing.Size(208, 50)
        Me.书籍名称结束.TabIndex = 13
        '
        '书籍名称开始
        '
        Me.书籍名称开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.书籍名称开始.Location = New System.Drawing.Point(76, 95)
        Me.书籍名称开始.Multiline = True
        Me.书籍名称开始.Name = "书籍名称开始"
        Me.书籍名称开始.Size = New System.Drawing.Size(208, 50)
        Me.书籍名称开始.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(293, 377)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "简介结束："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 377)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "简介开始："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(293, 321)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "目录结束："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 321)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "目录开始："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(293, 265)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "状态结束："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 265)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "状态开始："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(293, 209)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "封面结束："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 209)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "封面开始："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(293, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "作者结束："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 153)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 12)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "作者开始："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(293, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "书名结束："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "书名开始："
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.目录预加载)
        Me.TabPage3.Controls.Add(Me.包含章链标签)
        Me.TabPage3.Controls.Add(Me.包含章名标签)
        Me.TabPage3.Controls.Add(Me.包含分卷标签)
        Me.TabPage3.Controls.Add(Me.目录结束)
        Me.TabPage3.Controls.Add(Me.目录开始)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.章节链接过滤)
        Me.TabPage3.Controls.Add(Me.章节名称过滤)
        Me.TabPage3.Controls.Add(Me.章链结束)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.章链开始)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.章名结束)
        Me.TabPage3.Controls.Add(Me.章名开始)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.章节分割)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.分卷名称过滤)
        Me.TabPage3.Controls.Add(Me.卷名结束)
        Me.TabPage3.Controls.Add(Me.卷名开始)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.使用分卷)
        Me.TabPage3.Controls.Add(Me.分卷分割)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.目录绝对地址)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(650, 438)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "章节列表"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        '目录预加载
        '
        Me.目录预加载.AutoSize = True
        Me.目录预加载.Location = New System.Drawing.Point(14, 14)
        Me.目录预加载.Name = "目录预加载"
        Me.目录预加载.Size = New System.Drawing.Size(144, 16)
        Me.目录预加载.TabIndex = 61
        Me.目录预加载.Text = "启用客户端预加载技术"
        Me.目录预加载.UseVisualStyleBackColor = True
        '
        '包含章链标签
        '
        Me.包含章链标签.AutoSize = True
        Me.包含章链标签.Location = New System.Drawing.Point(573, 373)
        Me.包含章链标签.Name = "包含章链标签"
        Me.包含章链标签.Size = New System.Drawing.Size(72, 16)
        Me.包含章链标签.TabIndex = 60
        Me.包含章链标签.Text = "包含标签"
        Me.包含章链标签.UseVisualStyleBackColor = True
        '
        '包含章名标签
        '
        Me.包含章名标签.AutoSize = True
        Me.包含章名标签.Location = New System.Drawing.Point(573, 306)
        Me.包含章名标签.Name = "包含章名标签"
        Me.包含章名标签.Size = New System.Drawing.Size(72, 16)
        Me.包含章名标签.TabIndex = 59
        Me.包含章名标签.Text = "包含标签"
        Me.包含章名标签.UseVisualStyleBackColor = True
        '
        '包含分卷标签
        '
        Me.包含分卷标签.AutoSize = True
        Me.包含分卷标签.Location = New System.Drawing.Point(573, 174)
        Me.包含分卷标签.Name = "包含分卷标签"
        Me.包含分卷标签.Size = New System.Drawing.Size(72, 16)
        Me.包含分卷标签.TabIndex = 58
        Me.包含分卷标签.Text = "包含标签"
        Me.包含分卷标签.UseVisualStyleBackColor = True
        '
        '目录结束
        '
        Me.目录结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.目录结束.Location = New System.Drawing.Point(359, 41)
        Me.目录结束.Multiline = True
        Me.目录结束.Name = "目录结束"
        Me.目录结束.Size = New System.Drawing.Size(208, 60)
        Me.目录结束.TabIndex = 57
        '
        '目录开始
        '
        Me.目录开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.目录开始.Location = New System.Drawing.Point(78, 41)
        Me.目录开始.Multiline = True
        Me.目录开始.Name = "目录开始"
        Me.目录开始.Size = New System.Drawing.Size(208, 60)
        Me.目录开始.TabIndex = 56
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(292, 43)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 12)
        Me.Label48.TabIndex = 55
        Me.Label48.Text = "目录结束："
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(12, 43)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 12)
        Me.Label49.TabIndex = 54
        Me.Label49.Text = "目录开始："
        '
        '章节链接过滤
        '
        Me.章节链接过滤.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.章节链接过滤.Location = New System.Drawing.Point(573, 395)
        Me.章节链接过滤.Name = "章节链接过滤"
        Me.章节链接过滤.Size = New System.Drawing.Size(69, 36)
        Me.章节链接过滤.TabIndex = 53
        Me.章节链接过滤.Text = "过滤"
        Me.章节链接过滤.UseVisualStyleBackColor = True
        '
        '章节名称过滤
        '
        Me.章节名称过滤.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.章节名称过滤.Location = New System.Drawing.Point(573, 328)
        Me.章节名称过滤.Name = "章节名称过滤"
        Me.章节名称过滤.Size = New System.Drawing.Size(69, 37)
        Me.章节名称过滤.TabIndex = 52
        Me.章节名称过滤.Text = "过滤"
        Me.章节名称过滤.UseVisualStyleBackColor = True
        '
        '章链结束
        '
        Me.章链结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章链结束.Location = New System.Drawing.Point(359, 371)
        Me.章链结束.Multiline = True
        Me.章链结束.Name = "章链结束"
        Me.章链结束.Size = New System.Drawing.Size(208, 60)
        Me.章链结束.TabIndex = 51
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(292, 373)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 50
        Me.Label38.Text = "章链结束："
        '
        '章链开始
        '
        Me.章链开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章链开始.Location = New System.Drawing.Point(78, 371)
        Me.章链开始.Multiline = True
        Me.章链开始.Name = "章链开始"
        Me.章链开始.Size = New System.Drawing.Size(208, 60)
        Me.章链开始.TabIndex = 49
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(12, 373)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "章链开始："
        '
        '章名结束
        '
        Me.章名结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章名结束.Location = New System.Drawing.Point(359, 305)
        Me.章名结束.Multiline = True
        Me.章名结束.Name = "章名结束"
        Me.章名结束.Size = New System.Drawing.Size(208, 60)
        Me.章名结束.TabIndex = 47
        '
        '章名开始
        '
        Me.章名开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章名开始.Location = New System.Drawing.Point(78, 305)
        Me.章名开始.Multiline = True
        Me.章名开始.Name = "章名开始"
        Me.章名开始.Size = New System.Drawing.Size(208, 60)
        Me.章名开始.TabIndex = 46
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(292, 307)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 12)
        Me.Label36.TabIndex = 45
        Me.Label36.Text = "章名结束："
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 307)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 44
        Me.Label35.Text = "章名开始："
        '
        '章节分割
        '
        Me.章节分割.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章节分割.Location = New System.Drawing.Point(78, 239)
        Me.章节分割.Multiline = True
        Me.章节分割.Name = "章节分割"
        Me.章节分割.Size = New System.Drawing.Size(489, 60)
        Me.章节分割.TabIndex = 43
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 241)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 12)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "章节分割："
        '
        '分卷名称过滤
        '
        Me.分卷名称过滤.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.分卷名称过滤.Location = New System.Drawing.Point(573, 197)
        Me.分卷名称过滤.Name = "分卷名称过滤"
        Me.分卷名称过滤.Size = New System.Drawing.Size(69, 36)
        Me.分卷名称过滤.TabIndex = 41
        Me.分卷名称过滤.Text = "过滤"
        Me.分卷名称过滤.UseVisualStyleBackColor = True
        '
        '卷名结束
        '
        Me.卷名结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.卷名结束.Location = New System.Drawing.Point(359, 173)
        Me.卷名结束.Multiline = True
        Me.卷名结束.Name = "卷名结束"
        Me.卷名结束.Size = New System.Drawing.Size(208, 60)
        Me.卷名结束.TabIndex = 40
        '
        '卷名开始
        '
        Me.卷名开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.卷名开始.Location = New System.Drawing.Point(78, 173)
        Me.卷名开始.Multiline = True
        Me.卷名开始.Name = "卷名开始"
        Me.卷名开始.Size = New System.Drawing.Size(208, 60)
        Me.卷名开始.TabIndex = 39
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(292, 175)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "卷名结束："
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(12, 175)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "卷名开始："
        '
        '使用分卷
        '
        Me.使用分卷.AutoSize = True
        Me.使用分卷.Location = New System.Drawing.Point(573, 108)
        Me.使用分卷.Name = "使用分卷"
        Me.使用分卷.Size = New System.Drawing.Size(72, 16)
        Me.使用分卷.TabIndex = 36
        Me.使用分卷.Text = "使用分卷"
        Me.使用分卷.UseVisualStyleBackColor = True
        '
        '分卷分割
        '
        Me.分卷分割.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.分卷分割.Location = New System.Drawing.Point(78, 107)
        Me.分卷分割.Multiline = True
        Me.分卷分割.Name = "分卷分割"
        Me.分卷分割.Size = New System.Drawing.Size(489, 60)
        Me.分卷分割.TabIndex = 35
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 111)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "分卷分割："
        '
        '目录绝对地址
        '
        Me.目录绝对地址.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.目录绝对地址.Location = New System.Drawing.Point(270, 14)
        Me.目录绝对地址.Name = "目录绝对地址"
        Me.目录绝对地址.Size = New System.Drawing.Size(297, 21)
        Me.目录绝对地址.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(199, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 12)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "绝对地址："
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.章节预加载)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.章节内容结束)
        Me.TabPage4.Controls.Add(Me.章节内容开始)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.正文绝对地址)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(650, 438)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "正文规则"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        '章节预加载
        '
        Me.章节预加载.AutoSize = True
        Me.章节预加载.Location = New System.Drawing.Point(12, 17)
        Me.章节预加载.Name = "章节预加载"
        Me.章节预加载.Size = New System.Drawing.Size(144, 16)
        Me.章节预加载.TabIndex = 52
        Me.章节预加载.Text = "启用客户端预加载技术"
        Me.章节预加载.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TXT文件编码)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.TXT调用结束)
        Me.GroupBox1.Controls.Add(Me.TXT调用开始)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 109)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(630, 136)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TXT调用标识(目标站使用TXT存储时必填)"
        '
        'TXT文件编码
        '
        Me.TXT文件编码.FormattingEnabled = True
        Me.TXT文件编码.Items.AddRange(New Object() {"GB2312", "UTF-8"})
        Me.TXT文件编码.Location = New System.Drawing.Point(96, 30)
        Me.TXT文件编码.Name = "TXT文件编码"
        Me.TXT文件编码.Size = New System.Drawing.Size(121, 20)
        Me.TXT文件编码.TabIndex = 51
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(17, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(83, 12)
        Me.Label45.TabIndex = 50
        Me.Label45.Text = "TXT文件编码："
        '
        'TXT调用结束
        '
        Me.TXT调用结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT调用结束.Location = New System.Drawing.Point(387, 70)
        Me.TXT调用结束.Multiline = True
        Me.TXT调用结束.Name = "TXT调用结束"
        Me.TXT调用结束.Size = New System.Drawing.Size(208, 60)
        Me.TXT调用结束.TabIndex = 49
        '
        'TXT调用开始
        '
        Me.TXT调用开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT调用开始.Location = New System.Drawing.Point(83, 70)
        Me.TXT调用开始.Multiline = True
        Me.TXT调用开始.Name = "TXT调用开始"
        Me.TXT调用开始.Size = New System.Drawing.Size(208, 60)
        Me.TXT调用开始.TabIndex = 48
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(328, 72)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 12)
        Me.Label43.TabIndex = 47
        Me.Label43.Text = "调用结束："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(17, 72)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 12)
        Me.Label44.TabIndex = 46
        Me.Label44.Text = "调用开始："
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(594, 43)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(48, 60)
        Me.Button11.TabIndex = 46
        Me.Button11.Text = "过滤"
        Me.Button11.UseVisualStyleBackColor = True
        '
        '章节内容结束
        '
        Me.章节内容结束.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章节内容结束.Location = New System.Drawing.Point(380, 43)
        Me.章节内容结束.Multiline = True
        Me.章节内容结束.Name = "章节内容结束"
        Me.章节内容结束.Size = New System.Drawing.Size(208, 60)
        Me.章节内容结束.TabIndex = 45
        '
        '章节内容开始
        '
        Me.章节内容开始.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.章节内容开始.Location = New System.Drawing.Point(76, 43)
        Me.章节内容开始.Multiline = True
        Me.章节内容开始.Name = "章节内容开始"
        Me.章节内容开始.Size = New System.Drawing.Size(208, 60)
        Me.章节内容开始.TabIndex = 44
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(321, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 43
        Me.Label41.Text = "正文结束："
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(65, 12)
        Me.Label42.TabIndex = 42
        Me.Label42.Text = "正文开始："
        '
        '正文绝对地址
        '
        Me.正文绝对地址.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.正文绝对地址.Location = New System.Drawing.Point(289, 16)
        Me.正文绝对地址.Name = "正文绝对地址"
        Me.正文绝对地址.Size = New System.Drawing.Size(299, 21)
        Me.正文绝对地址.TabIndex = 35
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(218, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 12)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "绝对地址："
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(593, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "取 消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(512, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "保 存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ActConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 510)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.规则名称)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "采集规则设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 规则名称 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents 搜索列表开始 As System.Windows.Forms.TextBox
    Friend WithEvents 搜索列表结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书名开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书页结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书页开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书名结束 As System.Windows.Forms.TextBox
    Friend WithEvents 搜书地址 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 书籍分割 As System.Windows.Forms.TextBox
    Friend WithEvents 优先级 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 超时时间 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents 书籍状态开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍状态结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍目录开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍目录结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍简介结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍封面结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍简介开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍封面开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍作者结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍作者开始 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍名称结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍名称开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 目录在同一页 As System.Windows.Forms.CheckBox
    Friend WithEvents 编码 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents 书页绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents 目录绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents 分卷名称过滤 As System.Windows.Forms.Button
    Friend WithEvents 卷名结束 As System.Windows.Forms.TextBox
    Friend WithEvents 卷名开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents 使用分卷 As System.Windows.Forms.CheckBox
    Friend WithEvents 分卷分割 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents 章节链接过滤 As System.Windows.Forms.Button
    Friend WithEvents 章节名称过滤 As System.Windows.Forms.Button
    Friend WithEvents 章链结束 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents 章链开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents 章名结束 As System.Windows.Forms.TextBox
    Friend WithEvents 章名开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents 章节分割 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents 章节内容结束 As System.Windows.Forms.TextBox
    Friend WithEvents 章节内容开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents 正文绝对地址 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT调用结束 As System.Windows.Forms.TextBox
    Friend WithEvents TXT调用开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TXT文件编码 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents 书籍信息结束 As System.Windows.Forms.TextBox
    Friend WithEvents 书籍信息开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents 目录结束 As System.Windows.Forms.TextBox
    Friend WithEvents 目录开始 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents 包含章链标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含章名标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含分卷标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含简介标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含状态标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含封面标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含作者标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 包含书名标签 As System.Windows.Forms.CheckBox
    Friend WithEvents 搜索预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents 书页预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents 目录预加载 As System.Windows.Forms.CheckBox
    Friend WithEvents 章节预加载 As System.Windows.Forms.CheckBox
End Class
