<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 股票管理_股票買賣管理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(股票管理_股票買賣管理))
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.回復欄位預設寬度 = New System.Windows.Forms.ToolStripMenuItem
        Me.股票資料顯示 = New System.Windows.Forms.DataGridView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.刪除交易 = New System.Windows.Forms.Button
        Me.修改交易 = New System.Windows.Forms.Button
        Me.新增交易 = New System.Windows.Forms.Button
        Me.更新股價 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.查詢顯示 = New System.Windows.Forms.ComboBox
        Me.所有股票資料 = New System.Windows.Forms.ListBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.投資損益顯示 = New System.Windows.Forms.ToolStripStatusLabel
        Me.功能頁簽 = New System.Windows.Forms.TabControl
        Me.網頁連結1 = New System.Windows.Forms.TabPage
        Me.網頁連結2 = New System.Windows.Forms.TabPage
        Me.網頁連結3 = New System.Windows.Forms.TabPage
        Me.網頁連結4 = New System.Windows.Forms.TabPage
        Me.網頁連結5 = New System.Windows.Forms.TabPage
        Me.網頁連結6 = New System.Windows.Forms.TabPage
        Me.網頁連結7 = New System.Windows.Forms.TabPage
        Me.網頁連結8 = New System.Windows.Forms.TabPage
        Me.網頁連結9 = New System.Windows.Forms.TabPage
        Me.網頁連結10 = New System.Windows.Forms.TabPage
        Me.瀏覽器 = New System.Windows.Forms.WebBrowser
        Me.查詢個股代號 = New System.Windows.Forms.Label
        Me.顯示相關新聞 = New System.Windows.Forms.CheckBox
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.股票資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.功能頁簽.SuspendLayout()
        Me.SuspendLayout()
        '
        '資料顯示
        '
        Me.資料顯示.AllowUserToAddRows = False
        Me.資料顯示.AllowUserToDeleteRows = False
        Me.資料顯示.AllowUserToResizeRows = False
        Me.資料顯示.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.資料顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資料顯示.ColumnHeadersHeight = My.MySettings.Default.預設高度
        Me.資料顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.資料顯示.ContextMenuStrip = Me.ContextMenuStrip1
        Me.資料顯示.DataBindings.Add(New System.Windows.Forms.Binding("ColumnHeadersHeight", My.MySettings.Default, "預設高度", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.資料顯示.Location = New System.Drawing.Point(175, 109)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 24
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(856, 245)
        Me.資料顯示.TabIndex = 76
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.回復欄位預設寬度})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 26)
        '
        '回復欄位預設寬度
        '
        Me.回復欄位預設寬度.Name = "回復欄位預設寬度"
        Me.回復欄位預設寬度.Size = New System.Drawing.Size(204, 22)
        Me.回復欄位預設寬度.Text = "回復欄位預設寬度"
        '
        '股票資料顯示
        '
        Me.股票資料顯示.AllowUserToAddRows = False
        Me.股票資料顯示.AllowUserToDeleteRows = False
        Me.股票資料顯示.AllowUserToResizeColumns = False
        Me.股票資料顯示.AllowUserToResizeRows = False
        Me.股票資料顯示.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.股票資料顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.股票資料顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.股票資料顯示.Location = New System.Drawing.Point(4, 109)
        Me.股票資料顯示.MultiSelect = False
        Me.股票資料顯示.Name = "股票資料顯示"
        Me.股票資料顯示.ReadOnly = True
        Me.股票資料顯示.RowHeadersWidth = 30
        Me.股票資料顯示.RowTemplate.Height = 24
        Me.股票資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.股票資料顯示.Size = New System.Drawing.Size(170, 245)
        Me.股票資料顯示.TabIndex = 77
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(2800, 63)
        Me.PictureBox1.TabIndex = 78
        Me.PictureBox1.TabStop = False
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(918, 69)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 82
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '刪除交易
        '
        Me.刪除交易.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.刪除交易.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.刪除交易.Image = CType(resources.GetObject("刪除交易.Image"), System.Drawing.Image)
        Me.刪除交易.Location = New System.Drawing.Point(802, 69)
        Me.刪除交易.Name = "刪除交易"
        Me.刪除交易.Size = New System.Drawing.Size(110, 34)
        Me.刪除交易.TabIndex = 81
        Me.刪除交易.UseVisualStyleBackColor = True
        '
        '修改交易
        '
        Me.修改交易.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.修改交易.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.修改交易.Image = CType(resources.GetObject("修改交易.Image"), System.Drawing.Image)
        Me.修改交易.Location = New System.Drawing.Point(686, 69)
        Me.修改交易.Name = "修改交易"
        Me.修改交易.Size = New System.Drawing.Size(110, 34)
        Me.修改交易.TabIndex = 80
        Me.修改交易.UseVisualStyleBackColor = True
        '
        '新增交易
        '
        Me.新增交易.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.新增交易.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.新增交易.Image = CType(resources.GetObject("新增交易.Image"), System.Drawing.Image)
        Me.新增交易.Location = New System.Drawing.Point(570, 69)
        Me.新增交易.Name = "新增交易"
        Me.新增交易.Size = New System.Drawing.Size(110, 34)
        Me.新增交易.TabIndex = 79
        Me.新增交易.UseVisualStyleBackColor = True
        '
        '更新股價
        '
        Me.更新股價.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.更新股價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.更新股價.Image = CType(resources.GetObject("更新股價.Image"), System.Drawing.Image)
        Me.更新股價.Location = New System.Drawing.Point(454, 69)
        Me.更新股價.Name = "更新股價"
        Me.更新股價.Size = New System.Drawing.Size(110, 34)
        Me.更新股價.TabIndex = 84
        Me.更新股價.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "查詢顯示："
        '
        '查詢顯示
        '
        Me.查詢顯示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.查詢顯示.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢顯示.FormattingEnabled = True
        Me.查詢顯示.Location = New System.Drawing.Point(91, 75)
        Me.查詢顯示.Name = "查詢顯示"
        Me.查詢顯示.Size = New System.Drawing.Size(157, 24)
        Me.查詢顯示.TabIndex = 86
        '
        '所有股票資料
        '
        Me.所有股票資料.FormattingEnabled = True
        Me.所有股票資料.ItemHeight = 12
        Me.所有股票資料.Location = New System.Drawing.Point(226, 251)
        Me.所有股票資料.Name = "所有股票資料"
        Me.所有股票資料.Size = New System.Drawing.Size(140, 124)
        Me.所有股票資料.TabIndex = 88
        Me.所有股票資料.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.投資損益顯示})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 731)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 89
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel1.Text = "投資損益總計："
        '
        '投資損益顯示
        '
        Me.投資損益顯示.Name = "投資損益顯示"
        Me.投資損益顯示.Size = New System.Drawing.Size(16, 17)
        Me.投資損益顯示.Text = "0"
        '
        '功能頁簽
        '
        Me.功能頁簽.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.功能頁簽.Controls.Add(Me.網頁連結1)
        Me.功能頁簽.Controls.Add(Me.網頁連結2)
        Me.功能頁簽.Controls.Add(Me.網頁連結3)
        Me.功能頁簽.Controls.Add(Me.網頁連結4)
        Me.功能頁簽.Controls.Add(Me.網頁連結5)
        Me.功能頁簽.Controls.Add(Me.網頁連結6)
        Me.功能頁簽.Controls.Add(Me.網頁連結7)
        Me.功能頁簽.Controls.Add(Me.網頁連結8)
        Me.功能頁簽.Controls.Add(Me.網頁連結9)
        Me.功能頁簽.Controls.Add(Me.網頁連結10)
        Me.功能頁簽.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.功能頁簽.ItemSize = New System.Drawing.Size(84, 25)
        Me.功能頁簽.Location = New System.Drawing.Point(4, 360)
        Me.功能頁簽.Name = "功能頁簽"
        Me.功能頁簽.SelectedIndex = 0
        Me.功能頁簽.Size = New System.Drawing.Size(1025, 375)
        Me.功能頁簽.TabIndex = 90
        Me.功能頁簽.Visible = False
        '
        '網頁連結1
        '
        Me.網頁連結1.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結1.Name = "網頁連結1"
        Me.網頁連結1.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結1.TabIndex = 1
        Me.網頁連結1.Text = "網頁連結1"
        Me.網頁連結1.UseVisualStyleBackColor = True
        '
        '網頁連結2
        '
        Me.網頁連結2.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結2.Name = "網頁連結2"
        Me.網頁連結2.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結2.TabIndex = 2
        Me.網頁連結2.Text = "網頁連結1"
        Me.網頁連結2.UseVisualStyleBackColor = True
        '
        '網頁連結3
        '
        Me.網頁連結3.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結3.Name = "網頁連結3"
        Me.網頁連結3.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結3.TabIndex = 3
        Me.網頁連結3.Text = "網頁連結3"
        Me.網頁連結3.UseVisualStyleBackColor = True
        '
        '網頁連結4
        '
        Me.網頁連結4.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結4.Name = "網頁連結4"
        Me.網頁連結4.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結4.TabIndex = 4
        Me.網頁連結4.Text = "網頁連結4"
        Me.網頁連結4.UseVisualStyleBackColor = True
        '
        '網頁連結5
        '
        Me.網頁連結5.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結5.Name = "網頁連結5"
        Me.網頁連結5.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結5.TabIndex = 5
        Me.網頁連結5.Text = "網頁連結5"
        Me.網頁連結5.UseVisualStyleBackColor = True
        '
        '網頁連結6
        '
        Me.網頁連結6.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結6.Name = "網頁連結6"
        Me.網頁連結6.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結6.TabIndex = 6
        Me.網頁連結6.Text = "網頁連結6"
        Me.網頁連結6.UseVisualStyleBackColor = True
        '
        '網頁連結7
        '
        Me.網頁連結7.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結7.Name = "網頁連結7"
        Me.網頁連結7.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結7.TabIndex = 7
        Me.網頁連結7.Text = "網頁連結7"
        Me.網頁連結7.UseVisualStyleBackColor = True
        '
        '網頁連結8
        '
        Me.網頁連結8.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結8.Name = "網頁連結8"
        Me.網頁連結8.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結8.TabIndex = 8
        Me.網頁連結8.Text = "網頁連結8"
        Me.網頁連結8.UseVisualStyleBackColor = True
        '
        '網頁連結9
        '
        Me.網頁連結9.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結9.Name = "網頁連結9"
        Me.網頁連結9.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結9.TabIndex = 9
        Me.網頁連結9.Text = "網頁連結9"
        Me.網頁連結9.UseVisualStyleBackColor = True
        '
        '網頁連結10
        '
        Me.網頁連結10.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結10.Name = "網頁連結10"
        Me.網頁連結10.Size = New System.Drawing.Size(1017, 342)
        Me.網頁連結10.TabIndex = 10
        Me.網頁連結10.Text = "網頁連結10"
        Me.網頁連結10.UseVisualStyleBackColor = True
        '
        '瀏覽器
        '
        Me.瀏覽器.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.瀏覽器.Location = New System.Drawing.Point(14, 396)
        Me.瀏覽器.MinimumSize = New System.Drawing.Size(20, 20)
        Me.瀏覽器.Name = "瀏覽器"
        Me.瀏覽器.Size = New System.Drawing.Size(1002, 306)
        Me.瀏覽器.TabIndex = 91
        Me.瀏覽器.Visible = False
        '
        '查詢個股代號
        '
        Me.查詢個股代號.AutoSize = True
        Me.查詢個股代號.Location = New System.Drawing.Point(841, 16)
        Me.查詢個股代號.Name = "查詢個股代號"
        Me.查詢個股代號.Size = New System.Drawing.Size(29, 12)
        Me.查詢個股代號.TabIndex = 92
        Me.查詢個股代號.Text = "1101"
        Me.查詢個股代號.Visible = False
        '
        '顯示相關新聞
        '
        Me.顯示相關新聞.AutoSize = True
        Me.顯示相關新聞.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.顯示相關新聞.Location = New System.Drawing.Point(272, 78)
        Me.顯示相關新聞.Name = "顯示相關新聞"
        Me.顯示相關新聞.Size = New System.Drawing.Size(123, 20)
        Me.顯示相關新聞.TabIndex = 93
        Me.顯示相關新聞.Text = "顯示相關新聞"
        Me.顯示相關新聞.UseVisualStyleBackColor = True
        '
        '股票管理_股票買賣管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.顯示相關新聞)
        Me.Controls.Add(Me.查詢個股代號)
        Me.Controls.Add(Me.瀏覽器)
        Me.Controls.Add(Me.功能頁簽)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.所有股票資料)
        Me.Controls.Add(Me.查詢顯示)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.更新股價)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.刪除交易)
        Me.Controls.Add(Me.修改交易)
        Me.Controls.Add(Me.新增交易)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.股票資料顯示)
        Me.Controls.Add(Me.資料顯示)
        Me.Name = "股票管理_股票買賣管理"
        Me.Text = "股票買賣管理"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.股票資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.功能頁簽.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 股票資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 刪除交易 As System.Windows.Forms.Button
    Friend WithEvents 修改交易 As System.Windows.Forms.Button
    Friend WithEvents 新增交易 As System.Windows.Forms.Button
    Friend WithEvents 更新股價 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 查詢顯示 As System.Windows.Forms.ComboBox
    Friend WithEvents 所有股票資料 As System.Windows.Forms.ListBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 投資損益顯示 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 回復欄位預設寬度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功能頁簽 As System.Windows.Forms.TabControl
    Friend WithEvents 網頁連結1 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結2 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結3 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結4 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結5 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結6 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結7 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結8 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結9 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結10 As System.Windows.Forms.TabPage
    Friend WithEvents 瀏覽器 As System.Windows.Forms.WebBrowser
    Friend WithEvents 查詢個股代號 As System.Windows.Forms.Label
    Friend WithEvents 顯示相關新聞 As System.Windows.Forms.CheckBox
End Class
