Partial Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(主畫面_股票通))
        Me.投資組合框 = New System.Windows.Forms.TabControl
        Me.投資組合1 = New System.Windows.Forms.TabPage
        Me.投資組合2 = New System.Windows.Forms.TabPage
        Me.投資組合3 = New System.Windows.Forms.TabPage
        Me.投資組合4 = New System.Windows.Forms.TabPage
        Me.投資組合5 = New System.Windows.Forms.TabPage
        Me.投資組合6 = New System.Windows.Forms.TabPage
        Me.投資組合7 = New System.Windows.Forms.TabPage
        Me.投資組合8 = New System.Windows.Forms.TabPage
        Me.資劵進出查詢 = New System.Windows.Forms.TabPage
        Me.資劵進出讀取進度條 = New System.Windows.Forms.ProgressBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.依自營商買超 = New System.Windows.Forms.RadioButton
        Me.依投信買超 = New System.Windows.Forms.RadioButton
        Me.依外資買超 = New System.Windows.Forms.RadioButton
        Me.依股票代號 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.查詢日期 = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.資劵進出 = New System.Windows.Forms.DataGridView
        Me.條件選股1 = New System.Windows.Forms.TabPage
        Me.修改股票 = New System.Windows.Forms.Button
        Me.刪除股票 = New System.Windows.Forms.Button
        Me.刪除全部 = New System.Windows.Forms.Button
        Me.批次加入 = New System.Windows.Forms.Button
        Me.更新股價 = New System.Windows.Forms.Button
        Me.股票代號記錄 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.S股價 = New System.Windows.Forms.ToolStripMenuItem
        Me.更新投資組合股價 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.更新股票歷史價格資料 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.更新資劵歷史進出資料 = New System.Windows.Forms.ToolStripMenuItem
        Me.R記錄 = New System.Windows.Forms.ToolStripMenuItem
        Me.股票代碼維護作業 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.我的股票管理 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.資劵進出資料批次刪除 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.股價記錄資料批次刪除 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.歷始股價資料匯出 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.歷始股價資料匯入 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.條件選股 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.下載最新股票代碼 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.刪除所有股價記錄 = New System.Windows.Forms.ToolStripMenuItem
        Me.P報表 = New System.Windows.Forms.ToolStripMenuItem
        Me.股票交易明細表 = New System.Windows.Forms.ToolStripMenuItem
        Me.O其它 = New System.Windows.Forms.ToolStripMenuItem
        Me.系統設定作業 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.自訂連結設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.投資組合名稱設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.資料庫壓縮作業 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.投資組合顯示欄位設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.註冊本軟體 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.郵件寄送設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.前往線上討論區 = New System.Windows.Forms.ToolStripMenuItem
        Me.功能頁簽 = New System.Windows.Forms.TabControl
        Me.股價記錄 = New System.Windows.Forms.TabPage
        Me.讀取 = New System.Windows.Forms.Button
        Me.日期範圍標題 = New System.Windows.Forms.Label
        Me.終止日期 = New System.Windows.Forms.MaskedTextBox
        Me.起始日期 = New System.Windows.Forms.MaskedTextBox
        Me.歷史股價讀取標題 = New System.Windows.Forms.Label
        Me.只顯示買賣餘額資料 = New System.Windows.Forms.CheckBox
        Me.資劵進出資料標題 = New System.Windows.Forms.Label
        Me.資劵進出顯示 = New System.Windows.Forms.DataGridView
        Me.歷史股價 = New System.Windows.Forms.DataGridView
        Me.歷史股價右鍵 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.歷史股價回復欄位預設寬度 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.複製到剪貼簿 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.股票代號 = New System.Windows.Forms.Label
        Me.瀏覽器 = New System.Windows.Forms.WebBrowser
        Me.新增股票 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.投資組合代號 = New System.Windows.Forms.Label
        Me.投資組合顯示 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.開啟 = New System.Windows.Forms.ToolStripMenuItem
        Me.結束 = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.自動更新股價計時器 = New System.Windows.Forms.Timer(Me.components)
        Me.右鍵功能表 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.移到第一筆 = New System.Windows.Forms.ToolStripMenuItem
        Me.上移 = New System.Windows.Forms.ToolStripMenuItem
        Me.下移 = New System.Windows.Forms.ToolStripMenuItem
        Me.移到最後筆 = New System.Windows.Forms.ToolStripMenuItem
        Me.分隔線 = New System.Windows.Forms.ToolStripSeparator
        Me.移動到投資組合1 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合2 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合3 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合4 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合5 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合6 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合7 = New System.Windows.Forms.ToolStripMenuItem
        Me.移動到投資組合8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.投資組合回復欄位預設寬度 = New System.Windows.Forms.ToolStripMenuItem
        Me.中間分隔線 = New System.Windows.Forms.GroupBox
        Me.個股查詢框 = New System.Windows.Forms.Label
        Me.個股查詢框1 = New System.Windows.Forms.Panel
        Me.查詢股票名稱 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.查詢個股代號 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.暫時停止更新股價 = New System.Windows.Forms.CheckBox
        Me.背景更新投資組合股價資料_KIMO = New System.ComponentModel.BackgroundWorker
        Me.背景更新投資組合股價資料_HINET = New System.ComponentModel.BackgroundWorker
        Me.密碼 = New System.Windows.Forms.Label
        Me.投資組合框.SuspendLayout()
        Me.資劵進出查詢.SuspendLayout()
        CType(Me.資劵進出, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.功能頁簽.SuspendLayout()
        Me.股價記錄.SuspendLayout()
        CType(Me.資劵進出顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.歷史股價, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.歷史股價右鍵.SuspendLayout()
        CType(Me.投資組合顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.右鍵功能表.SuspendLayout()
        Me.個股查詢框1.SuspendLayout()
        Me.SuspendLayout()
        '
        '投資組合框
        '
        Me.投資組合框.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.投資組合框.Controls.Add(Me.投資組合1)
        Me.投資組合框.Controls.Add(Me.投資組合2)
        Me.投資組合框.Controls.Add(Me.投資組合3)
        Me.投資組合框.Controls.Add(Me.投資組合4)
        Me.投資組合框.Controls.Add(Me.投資組合5)
        Me.投資組合框.Controls.Add(Me.投資組合6)
        Me.投資組合框.Controls.Add(Me.投資組合7)
        Me.投資組合框.Controls.Add(Me.投資組合8)
        Me.投資組合框.Controls.Add(Me.資劵進出查詢)
        Me.投資組合框.Controls.Add(Me.條件選股1)
        Me.投資組合框.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投資組合框.ItemSize = New System.Drawing.Size(84, 25)
        Me.投資組合框.Location = New System.Drawing.Point(12, 32)
        Me.投資組合框.Name = "投資組合框"
        Me.投資組合框.SelectedIndex = 0
        Me.投資組合框.Size = New System.Drawing.Size(1007, 282)
        Me.投資組合框.TabIndex = 0
        '
        '投資組合1
        '
        Me.投資組合1.Location = New System.Drawing.Point(4, 29)
        Me.投資組合1.Name = "投資組合1"
        Me.投資組合1.Size = New System.Drawing.Size(999, 249)
        Me.投資組合1.TabIndex = 0
        Me.投資組合1.Text = "投資組合1"
        Me.投資組合1.UseVisualStyleBackColor = True
        '
        '投資組合2
        '
        Me.投資組合2.Location = New System.Drawing.Point(4, 29)
        Me.投資組合2.Name = "投資組合2"
        Me.投資組合2.Size = New System.Drawing.Size(999, 249)
        Me.投資組合2.TabIndex = 1
        Me.投資組合2.Text = "投資組合1"
        Me.投資組合2.UseVisualStyleBackColor = True
        '
        '投資組合3
        '
        Me.投資組合3.Location = New System.Drawing.Point(4, 29)
        Me.投資組合3.Name = "投資組合3"
        Me.投資組合3.Size = New System.Drawing.Size(999, 249)
        Me.投資組合3.TabIndex = 2
        Me.投資組合3.Text = "投資組合3"
        Me.投資組合3.UseVisualStyleBackColor = True
        '
        '投資組合4
        '
        Me.投資組合4.Location = New System.Drawing.Point(4, 29)
        Me.投資組合4.Name = "投資組合4"
        Me.投資組合4.Size = New System.Drawing.Size(999, 249)
        Me.投資組合4.TabIndex = 3
        Me.投資組合4.Text = "投資組合4"
        Me.投資組合4.UseVisualStyleBackColor = True
        '
        '投資組合5
        '
        Me.投資組合5.Location = New System.Drawing.Point(4, 29)
        Me.投資組合5.Name = "投資組合5"
        Me.投資組合5.Size = New System.Drawing.Size(999, 249)
        Me.投資組合5.TabIndex = 4
        Me.投資組合5.Text = "投資組合5"
        Me.投資組合5.UseVisualStyleBackColor = True
        '
        '投資組合6
        '
        Me.投資組合6.Location = New System.Drawing.Point(4, 29)
        Me.投資組合6.Name = "投資組合6"
        Me.投資組合6.Size = New System.Drawing.Size(999, 249)
        Me.投資組合6.TabIndex = 8
        Me.投資組合6.Text = "投資組合6"
        Me.投資組合6.UseVisualStyleBackColor = True
        '
        '投資組合7
        '
        Me.投資組合7.Location = New System.Drawing.Point(4, 29)
        Me.投資組合7.Name = "投資組合7"
        Me.投資組合7.Size = New System.Drawing.Size(999, 249)
        Me.投資組合7.TabIndex = 9
        Me.投資組合7.Text = "投資組合7"
        Me.投資組合7.UseVisualStyleBackColor = True
        '
        '投資組合8
        '
        Me.投資組合8.Location = New System.Drawing.Point(4, 29)
        Me.投資組合8.Name = "投資組合8"
        Me.投資組合8.Size = New System.Drawing.Size(999, 249)
        Me.投資組合8.TabIndex = 10
        Me.投資組合8.Text = "投資組合8"
        Me.投資組合8.UseVisualStyleBackColor = True
        '
        '資劵進出查詢
        '
        Me.資劵進出查詢.Controls.Add(Me.資劵進出讀取進度條)
        Me.資劵進出查詢.Controls.Add(Me.Label3)
        Me.資劵進出查詢.Controls.Add(Me.依自營商買超)
        Me.資劵進出查詢.Controls.Add(Me.依投信買超)
        Me.資劵進出查詢.Controls.Add(Me.依外資買超)
        Me.資劵進出查詢.Controls.Add(Me.依股票代號)
        Me.資劵進出查詢.Controls.Add(Me.Label2)
        Me.資劵進出查詢.Controls.Add(Me.查詢日期)
        Me.資劵進出查詢.Controls.Add(Me.Label1)
        Me.資劵進出查詢.Controls.Add(Me.資劵進出)
        Me.資劵進出查詢.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資劵進出查詢.Location = New System.Drawing.Point(4, 29)
        Me.資劵進出查詢.Name = "資劵進出查詢"
        Me.資劵進出查詢.Size = New System.Drawing.Size(999, 249)
        Me.資劵進出查詢.TabIndex = 5
        Me.資劵進出查詢.Text = "  資劵進出查詢  "
        Me.資劵進出查詢.UseVisualStyleBackColor = True
        '
        '資劵進出讀取進度條
        '
        Me.資劵進出讀取進度條.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資劵進出讀取進度條.Location = New System.Drawing.Point(846, 11)
        Me.資劵進出讀取進度條.Name = "資劵進出讀取進度條"
        Me.資劵進出讀取進度條.Size = New System.Drawing.Size(145, 18)
        Me.資劵進出讀取進度條.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(763, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "讀取進度："
        '
        '依自營商買超
        '
        Me.依自營商買超.AutoSize = True
        Me.依自營商買超.Location = New System.Drawing.Point(635, 10)
        Me.依自營商買超.Name = "依自營商買超"
        Me.依自營商買超.Size = New System.Drawing.Size(122, 20)
        Me.依自營商買超.TabIndex = 78
        Me.依自營商買超.TabStop = True
        Me.依自營商買超.Text = "依自營商買超"
        Me.依自營商買超.UseVisualStyleBackColor = True
        '
        '依投信買超
        '
        Me.依投信買超.AutoSize = True
        Me.依投信買超.Location = New System.Drawing.Point(523, 10)
        Me.依投信買超.Name = "依投信買超"
        Me.依投信買超.Size = New System.Drawing.Size(106, 20)
        Me.依投信買超.TabIndex = 77
        Me.依投信買超.TabStop = True
        Me.依投信買超.Text = "依投信買超"
        Me.依投信買超.UseVisualStyleBackColor = True
        '
        '依外資買超
        '
        Me.依外資買超.AutoSize = True
        Me.依外資買超.Location = New System.Drawing.Point(409, 10)
        Me.依外資買超.Name = "依外資買超"
        Me.依外資買超.Size = New System.Drawing.Size(106, 20)
        Me.依外資買超.TabIndex = 76
        Me.依外資買超.TabStop = True
        Me.依外資買超.Text = "依外資買超"
        Me.依外資買超.UseVisualStyleBackColor = True
        '
        '依股票代號
        '
        Me.依股票代號.AutoSize = True
        Me.依股票代號.Checked = True
        Me.依股票代號.Location = New System.Drawing.Point(297, 10)
        Me.依股票代號.Name = "依股票代號"
        Me.依股票代號.Size = New System.Drawing.Size(106, 20)
        Me.依股票代號.TabIndex = 75
        Me.依股票代號.TabStop = True
        Me.依股票代號.Text = "依股票代號"
        Me.依股票代號.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(211, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "排序方式："
        '
        '查詢日期
        '
        Me.查詢日期.Location = New System.Drawing.Point(91, 7)
        Me.查詢日期.Mask = "####/##/##"
        Me.查詢日期.Name = "查詢日期"
        Me.查詢日期.Size = New System.Drawing.Size(99, 27)
        Me.查詢日期.TabIndex = 73
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "查詢日期："
        '
        '資劵進出
        '
        Me.資劵進出.AllowUserToAddRows = False
        Me.資劵進出.AllowUserToDeleteRows = False
        Me.資劵進出.AllowUserToResizeColumns = False
        Me.資劵進出.AllowUserToResizeRows = False
        Me.資劵進出.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資劵進出.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資劵進出.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.資劵進出.Location = New System.Drawing.Point(7, 38)
        Me.資劵進出.MultiSelect = False
        Me.資劵進出.Name = "資劵進出"
        Me.資劵進出.ReadOnly = True
        Me.資劵進出.RowHeadersWidth = 30
        Me.資劵進出.RowTemplate.Height = 24
        Me.資劵進出.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資劵進出.Size = New System.Drawing.Size(984, 240)
        Me.資劵進出.TabIndex = 71
        '
        '條件選股1
        '
        Me.條件選股1.Location = New System.Drawing.Point(4, 29)
        Me.條件選股1.Name = "條件選股1"
        Me.條件選股1.Size = New System.Drawing.Size(999, 249)
        Me.條件選股1.TabIndex = 7
        Me.條件選股1.Text = "  條件選股  "
        Me.條件選股1.UseVisualStyleBackColor = True
        '
        '修改股票
        '
        Me.修改股票.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.修改股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.修改股票.Image = CType(resources.GetObject("修改股票.Image"), System.Drawing.Image)
        Me.修改股票.Location = New System.Drawing.Point(897, 108)
        Me.修改股票.Name = "修改股票"
        Me.修改股票.Size = New System.Drawing.Size(110, 34)
        Me.修改股票.TabIndex = 60
        Me.修改股票.UseVisualStyleBackColor = True
        '
        '刪除股票
        '
        Me.刪除股票.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.刪除股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.刪除股票.Image = CType(resources.GetObject("刪除股票.Image"), System.Drawing.Image)
        Me.刪除股票.Location = New System.Drawing.Point(897, 148)
        Me.刪除股票.Name = "刪除股票"
        Me.刪除股票.Size = New System.Drawing.Size(110, 34)
        Me.刪除股票.TabIndex = 61
        Me.刪除股票.UseVisualStyleBackColor = True
        '
        '刪除全部
        '
        Me.刪除全部.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.刪除全部.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.刪除全部.Image = CType(resources.GetObject("刪除全部.Image"), System.Drawing.Image)
        Me.刪除全部.Location = New System.Drawing.Point(898, 187)
        Me.刪除全部.Name = "刪除全部"
        Me.刪除全部.Size = New System.Drawing.Size(110, 34)
        Me.刪除全部.TabIndex = 65
        Me.刪除全部.UseVisualStyleBackColor = True
        '
        '批次加入
        '
        Me.批次加入.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.批次加入.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.批次加入.Image = CType(resources.GetObject("批次加入.Image"), System.Drawing.Image)
        Me.批次加入.Location = New System.Drawing.Point(898, 266)
        Me.批次加入.Name = "批次加入"
        Me.批次加入.Size = New System.Drawing.Size(110, 34)
        Me.批次加入.TabIndex = 69
        Me.批次加入.UseVisualStyleBackColor = True
        '
        '更新股價
        '
        Me.更新股價.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.更新股價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.更新股價.Image = CType(resources.GetObject("更新股價.Image"), System.Drawing.Image)
        Me.更新股價.Location = New System.Drawing.Point(898, 226)
        Me.更新股價.Name = "更新股價"
        Me.更新股價.Size = New System.Drawing.Size(110, 34)
        Me.更新股價.TabIndex = 67
        Me.更新股價.UseVisualStyleBackColor = True
        '
        '股票代號記錄
        '
        Me.股票代號記錄.AutoSize = True
        Me.股票代號記錄.Location = New System.Drawing.Point(12, 740)
        Me.股票代號記錄.Name = "股票代號記錄"
        Me.股票代號記錄.Size = New System.Drawing.Size(77, 12)
        Me.股票代號記錄.TabIndex = 47
        Me.股票代號記錄.Text = "股票代號記錄"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.S股價, Me.R記錄, Me.P報表, Me.O其它, Me.ToolStripMenuItem18, Me.前往線上討論區})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'S股價
        '
        Me.S股價.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.更新投資組合股價, Me.ToolStripMenuItem11, Me.更新股票歷史價格資料, Me.ToolStripMenuItem12, Me.更新資劵歷史進出資料})
        Me.S股價.Name = "S股價"
        Me.S股價.Size = New System.Drawing.Size(74, 20)
        Me.S股價.Text = "[&S.股價]"
        '
        '更新投資組合股價
        '
        Me.更新投資組合股價.Name = "更新投資組合股價"
        Me.更新投資組合股價.Size = New System.Drawing.Size(236, 22)
        Me.更新投資組合股價.Text = "更新投資組合股價"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(233, 6)
        '
        '更新股票歷史價格資料
        '
        Me.更新股票歷史價格資料.Name = "更新股票歷史價格資料"
        Me.更新股票歷史價格資料.Size = New System.Drawing.Size(236, 22)
        Me.更新股票歷史價格資料.Text = "更新股票歷史價格資料"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(233, 6)
        '
        '更新資劵歷史進出資料
        '
        Me.更新資劵歷史進出資料.Name = "更新資劵歷史進出資料"
        Me.更新資劵歷史進出資料.Size = New System.Drawing.Size(236, 22)
        Me.更新資劵歷史進出資料.Text = "更新資劵歷史進出資料"
        '
        'R記錄
        '
        Me.R記錄.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.股票代碼維護作業, Me.ToolStripMenuItem5, Me.我的股票管理, Me.ToolStripMenuItem6, Me.資劵進出資料批次刪除, Me.ToolStripMenuItem9, Me.股價記錄資料批次刪除, Me.ToolStripMenuItem10, Me.歷始股價資料匯出, Me.ToolStripMenuItem15, Me.歷始股價資料匯入, Me.ToolStripMenuItem14, Me.條件選股, Me.ToolStripMenuItem8, Me.下載最新股票代碼, Me.ToolStripMenuItem7, Me.刪除所有股價記錄})
        Me.R記錄.Name = "R記錄"
        Me.R記錄.Size = New System.Drawing.Size(76, 20)
        Me.R記錄.Text = "[&R.記錄]"
        '
        '股票代碼維護作業
        '
        Me.股票代碼維護作業.Name = "股票代碼維護作業"
        Me.股票代碼維護作業.Size = New System.Drawing.Size(236, 22)
        Me.股票代碼維護作業.Text = "股票代碼維護作業"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(233, 6)
        '
        '我的股票管理
        '
        Me.我的股票管理.Name = "我的股票管理"
        Me.我的股票管理.Size = New System.Drawing.Size(236, 22)
        Me.我的股票管理.Text = "我的股票管理"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(233, 6)
        '
        '資劵進出資料批次刪除
        '
        Me.資劵進出資料批次刪除.Name = "資劵進出資料批次刪除"
        Me.資劵進出資料批次刪除.Size = New System.Drawing.Size(236, 22)
        Me.資劵進出資料批次刪除.Text = "資劵進出資料批次刪除"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(233, 6)
        '
        '股價記錄資料批次刪除
        '
        Me.股價記錄資料批次刪除.Name = "股價記錄資料批次刪除"
        Me.股價記錄資料批次刪除.Size = New System.Drawing.Size(236, 22)
        Me.股價記錄資料批次刪除.Text = "股價記錄資料批次刪除"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(233, 6)
        '
        '歷始股價資料匯出
        '
        Me.歷始股價資料匯出.Name = "歷始股價資料匯出"
        Me.歷始股價資料匯出.Size = New System.Drawing.Size(236, 22)
        Me.歷始股價資料匯出.Text = "歷始股價資料匯出"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(233, 6)
        '
        '歷始股價資料匯入
        '
        Me.歷始股價資料匯入.Name = "歷始股價資料匯入"
        Me.歷始股價資料匯入.Size = New System.Drawing.Size(236, 22)
        Me.歷始股價資料匯入.Text = "歷始股價資料匯入"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(233, 6)
        '
        '條件選股
        '
        Me.條件選股.Name = "條件選股"
        Me.條件選股.Size = New System.Drawing.Size(236, 22)
        Me.條件選股.Text = "條件選股"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(233, 6)
        '
        '下載最新股票代碼
        '
        Me.下載最新股票代碼.Name = "下載最新股票代碼"
        Me.下載最新股票代碼.Size = New System.Drawing.Size(236, 22)
        Me.下載最新股票代碼.Text = "下載最新股票代碼"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(233, 6)
        '
        '刪除所有股價記錄
        '
        Me.刪除所有股價記錄.Name = "刪除所有股價記錄"
        Me.刪除所有股價記錄.Size = New System.Drawing.Size(236, 22)
        Me.刪除所有股價記錄.Text = "刪除所有股價記錄"
        '
        'P報表
        '
        Me.P報表.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.股票交易明細表})
        Me.P報表.Name = "P報表"
        Me.P報表.Size = New System.Drawing.Size(74, 20)
        Me.P報表.Text = "[P.報表]"
        '
        '股票交易明細表
        '
        Me.股票交易明細表.Name = "股票交易明細表"
        Me.股票交易明細表.Size = New System.Drawing.Size(188, 22)
        Me.股票交易明細表.Text = "股票交易明細表"
        '
        'O其它
        '
        Me.O其它.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系統設定作業, Me.ToolStripMenuItem3, Me.自訂連結設定ToolStripMenuItem, Me.ToolStripMenuItem1, Me.投資組合名稱設定, Me.ToolStripMenuItem2, Me.資料庫壓縮作業, Me.ToolStripMenuItem4, Me.投資組合顯示欄位設定, Me.ToolStripMenuItem13, Me.註冊本軟體})
        Me.O其它.Name = "O其它"
        Me.O其它.Size = New System.Drawing.Size(77, 20)
        Me.O其它.Text = "[&O.其它]"
        '
        '系統設定作業
        '
        Me.系統設定作業.Name = "系統設定作業"
        Me.系統設定作業.Size = New System.Drawing.Size(236, 22)
        Me.系統設定作業.Text = "系統設定作業"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(233, 6)
        '
        '自訂連結設定ToolStripMenuItem
        '
        Me.自訂連結設定ToolStripMenuItem.Name = "自訂連結設定ToolStripMenuItem"
        Me.自訂連結設定ToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.自訂連結設定ToolStripMenuItem.Text = "自訂連結設定"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(233, 6)
        '
        '投資組合名稱設定
        '
        Me.投資組合名稱設定.Name = "投資組合名稱設定"
        Me.投資組合名稱設定.Size = New System.Drawing.Size(236, 22)
        Me.投資組合名稱設定.Text = "投資組合名稱設定"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(233, 6)
        '
        '資料庫壓縮作業
        '
        Me.資料庫壓縮作業.Name = "資料庫壓縮作業"
        Me.資料庫壓縮作業.Size = New System.Drawing.Size(236, 22)
        Me.資料庫壓縮作業.Text = "資料庫壓縮作業"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(233, 6)
        '
        '投資組合顯示欄位設定
        '
        Me.投資組合顯示欄位設定.Name = "投資組合顯示欄位設定"
        Me.投資組合顯示欄位設定.Size = New System.Drawing.Size(236, 22)
        Me.投資組合顯示欄位設定.Text = "投資組合顯示欄位設定"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(233, 6)
        '
        '註冊本軟體
        '
        Me.註冊本軟體.Name = "註冊本軟體"
        Me.註冊本軟體.Size = New System.Drawing.Size(236, 22)
        Me.註冊本軟體.Text = "註冊本軟體"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.郵件寄送設定})
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(107, 20)
        Me.ToolStripMenuItem18.Text = "[&M]郵件通知"
        '
        '郵件寄送設定
        '
        Me.郵件寄送設定.Name = "郵件寄送設定"
        Me.郵件寄送設定.Size = New System.Drawing.Size(172, 22)
        Me.郵件寄送設定.Text = "郵件寄送設定"
        '
        '前往線上討論區
        '
        Me.前往線上討論區.Name = "前往線上討論區"
        Me.前往線上討論區.Size = New System.Drawing.Size(147, 20)
        Me.前往線上討論區.Text = "H.前往線上討論區"
        '
        '功能頁簽
        '
        Me.功能頁簽.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.功能頁簽.Controls.Add(Me.股價記錄)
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
        Me.功能頁簽.Location = New System.Drawing.Point(12, 366)
        Me.功能頁簽.Name = "功能頁簽"
        Me.功能頁簽.SelectedIndex = 0
        Me.功能頁簽.Size = New System.Drawing.Size(1007, 367)
        Me.功能頁簽.TabIndex = 54
        '
        '股價記錄
        '
        Me.股價記錄.Controls.Add(Me.讀取)
        Me.股價記錄.Controls.Add(Me.日期範圍標題)
        Me.股價記錄.Controls.Add(Me.終止日期)
        Me.股價記錄.Controls.Add(Me.起始日期)
        Me.股價記錄.Controls.Add(Me.歷史股價讀取標題)
        Me.股價記錄.Controls.Add(Me.只顯示買賣餘額資料)
        Me.股價記錄.Controls.Add(Me.資劵進出資料標題)
        Me.股價記錄.Controls.Add(Me.資劵進出顯示)
        Me.股價記錄.Controls.Add(Me.歷史股價)
        Me.股價記錄.Location = New System.Drawing.Point(4, 29)
        Me.股價記錄.Name = "股價記錄"
        Me.股價記錄.Size = New System.Drawing.Size(999, 334)
        Me.股價記錄.TabIndex = 0
        Me.股價記錄.Text = "  股價記錄  "
        Me.股價記錄.UseVisualStyleBackColor = True
        '
        '讀取
        '
        Me.讀取.Location = New System.Drawing.Point(399, 5)
        Me.讀取.Name = "讀取"
        Me.讀取.Size = New System.Drawing.Size(93, 30)
        Me.讀取.TabIndex = 56
        Me.讀取.Text = "讀取"
        Me.讀取.UseVisualStyleBackColor = True
        '
        '日期範圍標題
        '
        Me.日期範圍標題.AutoSize = True
        Me.日期範圍標題.Location = New System.Drawing.Point(256, 12)
        Me.日期範圍標題.Name = "日期範圍標題"
        Me.日期範圍標題.Size = New System.Drawing.Size(24, 16)
        Me.日期範圍標題.TabIndex = 55
        Me.日期範圍標題.Text = "～"
        '
        '終止日期
        '
        Me.終止日期.Location = New System.Drawing.Point(286, 7)
        Me.終止日期.Mask = "####/##/##"
        Me.終止日期.Name = "終止日期"
        Me.終止日期.Size = New System.Drawing.Size(107, 27)
        Me.終止日期.TabIndex = 54
        '
        '起始日期
        '
        Me.起始日期.Location = New System.Drawing.Point(143, 7)
        Me.起始日期.Mask = "####/##/##"
        Me.起始日期.Name = "起始日期"
        Me.起始日期.Size = New System.Drawing.Size(107, 27)
        Me.起始日期.TabIndex = 52
        '
        '歷史股價讀取標題
        '
        Me.歷史股價讀取標題.AutoSize = True
        Me.歷史股價讀取標題.Font = New System.Drawing.Font("細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.歷史股價讀取標題.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.歷史股價讀取標題.Location = New System.Drawing.Point(6, 11)
        Me.歷史股價讀取標題.Name = "歷史股價讀取標題"
        Me.歷史股價讀取標題.Size = New System.Drawing.Size(101, 12)
        Me.歷史股價讀取標題.TabIndex = 51
        Me.歷史股價讀取標題.Text = "歷史股價讀取從："
        '
        '只顯示買賣餘額資料
        '
        Me.只顯示買賣餘額資料.AutoSize = True
        Me.只顯示買賣餘額資料.ForeColor = System.Drawing.Color.Black
        Me.只顯示買賣餘額資料.Location = New System.Drawing.Point(760, 11)
        Me.只顯示買賣餘額資料.Name = "只顯示買賣餘額資料"
        Me.只顯示買賣餘額資料.Size = New System.Drawing.Size(171, 20)
        Me.只顯示買賣餘額資料.TabIndex = 50
        Me.只顯示買賣餘額資料.Text = "只顯示買賣餘額資料"
        Me.只顯示買賣餘額資料.UseVisualStyleBackColor = True
        '
        '資劵進出資料標題
        '
        Me.資劵進出資料標題.AutoSize = True
        Me.資劵進出資料標題.ForeColor = System.Drawing.Color.Brown
        Me.資劵進出資料標題.Location = New System.Drawing.Point(640, 12)
        Me.資劵進出資料標題.Name = "資劵進出資料標題"
        Me.資劵進出資料標題.Size = New System.Drawing.Size(120, 16)
        Me.資劵進出資料標題.TabIndex = 49
        Me.資劵進出資料標題.Text = "資劵進出資料："
        '
        '資劵進出顯示
        '
        Me.資劵進出顯示.AllowUserToAddRows = False
        Me.資劵進出顯示.AllowUserToDeleteRows = False
        Me.資劵進出顯示.AllowUserToResizeColumns = False
        Me.資劵進出顯示.AllowUserToResizeRows = False
        Me.資劵進出顯示.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資劵進出顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資劵進出顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.資劵進出顯示.DataBindings.Add(New System.Windows.Forms.Binding("Font", Global.股票通.My.MySettings.Default, "細明體12", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.資劵進出顯示.Font = Global.股票通.My.MySettings.Default.細明體12
        Me.資劵進出顯示.Location = New System.Drawing.Point(662, 37)
        Me.資劵進出顯示.MultiSelect = False
        Me.資劵進出顯示.Name = "資劵進出顯示"
        Me.資劵進出顯示.ReadOnly = True
        Me.資劵進出顯示.RowHeadersWidth = 30
        Me.資劵進出顯示.RowTemplate.Height = 24
        Me.資劵進出顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資劵進出顯示.Size = New System.Drawing.Size(328, 290)
        Me.資劵進出顯示.TabIndex = 48
        '
        '歷史股價
        '
        Me.歷史股價.AllowUserToAddRows = False
        Me.歷史股價.AllowUserToDeleteRows = False
        Me.歷史股價.AllowUserToResizeRows = False
        Me.歷史股價.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.歷史股價.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.歷史股價.ContextMenuStrip = Me.歷史股價右鍵
        Me.歷史股價.DataBindings.Add(New System.Windows.Forms.Binding("Font", Global.股票通.My.MySettings.Default, "細明體12", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.歷史股價.Font = Global.股票通.My.MySettings.Default.細明體12
        Me.歷史股價.Location = New System.Drawing.Point(6, 37)
        Me.歷史股價.MultiSelect = False
        Me.歷史股價.Name = "歷史股價"
        Me.歷史股價.ReadOnly = True
        Me.歷史股價.RowHeadersWidth = 30
        Me.歷史股價.RowTemplate.Height = 24
        Me.歷史股價.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.歷史股價.Size = New System.Drawing.Size(650, 290)
        Me.歷史股價.TabIndex = 47
        '
        '歷史股價右鍵
        '
        Me.歷史股價右鍵.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.歷史股價回復欄位預設寬度, Me.ToolStripMenuItem17, Me.複製到剪貼簿})
        Me.歷史股價右鍵.Name = "ContextMenuStrip2"
        Me.歷史股價右鍵.Size = New System.Drawing.Size(205, 54)
        '
        '歷史股價回復欄位預設寬度
        '
        Me.歷史股價回復欄位預設寬度.Name = "歷史股價回復欄位預設寬度"
        Me.歷史股價回復欄位預設寬度.Size = New System.Drawing.Size(204, 22)
        Me.歷史股價回復欄位預設寬度.Text = "回復欄位預設寬度"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(201, 6)
        '
        '複製到剪貼簿
        '
        Me.複製到剪貼簿.Name = "複製到剪貼簿"
        Me.複製到剪貼簿.Size = New System.Drawing.Size(204, 22)
        Me.複製到剪貼簿.Text = "複製到剪貼簿"
        '
        '網頁連結1
        '
        Me.網頁連結1.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結1.Name = "網頁連結1"
        Me.網頁連結1.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結1.TabIndex = 1
        Me.網頁連結1.Text = "網頁連結1"
        Me.網頁連結1.UseVisualStyleBackColor = True
        '
        '網頁連結2
        '
        Me.網頁連結2.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結2.Name = "網頁連結2"
        Me.網頁連結2.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結2.TabIndex = 2
        Me.網頁連結2.Text = "網頁連結1"
        Me.網頁連結2.UseVisualStyleBackColor = True
        '
        '網頁連結3
        '
        Me.網頁連結3.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結3.Name = "網頁連結3"
        Me.網頁連結3.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結3.TabIndex = 3
        Me.網頁連結3.Text = "網頁連結3"
        Me.網頁連結3.UseVisualStyleBackColor = True
        '
        '網頁連結4
        '
        Me.網頁連結4.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結4.Name = "網頁連結4"
        Me.網頁連結4.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結4.TabIndex = 4
        Me.網頁連結4.Text = "網頁連結4"
        Me.網頁連結4.UseVisualStyleBackColor = True
        '
        '網頁連結5
        '
        Me.網頁連結5.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結5.Name = "網頁連結5"
        Me.網頁連結5.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結5.TabIndex = 5
        Me.網頁連結5.Text = "網頁連結5"
        Me.網頁連結5.UseVisualStyleBackColor = True
        '
        '網頁連結6
        '
        Me.網頁連結6.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結6.Name = "網頁連結6"
        Me.網頁連結6.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結6.TabIndex = 6
        Me.網頁連結6.Text = "網頁連結6"
        Me.網頁連結6.UseVisualStyleBackColor = True
        '
        '網頁連結7
        '
        Me.網頁連結7.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結7.Name = "網頁連結7"
        Me.網頁連結7.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結7.TabIndex = 7
        Me.網頁連結7.Text = "網頁連結7"
        Me.網頁連結7.UseVisualStyleBackColor = True
        '
        '網頁連結8
        '
        Me.網頁連結8.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結8.Name = "網頁連結8"
        Me.網頁連結8.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結8.TabIndex = 8
        Me.網頁連結8.Text = "網頁連結8"
        Me.網頁連結8.UseVisualStyleBackColor = True
        '
        '網頁連結9
        '
        Me.網頁連結9.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結9.Name = "網頁連結9"
        Me.網頁連結9.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結9.TabIndex = 9
        Me.網頁連結9.Text = "網頁連結9"
        Me.網頁連結9.UseVisualStyleBackColor = True
        '
        '網頁連結10
        '
        Me.網頁連結10.Location = New System.Drawing.Point(4, 29)
        Me.網頁連結10.Name = "網頁連結10"
        Me.網頁連結10.Size = New System.Drawing.Size(999, 334)
        Me.網頁連結10.TabIndex = 10
        Me.網頁連結10.Text = "網頁連結10"
        Me.網頁連結10.UseVisualStyleBackColor = True
        '
        '股票代號
        '
        Me.股票代號.AutoSize = True
        Me.股票代號.Location = New System.Drawing.Point(105, 740)
        Me.股票代號.Name = "股票代號"
        Me.股票代號.Size = New System.Drawing.Size(53, 12)
        Me.股票代號.TabIndex = 57
        Me.股票代號.Text = "股票代號"
        Me.股票代號.Visible = False
        '
        '瀏覽器
        '
        Me.瀏覽器.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.瀏覽器.Location = New System.Drawing.Point(23, 450)
        Me.瀏覽器.MinimumSize = New System.Drawing.Size(20, 20)
        Me.瀏覽器.Name = "瀏覽器"
        Me.瀏覽器.Size = New System.Drawing.Size(986, 298)
        Me.瀏覽器.TabIndex = 58
        Me.瀏覽器.Visible = False
        '
        '新增股票
        '
        Me.新增股票.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.新增股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.新增股票.Image = CType(resources.GetObject("新增股票.Image"), System.Drawing.Image)
        Me.新增股票.Location = New System.Drawing.Point(897, 68)
        Me.新增股票.Name = "新增股票"
        Me.新增股票.Size = New System.Drawing.Size(110, 34)
        Me.新增股票.TabIndex = 59
        Me.新增股票.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(898, 306)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 62
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '投資組合代號
        '
        Me.投資組合代號.AutoSize = True
        Me.投資組合代號.Location = New System.Drawing.Point(175, 740)
        Me.投資組合代號.Name = "投資組合代號"
        Me.投資組合代號.Size = New System.Drawing.Size(11, 12)
        Me.投資組合代號.TabIndex = 63
        Me.投資組合代號.Text = "1"
        Me.投資組合代號.Visible = False
        '
        '投資組合顯示
        '
        Me.投資組合顯示.AllowUserToAddRows = False
        Me.投資組合顯示.AllowUserToDeleteRows = False
        Me.投資組合顯示.AllowUserToResizeRows = False
        Me.投資組合顯示.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.投資組合顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.投資組合顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.投資組合顯示.Location = New System.Drawing.Point(23, 69)
        Me.投資組合顯示.MultiSelect = False
        Me.投資組合顯示.Name = "投資組合顯示"
        Me.投資組合顯示.ReadOnly = True
        Me.投資組合顯示.RowHeadersWidth = 30
        Me.投資組合顯示.RowTemplate.Height = 24
        Me.投資組合顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.投資組合顯示.Size = New System.Drawing.Size(868, 231)
        Me.投資組合顯示.TabIndex = 68
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開啟, Me.結束})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(109, 48)
        '
        '開啟
        '
        Me.開啟.Name = "開啟"
        Me.開啟.Size = New System.Drawing.Size(108, 22)
        Me.開啟.Text = "開啟"
        '
        '結束
        '
        Me.結束.Name = "結束"
        Me.結束.Size = New System.Drawing.Size(108, 22)
        Me.結束.Text = "結束"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        '
        '自動更新股價計時器
        '
        Me.自動更新股價計時器.Enabled = True
        Me.自動更新股價計時器.Interval = 1000
        '
        '右鍵功能表
        '
        Me.右鍵功能表.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移到第一筆, Me.上移, Me.下移, Me.移到最後筆, Me.分隔線, Me.移動到投資組合1, Me.移動到投資組合2, Me.移動到投資組合3, Me.移動到投資組合4, Me.移動到投資組合5, Me.移動到投資組合6, Me.移動到投資組合7, Me.移動到投資組合8, Me.ToolStripMenuItem16, Me.投資組合回復欄位預設寬度})
        Me.右鍵功能表.Name = "右鍵功能表"
        Me.右鍵功能表.Size = New System.Drawing.Size(205, 302)
        '
        '移到第一筆
        '
        Me.移到第一筆.Name = "移到第一筆"
        Me.移到第一筆.Size = New System.Drawing.Size(204, 22)
        Me.移到第一筆.Text = "移到第一筆"
        '
        '上移
        '
        Me.上移.Name = "上移"
        Me.上移.Size = New System.Drawing.Size(204, 22)
        Me.上移.Text = "上移"
        '
        '下移
        '
        Me.下移.Name = "下移"
        Me.下移.Size = New System.Drawing.Size(204, 22)
        Me.下移.Text = "下移"
        '
        '移到最後筆
        '
        Me.移到最後筆.Name = "移到最後筆"
        Me.移到最後筆.Size = New System.Drawing.Size(204, 22)
        Me.移到最後筆.Text = "移到最後筆"
        '
        '分隔線
        '
        Me.分隔線.Name = "分隔線"
        Me.分隔線.Size = New System.Drawing.Size(201, 6)
        '
        '移動到投資組合1
        '
        Me.移動到投資組合1.Name = "移動到投資組合1"
        Me.移動到投資組合1.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合1.Text = "移動到投資組合1"
        '
        '移動到投資組合2
        '
        Me.移動到投資組合2.Name = "移動到投資組合2"
        Me.移動到投資組合2.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合2.Text = "移動到投資組合2"
        '
        '移動到投資組合3
        '
        Me.移動到投資組合3.Name = "移動到投資組合3"
        Me.移動到投資組合3.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合3.Text = "移動到投資組合3"
        '
        '移動到投資組合4
        '
        Me.移動到投資組合4.Name = "移動到投資組合4"
        Me.移動到投資組合4.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合4.Text = "移動到投資組合4"
        '
        '移動到投資組合5
        '
        Me.移動到投資組合5.Name = "移動到投資組合5"
        Me.移動到投資組合5.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合5.Text = "移動到投資組合5"
        '
        '移動到投資組合6
        '
        Me.移動到投資組合6.Name = "移動到投資組合6"
        Me.移動到投資組合6.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合6.Text = "移動到投資組合6"
        '
        '移動到投資組合7
        '
        Me.移動到投資組合7.Name = "移動到投資組合7"
        Me.移動到投資組合7.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合7.Text = "移動到投資組合7"
        '
        '移動到投資組合8
        '
        Me.移動到投資組合8.Name = "移動到投資組合8"
        Me.移動到投資組合8.Size = New System.Drawing.Size(204, 22)
        Me.移動到投資組合8.Text = "移動到投資組合8"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(201, 6)
        '
        '投資組合回復欄位預設寬度
        '
        Me.投資組合回復欄位預設寬度.Name = "投資組合回復欄位預設寬度"
        Me.投資組合回復欄位預設寬度.Size = New System.Drawing.Size(204, 22)
        Me.投資組合回復欄位預設寬度.Text = "回復欄位預設寬度"
        '
        '中間分隔線
        '
        Me.中間分隔線.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.中間分隔線.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.中間分隔線.Location = New System.Drawing.Point(13, 356)
        Me.中間分隔線.Name = "中間分隔線"
        Me.中間分隔線.Size = New System.Drawing.Size(1000, 4)
        Me.中間分隔線.TabIndex = 70
        Me.中間分隔線.TabStop = False
        '
        '個股查詢框
        '
        Me.個股查詢框.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.個股查詢框.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.個股查詢框.Location = New System.Drawing.Point(12, 321)
        Me.個股查詢框.Name = "個股查詢框"
        Me.個股查詢框.Size = New System.Drawing.Size(1004, 32)
        Me.個股查詢框.TabIndex = 71
        '
        '個股查詢框1
        '
        Me.個股查詢框1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.個股查詢框1.Controls.Add(Me.查詢股票名稱)
        Me.個股查詢框1.Controls.Add(Me.Label5)
        Me.個股查詢框1.Controls.Add(Me.查詢個股代號)
        Me.個股查詢框1.Controls.Add(Me.Label4)
        Me.個股查詢框1.Location = New System.Drawing.Point(17, 323)
        Me.個股查詢框1.Name = "個股查詢框1"
        Me.個股查詢框1.Size = New System.Drawing.Size(996, 28)
        Me.個股查詢框1.TabIndex = 72
        '
        '查詢股票名稱
        '
        Me.查詢股票名稱.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢股票名稱.Location = New System.Drawing.Point(166, 6)
        Me.查詢股票名稱.Name = "查詢股票名稱"
        Me.查詢股票名稱.Size = New System.Drawing.Size(110, 16)
        Me.查詢股票名稱.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(283, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(712, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "(請注意：若您有輸入個股查詢的股票時下方的網頁連結資料會依您所輸入的輸入個股查詢代號顯示)"
        '
        '查詢個股代號
        '
        Me.查詢個股代號.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢個股代號.Location = New System.Drawing.Point(85, 1)
        Me.查詢個股代號.Name = "查詢個股代號"
        Me.查詢個股代號.Size = New System.Drawing.Size(79, 27)
        Me.查詢個股代號.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(-1, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "個股查詢："
        '
        '暫時停止更新股價
        '
        Me.暫時停止更新股價.AutoSize = True
        Me.暫時停止更新股價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.暫時停止更新股價.Location = New System.Drawing.Point(869, 36)
        Me.暫時停止更新股價.Name = "暫時停止更新股價"
        Me.暫時停止更新股價.Size = New System.Drawing.Size(91, 20)
        Me.暫時停止更新股價.TabIndex = 73
        Me.暫時停止更新股價.Text = "暫停更新"
        Me.暫時停止更新股價.UseVisualStyleBackColor = True
        Me.暫時停止更新股價.Visible = False
        '
        '背景更新投資組合股價資料_KIMO
        '
        Me.背景更新投資組合股價資料_KIMO.WorkerReportsProgress = True
        Me.背景更新投資組合股價資料_KIMO.WorkerSupportsCancellation = True
        '
        '密碼
        '
        Me.密碼.Location = New System.Drawing.Point(90, 227)
        Me.密碼.Name = "密碼"
        Me.密碼.Size = New System.Drawing.Size(91, 22)
        Me.密碼.TabIndex = 74
        Me.密碼.Visible = False
        '
        '主畫面_股票通
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 745)
        Me.Controls.Add(Me.密碼)
        Me.Controls.Add(Me.暫時停止更新股價)
        Me.Controls.Add(Me.個股查詢框1)
        Me.Controls.Add(Me.個股查詢框)
        Me.Controls.Add(Me.中間分隔線)
        Me.Controls.Add(Me.批次加入)
        Me.Controls.Add(Me.刪除全部)
        Me.Controls.Add(Me.更新股價)
        Me.Controls.Add(Me.刪除股票)
        Me.Controls.Add(Me.修改股票)
        Me.Controls.Add(Me.投資組合顯示)
        Me.Controls.Add(Me.投資組合代號)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.新增股票)
        Me.Controls.Add(Me.瀏覽器)
        Me.Controls.Add(Me.股票代號)
        Me.Controls.Add(Me.功能頁簽)
        Me.Controls.Add(Me.股票代號記錄)
        Me.Controls.Add(Me.投資組合框)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "主畫面_股票通"
        Me.Text = "股票通-股價資料管理系統 3.9"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.投資組合框.ResumeLayout(False)
        Me.資劵進出查詢.ResumeLayout(False)
        Me.資劵進出查詢.PerformLayout()
        CType(Me.資劵進出, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.功能頁簽.ResumeLayout(False)
        Me.股價記錄.ResumeLayout(False)
        Me.股價記錄.PerformLayout()
        CType(Me.資劵進出顯示, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.歷史股價, System.ComponentModel.ISupportInitialize).EndInit()
        Me.歷史股價右鍵.ResumeLayout(False)
        CType(Me.投資組合顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.右鍵功能表.ResumeLayout(False)
        Me.個股查詢框1.ResumeLayout(False)
        Me.個股查詢框1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
