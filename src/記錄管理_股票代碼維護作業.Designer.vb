<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 記錄管理_股票代碼維護作業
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(記錄管理_股票代碼維護作業))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.股票代號查詢 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.刪除股票 = New System.Windows.Forms.Button
        Me.修改股票 = New System.Windows.Forms.Button
        Me.新增股票 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.股票代號查詢)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.資料顯示)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 334)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '股票代號查詢
        '
        Me.股票代號查詢.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.股票代號查詢.Location = New System.Drawing.Point(180, 14)
        Me.股票代號查詢.Name = "股票代號查詢"
        Me.股票代號查詢.Size = New System.Drawing.Size(119, 27)
        Me.股票代號查詢.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 3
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
        Me.資料顯示.Location = New System.Drawing.Point(15, 50)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 24
        Me.資料顯示.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(284, 270)
        Me.資料顯示.TabIndex = 1
        '
        '關閉退出
        '
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(333, 303)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 12
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '刪除股票
        '
        Me.刪除股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.刪除股票.Image = CType(resources.GetObject("刪除股票.Image"), System.Drawing.Image)
        Me.刪除股票.Location = New System.Drawing.Point(333, 94)
        Me.刪除股票.Name = "刪除股票"
        Me.刪除股票.Size = New System.Drawing.Size(110, 34)
        Me.刪除股票.TabIndex = 64
        Me.刪除股票.UseVisualStyleBackColor = True
        '
        '修改股票
        '
        Me.修改股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.修改股票.Image = CType(resources.GetObject("修改股票.Image"), System.Drawing.Image)
        Me.修改股票.Location = New System.Drawing.Point(333, 53)
        Me.修改股票.Name = "修改股票"
        Me.修改股票.Size = New System.Drawing.Size(110, 34)
        Me.修改股票.TabIndex = 63
        Me.修改股票.UseVisualStyleBackColor = True
        '
        '新增股票
        '
        Me.新增股票.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.新增股票.Image = CType(resources.GetObject("新增股票.Image"), System.Drawing.Image)
        Me.新增股票.Location = New System.Drawing.Point(333, 12)
        Me.新增股票.Name = "新增股票"
        Me.新增股票.Size = New System.Drawing.Size(110, 34)
        Me.新增股票.TabIndex = 62
        Me.新增股票.UseVisualStyleBackColor = True
        '
        '記錄管理_股票代碼維護作業
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 349)
        Me.Controls.Add(Me.刪除股票)
        Me.Controls.Add(Me.修改股票)
        Me.Controls.Add(Me.新增股票)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "記錄管理_股票代碼維護作業"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "股票代碼維護作業"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 刪除股票 As System.Windows.Forms.Button
    Friend WithEvents 修改股票 As System.Windows.Forms.Button
    Friend WithEvents 新增股票 As System.Windows.Forms.Button
    Friend WithEvents 股票代號查詢 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
