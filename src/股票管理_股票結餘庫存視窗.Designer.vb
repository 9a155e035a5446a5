<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 股票管理_股票結餘庫存視窗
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
    '可以使用 Windows Form 設計工具進行修改
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(股票管理_股票結餘庫存視窗))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.股票名稱 = New System.Windows.Forms.Label
        Me.股票代號 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.取消 = New System.Windows.Forms.Button
        Me.確定 = New System.Windows.Forms.Button
        Me.不列入計算單號 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.股票名稱)
        Me.GroupBox1.Controls.Add(Me.股票代號)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.資料顯示)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(731, 351)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '股票名稱
        '
        Me.股票名稱.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票名稱.Location = New System.Drawing.Point(322, 27)
        Me.股票名稱.Name = "股票名稱"
        Me.股票名稱.Size = New System.Drawing.Size(88, 16)
        Me.股票名稱.TabIndex = 5
        '
        '股票代號
        '
        Me.股票代號.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號.Location = New System.Drawing.Point(101, 27)
        Me.股票代號.Name = "股票代號"
        Me.股票代號.Size = New System.Drawing.Size(88, 16)
        Me.股票代號.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(239, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "股票名稱："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "股票代號："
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
        Me.資料顯示.Location = New System.Drawing.Point(17, 56)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 24
        Me.資料顯示.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(698, 280)
        Me.資料顯示.TabIndex = 1
        '
        '取消
        '
        Me.取消.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.取消.Image = CType(resources.GetObject("取消.Image"), System.Drawing.Image)
        Me.取消.Location = New System.Drawing.Point(652, 363)
        Me.取消.Name = "取消"
        Me.取消.Size = New System.Drawing.Size(91, 30)
        Me.取消.TabIndex = 11
        Me.取消.UseVisualStyleBackColor = True
        '
        '確定
        '
        Me.確定.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.確定.Image = CType(resources.GetObject("確定.Image"), System.Drawing.Image)
        Me.確定.Location = New System.Drawing.Point(555, 364)
        Me.確定.Name = "確定"
        Me.確定.Size = New System.Drawing.Size(91, 30)
        Me.確定.TabIndex = 10
        Me.確定.UseVisualStyleBackColor = True
        '
        '不列入計算單號
        '
        Me.不列入計算單號.AutoSize = True
        Me.不列入計算單號.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.不列入計算單號.Location = New System.Drawing.Point(9, 377)
        Me.不列入計算單號.Name = "不列入計算單號"
        Me.不列入計算單號.Size = New System.Drawing.Size(120, 16)
        Me.不列入計算單號.TabIndex = 12
        Me.不列入計算單號.Text = "不列入計算單號"
        Me.不列入計算單號.Visible = False
        '
        '股票管理_股票結餘庫存視窗
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 404)
        Me.Controls.Add(Me.不列入計算單號)
        Me.Controls.Add(Me.取消)
        Me.Controls.Add(Me.確定)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "股票管理_股票結餘庫存視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票結餘庫存視窗"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 股票名稱 As System.Windows.Forms.Label
    Friend WithEvents 股票代號 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 取消 As System.Windows.Forms.Button
    Friend WithEvents 確定 As System.Windows.Forms.Button
    Friend WithEvents 不列入計算單號 As System.Windows.Forms.Label
End Class
