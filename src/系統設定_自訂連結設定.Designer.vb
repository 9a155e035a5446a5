<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 系統設定_自訂連結設定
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

    '注意: 以下為 Windows Form 設計工具所必要的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(系統設定_自訂連結設定))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.自訂連結8連結 = New System.Windows.Forms.TextBox
        Me.自訂連結10連結 = New System.Windows.Forms.TextBox
        Me.自訂連結10標題 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.自訂連結9連結 = New System.Windows.Forms.TextBox
        Me.自訂連結9標題 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.自訂連結8標題 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.自訂連結7連結 = New System.Windows.Forms.TextBox
        Me.自訂連結7標題 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.自訂連結6連結 = New System.Windows.Forms.TextBox
        Me.自訂連結6標題 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.自訂連結5連結 = New System.Windows.Forms.TextBox
        Me.自訂連結5標題 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.自訂連結4連結 = New System.Windows.Forms.TextBox
        Me.自訂連結4標題 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.自訂連結3連結 = New System.Windows.Forms.TextBox
        Me.自訂連結3標題 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.自訂連結2連結 = New System.Windows.Forms.TextBox
        Me.自訂連結2標題 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.自訂連結1連結 = New System.Windows.Forms.TextBox
        Me.自訂連結1標題 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.關閉退出 = New System.Windows.Forms.Button
        Me.存入離開 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.自訂連結8連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結10連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結10標題)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.自訂連結9連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結9標題)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.自訂連結8標題)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.自訂連結7連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結7標題)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.自訂連結6連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結6標題)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.自訂連結5連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結5標題)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.自訂連結4連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結4標題)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.自訂連結3連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結3標題)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.自訂連結2連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結2標題)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.自訂連結1連結)
        Me.GroupBox1.Controls.Add(Me.自訂連結1標題)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(989, 389)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        '自訂連結8連結
        '
        Me.自訂連結8連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結8連結.Location = New System.Drawing.Point(689, 196)
        Me.自訂連結8連結.Name = "自訂連結8連結"
        Me.自訂連結8連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結8連結.TabIndex = 15
        '
        '自訂連結10連結
        '
        Me.自訂連結10連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結10連結.Location = New System.Drawing.Point(689, 335)
        Me.自訂連結10連結.Name = "自訂連結10連結"
        Me.自訂連結10連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結10連結.TabIndex = 19
        '
        '自訂連結10標題
        '
        Me.自訂連結10標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結10標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結10標題.Location = New System.Drawing.Point(689, 302)
        Me.自訂連結10標題.Name = "自訂連結10標題"
        Me.自訂連結10標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結10標題.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.Location = New System.Drawing.Point(508, 338)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 16)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "自訂連結 10 連接網址："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.Location = New System.Drawing.Point(508, 305)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(184, 16)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "自訂連結 10 標題名稱："
        '
        '自訂連結9連結
        '
        Me.自訂連結9連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結9連結.Location = New System.Drawing.Point(689, 266)
        Me.自訂連結9連結.Name = "自訂連結9連結"
        Me.自訂連結9連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結9連結.TabIndex = 17
        '
        '自訂連結9標題
        '
        Me.自訂連結9標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結9標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結9標題.Location = New System.Drawing.Point(689, 233)
        Me.自訂連結9標題.Name = "自訂連結9標題"
        Me.自訂連結9標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結9標題.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(508, 269)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 16)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "自訂連結 09 連接網址："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.Location = New System.Drawing.Point(508, 236)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 16)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "自訂連結 09 標題名稱："
        '
        '自訂連結8標題
        '
        Me.自訂連結8標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結8標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結8標題.Location = New System.Drawing.Point(689, 163)
        Me.自訂連結8標題.Name = "自訂連結8標題"
        Me.自訂連結8標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結8標題.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.Location = New System.Drawing.Point(508, 199)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "自訂連結 08 連接網址："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label16.Location = New System.Drawing.Point(508, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(184, 16)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "自訂連結 08 標題名稱："
        '
        '自訂連結7連結
        '
        Me.自訂連結7連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結7連結.Location = New System.Drawing.Point(689, 127)
        Me.自訂連結7連結.Name = "自訂連結7連結"
        Me.自訂連結7連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結7連結.TabIndex = 13
        '
        '自訂連結7標題
        '
        Me.自訂連結7標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結7標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結7標題.Location = New System.Drawing.Point(689, 94)
        Me.自訂連結7標題.Name = "自訂連結7標題"
        Me.自訂連結7標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結7標題.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.Location = New System.Drawing.Point(508, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(184, 16)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "自訂連結 07 連接網址："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label18.Location = New System.Drawing.Point(508, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(184, 16)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "自訂連結 07 標題名稱："
        '
        '自訂連結6連結
        '
        Me.自訂連結6連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結6連結.Location = New System.Drawing.Point(689, 58)
        Me.自訂連結6連結.Name = "自訂連結6連結"
        Me.自訂連結6連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結6連結.TabIndex = 11
        '
        '自訂連結6標題
        '
        Me.自訂連結6標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結6標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結6標題.Location = New System.Drawing.Point(689, 25)
        Me.自訂連結6標題.Name = "自訂連結6標題"
        Me.自訂連結6標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結6標題.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label19.Location = New System.Drawing.Point(508, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(184, 16)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "自訂連結 06 連接網址："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label20.Location = New System.Drawing.Point(508, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(184, 16)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "自訂連結 06 標題名稱："
        '
        '自訂連結5連結
        '
        Me.自訂連結5連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結5連結.Location = New System.Drawing.Point(200, 335)
        Me.自訂連結5連結.Name = "自訂連結5連結"
        Me.自訂連結5連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結5連結.TabIndex = 9
        '
        '自訂連結5標題
        '
        Me.自訂連結5標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結5標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結5標題.Location = New System.Drawing.Point(200, 302)
        Me.自訂連結5標題.Name = "自訂連結5標題"
        Me.自訂連結5標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結5標題.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "自訂連結 05 連接網址："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 305)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(184, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "自訂連結 05 標題名稱："
        '
        '自訂連結4連結
        '
        Me.自訂連結4連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結4連結.Location = New System.Drawing.Point(200, 266)
        Me.自訂連結4連結.Name = "自訂連結4連結"
        Me.自訂連結4連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結4連結.TabIndex = 7
        '
        '自訂連結4標題
        '
        Me.自訂連結4標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結4標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結4標題.Location = New System.Drawing.Point(200, 233)
        Me.自訂連結4標題.Name = "自訂連結4標題"
        Me.自訂連結4標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結4標題.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "自訂連結 04 連接網址："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(184, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "自訂連結 04 標題名稱："
        '
        '自訂連結3連結
        '
        Me.自訂連結3連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結3連結.Location = New System.Drawing.Point(200, 196)
        Me.自訂連結3連結.Name = "自訂連結3連結"
        Me.自訂連結3連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結3連結.TabIndex = 5
        '
        '自訂連結3標題
        '
        Me.自訂連結3標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結3標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結3標題.Location = New System.Drawing.Point(200, 163)
        Me.自訂連結3標題.Name = "自訂連結3標題"
        Me.自訂連結3標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結3標題.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "自訂連結 03 連接網址："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "自訂連結 03 標題名稱："
        '
        '自訂連結2連結
        '
        Me.自訂連結2連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結2連結.Location = New System.Drawing.Point(200, 127)
        Me.自訂連結2連結.Name = "自訂連結2連結"
        Me.自訂連結2連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結2連結.TabIndex = 3
        '
        '自訂連結2標題
        '
        Me.自訂連結2標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結2標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結2標題.Location = New System.Drawing.Point(200, 94)
        Me.自訂連結2標題.Name = "自訂連結2標題"
        Me.自訂連結2標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結2標題.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "自訂連結 02 連接網址："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "自訂連結 02 標題名稱："
        '
        '自訂連結1連結
        '
        Me.自訂連結1連結.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結1連結.Location = New System.Drawing.Point(200, 58)
        Me.自訂連結1連結.Name = "自訂連結1連結"
        Me.自訂連結1連結.Size = New System.Drawing.Size(289, 27)
        Me.自訂連結1連結.TabIndex = 1
        '
        '自訂連結1標題
        '
        Me.自訂連結1標題.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.自訂連結1標題.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.自訂連結1標題.Location = New System.Drawing.Point(200, 25)
        Me.自訂連結1標題.Name = "自訂連結1標題"
        Me.自訂連結1標題.Size = New System.Drawing.Size(134, 27)
        Me.自訂連結1標題.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "自訂連結 01 連接網址："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "自訂連結 01 標題名稱："
        '
        '關閉退出
        '
        Me.關閉退出.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.關閉退出.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.關閉退出.Image = CType(resources.GetObject("關閉退出.Image"), System.Drawing.Image)
        Me.關閉退出.Location = New System.Drawing.Point(891, 401)
        Me.關閉退出.Name = "關閉退出"
        Me.關閉退出.Size = New System.Drawing.Size(110, 34)
        Me.關閉退出.TabIndex = 11
        Me.關閉退出.UseVisualStyleBackColor = True
        '
        '存入離開
        '
        Me.存入離開.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存入離開.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存入離開.Image = CType(resources.GetObject("存入離開.Image"), System.Drawing.Image)
        Me.存入離開.Location = New System.Drawing.Point(775, 401)
        Me.存入離開.Name = "存入離開"
        Me.存入離開.Size = New System.Drawing.Size(110, 34)
        Me.存入離開.TabIndex = 10
        Me.存入離開.UseVisualStyleBackColor = True
        '
        '系統設定_自訂連結設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 445)
        Me.Controls.Add(Me.關閉退出)
        Me.Controls.Add(Me.存入離開)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "系統設定_自訂連結設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自訂連結設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 自訂連結8連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結10連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結10標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結9連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結9標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結8標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結7連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結7標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結6連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結6標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結5連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結5標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結4連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結4標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結3連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結3標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結2連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結2標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 自訂連結1連結 As System.Windows.Forms.TextBox
    Friend WithEvents 自訂連結1標題 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 存入離開 As System.Windows.Forms.Button
End Class
