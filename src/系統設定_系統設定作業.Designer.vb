<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 系統設定_系統設定作業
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(系統設定_系統設定作業))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.自動更新股價提示 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.不自動更新股價時間 = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.讀取歷史股價 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.即時股價更新位置 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.股票賣出交易稅比率設定 = New System.Windows.Forms.TextBox()
        Me.股票賣出手續費比率設定 = New System.Windows.Forms.TextBox()
        Me.股票買進手續費比率設定 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.字體大小 = New System.Windows.Forms.ComboBox()
        Me.更新時間 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.關閉退出 = New System.Windows.Forms.Button()
        Me.存入離開 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.自動更新股價提示)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.不自動更新股價時間)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.讀取歷史股價)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.即時股價更新位置)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.股票賣出交易稅比率設定)
        Me.GroupBox1.Controls.Add(Me.股票賣出手續費比率設定)
        Me.GroupBox1.Controls.Add(Me.股票買進手續費比率設定)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.字體大小)
        Me.GroupBox1.Controls.Add(Me.更新時間)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(405, 340)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(19, 309)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(264, 16)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "註：若開啟此選項時會影響開啟速度"
        '
        '自動更新股價提示
        '
        Me.自動更新股價提示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.自動更新股價提示.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自動更新股價提示.FormattingEnabled = True
        Me.自動更新股價提示.Location = New System.Drawing.Point(330, 280)
        Me.自動更新股價提示.Name = "自動更新股價提示"
        Me.自動更新股價提示.Size = New System.Drawing.Size(55, 24)
        Me.自動更新股價提示.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.Location = New System.Drawing.Point(19, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(312, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "系統啟動時是否檢查需更新歷史股價資料："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(217, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "時則不再自動更新股價"
        '
        '不自動更新股價時間
        '
        Me.不自動更新股價時間.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.不自動更新股價時間.Location = New System.Drawing.Point(153, 247)
        Me.不自動更新股價時間.Mask = "##:##"
        Me.不自動更新股價時間.Name = "不自動更新股價時間"
        Me.不自動更新股價時間.Size = New System.Drawing.Size(58, 27)
        Me.不自動更新股價時間.TabIndex = 7
        Me.不自動更新股價時間.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "當系統時間大於："
        '
        '讀取歷史股價
        '
        Me.讀取歷史股價.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.讀取歷史股價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.讀取歷史股價.FormattingEnabled = True
        Me.讀取歷史股價.Location = New System.Drawing.Point(308, 218)
        Me.讀取歷史股價.Name = "讀取歷史股價"
        Me.讀取歷史股價.Size = New System.Drawing.Size(77, 24)
        Me.讀取歷史股價.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(296, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "更換股票代號時是否立即讀取歷史股價："
        '
        '即時股價更新位置
        '
        Me.即時股價更新位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.即時股價更新位置.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.即時股價更新位置.FormattingEnabled = True
        Me.即時股價更新位置.Location = New System.Drawing.Point(168, 89)
        Me.即時股價更新位置.Name = "即時股價更新位置"
        Me.即時股價更新位置.Size = New System.Drawing.Size(217, 24)
        Me.即時股價更新位置.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "即時股價更新位置："
        '
        '股票賣出交易稅比率設定
        '
        Me.股票賣出交易稅比率設定.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票賣出交易稅比率設定.Location = New System.Drawing.Point(184, 185)
        Me.股票賣出交易稅比率設定.Name = "股票賣出交易稅比率設定"
        Me.股票賣出交易稅比率設定.Size = New System.Drawing.Size(201, 27)
        Me.股票賣出交易稅比率設定.TabIndex = 5
        '
        '股票賣出手續費比率設定
        '
        Me.股票賣出手續費比率設定.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票賣出手續費比率設定.Location = New System.Drawing.Point(184, 152)
        Me.股票賣出手續費比率設定.Name = "股票賣出手續費比率設定"
        Me.股票賣出手續費比率設定.Size = New System.Drawing.Size(201, 27)
        Me.股票賣出手續費比率設定.TabIndex = 4
        '
        '股票買進手續費比率設定
        '
        Me.股票買進手續費比率設定.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票買進手續費比率設定.Location = New System.Drawing.Point(184, 119)
        Me.股票買進手續費比率設定.Name = "股票買進手續費比率設定"
        Me.股票買進手續費比率設定.Size = New System.Drawing.Size(201, 27)
        Me.股票買進手續費比率設定.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "股票賣出交易稅比率："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "股票賣出手續費比率："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "股票買進手續費比率："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(345, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "分鐘"
        '
        '字體大小
        '
        Me.字體大小.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.字體大小.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.字體大小.FormattingEnabled = True
        Me.字體大小.Location = New System.Drawing.Point(215, 59)
        Me.字體大小.Name = "字體大小"
        Me.字體大小.Size = New System.Drawing.Size(170, 24)
        Me.字體大小.TabIndex = 1
        '
        '更新時間
        '
        Me.更新時間.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.更新時間.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.更新時間.FormattingEnabled = True
        Me.更新時間.Location = New System.Drawing.Point(268, 29)
        Me.更新時間.Name = "更新時間"
        Me.更新時間.Size = New System.Drawing.Size(69, 24)
        Me.更新時間.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "投資組合顯示字體的大小："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "自動更新投資組合中股價的時間："
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(307, 355)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 9
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '存入離開
        '
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(191, 355)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 8
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '系統設定_系統設定作業
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 398)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "系統設定_系統設定作業"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系統設定作業"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 更新時間 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 字體大小 As System.Windows.Forms.ComboBox
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 股票賣出交易稅比率設定 As System.Windows.Forms.TextBox
    Friend WithEvents 股票賣出手續費比率設定 As System.Windows.Forms.TextBox
    Friend WithEvents 股票買進手續費比率設定 As System.Windows.Forms.TextBox
    Friend WithEvents 即時股價更新位置 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 讀取歷史股價 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 不自動更新股價時間 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 自動更新股價提示 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
