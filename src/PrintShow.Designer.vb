<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintShow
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
        Me.上一頁 = New System.Windows.Forms.Button
        Me.下一頁 = New System.Windows.Forms.Button
        Me.頁數 = New System.Windows.Forms.Label
        Me.列印 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.預覽區 = New System.Windows.Forms.Panel
        Me.預覽頁面 = New System.Windows.Forms.PictureBox
        Me.換算率 = New System.Windows.Forms.TextBox
        Me.PaperType = New System.Windows.Forms.TextBox
        Me.列印文件 = New System.Drawing.Printing.PrintDocument
        Me.預覽區.SuspendLayout()
        CType(Me.預覽頁面, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '上一頁
        '
        Me.上一頁.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.上一頁.Location = New System.Drawing.Point(12, 7)
        Me.上一頁.Name = "上一頁"
        Me.上一頁.Size = New System.Drawing.Size(118, 36)
        Me.上一頁.TabIndex = 0
        Me.上一頁.Text = "上一頁"
        Me.上一頁.UseVisualStyleBackColor = True
        '
        '下一頁
        '
        Me.下一頁.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.下一頁.Location = New System.Drawing.Point(136, 7)
        Me.下一頁.Name = "下一頁"
        Me.下一頁.Size = New System.Drawing.Size(118, 36)
        Me.下一頁.TabIndex = 1
        Me.下一頁.Text = "下一頁"
        Me.下一頁.UseVisualStyleBackColor = True
        '
        '頁數
        '
        Me.頁數.AutoSize = True
        Me.頁數.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.頁數.Location = New System.Drawing.Point(270, 17)
        Me.頁數.Name = "頁數"
        Me.頁數.Size = New System.Drawing.Size(0, 16)
        Me.頁數.TabIndex = 2
        '
        '列印
        '
        Me.列印.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.列印.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.列印.Location = New System.Drawing.Point(774, 7)
        Me.列印.Name = "列印"
        Me.列印.Size = New System.Drawing.Size(118, 36)
        Me.列印.TabIndex = 3
        Me.列印.Text = "列印"
        Me.列印.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Location = New System.Drawing.Point(898, 7)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(118, 36)
        Me.關閉退出.TabIndex = 4
        Me.關閉退出.Text = "關閉退出"
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '預覽區
        '
        Me.預覽區.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.預覽區.AutoScroll = True
        Me.預覽區.BackColor = System.Drawing.Color.Gray
        Me.預覽區.Controls.Add(Me.預覽頁面)
        Me.預覽區.Location = New System.Drawing.Point(0, 50)
        Me.預覽區.Name = "預覽區"
        Me.預覽區.Size = New System.Drawing.Size(1028, 703)
        Me.預覽區.TabIndex = 5
        '
        '預覽頁面
        '
        Me.預覽頁面.BackColor = System.Drawing.Color.White
        Me.預覽頁面.Location = New System.Drawing.Point(10, 10)
        Me.預覽頁面.Name = "預覽頁面"
        Me.預覽頁面.Size = New System.Drawing.Size(1122, 794)
        Me.預覽頁面.TabIndex = 0
        Me.預覽頁面.TabStop = False
        '
        '換算率
        '
        Me.換算率.Location = New System.Drawing.Point(520, 15)
        Me.換算率.Name = "換算率"
        Me.換算率.Size = New System.Drawing.Size(50, 22)
        Me.換算率.TabIndex = 6
        Me.換算率.Text = "15"
        Me.換算率.Visible = False
        '
        'PaperType
        '
        Me.PaperType.Location = New System.Drawing.Point(576, 15)
        Me.PaperType.Name = "PaperType"
        Me.PaperType.Size = New System.Drawing.Size(50, 22)
        Me.PaperType.TabIndex = 7
        Me.PaperType.Visible = False
        '
        'PrintShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.PaperType)
        Me.Controls.Add(Me.換算率)
        Me.Controls.Add(Me.預覽區)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.列印)
        Me.Controls.Add(Me.頁數)
        Me.Controls.Add(Me.下一頁)
        Me.Controls.Add(Me.上一頁)
        Me.Name = "PrintShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "列印預覽"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.預覽區.ResumeLayout(False)
        CType(Me.預覽頁面, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 上一頁 As System.Windows.Forms.Button
    Friend WithEvents 下一頁 As System.Windows.Forms.Button
    Friend WithEvents 頁數 As System.Windows.Forms.Label
    Friend WithEvents 列印 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 預覽區 As System.Windows.Forms.Panel
    Friend WithEvents 預覽頁面 As System.Windows.Forms.PictureBox
    Friend WithEvents 換算率 As System.Windows.Forms.TextBox
    Friend WithEvents PaperType As System.Windows.Forms.TextBox
    Friend WithEvents 列印文件 As System.Drawing.Printing.PrintDocument
End Class
