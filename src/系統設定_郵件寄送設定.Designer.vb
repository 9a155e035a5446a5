<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 系統設定_郵件寄送設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(系統設定_郵件寄送設定))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.收件者信箱5設定 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.收件者信箱4設定 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.收件者信箱3設定 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.收件者信箱2設定 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.收件者信箱1設定 = New System.Windows.Forms.TextBox
        Me.寄件者伺服器設定 = New System.Windows.Forms.TextBox
        Me.寄件者信箱設定 = New System.Windows.Forms.TextBox
        Me.寄件者名稱設定 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.郵件通知 = New System.Windows.Forms.CheckBox
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.存入離開 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.郵件通知)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(471, 318)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.收件者信箱5設定)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.收件者信箱4設定)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.收件者信箱3設定)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.收件者信箱2設定)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.收件者信箱1設定)
        Me.GroupBox2.Controls.Add(Me.寄件者伺服器設定)
        Me.GroupBox2.Controls.Add(Me.寄件者信箱設定)
        Me.GroupBox2.Controls.Add(Me.寄件者名稱設定)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(15, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(435, 240)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "郵件主機設定"
        '
        '收件者信箱5設定
        '
        Me.收件者信箱5設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收件者信箱5設定.Location = New System.Drawing.Point(139, 195)
        Me.收件者信箱5設定.Name = "收件者信箱5設定"
        Me.收件者信箱5設定.Size = New System.Drawing.Size(273, 27)
        Me.收件者信箱5設定.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "收件者信箱5："
        '
        '收件者信箱4設定
        '
        Me.收件者信箱4設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收件者信箱4設定.Location = New System.Drawing.Point(139, 162)
        Me.收件者信箱4設定.Name = "收件者信箱4設定"
        Me.收件者信箱4設定.Size = New System.Drawing.Size(273, 27)
        Me.收件者信箱4設定.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "收件者信箱4："
        '
        '收件者信箱3設定
        '
        Me.收件者信箱3設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收件者信箱3設定.Location = New System.Drawing.Point(140, 129)
        Me.收件者信箱3設定.Name = "收件者信箱3設定"
        Me.收件者信箱3設定.Size = New System.Drawing.Size(273, 27)
        Me.收件者信箱3設定.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "收件者信箱3："
        '
        '收件者信箱2設定
        '
        Me.收件者信箱2設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收件者信箱2設定.Location = New System.Drawing.Point(139, 96)
        Me.收件者信箱2設定.Name = "收件者信箱2設定"
        Me.收件者信箱2設定.Size = New System.Drawing.Size(273, 27)
        Me.收件者信箱2設定.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "收件者信箱2："
        '
        '收件者信箱1設定
        '
        Me.收件者信箱1設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.收件者信箱1設定.Location = New System.Drawing.Point(139, 63)
        Me.收件者信箱1設定.Name = "收件者信箱1設定"
        Me.收件者信箱1設定.Size = New System.Drawing.Size(273, 27)
        Me.收件者信箱1設定.TabIndex = 7
        '
        '寄件者伺服器設定
        '
        Me.寄件者伺服器設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.寄件者伺服器設定.Location = New System.Drawing.Point(125, 317)
        Me.寄件者伺服器設定.Name = "寄件者伺服器設定"
        Me.寄件者伺服器設定.Size = New System.Drawing.Size(272, 27)
        Me.寄件者伺服器設定.TabIndex = 6
        Me.寄件者伺服器設定.Text = "msa.hinet.net"
        Me.寄件者伺服器設定.Visible = False
        '
        '寄件者信箱設定
        '
        Me.寄件者信箱設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.寄件者信箱設定.Location = New System.Drawing.Point(108, 284)
        Me.寄件者信箱設定.Name = "寄件者信箱設定"
        Me.寄件者信箱設定.Size = New System.Drawing.Size(289, 27)
        Me.寄件者信箱設定.TabIndex = 5
        Me.寄件者信箱設定.Text = "notify@mail.example"
        Me.寄件者信箱設定.Visible = False
        '
        '寄件者名稱設定
        '
        Me.寄件者名稱設定.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.寄件者名稱設定.Location = New System.Drawing.Point(123, 30)
        Me.寄件者名稱設定.Name = "寄件者名稱設定"
        Me.寄件者名稱設定.Size = New System.Drawing.Size(289, 27)
        Me.寄件者名稱設定.TabIndex = 4
        Me.寄件者名稱設定.Text = "股票通"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "收件者信箱1："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "寄件者伺服器："
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 287)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "寄件者信箱："
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "寄件者名稱："
        '
        '郵件通知
        '
        Me.郵件通知.AutoSize = True
        Me.郵件通知.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.郵件通知.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.郵件通知.Location = New System.Drawing.Point(15, 21)
        Me.郵件通知.Name = "郵件通知"
        Me.郵件通知.Size = New System.Drawing.Size(443, 20)
        Me.郵件通知.TabIndex = 0
        Me.郵件通知.Text = "當目前股價 低於停損點 或 高於滿足點 時使用郵件通知我"
        Me.郵件通知.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(373, 331)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 11
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '存入離開
        '
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(257, 331)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 10
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '系統設定_郵件寄送設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 374)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "系統設定_郵件寄送設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "郵件寄送設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 郵件通知 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 寄件者名稱設定 As System.Windows.Forms.TextBox
    Friend WithEvents 寄件者信箱設定 As System.Windows.Forms.TextBox
    Friend WithEvents 收件者信箱1設定 As System.Windows.Forms.TextBox
    Friend WithEvents 寄件者伺服器設定 As System.Windows.Forms.TextBox
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
    Friend WithEvents 收件者信箱5設定 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 收件者信箱4設定 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 收件者信箱3設定 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 收件者信箱2設定 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
