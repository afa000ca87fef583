<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.ComVisible(True)> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.导航_采集 = New System.Windows.Forms.ToolStripButton()
        Me.导航_设置 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.导航_书架 = New System.Windows.Forms.ToolStripButton()
        Me.导航_书签 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.导航_更新 = New System.Windows.Forms.ToolStripButton()
        Me.导航_停止 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.导航_搜书 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.内容 = New System.Windows.Forms.WebBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BookList = New System.Windows.Forms.DataGridView()
        Me.Img = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.章节名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.状态 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.目前正在浏览ToolStripMenuItem = New System.Windows.Forms.ToolStripTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.BookList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导航_采集, Me.导航_设置, Me.ToolStripSeparator1, Me.导航_书架, Me.导航_书签, Me.ToolStripSeparator2, Me.导航_更新, Me.导航_停止, Me.ToolStripSeparator3, Me.导航_搜书})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(983, 70)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        '导航_采集
        '
        Me.导航_采集.AutoSize = False
        Me.导航_采集.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_采集.Image = CType(resources.GetObject("导航_采集.Image"), System.Drawing.Image)
        Me.导航_采集.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_采集.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_采集.Name = "导航_采集"
        Me.导航_采集.Size = New System.Drawing.Size(50, 67)
        Me.导航_采集.Text = "采集器"
        Me.导航_采集.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_采集.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_设置
        '
        Me.导航_设置.AutoSize = False
        Me.导航_设置.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_设置.Image = CType(resources.GetObject("导航_设置.Image"), System.Drawing.Image)
        Me.导航_设置.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_设置.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_设置.Name = "导航_设置"
        Me.导航_设置.Size = New System.Drawing.Size(50, 67)
        Me.导航_设置.Text = "设置"
        Me.导航_设置.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_设置.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        '导航_书架
        '
        Me.导航_书架.AutoSize = False
        Me.导航_书架.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.导航_书架.Image = CType(resources.GetObject("导航_书架.Image"), System.Drawing.Image)
        Me.导航_书架.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_书架.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_书架.Name = "导航_书架"
        Me.导航_书架.Size = New System.Drawing.Size(50, 67)
        Me.导航_书架.Text = "藏书架"
        Me.导航_书架.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_书架.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_书签
        '
        Me.导航_书签.AutoSize = False
        Me.导航_书签.Image = CType(resources.GetObject("导航_书签.Image"), System.Drawing.Image)
        Me.导航_书签.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_书签.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_书签.Name = "导航_书签"
        Me.导航_书签.Size = New System.Drawing.Size(50, 67)
        Me.导航_书签.Text = "书签"
        Me.导航_书签.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.导航_书签.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        '导航_更新
        '
        Me.导航_更新.AutoSize = False
        Me.导航_更新.Image = CType(resources.GetObject("导航_更新.Image"), System.Drawing.Image)
        Me.导航_更新.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_更新.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_更新.Name = "导航_更新"
        Me.导航_更新.Size = New System.Drawing.Size(50, 67)
        Me.导航_更新.Text = "更新"
        Me.导航_更新.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '导航_停止
        '
        Me.导航_停止.AutoSize = False
        Me.导航_停止.Image = CType(resources.GetObject("导航_停止.Image"), System.Drawing.Image)
        Me.导航_停止.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_停止.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_停止.Name = "导航_停止"
        Me.导航_停止.Size = New System.Drawing.Size(50, 67)
        Me.导航_停止.Text = "停止"
        Me.导航_停止.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        '导航_搜书
        '
        Me.导航_搜书.AutoSize = False
        Me.导航_搜书.Image = CType(resources.GetObject("导航_搜书.Image"), System.Drawing.Image)
        Me.导航_搜书.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.导航_搜书.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.导航_搜书.Name = "导航_搜书"
        Me.导航_搜书.Size = New System.Drawing.Size(50, 67)
        Me.导航_搜书.Text = "搜书"
        Me.导航_搜书.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 490)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(983, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        '内容
        '
        Me.内容.AllowWebBrowserDrop = False
        Me.内容.CausesValidation = False
        Me.内容.Dock = System.Windows.Forms.DockStyle.Fill
        Me.内容.Location = New System.Drawing.Point(0, 27)
        Me.内容.Name = "内容"
        Me.内容.Size = New System.Drawing.Size(790, 393)
        Me.内容.TabIndex = 2
        Me.内容.TabStop = False
        Me.内容.WebBrowserShortcutsEnabled = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.BookList)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(790, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(193, 420)
        Me.Panel1.TabIndex = 3
        '
        'BookList
        '
        Me.BookList.AllowUserToAddRows = False
        Me.BookList.AllowUserToDeleteRows = False
        Me.BookList.AllowUserToResizeColumns = False
        Me.BookList.AllowUserToResizeRows = False
        Me.BookList.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BookList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BookList.CausesValidation = False
        Me.BookList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.BookList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BookList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Img, Me.章节名称, Me.状态, Me.ID, Me.Path})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BookList.DefaultCellStyle = DataGridViewCellStyle5
        Me.BookList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookList.GridColor = System.Drawing.SystemColors.ButtonFace
        Me.BookList.Location = New System.Drawing.Point(0, 0)
        Me.BookList.MultiSelect = False
        Me.BookList.Name = "BookList"
        Me.BookList.RowHeadersVisible = False
        Me.BookList.RowTemplate.Height = 23
        Me.BookList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BookList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BookList.ShowCellErrors = False
        Me.BookList.ShowCellToolTips = False
        Me.BookList.ShowEditingIcon = False
        Me.BookList.ShowRowErrors = False
        Me.BookList.Size = New System.Drawing.Size(193, 300)
        Me.BookList.TabIndex = 0
        Me.BookList.TabStop = False
        '
        'Img
        '
        Me.Img.HeaderText = ""
        Me.Img.Name = "Img"
        Me.Img.ReadOnly = True
        Me.Img.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Img.Width = 25
        '
        '章节名称
        '
        Me.章节名称.HeaderText = "章节名称"
        Me.章节名称.Name = "章节名称"
        Me.章节名称.ReadOnly = True
        Me.章节名称.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.章节名称.Width = 150
        '
        '状态
        '
        Me.状态.HeaderText = "状态"
        Me.状态.Name = "状态"
        Me.状态.ReadOnly = True
        Me.状态.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.状态.Visible = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'Path
        '
        Me.Path.HeaderText = "Path"
        Me.Path.Name = "Path"
        Me.Path.ReadOnly = True
        Me.Path.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Path.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox1.HideSelection = False
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.TextBox1.Location = New System.Drawing.Point(0, 300)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(193, 120)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.内容)
        Me.Panel2.Controls.Add(Me.MenuStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(790, 420)
        Me.Panel2.TabIndex = 4
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.目前正在浏览ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(790, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '目前正在浏览ToolStripMenuItem
        '
        Me.目前正在浏览ToolStripMenuItem.AutoSize = False
        Me.目前正在浏览ToolStripMenuItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.目前正在浏览ToolStripMenuItem.Enabled = False
        Me.目前正在浏览ToolStripMenuItem.Name = "目前正在浏览ToolStripMenuItem"
        Me.目前正在浏览ToolStripMenuItem.Size = New System.Drawing.Size(94, 23)
        Me.目前正在浏览ToolStripMenuItem.Text = "目前正在浏览："
        Me.目前正在浏览ToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 512)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 550)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "懒人读书"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.BookList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents 导航_采集 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_设置 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_书架 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_书签 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导航_搜书 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 导航_更新 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents 内容 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BookList As System.Windows.Forms.DataGridView
    Friend WithEvents 目前正在浏览ToolStripMenuItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents 导航_停止 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Img As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 章节名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 状态 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Path As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
