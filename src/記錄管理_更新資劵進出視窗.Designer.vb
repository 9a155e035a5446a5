<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 記錄管理_更新資劵進出視窗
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(記錄管理_更新資劵進出視窗))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.終止日期 = New System.Windows.Forms.MaskedTextBox
        Me.起始日期 = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.開始更新 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.股票代號記錄 = New System.Windows.Forms.Label
        Me.不更新權證股價資料 = New System.Windows.Forms.CheckBox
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
        Me.GroupBox1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "更新資劵進出日期範圍輸入"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(31, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(376, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "股價更新來源：台灣證劵交易所，證券櫃檯買賣中心"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(273, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "～"
        '
        '終止日期
        '
        Me.終止日期.Location = New System.Drawing.Point(302, 35)
        Me.終止日期.Mask = "####/##/##"
        Me.終止日期.Name = "終止日期"
        Me.終止日期.Size = New System.Drawing.Size(104, 27)
        Me.終止日期.TabIndex = 2
        Me.終止日期.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        '起始日期
        '
        Me.起始日期.Location = New System.Drawing.Point(163, 35)
        Me.起始日期.Mask = "####/##/##"
        Me.起始日期.Name = "起始日期"
        Me.起始日期.Size = New System.Drawing.Size(104, 27)
        Me.起始日期.TabIndex = 1
        Me.起始日期.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "請輸入日期範圍："
        '
        '開始更新
        '
        Me.開始更新.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.開始更新.Image = CType(resources.GetObject("開始更新.Image"), System.Drawing.Image)
        Me.開始更新.Location = New System.Drawing.Point(221, 140)
        Me.開始更新.Name = "開始更新"
        Me.開始更新.Size = New System.Drawing.Size(110, 34)
        Me.開始更新.TabIndex = 4
        Me.開始更新.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(337, 140)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 5
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '股票代號記錄
        '
        Me.股票代號記錄.AutoSize = True
        Me.股票代號記錄.Location = New System.Drawing.Point(12, 137)
        Me.股票代號記錄.Name = "股票代號記錄"
        Me.股票代號記錄.Size = New System.Drawing.Size(0, 12)
        Me.股票代號記錄.TabIndex = 6
        Me.股票代號記錄.Visible = False
        '
        '不更新權證股價資料
        '
        Me.不更新權證股價資料.AutoSize = True
        Me.不更新權證股價資料.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.不更新權證股價資料.ForeColor = System.Drawing.Color.Brown
        Me.不更新權證股價資料.Location = New System.Drawing.Point(12, 148)
        Me.不更新權證股價資料.Name = "不更新權證股價資料"
        Me.不更新權證股價資料.Size = New System.Drawing.Size(171, 20)
        Me.不更新權證股價資料.TabIndex = 8
        Me.不更新權證股價資料.Text = "不更新權證股價資料"
        Me.不更新權證股價資料.UseVisualStyleBackColor = True
        '
        '記錄管理_更新資劵進出視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 183)
        Me.Controls.Add(Me.不更新權證股價資料)
        Me.Controls.Add(Me.股票代號記錄)
        Me.Controls.Add(Me.開始更新)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "記錄管理_更新資劵進出視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "資劵進出資料更新"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 終止日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 起始日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 開始更新 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 股票代號記錄 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 不更新權證股價資料 As System.Windows.Forms.CheckBox
End Class
