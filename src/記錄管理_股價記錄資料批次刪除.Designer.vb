<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 記錄管理_股價記錄資料批次刪除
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(記錄管理_股價記錄資料批次刪除))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.終止日期 = New System.Windows.Forms.MaskedTextBox
        Me.起始日期 = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.資料刪除 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.股票代號記錄 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.終止日期)
        Me.GroupBox1.Controls.Add(Me.起始日期)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(441, 132)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(22, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "註：因股價記錄資料過大，故建議保留近期的資料即可"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(264, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "～"
        '
        '終止日期
        '
        Me.終止日期.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.終止日期.Location = New System.Drawing.Point(293, 36)
        Me.終止日期.Mask = "####/##/##"
        Me.終止日期.Name = "終止日期"
        Me.終止日期.Size = New System.Drawing.Size(104, 27)
        Me.終止日期.TabIndex = 1
        '
        '起始日期
        '
        Me.起始日期.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.起始日期.Location = New System.Drawing.Point(154, 36)
        Me.起始日期.Mask = "####/##/##"
        Me.起始日期.Name = "起始日期"
        Me.起始日期.Size = New System.Drawing.Size(104, 27)
        Me.起始日期.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "請輸入日期範圍："
        '
        '資料刪除
        '
        Me.資料刪除.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資料刪除.Image = CType(resources.GetObject("資料刪除.Image"), System.Drawing.Image)
        Me.資料刪除.Location = New System.Drawing.Point(227, 144)
        Me.資料刪除.Name = "資料刪除"
        Me.資料刪除.Size = New System.Drawing.Size(110, 34)
        Me.資料刪除.TabIndex = 6
        Me.資料刪除.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(343, 144)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 7
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '股票代號記錄
        '
        Me.股票代號記錄.AutoSize = True
        Me.股票代號記錄.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號記錄.Location = New System.Drawing.Point(12, 153)
        Me.股票代號記錄.Name = "股票代號記錄"
        Me.股票代號記錄.Size = New System.Drawing.Size(104, 16)
        Me.股票代號記錄.TabIndex = 8
        Me.股票代號記錄.Text = "股票代號記錄"
        Me.股票代號記錄.Visible = False
        '
        '記錄管理_股價記錄資料批次刪除
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 191)
        Me.Controls.Add(Me.股票代號記錄)
        Me.Controls.Add(Me.資料刪除)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "記錄管理_股價記錄資料批次刪除"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股價記錄資料批次刪除"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 終止日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 起始日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 資料刪除 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 股票代號記錄 As System.Windows.Forms.Label
End Class
