<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 股票管理_股票買賣修改視窗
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(股票管理_股票買賣修改視窗))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.買進單號倒三角 = New System.Windows.Forms.Button()
        Me.買進單號 = New System.Windows.Forms.MaskedTextBox()
        Me.交易金額 = New System.Windows.Forms.MaskedTextBox()
        Me.交易單價 = New System.Windows.Forms.TextBox()
        Me.庫存股數標題 = New System.Windows.Forms.Label()
        Me.買進單號標題 = New System.Windows.Forms.Label()
        Me.股票代號倒三角 = New System.Windows.Forms.Button()
        Me.交易稅 = New System.Windows.Forms.Label()
        Me.備註說明 = New System.Windows.Forms.MaskedTextBox()
        Me.手續費 = New System.Windows.Forms.MaskedTextBox()
        Me.交易股數 = New System.Windows.Forms.MaskedTextBox()
        Me.股票名稱 = New System.Windows.Forms.Label()
        Me.股票代號 = New System.Windows.Forms.MaskedTextBox()
        Me.交易類別 = New System.Windows.Forms.ComboBox()
        Me.交易日期 = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.交易稅顯示 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.關閉退出 = New System.Windows.Forms.Button()
        Me.存入離開 = New System.Windows.Forms.Button()
        Me.交易單號記錄 = New System.Windows.Forms.Label()
        Me.庫存股數 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.庫存股數)
        Me.GroupBox1.Controls.Add(Me.買進單號倒三角)
        Me.GroupBox1.Controls.Add(Me.買進單號)
        Me.GroupBox1.Controls.Add(Me.交易金額)
        Me.GroupBox1.Controls.Add(Me.交易單價)
        Me.GroupBox1.Controls.Add(Me.庫存股數標題)
        Me.GroupBox1.Controls.Add(Me.買進單號標題)
        Me.GroupBox1.Controls.Add(Me.股票代號倒三角)
        Me.GroupBox1.Controls.Add(Me.交易稅)
        Me.GroupBox1.Controls.Add(Me.備註說明)
        Me.GroupBox1.Controls.Add(Me.手續費)
        Me.GroupBox1.Controls.Add(Me.交易股數)
        Me.GroupBox1.Controls.Add(Me.股票名稱)
        Me.GroupBox1.Controls.Add(Me.股票代號)
        Me.GroupBox1.Controls.Add(Me.交易類別)
        Me.GroupBox1.Controls.Add(Me.交易日期)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.交易稅顯示)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 292)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '買進單號倒三角
        '
        Me.買進單號倒三角.BackColor = System.Drawing.Color.White
        Me.買進單號倒三角.FlatAppearance.BorderSize = 0
        Me.買進單號倒三角.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.買進單號倒三角.Image = CType(resources.GetObject("買進單號倒三角.Image"), System.Drawing.Image)
        Me.買進單號倒三角.Location = New System.Drawing.Point(215, 120)
        Me.買進單號倒三角.Name = "買進單號倒三角"
        Me.買進單號倒三角.Size = New System.Drawing.Size(18, 25)
        Me.買進單號倒三角.TabIndex = 118
        Me.買進單號倒三角.TabStop = False
        Me.買進單號倒三角.UseVisualStyleBackColor = False
        Me.買進單號倒三角.Visible = False
        '
        '買進單號
        '
        Me.買進單號.BackColor = System.Drawing.Color.White
        Me.買進單號.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進單號.Location = New System.Drawing.Point(106, 119)
        Me.買進單號.Name = "買進單號"
        Me.買進單號.ReadOnly = True
        Me.買進單號.Size = New System.Drawing.Size(128, 27)
        Me.買進單號.TabIndex = 3
        '
        '交易金額
        '
        Me.交易金額.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易金額.Location = New System.Drawing.Point(106, 184)
        Me.交易金額.Name = "交易金額"
        Me.交易金額.Size = New System.Drawing.Size(128, 27)
        Me.交易金額.TabIndex = 6
        Me.交易金額.Text = "0"
        '
        '交易單價
        '
        Me.交易單價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易單價.Location = New System.Drawing.Point(106, 151)
        Me.交易單價.Name = "交易單價"
        Me.交易單價.Size = New System.Drawing.Size(128, 27)
        Me.交易單價.TabIndex = 4
        Me.交易單價.Text = "0.00"
        '
        '庫存股數標題
        '
        Me.庫存股數標題.AutoSize = True
        Me.庫存股數標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.庫存股數標題.Location = New System.Drawing.Point(258, 121)
        Me.庫存股數標題.Name = "庫存股數標題"
        Me.庫存股數標題.Size = New System.Drawing.Size(88, 16)
        Me.庫存股數標題.TabIndex = 108
        Me.庫存股數標題.Text = "庫存股數："
        Me.庫存股數標題.Visible = False
        '
        '買進單號標題
        '
        Me.買進單號標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進單號標題.Location = New System.Drawing.Point(20, 122)
        Me.買進單號標題.Name = "買進單號標題"
        Me.買進單號標題.Size = New System.Drawing.Size(88, 16)
        Me.買進單號標題.TabIndex = 106
        Me.買進單號標題.Text = "買進單號："
        Me.買進單號標題.Visible = False
        '
        '股票代號倒三角
        '
        Me.股票代號倒三角.BackColor = System.Drawing.Color.White
        Me.股票代號倒三角.FlatAppearance.BorderSize = 0
        Me.股票代號倒三角.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.股票代號倒三角.Image = CType(resources.GetObject("股票代號倒三角.Image"), System.Drawing.Image)
        Me.股票代號倒三角.Location = New System.Drawing.Point(215, 88)
        Me.股票代號倒三角.Name = "股票代號倒三角"
        Me.股票代號倒三角.Size = New System.Drawing.Size(18, 25)
        Me.股票代號倒三角.TabIndex = 105
        Me.股票代號倒三角.TabStop = False
        Me.股票代號倒三角.UseVisualStyleBackColor = False
        '
        '交易稅
        '
        Me.交易稅.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易稅.Location = New System.Drawing.Point(342, 216)
        Me.交易稅.Name = "交易稅"
        Me.交易稅.Size = New System.Drawing.Size(105, 16)
        Me.交易稅.TabIndex = 20
        Me.交易稅.Text = "0"
        '
        '備註說明
        '
        Me.備註說明.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.備註說明.Location = New System.Drawing.Point(106, 250)
        Me.備註說明.Name = "備註說明"
        Me.備註說明.Size = New System.Drawing.Size(341, 27)
        Me.備註說明.TabIndex = 8
        '
        '手續費
        '
        Me.手續費.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.手續費.Location = New System.Drawing.Point(106, 217)
        Me.手續費.Name = "手續費"
        Me.手續費.Size = New System.Drawing.Size(128, 27)
        Me.手續費.TabIndex = 7
        Me.手續費.Text = "0"
        '
        '交易股數
        '
        Me.交易股數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易股數.Location = New System.Drawing.Point(344, 151)
        Me.交易股數.Name = "交易股數"
        Me.交易股數.Size = New System.Drawing.Size(102, 27)
        Me.交易股數.TabIndex = 5
        Me.交易股數.Text = "0"
        '
        '股票名稱
        '
        Me.股票名稱.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票名稱.Location = New System.Drawing.Point(342, 90)
        Me.股票名稱.Name = "股票名稱"
        Me.股票名稱.Size = New System.Drawing.Size(105, 16)
        Me.股票名稱.TabIndex = 13
        '
        '股票代號
        '
        Me.股票代號.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號.Location = New System.Drawing.Point(106, 87)
        Me.股票代號.Name = "股票代號"
        Me.股票代號.Size = New System.Drawing.Size(128, 27)
        Me.股票代號.TabIndex = 2
        '
        '交易類別
        '
        Me.交易類別.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.交易類別.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易類別.FormattingEnabled = True
        Me.交易類別.Location = New System.Drawing.Point(106, 57)
        Me.交易類別.Name = "交易類別"
        Me.交易類別.Size = New System.Drawing.Size(128, 24)
        Me.交易類別.TabIndex = 1
        '
        '交易日期
        '
        Me.交易日期.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易日期.Location = New System.Drawing.Point(106, 24)
        Me.交易日期.Mask = "####/##/##"
        Me.交易日期.Name = "交易日期"
        Me.交易日期.Size = New System.Drawing.Size(128, 27)
        Me.交易日期.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "備註說明："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(21, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "手 續 費："
        '
        '交易稅顯示
        '
        Me.交易稅顯示.AutoSize = True
        Me.交易稅顯示.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易稅顯示.Location = New System.Drawing.Point(259, 216)
        Me.交易稅顯示.Name = "交易稅顯示"
        Me.交易稅顯示.Size = New System.Drawing.Size(88, 16)
        Me.交易稅顯示.TabIndex = 7
        Me.交易稅顯示.Text = "交 易 稅："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 187)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "交易金額："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(258, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "交易股數："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "交易單價："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(258, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "股票名稱："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "股票代號："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "交易類別："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "交易日期："
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(367, 303)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 10
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '存入離開
        '
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(251, 303)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 9
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '交易單號記錄
        '
        Me.交易單號記錄.AutoSize = True
        Me.交易單號記錄.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.交易單號記錄.Location = New System.Drawing.Point(12, 312)
        Me.交易單號記錄.Name = "交易單號記錄"
        Me.交易單號記錄.Size = New System.Drawing.Size(104, 16)
        Me.交易單號記錄.TabIndex = 13
        Me.交易單號記錄.Text = "交易單號記錄"
        Me.交易單號記錄.Visible = False
        '
        '庫存股數
        '
        Me.庫存股數.AutoSize = True
        Me.庫存股數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.庫存股數.Location = New System.Drawing.Point(344, 123)
        Me.庫存股數.Name = "庫存股數"
        Me.庫存股數.Size = New System.Drawing.Size(16, 16)
        Me.庫存股數.TabIndex = 119
        Me.庫存股數.Text = "0"
        '
        '股票管理_股票買賣修改視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 349)
        Me.Controls.Add(Me.交易單號記錄)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "股票管理_股票買賣修改視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票買賣修改視窗"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 股票名稱 As System.Windows.Forms.Label
    Friend WithEvents 股票代號 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 交易類別 As System.Windows.Forms.ComboBox
    Friend WithEvents 交易日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 交易稅顯示 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 交易股數 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 手續費 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 備註說明 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 交易稅 As System.Windows.Forms.Label
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
    Friend WithEvents 股票代號倒三角 As System.Windows.Forms.Button
    Friend WithEvents 買進單號標題 As System.Windows.Forms.Label
    Friend WithEvents 庫存股數標題 As System.Windows.Forms.Label
    Friend WithEvents 交易單價 As System.Windows.Forms.TextBox
    Friend WithEvents 交易單號記錄 As System.Windows.Forms.Label
    Friend WithEvents 交易金額 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 買進單號倒三角 As System.Windows.Forms.Button
    Friend WithEvents 買進單號 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 庫存股數 As System.Windows.Forms.Label
End Class
