<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 記錄管理_股票代碼新增視窗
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(記錄管理_股票代碼新增視窗))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.股票名稱 = New System.Windows.Forms.TextBox
        Me.股票代號 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.新增加入 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.股票名稱)
        Me.GroupBox1.Controls.Add(Me.股票代號)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(275, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '股票名稱
        '
        Me.股票名稱.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票名稱.Location = New System.Drawing.Point(105, 68)
        Me.股票名稱.Name = "股票名稱"
        Me.股票名稱.Size = New System.Drawing.Size(144, 27)
        Me.股票名稱.TabIndex = 1
        '
        '股票代號
        '
        Me.股票代號.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號.Location = New System.Drawing.Point(105, 29)
        Me.股票代號.Name = "股票代號"
        Me.股票代號.Size = New System.Drawing.Size(144, 27)
        Me.股票代號.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "股票名稱："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "股票代號："
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(176, 124)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 3
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '新增加入
        '
        Me.新增加入.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.新增加入.Image = CType(resources.GetObject("新增加入.Image"), System.Drawing.Image)
        Me.新增加入.Location = New System.Drawing.Point(60, 124)
        Me.新增加入.Name = "新增加入"
        Me.新增加入.Size = New System.Drawing.Size(110, 34)
        Me.新增加入.TabIndex = 2
        Me.新增加入.UseVisualStyleBackColor = True
        '
        '記錄管理_股票代碼新增視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 169)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.新增加入)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "記錄管理_股票代碼新增視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票代碼新增視窗"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 股票名稱 As System.Windows.Forms.TextBox
    Friend WithEvents 股票代號 As System.Windows.Forms.TextBox
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 新增加入 As System.Windows.Forms.Button
End Class
