<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 視窗管理_股票代碼視窗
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(視窗管理_股票代碼視窗))
        Me.取消 = New System.Windows.Forms.Button
        Me.確定 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.股票代號查詢 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.查詢條件 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '取消
        '
        Me.取消.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.取消.Image = CType(resources.GetObject("取消.Image"), System.Drawing.Image)
        Me.取消.Location = New System.Drawing.Point(287, 322)
        Me.取消.Name = "取消"
        Me.取消.Size = New System.Drawing.Size(91, 30)
        Me.取消.TabIndex = 9
        Me.取消.UseVisualStyleBackColor = True
        '
        '確定
        '
        Me.確定.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.確定.Image = CType(resources.GetObject("確定.Image"), System.Drawing.Image)
        Me.確定.Location = New System.Drawing.Point(190, 322)
        Me.確定.Name = "確定"
        Me.確定.Size = New System.Drawing.Size(91, 30)
        Me.確定.TabIndex = 8
        Me.確定.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.股票代號查詢)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.資料顯示)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 308)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        '股票代號查詢
        '
        Me.股票代號查詢.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號查詢.Location = New System.Drawing.Point(174, 15)
        Me.股票代號查詢.Name = "股票代號查詢"
        Me.股票代號查詢.Size = New System.Drawing.Size(180, 27)
        Me.股票代號查詢.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "股票代號／名稱查詢："
        '
        '資料顯示
        '
        Me.資料顯示.AllowUserToAddRows = False
        Me.資料顯示.AllowUserToDeleteRows = False
        Me.資料顯示.AllowUserToResizeColumns = False
        Me.資料顯示.AllowUserToResizeRows = False
        Me.資料顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資料顯示.ColumnHeadersHeight = 28
        Me.資料顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.資料顯示.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "細明體", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.資料顯示.Font = My.MySettings.Default.細明體
        Me.資料顯示.Location = New System.Drawing.Point(10, 51)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 24
        Me.資料顯示.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(344, 246)
        Me.資料顯示.TabIndex = 0
        '
        '查詢條件
        '
        Me.查詢條件.Location = New System.Drawing.Point(16, 325)
        Me.查詢條件.Name = "查詢條件"
        Me.查詢條件.Size = New System.Drawing.Size(110, 27)
        Me.查詢條件.TabIndex = 10
        Me.查詢條件.Visible = False
        '
        '視窗管理_股票代碼視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 364)
        Me.Controls.Add(Me.查詢條件)
        Me.Controls.Add(Me.取消)
        Me.Controls.Add(Me.確定)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "視窗管理_股票代碼視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票代碼視窗"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 取消 As System.Windows.Forms.Button
    Friend WithEvents 確定 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 股票代號查詢 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 查詢條件 As System.Windows.Forms.Label

End Class
