Partial Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(投資組合_條件選股視窗))
        Me.條件設定框 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.查詢條件一 = New System.Windows.Forms.TabPage
        Me.查尋連跌 = New System.Windows.Forms.CheckBox
        Me.連跌天數 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.查尋連漲 = New System.Windows.Forms.CheckBox
        Me.連漲天數 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.查尋已跌比率 = New System.Windows.Forms.CheckBox
        Me.查尋已跌比 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.查尋已漲比率 = New System.Windows.Forms.CheckBox
        Me.查尋已漲比 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.最後上漲 = New System.Windows.Forms.CheckBox
        Me.最後上漲比率 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.最後下跌 = New System.Windows.Forms.CheckBox
        Me.最後下跌比率 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.創新高 = New System.Windows.Forms.CheckBox
        Me.創新高日 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.創新低 = New System.Windows.Forms.CheckBox
        Me.創新低日 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.最後收盤價大於 = New System.Windows.Forms.CheckBox
        Me.最後收盤單價大於 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.最後收盤價小於 = New System.Windows.Forms.CheckBox
        Me.最後收盤單價小於 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.讀取高低均價 = New System.Windows.Forms.CheckBox
        Me.高低價天數 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.連續成交張數 = New System.Windows.Forms.CheckBox
        Me.連續天數 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.成交張數 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.查詢條件二 = New System.Windows.Forms.TabPage
        Me.外資買超 = New System.Windows.Forms.CheckBox
        Me.外資買超天數 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.外資買超張數 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.投信買超 = New System.Windows.Forms.CheckBox
        Me.投信買超天數 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.投信買超張數 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.外資賣超 = New System.Windows.Forms.CheckBox
        Me.外資賣超天數 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.外資賣超張數 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.投信賣超 = New System.Windows.Forms.CheckBox
        Me.投信賣超天數 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.投信賣超張數 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.外資賣轉買 = New System.Windows.Forms.CheckBox
        Me.外資連續賣超 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.外資反手買超 = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.投信賣轉買 = New System.Windows.Forms.CheckBox
        Me.投信連續賣超 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.投信反手買超 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.外資買轉賣 = New System.Windows.Forms.CheckBox
        Me.外資連續買超 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.外資反手賣超 = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.投信買轉賣 = New System.Windows.Forms.CheckBox
        Me.投信連續買超 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.投信反手賣超 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.查詢收盤均價 = New System.Windows.Forms.CheckBox
        Me.收盤均價1 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.平均收盤價大小於 = New System.Windows.Forms.ComboBox
        Me.收盤均價2 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.查詢收盤均量 = New System.Windows.Forms.CheckBox
        Me.收盤均量1 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.平均收盤量大小於 = New System.Windows.Forms.ComboBox
        Me.收盤均量2 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.查詢範圍 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.Label13 = New System.Windows.Forms.Label
        Me.投資組合 = New System.Windows.Forms.ComboBox
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.加到投資組合 = New System.Windows.Forms.Button
        Me.資料查詢 = New System.Windows.Forms.Button
        Me.條件設定框.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.查詢條件一.SuspendLayout()
        Me.查詢條件二.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '條件設定框
        '
        Me.條件設定框.Controls.Add(Me.TabControl1)
        Me.條件設定框.Controls.Add(Me.Label14)
        Me.條件設定框.Controls.Add(Me.查詢範圍)
        Me.條件設定框.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.條件設定框.Location = New System.Drawing.Point(12, 6)
        Me.條件設定框.Name = "條件設定框"
        Me.條件設定框.Size = New System.Drawing.Size(540, 511)
        Me.條件設定框.TabIndex = 0
        Me.條件設定框.TabStop = False
        Me.條件設定框.Text = "選股條件（勾選的條件須全部符合）"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.查詢條件一)
        Me.TabControl1.Controls.Add(Me.查詢條件二)
        Me.TabControl1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(10, 22)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(520, 439)
        Me.TabControl1.TabIndex = 0
        '
        '查詢條件一
        '
        Me.查詢條件一.Controls.Add(Me.查尋連跌)
        Me.查詢條件一.Controls.Add(Me.連跌天數)
        Me.查詢條件一.Controls.Add(Me.Label1)
        Me.查詢條件一.Controls.Add(Me.查尋連漲)
        Me.查詢條件一.Controls.Add(Me.連漲天數)
        Me.查詢條件一.Controls.Add(Me.Label2)
        Me.查詢條件一.Controls.Add(Me.查尋已跌比率)
        Me.查詢條件一.Controls.Add(Me.查尋已跌比)
        Me.查詢條件一.Controls.Add(Me.Label3)
        Me.查詢條件一.Controls.Add(Me.查尋已漲比率)
        Me.查詢條件一.Controls.Add(Me.查尋已漲比)
        Me.查詢條件一.Controls.Add(Me.Label4)
        Me.查詢條件一.Controls.Add(Me.最後上漲)
        Me.查詢條件一.Controls.Add(Me.最後上漲比率)
        Me.查詢條件一.Controls.Add(Me.Label8)
        Me.查詢條件一.Controls.Add(Me.最後下跌)
        Me.查詢條件一.Controls.Add(Me.最後下跌比率)
        Me.查詢條件一.Controls.Add(Me.Label9)
        Me.查詢條件一.Controls.Add(Me.創新高)
        Me.查詢條件一.Controls.Add(Me.創新高日)
        Me.查詢條件一.Controls.Add(Me.Label16)
        Me.查詢條件一.Controls.Add(Me.創新低)
        Me.查詢條件一.Controls.Add(Me.創新低日)
        Me.查詢條件一.Controls.Add(Me.Label17)
        Me.查詢條件一.Controls.Add(Me.最後收盤價大於)
        Me.查詢條件一.Controls.Add(Me.最後收盤單價大於)
        Me.查詢條件一.Controls.Add(Me.Label12)
        Me.查詢條件一.Controls.Add(Me.最後收盤價小於)
        Me.查詢條件一.Controls.Add(Me.最後收盤單價小於)
        Me.查詢條件一.Controls.Add(Me.Label15)
        Me.查詢條件一.Controls.Add(Me.讀取高低均價)
        Me.查詢條件一.Controls.Add(Me.高低價天數)
        Me.查詢條件一.Controls.Add(Me.Label7)
        Me.查詢條件一.Controls.Add(Me.連續成交張數)
        Me.查詢條件一.Controls.Add(Me.連續天數)
        Me.查詢條件一.Controls.Add(Me.Label5)
        Me.查詢條件一.Controls.Add(Me.成交張數)
        Me.查詢條件一.Controls.Add(Me.Label6)
        Me.查詢條件一.Location = New System.Drawing.Point(4, 29)
        Me.查詢條件一.Name = "查詢條件一"
        Me.查詢條件一.Padding = New System.Windows.Forms.Padding(3)
        Me.查詢條件一.Size = New System.Drawing.Size(512, 406)
        Me.查詢條件一.TabIndex = 0
        Me.查詢條件一.Text = "查詢條件一"
        Me.查詢條件一.UseVisualStyleBackColor = True
        '
        '查尋連跌
        '
        Me.查尋連跌.AutoSize = True
        Me.查尋連跌.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋連跌.Location = New System.Drawing.Point(12, 16)
        Me.查尋連跌.Name = "查尋連跌"
        Me.查尋連跌.Size = New System.Drawing.Size(124, 20)
        Me.查尋連跌.TabIndex = 0
        Me.查尋連跌.Text = "最近連續下跌"
        Me.查尋連跌.UseVisualStyleBackColor = True
        '
        '連跌天數
        '
        Me.連跌天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.連跌天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.連跌天數.FormattingEnabled = True
        Me.連跌天數.Location = New System.Drawing.Point(140, 14)
        Me.連跌天數.Name = "連跌天數"
        Me.連跌天數.Size = New System.Drawing.Size(50, 24)
        Me.連跌天數.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(194, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "天以上"
        '
        '查尋連漲
        '
        Me.查尋連漲.AutoSize = True
        Me.查尋連漲.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋連漲.Location = New System.Drawing.Point(12, 48)
        Me.查尋連漲.Name = "查尋連漲"
        Me.查尋連漲.Size = New System.Drawing.Size(124, 20)
        Me.查尋連漲.TabIndex = 3
        Me.查尋連漲.Text = "最近連續上漲"
        Me.查尋連漲.UseVisualStyleBackColor = True
        '
        '連漲天數
        '
        Me.連漲天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.連漲天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.連漲天數.FormattingEnabled = True
        Me.連漲天數.Location = New System.Drawing.Point(140, 46)
        Me.連漲天數.Name = "連漲天數"
        Me.連漲天數.Size = New System.Drawing.Size(50, 24)
        Me.連漲天數.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(194, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "天以上"
        '
        '查尋已跌比率
        '
        Me.查尋已跌比率.AutoSize = True
        Me.查尋已跌比率.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋已跌比率.Location = New System.Drawing.Point(12, 80)
        Me.查尋已跌比率.Name = "查尋已跌比率"
        Me.查尋已跌比率.Size = New System.Drawing.Size(156, 20)
        Me.查尋已跌比率.TabIndex = 6
        Me.查尋已跌比率.Text = "連續下跌以來已跌"
        Me.查尋已跌比率.UseVisualStyleBackColor = True
        '
        '查尋已跌比
        '
        Me.查尋已跌比.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.查尋已跌比.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋已跌比.FormattingEnabled = True
        Me.查尋已跌比.Location = New System.Drawing.Point(172, 78)
        Me.查尋已跌比.Name = "查尋已跌比"
        Me.查尋已跌比.Size = New System.Drawing.Size(50, 24)
        Me.查尋已跌比.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(226, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "% 以上"
        '
        '查尋已漲比率
        '
        Me.查尋已漲比率.AutoSize = True
        Me.查尋已漲比率.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋已漲比率.Location = New System.Drawing.Point(12, 112)
        Me.查尋已漲比率.Name = "查尋已漲比率"
        Me.查尋已漲比率.Size = New System.Drawing.Size(156, 20)
        Me.查尋已漲比率.TabIndex = 9
        Me.查尋已漲比率.Text = "連續上漲以來已漲"
        Me.查尋已漲比率.UseVisualStyleBackColor = True
        '
        '查尋已漲比
        '
        Me.查尋已漲比.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.查尋已漲比.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查尋已漲比.FormattingEnabled = True
        Me.查尋已漲比.Location = New System.Drawing.Point(172, 110)
        Me.查尋已漲比.Name = "查尋已漲比"
        Me.查尋已漲比.Size = New System.Drawing.Size(50, 24)
        Me.查尋已漲比.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(226, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "% 以上"
        '
        '最後上漲
        '
        Me.最後上漲.AutoSize = True
        Me.最後上漲.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後上漲.Location = New System.Drawing.Point(12, 144)
        Me.最後上漲.Name = "最後上漲"
        Me.最後上漲.Size = New System.Drawing.Size(124, 20)
        Me.最後上漲.TabIndex = 12
        Me.最後上漲.Text = "最後一日上漲"
        Me.最後上漲.UseVisualStyleBackColor = True
        '
        '最後上漲比率
        '
        Me.最後上漲比率.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後上漲比率.Location = New System.Drawing.Point(140, 141)
        Me.最後上漲比率.Name = "最後上漲比率"
        Me.最後上漲比率.Size = New System.Drawing.Size(60, 27)
        Me.最後上漲比率.TabIndex = 13
        Me.最後上漲比率.Text = "3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(204, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "% 以上"
        '
        '最後下跌
        '
        Me.最後下跌.AutoSize = True
        Me.最後下跌.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後下跌.Location = New System.Drawing.Point(12, 176)
        Me.最後下跌.Name = "最後下跌"
        Me.最後下跌.Size = New System.Drawing.Size(124, 20)
        Me.最後下跌.TabIndex = 15
        Me.最後下跌.Text = "最後一日下跌"
        Me.最後下跌.UseVisualStyleBackColor = True
        '
        '最後下跌比率
        '
        Me.最後下跌比率.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後下跌比率.Location = New System.Drawing.Point(140, 173)
        Me.最後下跌比率.Name = "最後下跌比率"
        Me.最後下跌比率.Size = New System.Drawing.Size(60, 27)
        Me.最後下跌比率.TabIndex = 16
        Me.最後下跌比率.Text = "3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(204, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "% 以上"
        '
        '創新高
        '
        Me.創新高.AutoSize = True
        Me.創新高.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.創新高.Location = New System.Drawing.Point(12, 208)
        Me.創新高.Name = "創新高"
        Me.創新高.Size = New System.Drawing.Size(124, 20)
        Me.創新高.TabIndex = 18
        Me.創新高.Text = "最後收盤價創"
        Me.創新高.UseVisualStyleBackColor = True
        '
        '創新高日
        '
        Me.創新高日.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.創新高日.Location = New System.Drawing.Point(140, 205)
        Me.創新高日.MaxLength = 4
        Me.創新高日.Name = "創新高日"
        Me.創新高日.Size = New System.Drawing.Size(60, 27)
        Me.創新高日.TabIndex = 19
        Me.創新高日.Text = "20"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label16.Location = New System.Drawing.Point(204, 210)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 16)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "日來新高"
        '
        '創新低
        '
        Me.創新低.AutoSize = True
        Me.創新低.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.創新低.Location = New System.Drawing.Point(12, 240)
        Me.創新低.Name = "創新低"
        Me.創新低.Size = New System.Drawing.Size(124, 20)
        Me.創新低.TabIndex = 21
        Me.創新低.Text = "最後收盤價創"
        Me.創新低.UseVisualStyleBackColor = True
        '
        '創新低日
        '
        Me.創新低日.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.創新低日.Location = New System.Drawing.Point(140, 237)
        Me.創新低日.MaxLength = 4
        Me.創新低日.Name = "創新低日"
        Me.創新低日.Size = New System.Drawing.Size(60, 27)
        Me.創新低日.TabIndex = 22
        Me.創新低日.Text = "20"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.Location = New System.Drawing.Point(204, 242)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "日來新低"
        '
        '最後收盤價大於
        '
        Me.最後收盤價大於.AutoSize = True
        Me.最後收盤價大於.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後收盤價大於.Location = New System.Drawing.Point(12, 272)
        Me.最後收盤價大於.Name = "最後收盤價大於"
        Me.最後收盤價大於.Size = New System.Drawing.Size(140, 20)
        Me.最後收盤價大於.TabIndex = 24
        Me.最後收盤價大於.Text = "最後收盤價大於"
        Me.最後收盤價大於.UseVisualStyleBackColor = True
        '
        '最後收盤單價大於
        '
        Me.最後收盤單價大於.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後收盤單價大於.Location = New System.Drawing.Point(156, 269)
        Me.最後收盤單價大於.Name = "最後收盤單價大於"
        Me.最後收盤單價大於.Size = New System.Drawing.Size(80, 27)
        Me.最後收盤單價大於.TabIndex = 25
        Me.最後收盤單價大於.Text = "10.00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.Location = New System.Drawing.Point(240, 274)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "元以上"
        '
        '最後收盤價小於
        '
        Me.最後收盤價小於.AutoSize = True
        Me.最後收盤價小於.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後收盤價小於.Location = New System.Drawing.Point(12, 304)
        Me.最後收盤價小於.Name = "最後收盤價小於"
        Me.最後收盤價小於.Size = New System.Drawing.Size(140, 20)
        Me.最後收盤價小於.TabIndex = 27
        Me.最後收盤價小於.Text = "最後收盤價小於"
        Me.最後收盤價小於.UseVisualStyleBackColor = True
        '
        '最後收盤單價小於
        '
        Me.最後收盤單價小於.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.最後收盤單價小於.Location = New System.Drawing.Point(156, 301)
        Me.最後收盤單價小於.Name = "最後收盤單價小於"
        Me.最後收盤單價小於.Size = New System.Drawing.Size(80, 27)
        Me.最後收盤單價小於.TabIndex = 28
        Me.最後收盤單價小於.Text = "100.00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.Location = New System.Drawing.Point(240, 306)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "元以下"
        '
        '讀取高低均價
        '
        Me.讀取高低均價.AutoSize = True
        Me.讀取高低均價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.讀取高低均價.Location = New System.Drawing.Point(12, 336)
        Me.讀取高低均價.Name = "讀取高低均價"
        Me.讀取高低均價.Size = New System.Drawing.Size(172, 20)
        Me.讀取高低均價.TabIndex = 30
        Me.讀取高低均價.Text = "最後收盤價小於等於"
        Me.讀取高低均價.UseVisualStyleBackColor = True
        '
        '高低價天數
        '
        Me.高低價天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.高低價天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.高低價天數.FormattingEnabled = True
        Me.高低價天數.Location = New System.Drawing.Point(188, 334)
        Me.高低價天數.Name = "高低價天數"
        Me.高低價天數.Size = New System.Drawing.Size(60, 24)
        Me.高低價天數.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(252, 338)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "天內的高低均價"
        '
        '連續成交張數
        '
        Me.連續成交張數.AutoSize = True
        Me.連續成交張數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.連續成交張數.Location = New System.Drawing.Point(12, 368)
        Me.連續成交張數.Name = "連續成交張數"
        Me.連續成交張數.Size = New System.Drawing.Size(60, 20)
        Me.連續成交張數.TabIndex = 33
        Me.連續成交張數.Text = "最近"
        Me.連續成交張數.UseVisualStyleBackColor = True
        '
        '連續天數
        '
        Me.連續天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.連續天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.連續天數.FormattingEnabled = True
        Me.連續天數.Location = New System.Drawing.Point(76, 366)
        Me.連續天數.Name = "連續天數"
        Me.連續天數.Size = New System.Drawing.Size(50, 24)
        Me.連續天數.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(130, 370)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "天成交量合計達"
        '
        '成交張數
        '
        Me.成交張數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.成交張數.Location = New System.Drawing.Point(254, 365)
        Me.成交張數.Name = "成交張數"
        Me.成交張數.Size = New System.Drawing.Size(80, 27)
        Me.成交張數.TabIndex = 36
        Me.成交張數.Text = "1000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(338, 370)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "張以上"
        '
        '查詢條件二
        '
        Me.查詢條件二.Controls.Add(Me.外資買超)
        Me.查詢條件二.Controls.Add(Me.外資買超天數)
        Me.查詢條件二.Controls.Add(Me.Label11)
        Me.查詢條件二.Controls.Add(Me.外資買超張數)
        Me.查詢條件二.Controls.Add(Me.Label20)
        Me.查詢條件二.Controls.Add(Me.投信買超)
        Me.查詢條件二.Controls.Add(Me.投信買超天數)
        Me.查詢條件二.Controls.Add(Me.Label10)
        Me.查詢條件二.Controls.Add(Me.投信買超張數)
        Me.查詢條件二.Controls.Add(Me.Label21)
        Me.查詢條件二.Controls.Add(Me.外資賣超)
        Me.查詢條件二.Controls.Add(Me.外資賣超天數)
        Me.查詢條件二.Controls.Add(Me.Label18)
        Me.查詢條件二.Controls.Add(Me.外資賣超張數)
        Me.查詢條件二.Controls.Add(Me.Label22)
        Me.查詢條件二.Controls.Add(Me.投信賣超)
        Me.查詢條件二.Controls.Add(Me.投信賣超天數)
        Me.查詢條件二.Controls.Add(Me.Label19)
        Me.查詢條件二.Controls.Add(Me.投信賣超張數)
        Me.查詢條件二.Controls.Add(Me.Label23)
        Me.查詢條件二.Controls.Add(Me.外資賣轉買)
        Me.查詢條件二.Controls.Add(Me.外資連續賣超)
        Me.查詢條件二.Controls.Add(Me.Label25)
        Me.查詢條件二.Controls.Add(Me.外資反手買超)
        Me.查詢條件二.Controls.Add(Me.Label24)
        Me.查詢條件二.Controls.Add(Me.投信賣轉買)
        Me.查詢條件二.Controls.Add(Me.投信連續賣超)
        Me.查詢條件二.Controls.Add(Me.Label27)
        Me.查詢條件二.Controls.Add(Me.投信反手買超)
        Me.查詢條件二.Controls.Add(Me.Label26)
        Me.查詢條件二.Controls.Add(Me.外資買轉賣)
        Me.查詢條件二.Controls.Add(Me.外資連續買超)
        Me.查詢條件二.Controls.Add(Me.Label31)
        Me.查詢條件二.Controls.Add(Me.外資反手賣超)
        Me.查詢條件二.Controls.Add(Me.Label30)
        Me.查詢條件二.Controls.Add(Me.投信買轉賣)
        Me.查詢條件二.Controls.Add(Me.投信連續買超)
        Me.查詢條件二.Controls.Add(Me.Label29)
        Me.查詢條件二.Controls.Add(Me.投信反手賣超)
        Me.查詢條件二.Controls.Add(Me.Label28)
        Me.查詢條件二.Controls.Add(Me.查詢收盤均價)
        Me.查詢條件二.Controls.Add(Me.收盤均價1)
        Me.查詢條件二.Controls.Add(Me.Label32)
        Me.查詢條件二.Controls.Add(Me.平均收盤價大小於)
        Me.查詢條件二.Controls.Add(Me.收盤均價2)
        Me.查詢條件二.Controls.Add(Me.Label33)
        Me.查詢條件二.Controls.Add(Me.查詢收盤均量)
        Me.查詢條件二.Controls.Add(Me.收盤均量1)
        Me.查詢條件二.Controls.Add(Me.Label35)
        Me.查詢條件二.Controls.Add(Me.平均收盤量大小於)
        Me.查詢條件二.Controls.Add(Me.收盤均量2)
        Me.查詢條件二.Controls.Add(Me.Label34)
        Me.查詢條件二.Location = New System.Drawing.Point(4, 29)
        Me.查詢條件二.Name = "查詢條件二"
        Me.查詢條件二.Padding = New System.Windows.Forms.Padding(3)
        Me.查詢條件二.Size = New System.Drawing.Size(512, 406)
        Me.查詢條件二.TabIndex = 1
        Me.查詢條件二.Text = "查詢條件二"
        Me.查詢條件二.UseVisualStyleBackColor = True
        '
        '外資買超
        '
        Me.外資買超.AutoSize = True
        Me.外資買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資買超.Location = New System.Drawing.Point(12, 16)
        Me.外資買超.Name = "外資買超"
        Me.外資買超.Size = New System.Drawing.Size(124, 20)
        Me.外資買超.TabIndex = 0
        Me.外資買超.Text = "外資連續買超"
        Me.外資買超.UseVisualStyleBackColor = True
        '
        '外資買超天數
        '
        Me.外資買超天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資買超天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資買超天數.FormattingEnabled = True
        Me.外資買超天數.Location = New System.Drawing.Point(140, 14)
        Me.外資買超天數.Name = "外資買超天數"
        Me.外資買超天數.Size = New System.Drawing.Size(50, 24)
        Me.外資買超天數.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.Location = New System.Drawing.Point(194, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "天以上，合計買超"
        '
        '外資買超張數
        '
        Me.外資買超張數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資買超張數.Location = New System.Drawing.Point(334, 13)
        Me.外資買超張數.Name = "外資買超張數"
        Me.外資買超張數.Size = New System.Drawing.Size(80, 27)
        Me.外資買超張數.TabIndex = 3
        Me.外資買超張數.Text = "1000"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label20.Location = New System.Drawing.Point(418, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "張以上"
        '
        '投信買超
        '
        Me.投信買超.AutoSize = True
        Me.投信買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信買超.Location = New System.Drawing.Point(12, 48)
        Me.投信買超.Name = "投信買超"
        Me.投信買超.Size = New System.Drawing.Size(124, 20)
        Me.投信買超.TabIndex = 5
        Me.投信買超.Text = "投信連續買超"
        Me.投信買超.UseVisualStyleBackColor = True
        '
        '投信買超天數
        '
        Me.投信買超天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信買超天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信買超天數.FormattingEnabled = True
        Me.投信買超天數.Location = New System.Drawing.Point(140, 46)
        Me.投信買超天數.Name = "投信買超天數"
        Me.投信買超天數.Size = New System.Drawing.Size(50, 24)
        Me.投信買超天數.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(194, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "天以上，合計買超"
        '
        '投信買超張數
        '
        Me.投信買超張數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信買超張數.Location = New System.Drawing.Point(334, 45)
        Me.投信買超張數.Name = "投信買超張數"
        Me.投信買超張數.Size = New System.Drawing.Size(80, 27)
        Me.投信買超張數.TabIndex = 8
        Me.投信買超張數.Text = "1000"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label21.Location = New System.Drawing.Point(418, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "張以上"
        '
        '外資賣超
        '
        Me.外資賣超.AutoSize = True
        Me.外資賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資賣超.Location = New System.Drawing.Point(12, 80)
        Me.外資賣超.Name = "外資賣超"
        Me.外資賣超.Size = New System.Drawing.Size(124, 20)
        Me.外資賣超.TabIndex = 10
        Me.外資賣超.Text = "外資連續賣超"
        Me.外資賣超.UseVisualStyleBackColor = True
        '
        '外資賣超天數
        '
        Me.外資賣超天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資賣超天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資賣超天數.FormattingEnabled = True
        Me.外資賣超天數.Location = New System.Drawing.Point(140, 78)
        Me.外資賣超天數.Name = "外資賣超天數"
        Me.外資賣超天數.Size = New System.Drawing.Size(50, 24)
        Me.外資賣超天數.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label18.Location = New System.Drawing.Point(194, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 16)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "天以上，合計賣超"
        '
        '外資賣超張數
        '
        Me.外資賣超張數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資賣超張數.Location = New System.Drawing.Point(334, 77)
        Me.外資賣超張數.Name = "外資賣超張數"
        Me.外資賣超張數.Size = New System.Drawing.Size(80, 27)
        Me.外資賣超張數.TabIndex = 13
        Me.外資賣超張數.Text = "1000"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label22.Location = New System.Drawing.Point(418, 82)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "張以上"
        '
        '投信賣超
        '
        Me.投信賣超.AutoSize = True
        Me.投信賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信賣超.Location = New System.Drawing.Point(12, 112)
        Me.投信賣超.Name = "投信賣超"
        Me.投信賣超.Size = New System.Drawing.Size(124, 20)
        Me.投信賣超.TabIndex = 15
        Me.投信賣超.Text = "投信連續賣超"
        Me.投信賣超.UseVisualStyleBackColor = True
        '
        '投信賣超天數
        '
        Me.投信賣超天數.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信賣超天數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信賣超天數.FormattingEnabled = True
        Me.投信賣超天數.Location = New System.Drawing.Point(140, 110)
        Me.投信賣超天數.Name = "投信賣超天數"
        Me.投信賣超天數.Size = New System.Drawing.Size(50, 24)
        Me.投信賣超天數.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label19.Location = New System.Drawing.Point(194, 114)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(136, 16)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "天以上，合計賣超"
        '
        '投信賣超張數
        '
        Me.投信賣超張數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信賣超張數.Location = New System.Drawing.Point(334, 109)
        Me.投信賣超張數.Name = "投信賣超張數"
        Me.投信賣超張數.Size = New System.Drawing.Size(80, 27)
        Me.投信賣超張數.TabIndex = 18
        Me.投信賣超張數.Text = "1000"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label23.Location = New System.Drawing.Point(418, 114)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 16)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "張以上"
        '
        '外資賣轉買
        '
        Me.外資賣轉買.AutoSize = True
        Me.外資賣轉買.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資賣轉買.Location = New System.Drawing.Point(12, 144)
        Me.外資賣轉買.Name = "外資賣轉買"
        Me.外資賣轉買.Size = New System.Drawing.Size(188, 20)
        Me.外資賣轉買.TabIndex = 20
        Me.外資賣轉買.Text = "外資賣轉買：連續賣超"
        Me.外資賣轉買.UseVisualStyleBackColor = True
        '
        '外資連續賣超
        '
        Me.外資連續賣超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資連續賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資連續賣超.FormattingEnabled = True
        Me.外資連續賣超.Location = New System.Drawing.Point(204, 142)
        Me.外資連續賣超.Name = "外資連續賣超"
        Me.外資連續賣超.Size = New System.Drawing.Size(50, 24)
        Me.外資連續賣超.TabIndex = 21
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label25.Location = New System.Drawing.Point(258, 146)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 16)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "天後，反手買超"
        '
        '外資反手買超
        '
        Me.外資反手買超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資反手買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資反手買超.FormattingEnabled = True
        Me.外資反手買超.Location = New System.Drawing.Point(382, 142)
        Me.外資反手買超.Name = "外資反手買超"
        Me.外資反手買超.Size = New System.Drawing.Size(50, 24)
        Me.外資反手買超.TabIndex = 23
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label24.Location = New System.Drawing.Point(436, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 16)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "天至今"
        '
        '投信賣轉買
        '
        Me.投信賣轉買.AutoSize = True
        Me.投信賣轉買.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信賣轉買.Location = New System.Drawing.Point(12, 176)
        Me.投信賣轉買.Name = "投信賣轉買"
        Me.投信賣轉買.Size = New System.Drawing.Size(188, 20)
        Me.投信賣轉買.TabIndex = 25
        Me.投信賣轉買.Text = "投信賣轉買：連續賣超"
        Me.投信賣轉買.UseVisualStyleBackColor = True
        '
        '投信連續賣超
        '
        Me.投信連續賣超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信連續賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信連續賣超.FormattingEnabled = True
        Me.投信連續賣超.Location = New System.Drawing.Point(204, 174)
        Me.投信連續賣超.Name = "投信連續賣超"
        Me.投信連續賣超.Size = New System.Drawing.Size(50, 24)
        Me.投信連續賣超.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label27.Location = New System.Drawing.Point(258, 178)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 16)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "天後，反手買超"
        '
        '投信反手買超
        '
        Me.投信反手買超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信反手買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信反手買超.FormattingEnabled = True
        Me.投信反手買超.Location = New System.Drawing.Point(382, 174)
        Me.投信反手買超.Name = "投信反手買超"
        Me.投信反手買超.Size = New System.Drawing.Size(50, 24)
        Me.投信反手買超.TabIndex = 28
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label26.Location = New System.Drawing.Point(436, 178)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 16)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "天至今"
        '
        '外資買轉賣
        '
        Me.外資買轉賣.AutoSize = True
        Me.外資買轉賣.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資買轉賣.Location = New System.Drawing.Point(12, 208)
        Me.外資買轉賣.Name = "外資買轉賣"
        Me.外資買轉賣.Size = New System.Drawing.Size(188, 20)
        Me.外資買轉賣.TabIndex = 30
        Me.外資買轉賣.Text = "外資買轉賣：連續買超"
        Me.外資買轉賣.UseVisualStyleBackColor = True
        '
        '外資連續買超
        '
        Me.外資連續買超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資連續買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資連續買超.FormattingEnabled = True
        Me.外資連續買超.Location = New System.Drawing.Point(204, 206)
        Me.外資連續買超.Name = "外資連續買超"
        Me.外資連續買超.Size = New System.Drawing.Size(50, 24)
        Me.外資連續買超.TabIndex = 31
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label31.Location = New System.Drawing.Point(258, 210)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120, 16)
        Me.Label31.TabIndex = 32
        Me.Label31.Text = "天後，反手賣超"
        '
        '外資反手賣超
        '
        Me.外資反手賣超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.外資反手賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.外資反手賣超.FormattingEnabled = True
        Me.外資反手賣超.Location = New System.Drawing.Point(382, 206)
        Me.外資反手賣超.Name = "外資反手賣超"
        Me.外資反手賣超.Size = New System.Drawing.Size(50, 24)
        Me.外資反手賣超.TabIndex = 33
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label30.Location = New System.Drawing.Point(436, 210)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(56, 16)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "天至今"
        '
        '投信買轉賣
        '
        Me.投信買轉賣.AutoSize = True
        Me.投信買轉賣.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信買轉賣.Location = New System.Drawing.Point(12, 240)
        Me.投信買轉賣.Name = "投信買轉賣"
        Me.投信買轉賣.Size = New System.Drawing.Size(188, 20)
        Me.投信買轉賣.TabIndex = 35
        Me.投信買轉賣.Text = "投信買轉賣：連續買超"
        Me.投信買轉賣.UseVisualStyleBackColor = True
        '
        '投信連續買超
        '
        Me.投信連續買超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信連續買超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信連續買超.FormattingEnabled = True
        Me.投信連續買超.Location = New System.Drawing.Point(204, 238)
        Me.投信連續買超.Name = "投信連續買超"
        Me.投信連續買超.Size = New System.Drawing.Size(50, 24)
        Me.投信連續買超.TabIndex = 36
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label29.Location = New System.Drawing.Point(258, 242)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 16)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "天後，反手賣超"
        '
        '投信反手賣超
        '
        Me.投信反手賣超.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投信反手賣超.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投信反手賣超.FormattingEnabled = True
        Me.投信反手賣超.Location = New System.Drawing.Point(382, 238)
        Me.投信反手賣超.Name = "投信反手賣超"
        Me.投信反手賣超.Size = New System.Drawing.Size(50, 24)
        Me.投信反手賣超.TabIndex = 38
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label28.Location = New System.Drawing.Point(436, 242)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 16)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "天至今"
        '
        '查詢收盤均價
        '
        Me.查詢收盤均價.AutoSize = True
        Me.查詢收盤均價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢收盤均價.Location = New System.Drawing.Point(12, 272)
        Me.查詢收盤均價.Name = "查詢收盤均價"
        Me.查詢收盤均價.Size = New System.Drawing.Size(140, 20)
        Me.查詢收盤均價.TabIndex = 40
        Me.查詢收盤均價.Text = "收盤均價：最近"
        Me.查詢收盤均價.UseVisualStyleBackColor = True
        '
        '收盤均價1
        '
        Me.收盤均價1.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收盤均價1.Location = New System.Drawing.Point(156, 269)
        Me.收盤均價1.MaxLength = 3
        Me.收盤均價1.Name = "收盤均價1"
        Me.收盤均價1.Size = New System.Drawing.Size(50, 27)
        Me.收盤均價1.TabIndex = 41
        Me.收盤均價1.Text = "5"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label32.Location = New System.Drawing.Point(210, 274)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 16)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "日均價"
        '
        '平均收盤價大小於
        '
        Me.平均收盤價大小於.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.平均收盤價大小於.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.平均收盤價大小於.FormattingEnabled = True
        Me.平均收盤價大小於.Location = New System.Drawing.Point(270, 270)
        Me.平均收盤價大小於.Name = "平均收盤價大小於"
        Me.平均收盤價大小於.Size = New System.Drawing.Size(64, 24)
        Me.平均收盤價大小於.TabIndex = 43
        '
        '收盤均價2
        '
        Me.收盤均價2.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收盤均價2.Location = New System.Drawing.Point(338, 269)
        Me.收盤均價2.MaxLength = 3
        Me.收盤均價2.Name = "收盤均價2"
        Me.收盤均價2.Size = New System.Drawing.Size(50, 27)
        Me.收盤均價2.TabIndex = 44
        Me.收盤均價2.Text = "20"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label33.Location = New System.Drawing.Point(392, 274)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(56, 16)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "日均價"
        '
        '查詢收盤均量
        '
        Me.查詢收盤均量.AutoSize = True
        Me.查詢收盤均量.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢收盤均量.Location = New System.Drawing.Point(12, 304)
        Me.查詢收盤均量.Name = "查詢收盤均量"
        Me.查詢收盤均量.Size = New System.Drawing.Size(140, 20)
        Me.查詢收盤均量.TabIndex = 46
        Me.查詢收盤均量.Text = "收盤均量：最近"
        Me.查詢收盤均量.UseVisualStyleBackColor = True
        '
        '收盤均量1
        '
        Me.收盤均量1.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收盤均量1.Location = New System.Drawing.Point(156, 301)
        Me.收盤均量1.MaxLength = 3
        Me.收盤均量1.Name = "收盤均量1"
        Me.收盤均量1.Size = New System.Drawing.Size(50, 27)
        Me.收盤均量1.TabIndex = 47
        Me.收盤均量1.Text = "5"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label35.Location = New System.Drawing.Point(210, 306)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 16)
        Me.Label35.TabIndex = 48
        Me.Label35.Text = "日均量"
        '
        '平均收盤量大小於
        '
        Me.平均收盤量大小於.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.平均收盤量大小於.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.平均收盤量大小於.FormattingEnabled = True
        Me.平均收盤量大小於.Location = New System.Drawing.Point(270, 302)
        Me.平均收盤量大小於.Name = "平均收盤量大小於"
        Me.平均收盤量大小於.Size = New System.Drawing.Size(64, 24)
        Me.平均收盤量大小於.TabIndex = 49
        '
        '收盤均量2
        '
        Me.收盤均量2.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收盤均量2.Location = New System.Drawing.Point(338, 301)
        Me.收盤均量2.MaxLength = 3
        Me.收盤均量2.Name = "收盤均量2"
        Me.收盤均量2.Size = New System.Drawing.Size(50, 27)
        Me.收盤均量2.TabIndex = 50
        Me.收盤均量2.Text = "20"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label34.Location = New System.Drawing.Point(392, 306)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 16)
        Me.Label34.TabIndex = 51
        Me.Label34.Text = "日均量"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 477)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "查詢範圍："
        '
        '查詢範圍
        '
        Me.查詢範圍.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.查詢範圍.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.查詢範圍.FormattingEnabled = True
        Me.查詢範圍.Location = New System.Drawing.Point(106, 473)
        Me.查詢範圍.Name = "查詢範圍"
        Me.查詢範圍.Size = New System.Drawing.Size(250, 24)
        Me.查詢範圍.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.資料顯示)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.投資組合)
        Me.GroupBox2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(560, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 511)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "查詢結果"
        '
        '資料顯示
        '
        Me.資料顯示.AllowUserToAddRows = False
        Me.資料顯示.AllowUserToDeleteRows = False
        Me.資料顯示.AllowUserToResizeRows = False
        Me.資料顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資料顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.資料顯示.Location = New System.Drawing.Point(10, 22)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 24
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(376, 439)
        Me.資料顯示.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 477)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "加入投資組合："
        '
        '投資組合
        '
        Me.投資組合.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.投資組合.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投資組合.FormattingEnabled = True
        Me.投資組合.Location = New System.Drawing.Point(136, 473)
        Me.投資組合.Name = "投資組合"
        Me.投資組合.Size = New System.Drawing.Size(250, 24)
        Me.投資組合.TabIndex = 2
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(838, 525)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(118, 36)
        Me.關閉退出.TabIndex = 4
        Me.關閉退出.Text = "   關閉退出"
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '加到投資組合
        '
        Me.加到投資組合.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.加到投資組合.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.加到投資組合.Image = CType(resources.GetObject("加到投資組合.Image"), System.Drawing.Image)
        Me.加到投資組合.Location = New System.Drawing.Point(682, 525)
        Me.加到投資組合.Name = "加到投資組合"
        Me.加到投資組合.Size = New System.Drawing.Size(150, 36)
        Me.加到投資組合.TabIndex = 3
        Me.加到投資組合.Text = "   加到投資組合"
        Me.加到投資組合.UseVisualStyleBackColor = True
        '
        '資料查詢
        '
        Me.資料查詢.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資料查詢.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資料查詢.Image = CType(resources.GetObject("資料查詢.Image"), System.Drawing.Image)
        Me.資料查詢.Location = New System.Drawing.Point(558, 525)
        Me.資料查詢.Name = "資料查詢"
        Me.資料查詢.Size = New System.Drawing.Size(118, 36)
        Me.資料查詢.TabIndex = 2
        Me.資料查詢.Text = "   資料查詢"
        Me.資料查詢.UseVisualStyleBackColor = True
        '
        '投資組合_條件選股視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 571)
        Me.Controls.Add(Me.資料查詢)
        Me.Controls.Add(Me.加到投資組合)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.條件設定框)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "投資組合_條件選股視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "條件選股"
        Me.條件設定框.ResumeLayout(False)
        Me.條件設定框.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.查詢條件一.ResumeLayout(False)
        Me.查詢條件一.PerformLayout()
        Me.查詢條件二.ResumeLayout(False)
        Me.查詢條件二.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
