<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 系統設定_投資組合顯示欄位設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(系統設定_投資組合顯示欄位設定))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.摘要說明 = New System.Windows.Forms.CheckBox
        Me.投資損益 = New System.Windows.Forms.CheckBox
        Me.買進股數 = New System.Windows.Forms.CheckBox
        Me.買進單價 = New System.Windows.Forms.CheckBox
        Me.成交量 = New System.Windows.Forms.CheckBox
        Me.漲跌比率 = New System.Windows.Forms.CheckBox
        Me.漲跌金額 = New System.Windows.Forms.CheckBox
        Me.前日收盤 = New System.Windows.Forms.CheckBox
        Me.停損點 = New System.Windows.Forms.CheckBox
        Me.滿足點 = New System.Windows.Forms.CheckBox
        Me.目前股價 = New System.Windows.Forms.CheckBox
        Me.股票名稱 = New System.Windows.Forms.CheckBox
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.存入離開 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(391, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "說明"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(16, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "不想顯示某欄位，只需將該欄位的勾勾取消即可。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "此處為設定於投資組合中欲顯示的欄位資料，若您"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.摘要說明)
        Me.GroupBox2.Controls.Add(Me.投資損益)
        Me.GroupBox2.Controls.Add(Me.買進股數)
        Me.GroupBox2.Controls.Add(Me.買進單價)
        Me.GroupBox2.Controls.Add(Me.成交量)
        Me.GroupBox2.Controls.Add(Me.漲跌比率)
        Me.GroupBox2.Controls.Add(Me.漲跌金額)
        Me.GroupBox2.Controls.Add(Me.前日收盤)
        Me.GroupBox2.Controls.Add(Me.停損點)
        Me.GroupBox2.Controls.Add(Me.滿足點)
        Me.GroupBox2.Controls.Add(Me.目前股價)
        Me.GroupBox2.Controls.Add(Me.股票名稱)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(391, 186)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        '摘要說明
        '
        Me.摘要說明.AutoSize = True
        Me.摘要說明.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.摘要說明.Location = New System.Drawing.Point(267, 151)
        Me.摘要說明.Name = "摘要說明"
        Me.摘要說明.Size = New System.Drawing.Size(91, 20)
        Me.摘要說明.TabIndex = 12
        Me.摘要說明.Text = "摘要說明"
        Me.摘要說明.UseVisualStyleBackColor = True
        '
        '投資損益
        '
        Me.投資損益.AutoSize = True
        Me.投資損益.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.投資損益.Location = New System.Drawing.Point(267, 125)
        Me.投資損益.Name = "投資損益"
        Me.投資損益.Size = New System.Drawing.Size(91, 20)
        Me.投資損益.TabIndex = 11
        Me.投資損益.Text = "投資損益"
        Me.投資損益.UseVisualStyleBackColor = True
        '
        '買進股數
        '
        Me.買進股數.AutoSize = True
        Me.買進股數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進股數.Location = New System.Drawing.Point(267, 99)
        Me.買進股數.Name = "買進股數"
        Me.買進股數.Size = New System.Drawing.Size(91, 20)
        Me.買進股數.TabIndex = 10
        Me.買進股數.Text = "買進股數"
        Me.買進股數.UseVisualStyleBackColor = True
        '
        '買進單價
        '
        Me.買進單價.AutoSize = True
        Me.買進單價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進單價.Location = New System.Drawing.Point(267, 73)
        Me.買進單價.Name = "買進單價"
        Me.買進單價.Size = New System.Drawing.Size(91, 20)
        Me.買進單價.TabIndex = 9
        Me.買進單價.Text = "買進單價"
        Me.買進單價.UseVisualStyleBackColor = True
        '
        '成交量
        '
        Me.成交量.AutoSize = True
        Me.成交量.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.成交量.Location = New System.Drawing.Point(267, 47)
        Me.成交量.Name = "成交量"
        Me.成交量.Size = New System.Drawing.Size(75, 20)
        Me.成交量.TabIndex = 8
        Me.成交量.Text = "成交量"
        Me.成交量.UseVisualStyleBackColor = True
        '
        '漲跌比率
        '
        Me.漲跌比率.AutoSize = True
        Me.漲跌比率.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.漲跌比率.Location = New System.Drawing.Point(267, 21)
        Me.漲跌比率.Name = "漲跌比率"
        Me.漲跌比率.Size = New System.Drawing.Size(91, 20)
        Me.漲跌比率.TabIndex = 7
        Me.漲跌比率.Text = "漲跌比率"
        Me.漲跌比率.UseVisualStyleBackColor = True
        '
        '漲跌金額
        '
        Me.漲跌金額.AutoSize = True
        Me.漲跌金額.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.漲跌金額.Location = New System.Drawing.Point(19, 151)
        Me.漲跌金額.Name = "漲跌金額"
        Me.漲跌金額.Size = New System.Drawing.Size(91, 20)
        Me.漲跌金額.TabIndex = 6
        Me.漲跌金額.Text = "漲跌金額"
        Me.漲跌金額.UseVisualStyleBackColor = True
        '
        '前日收盤
        '
        Me.前日收盤.AutoSize = True
        Me.前日收盤.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.前日收盤.Location = New System.Drawing.Point(19, 125)
        Me.前日收盤.Name = "前日收盤"
        Me.前日收盤.Size = New System.Drawing.Size(91, 20)
        Me.前日收盤.TabIndex = 5
        Me.前日收盤.Text = "前日收盤"
        Me.前日收盤.UseVisualStyleBackColor = True
        '
        '停損點
        '
        Me.停損點.AutoSize = True
        Me.停損點.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.停損點.Location = New System.Drawing.Point(19, 99)
        Me.停損點.Name = "停損點"
        Me.停損點.Size = New System.Drawing.Size(75, 20)
        Me.停損點.TabIndex = 4
        Me.停損點.Text = "停損點"
        Me.停損點.UseVisualStyleBackColor = True
        '
        '滿足點
        '
        Me.滿足點.AutoSize = True
        Me.滿足點.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.滿足點.Location = New System.Drawing.Point(19, 73)
        Me.滿足點.Name = "滿足點"
        Me.滿足點.Size = New System.Drawing.Size(75, 20)
        Me.滿足點.TabIndex = 3
        Me.滿足點.Text = "滿足點"
        Me.滿足點.UseVisualStyleBackColor = True
        '
        '目前股價
        '
        Me.目前股價.AutoSize = True
        Me.目前股價.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.目前股價.Location = New System.Drawing.Point(19, 47)
        Me.目前股價.Name = "目前股價"
        Me.目前股價.Size = New System.Drawing.Size(91, 20)
        Me.目前股價.TabIndex = 2
        Me.目前股價.Text = "目前股價"
        Me.目前股價.UseVisualStyleBackColor = True
        '
        '股票名稱
        '
        Me.股票名稱.AutoSize = True
        Me.股票名稱.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票名稱.Location = New System.Drawing.Point(19, 21)
        Me.股票名稱.Name = "股票名稱"
        Me.股票名稱.Size = New System.Drawing.Size(91, 20)
        Me.股票名稱.TabIndex = 1
        Me.股票名稱.Text = "股票名稱"
        Me.股票名稱.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(293, 304)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 10
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '存入離開
        '
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(177, 304)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 9
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '系統設定_投資組合顯示欄位設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 349)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "系統設定_投資組合顯示欄位設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "投資組合顯示欄位設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 摘要說明 As System.Windows.Forms.CheckBox
    Friend WithEvents 投資損益 As System.Windows.Forms.CheckBox
    Friend WithEvents 買進股數 As System.Windows.Forms.CheckBox
    Friend WithEvents 買進單價 As System.Windows.Forms.CheckBox
    Friend WithEvents 成交量 As System.Windows.Forms.CheckBox
    Friend WithEvents 漲跌比率 As System.Windows.Forms.CheckBox
    Friend WithEvents 漲跌金額 As System.Windows.Forms.CheckBox
    Friend WithEvents 前日收盤 As System.Windows.Forms.CheckBox
    Friend WithEvents 停損點 As System.Windows.Forms.CheckBox
    Friend WithEvents 滿足點 As System.Windows.Forms.CheckBox
    Friend WithEvents 目前股價 As System.Windows.Forms.CheckBox
    Friend WithEvents 股票名稱 As System.Windows.Forms.CheckBox
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
End Class
