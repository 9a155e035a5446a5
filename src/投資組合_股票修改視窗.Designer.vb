<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 投資組合_股票修改視窗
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(投資組合_股票修改視窗))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.摘要說明 = New System.Windows.Forms.TextBox
        Me.買進股數 = New System.Windows.Forms.TextBox
        Me.買進股價 = New System.Windows.Forms.TextBox
        Me.停損點 = New System.Windows.Forms.TextBox
        Me.滿足點 = New System.Windows.Forms.TextBox
        Me.股票名稱 = New System.Windows.Forms.TextBox
        Me.股票代號倒三角 = New System.Windows.Forms.Button
        Me.股票代號 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.存入離開 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.投資組合代號 = New System.Windows.Forms.Label
        Me.股票代號記錄 = New System.Windows.Forms.Label
        Me.MAKE_NO = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.摘要說明)
        Me.GroupBox1.Controls.Add(Me.買進股數)
        Me.GroupBox1.Controls.Add(Me.買進股價)
        Me.GroupBox1.Controls.Add(Me.停損點)
        Me.GroupBox1.Controls.Add(Me.滿足點)
        Me.GroupBox1.Controls.Add(Me.股票名稱)
        Me.GroupBox1.Controls.Add(Me.股票代號倒三角)
        Me.GroupBox1.Controls.Add(Me.股票代號)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 165)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '摘要說明
        '
        Me.摘要說明.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.摘要說明.Location = New System.Drawing.Point(101, 122)
        Me.摘要說明.Name = "摘要說明"
        Me.摘要說明.Size = New System.Drawing.Size(313, 27)
        Me.摘要說明.TabIndex = 6
        '
        '買進股數
        '
        Me.買進股數.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進股數.Location = New System.Drawing.Point(310, 90)
        Me.買進股數.Name = "買進股數"
        Me.買進股數.Size = New System.Drawing.Size(104, 27)
        Me.買進股數.TabIndex = 5
        Me.買進股數.Text = "0"
        '
        '買進股價
        '
        Me.買進股價.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.買進股價.Location = New System.Drawing.Point(102, 89)
        Me.買進股價.Name = "買進股價"
        Me.買進股價.Size = New System.Drawing.Size(104, 27)
        Me.買進股價.TabIndex = 4
        Me.買進股價.Text = "0.00"
        '
        '停損點
        '
        Me.停損點.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.停損點.Location = New System.Drawing.Point(310, 57)
        Me.停損點.Name = "停損點"
        Me.停損點.Size = New System.Drawing.Size(104, 27)
        Me.停損點.TabIndex = 3
        Me.停損點.Text = "0.00"
        '
        '滿足點
        '
        Me.滿足點.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.滿足點.Location = New System.Drawing.Point(102, 56)
        Me.滿足點.Name = "滿足點"
        Me.滿足點.Size = New System.Drawing.Size(104, 27)
        Me.滿足點.TabIndex = 2
        Me.滿足點.Text = "0.00"
        '
        '股票名稱
        '
        Me.股票名稱.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票名稱.Location = New System.Drawing.Point(311, 24)
        Me.股票名稱.Name = "股票名稱"
        Me.股票名稱.Size = New System.Drawing.Size(104, 27)
        Me.股票名稱.TabIndex = 1
        '
        '股票代號倒三角
        '
        Me.股票代號倒三角.BackColor = System.Drawing.Color.White
        Me.股票代號倒三角.FlatAppearance.BorderSize = 0
        Me.股票代號倒三角.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.股票代號倒三角.Image = CType(resources.GetObject("股票代號倒三角.Image"), System.Drawing.Image)
        Me.股票代號倒三角.Location = New System.Drawing.Point(187, 25)
        Me.股票代號倒三角.Name = "股票代號倒三角"
        Me.股票代號倒三角.Size = New System.Drawing.Size(18, 25)
        Me.股票代號倒三角.TabIndex = 104
        Me.股票代號倒三角.TabStop = False
        Me.股票代號倒三角.UseVisualStyleBackColor = False
        '
        '股票代號
        '
        Me.股票代號.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號.Location = New System.Drawing.Point(102, 24)
        Me.股票代號.Name = "股票代號"
        Me.股票代號.Size = New System.Drawing.Size(104, 27)
        Me.股票代號.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "摘要說明："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(227, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "買進股數："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "買進股價："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(227, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "停  損  點："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "滿  足  點："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(227, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "股票名稱："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "股票代號："
        '
        '存入離開
        '
        Me.存入離開.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(216, 177)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 8
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(332, 177)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 9
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '投資組合代號
        '
        Me.投資組合代號.AutoSize = True
        Me.投資組合代號.Location = New System.Drawing.Point(10, 177)
        Me.投資組合代號.Name = "投資組合代號"
        Me.投資組合代號.Size = New System.Drawing.Size(77, 12)
        Me.投資組合代號.TabIndex = 10
        Me.投資組合代號.Text = "投資組合代號"
        Me.投資組合代號.Visible = False
        '
        '股票代號記錄
        '
        Me.股票代號記錄.AutoSize = True
        Me.股票代號記錄.Location = New System.Drawing.Point(12, 199)
        Me.股票代號記錄.Name = "股票代號記錄"
        Me.股票代號記錄.Size = New System.Drawing.Size(77, 12)
        Me.股票代號記錄.TabIndex = 11
        Me.股票代號記錄.Text = "股票代號記錄"
        Me.股票代號記錄.Visible = False
        '
        'MAKE_NO
        '
        Me.MAKE_NO.AutoSize = True
        Me.MAKE_NO.Location = New System.Drawing.Point(121, 182)
        Me.MAKE_NO.Name = "MAKE_NO"
        Me.MAKE_NO.Size = New System.Drawing.Size(60, 12)
        Me.MAKE_NO.TabIndex = 12
        Me.MAKE_NO.Text = "MAKE_NO"
        Me.MAKE_NO.Visible = False
        '
        '投資組合_股票修改視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 222)
        Me.Controls.Add(Me.MAKE_NO)
        Me.Controls.Add(Me.股票代號記錄)
        Me.Controls.Add(Me.投資組合代號)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "投資組合_股票修改視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票修改視窗"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 股票代號倒三角 As System.Windows.Forms.Button
    Friend WithEvents 股票代號 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 摘要說明 As System.Windows.Forms.TextBox
    Friend WithEvents 買進股數 As System.Windows.Forms.TextBox
    Friend WithEvents 買進股價 As System.Windows.Forms.TextBox
    Friend WithEvents 停損點 As System.Windows.Forms.TextBox
    Friend WithEvents 滿足點 As System.Windows.Forms.TextBox
    Friend WithEvents 股票名稱 As System.Windows.Forms.TextBox
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 投資組合代號 As System.Windows.Forms.Label
    Friend WithEvents 股票代號記錄 As System.Windows.Forms.Label
    Friend WithEvents MAKE_NO As System.Windows.Forms.Label
End Class
