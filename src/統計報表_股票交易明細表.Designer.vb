<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 統計報表_股票交易明細表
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(統計報表_股票交易明細表))
        Me.Label1 = New System.Windows.Forms.Label
        Me.日期起 = New System.Windows.Forms.MaskedTextBox
        Me.日期止 = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.資料顯示 = New System.Windows.Forms.DataGridView
        Me.資料查詢 = New System.Windows.Forms.Button
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.資料列印 = New System.Windows.Forms.Button
        Me.專案名稱 = New System.Windows.Forms.Label
        Me.檔案對話盒 = New System.Windows.Forms.SaveFileDialog
        Me.股票代號記錄 = New System.Windows.Forms.ListBox
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "交易日期："
        '
        '日期起
        '
        Me.日期起.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.日期起.Location = New System.Drawing.Point(92, 11)
        Me.日期起.Mask = "####/##/##"
        Me.日期起.Name = "日期起"
        Me.日期起.Size = New System.Drawing.Size(122, 27)
        Me.日期起.TabIndex = 0
        Me.日期起.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        '日期止
        '
        Me.日期止.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.日期止.Location = New System.Drawing.Point(250, 11)
        Me.日期止.Mask = "####/##/##"
        Me.日期止.Name = "日期止"
        Me.日期止.Size = New System.Drawing.Size(122, 27)
        Me.日期止.TabIndex = 1
        Me.日期止.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(220, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "～"
        '
        '資料顯示
        '
        Me.資料顯示.AllowUserToAddRows = False
        Me.資料顯示.AllowUserToDeleteRows = False
        Me.資料顯示.AllowUserToResizeRows = False
        Me.資料顯示.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資料顯示.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.資料顯示.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.資料顯示.Location = New System.Drawing.Point(12, 49)
        Me.資料顯示.MultiSelect = False
        Me.資料顯示.Name = "資料顯示"
        Me.資料顯示.ReadOnly = True
        Me.資料顯示.RowHeadersWidth = 30
        Me.資料顯示.RowTemplate.Height = 25
        Me.資料顯示.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.資料顯示.Size = New System.Drawing.Size(1004, 692)
        Me.資料顯示.TabIndex = 22
        '
        '資料查詢
        '
        Me.資料查詢.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資料查詢.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資料查詢.Image = CType(resources.GetObject("資料查詢.Image"), System.Drawing.Image)
        Me.資料查詢.Location = New System.Drawing.Point(650, 7)
        Me.資料查詢.Name = "資料查詢"
        Me.資料查詢.Size = New System.Drawing.Size(118, 36)
        Me.資料查詢.TabIndex = 4
        Me.資料查詢.Text = "   資料查詢"
        Me.資料查詢.UseVisualStyleBackColor = True
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(898, 7)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(118, 36)
        Me.關閉退出.TabIndex = 6
        Me.關閉退出.Text = "   關閉退出"
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '資料列印
        '
        Me.資料列印.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.資料列印.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資料列印.Image = CType(resources.GetObject("資料列印.Image"), System.Drawing.Image)
        Me.資料列印.Location = New System.Drawing.Point(774, 7)
        Me.資料列印.Name = "資料列印"
        Me.資料列印.Size = New System.Drawing.Size(118, 36)
        Me.資料列印.TabIndex = 5
        Me.資料列印.Text = "   資料列印"
        Me.資料列印.UseVisualStyleBackColor = True
        '
        '專案名稱
        '
        Me.專案名稱.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.專案名稱.Location = New System.Drawing.Point(871, 717)
        Me.專案名稱.Name = "專案名稱"
        Me.專案名稱.Size = New System.Drawing.Size(88, 16)
        Me.專案名稱.TabIndex = 377
        Me.專案名稱.Visible = False
        '
        '股票代號記錄
        '
        Me.股票代號記錄.FormattingEnabled = True
        Me.股票代號記錄.ItemHeight = 12
        Me.股票代號記錄.Location = New System.Drawing.Point(791, 181)
        Me.股票代號記錄.Name = "股票代號記錄"
        Me.股票代號記錄.Size = New System.Drawing.Size(143, 100)
        Me.股票代號記錄.TabIndex = 378
        Me.股票代號記錄.Visible = False
        '
        '統計報表_股票交易明細表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 753)
        Me.Controls.Add(Me.股票代號記錄)
        Me.Controls.Add(Me.專案名稱)
        Me.Controls.Add(Me.資料列印)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.資料查詢)
        Me.Controls.Add(Me.資料顯示)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.日期止)
        Me.Controls.Add(Me.日期起)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "統計報表_股票交易明細表"
        Me.ShowInTaskbar = False
        Me.Text = "股票交易明細表"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.資料顯示, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 日期起 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 日期止 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 資料查詢 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 資料列印 As System.Windows.Forms.Button
    Friend WithEvents 專案名稱 As System.Windows.Forms.Label
    Friend WithEvents 檔案對話盒 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents 股票代號記錄 As System.Windows.Forms.ListBox
End Class
