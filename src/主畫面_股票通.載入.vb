' Prepares the main stock-management form when it loads. It opens connections to two Access
' database files in the program folder and reads user settings through GetSystemSet. Those
' settings choose fonts, control positions, grid columns and tab captions, and fill fields the
' rest of the partial class shares, such as fee and tax rates, the refresh interval and the mail
' values. Once the grids are built it runs the resize, column-visibility and list-loading helpers,
' then checks a registry serial to set the window title. For registered copies with the prompt
' turned on, it offers the price-update dialog when stored prices are older than today.
' Connections must be open, and grid columns must exist, before anything addresses them by name.
Imports System.Data.OleDb

Imports System.Net.Mail

Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once on the form's Load event, strictly top to bottom. Nothing here catches exceptions,
    ''' so a missing database file, a non-numeric stored setting or a failed query stops the
    ''' remaining setup.
    ''' </summary>
    Private Sub 主畫面_股票通_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '建立EXCEL檔案資料庫連結

        Dim MyKey As Object
        Dim ChkBox As MsgBoxStyle = MsgBoxStyle.YesNo
        ' Holds the newest STOCK_DATE as trimmed text, or an empty string when STOCK_RECORD has no
        ' rows.
        Dim MyString As String

        Dim MyCommand As OleDbCommand
        ' NowUpdDate is the current date from Module1.GetNowDate. FoundData set to True means the
        ' stale-data prompt is skipped.
        Dim MyReader As OleDbDataReader, NowUpdDate As String, FoundData As Boolean
        ' Receives the stock code of the selected portfolio row after the update dialog closes.
        Dim 功能查詢股票代號 As String


        ' The path is trimmed and forced to end in a backslash, so file names can be appended
        ' directly; for example C:\App becomes C:\App\.
        AppPath = Trim(Application.StartupPath)
        If StrRight(AppPath, 1) <> "\" Then AppPath = AppPath + "\"
        ' The Jet 4.0 OLE DB provider opens .mdb files. conn is reused and overwritten for each
        ' connection string in turn.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Trim(AppPath) + "StockData.mdb"
        DataDB = New OleDbConnection(conn)
        ' DataDB is the connection the STOCK_RECORD date query below runs on, so it must be open
        ' before the registration branch.
        DataDB.Open()

        ' MyDataDB and MyDataDB2 both point at StockData2.mdb, so that file gets two independent
        ' open connections.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Trim(AppPath) + "StockData2.mdb"
        MyDataDB = New OleDbConnection(conn)
        MyDataDB.Open()

        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Trim(AppPath) + "StockData2.mdb"
        MyDataDB2 = New OleDbConnection(conn)
        MyDataDB2.Open()
        產生郵件傳送日期欄位()
        '--------------------------------------------------
        顯示字體大小 = Trim(GetSystemSet("顯示字體大小", "大"))
        低abcde = CVal(GetSystemSet("低abcde", "200"))
        ' 顯示字體大小 defaults to "大". This block and the next only act on exactly "大" or "小", so any
        ' other stored value leaves these controls with their designer fonts.
        If Trim(顯示字體大小) = "大" Then
            投資組合顯示.Font = New Font("細明體", 12)
            '股價記錄-----
            歷史股價.Font = New Font("細明體", 12)
            '資劵交易顯示-----
            資劵進出顯示.Font = New Font("細明體", 12)
            功能頁簽.Font = New Font("細明體", 12)
            投資組合框.Font = New Font("細明體", 12)
            資劵進出.Font = New Font("細明體", 12)
        End If
        ' 9-point counterpart of the block above for the same six controls.
        If Trim(顯示字體大小) = "小" Then
            投資組合顯示.Font = New Font("細明體", 9)
            '股價記錄-----
            歷史股價.Font = New Font("細明體", 9)
            '資劵交易顯示-----
            資劵進出顯示.Font = New Font("細明體", 9)
            功能頁簽.Font = New Font("細明體", 9)
            投資組合框.Font = New Font("細明體", 9)
            資劵進出.Font = New Font("細明體", 9)
        End If
        ' Unlike the blocks above, this one uses Else, so any value other than "大" gets the
        ' 9-point layout. Positions shift to fit the font: 起始日期 sits at 143 with the large font
        ' and at 108 otherwise, and 讀取 at 399 versus 359.
        If Trim(顯示字體大小) = "大" Then
            歷史股價讀取標題.Font = New Font("細明體", 12)
            起始日期.Font = New Font("細明體", 12)
            日期範圍標題.Font = New Font("細明體", 12)
            終止日期.Font = New Font("細明體", 12)
            讀取.Font = New Font("細明體", 12)
            歷史股價讀取標題.Left = 6
            歷史股價讀取標題.Top = 11
            起始日期.Left = 143
            終止日期.Left = 286
            日期範圍標題.Left = 256
            讀取.Top = 5
            讀取.Left = 399
        Else

            歷史股價讀取標題.Font = New Font("細明體", 9)
            起始日期.Font = New Font("細明體", 9)
            日期範圍標題.Font = New Font("細明體", 9)
            終止日期.Font = New Font("細明體", 9)
            讀取.Font = New Font("細明體", 9)
            歷史股價讀取標題.Left = 6
            歷史股價讀取標題.Top = 11
            起始日期.Left = 108
            日期範圍標題.Left = 222
            終止日期.Left = 245
            讀取.Top = 3
            讀取.Left = 359
        End If
        '--------------------------------------------------

        立即讀取歷史股價 = GetSystemSet("讀取歷史股價", "是")
        自動更新股價提示 = GetSystemSet("自動更新股價提示", "否")

        '------------------------------------------
        投資組合顯示.Columns.Add("MAKE_NO", "MAKE_NO")
        投資組合顯示.Columns.Add("股票代號", "股票代號")
        投資組合顯示.Columns.Add("股票名稱", "股票名稱")
        投資組合顯示.Columns.Add("目前股價", "目前股價")
        投資組合顯示.Columns.Add("最大值", "最大值")
        投資組合顯示.Columns.Add("最小值", "最小值")
        投資組合顯示.Columns.Add("低a點", "低 a 點")
        投資組合顯示.Columns.Add("低b點", "低 b 點")
        投資組合顯示.Columns.Add("低c點", "低 c 點")
        投資組合顯示.Columns.Add("低d點", "低 d 點")
        投資組合顯示.Columns.Add("低e點", "低 e 點")
        投資組合顯示.Columns.Add("滿足點", "滿足點")
        投資組合顯示.Columns.Add("停損點", "停損點")
        投資組合顯示.Columns.Add("前日收盤", "前日收盤")
        投資組合顯示.Columns.Add("漲跌", "漲跌")
        投資組合顯示.Columns.Add("漲跌比率", "漲跌比率")
        ' Either branch names the column 成交量, and only the header text differs, so code that
        ' addresses the column by name works in both cases. The default equals the compared text,
        ' so with no stored setting the header reads 單量.
        If Trim(GetSystemSet("即時股價更新位置", "HINET 理財網")) = "HINET 理財網" Then
            投資組合顯示.Columns.Add("成交量", "單量")
        Else
            投資組合顯示.Columns.Add("成交量", "成交量")
        End If
        投資組合顯示.Columns.Add("買進單價", "買進單價")
        投資組合顯示.Columns.Add("買進股數", "買進股數")
        投資組合顯示.Columns.Add("投資損益", "投資損益")
        投資組合顯示.Columns.Add("投資損益比率", "投資損益(%)")
        投資組合顯示.Columns.Add("摘要說明", "摘要說明")
        投資組合顯示.Columns.Add("郵件通知", "郵件通知")
        投資組合顯示.Columns("郵件通知").Visible = False

        投資組合顯示.RowHeadersWidth = 20
        '讓DataGridView的行高可以重新調整大小
        投資組合顯示.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
		'設定DataGridView的行頭高度
		投資組合顯示.ColumnHeadersHeight = 28

		資劵進出顯示.RowHeadersWidth = 20
		'讓DataGridView的行高可以重新調整大小
		資劵進出顯示.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
		'設定DataGridView的行頭高度
		資劵進出顯示.ColumnHeadersHeight = 28

		投資組合顯示.Columns("目前股價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("滿足點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("停損點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("前日收盤").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("漲跌").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("漲跌比率").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("成交量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("買進單價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("買進股數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("投資損益").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("投資損益比率").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        '-------------------
        投資組合顯示.Columns("最大值").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("最小值").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("低a點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("低b點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("低c點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("低d點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        投資組合顯示.Columns("低e點").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        投資組合顯示.Columns("最大值").Visible = False
        投資組合顯示.Columns("最小值").Visible = False
        投資組合顯示.Columns("低a點").Visible = False
        投資組合顯示.Columns("低b點").Visible = False
        投資組合顯示.Columns("低c點").Visible = False
        投資組合顯示.Columns("低d點").Visible = False
        投資組合顯示.Columns("低e點").Visible = False
        ' The seven hidden level columns still get widths, 80 pixels with the large font and 60
        ' otherwise. The width takes effect whenever a column is made visible.
        If Trim(顯示字體大小) = "大" Then
            投資組合顯示.Columns("最大值").Width = 80
            投資組合顯示.Columns("最小值").Width = 80
            投資組合顯示.Columns("低a點").Width = 80
            投資組合顯示.Columns("低b點").Width = 80
            投資組合顯示.Columns("低c點").Width = 80
            投資組合顯示.Columns("低d點").Width = 80
            投資組合顯示.Columns("低e點").Width = 80
        Else
            投資組合顯示.Columns("最大值").Width = 60
            投資組合顯示.Columns("最小值").Width = 60
            投資組合顯示.Columns("低a點").Width = 60
            投資組合顯示.Columns("低b點").Width = 60
            投資組合顯示.Columns("低c點").Width = 60
            投資組合顯示.Columns("低d點").Width = 60
            投資組合顯示.Columns("低e點").Width = 60
        End If

        '-------------------
        投資組合顯示.Columns("MAKE_NO").Visible = False


        歷史股價.Columns.Add("日期", "日期/星期")
        歷史股價.Columns.Add("開盤", "開盤")
        歷史股價.Columns.Add("最高", "最高")
        歷史股價.Columns.Add("最低", "最低")
        歷史股價.Columns.Add("收盤", "收盤")
        歷史股價.Columns.Add("成交量", "成交量")
        歷史股價.Columns.Add("漲跌", "漲跌")
        歷史股價.RowHeadersWidth = 20
        '讓DataGridView的行高可以重新調整大小
        歷史股價.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
		'設定DataGridView的行頭高度
		歷史股價.ColumnHeadersHeight = 28

        歷史股價.Columns("開盤").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        歷史股價.Columns("最高").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        歷史股價.Columns("最低").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        歷史股價.Columns("收盤").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        歷史股價.Columns("成交量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        歷史股價.Columns("漲跌").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        '資劵進出----
        資劵進出顯示.Columns.Add("日期", "日期/星期")
        資劵進出顯示.Columns.Add("外資買入張數", "外資買入張數")
        資劵進出顯示.Columns.Add("外資賣出張數", "外資賣出張數")
        資劵進出顯示.Columns.Add("外資買賣張數", "外資買賣張數")
        資劵進出顯示.Columns.Add("外資持股庫存", "外資持股庫存")
        資劵進出顯示.Columns.Add("投信買入張數", "投信買入張數")
        資劵進出顯示.Columns.Add("投信賣出張數", "投信賣出張數")
        資劵進出顯示.Columns.Add("投信買賣張數", "投信買賣張數")
        資劵進出顯示.Columns.Add("自營商買入張數", "自營商買入張數")
        資劵進出顯示.Columns.Add("自營商賣出張數", "自營商賣出張數")
        資劵進出顯示.Columns.Add("自營商買賣張數", "自營商買賣張數")
        資劵進出顯示.Columns.Add("融資餘額", "融資餘額")
        資劵進出顯示.Columns.Add("融券餘額", "融券餘額")
        資劵進出顯示.Columns("外資買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("外資賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("外資買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("外資持股庫存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("投信買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("投信賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("投信買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("自營商買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("自營商賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("自營商買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("融資餘額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資劵進出顯示.Columns("融券餘額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        '---
        資劵進出顯示.Columns("外資持股庫存").Visible = False
        資劵進出顯示.Columns("融資餘額").Visible = False
        資劵進出顯示.Columns("融券餘額").Visible = False

        '-2014/12
        Dim i As Integer

        ' Columns.Count is read after every Add above, so every column, hidden ones included, is
        ' set to NotSortable. Text columns default to automatic sorting, so a column added after
        ' this loop would still sort on header click.
        For i = 0 To 投資組合顯示.Columns.Count - 1
            投資組合顯示.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Same rule for the history grid; all seven of its columns exist at this point.
        For i = 0 To 歷史股價.Columns.Count - 1
            歷史股價.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Same rule for the per-stock margin and institutional grid, whose thirteen columns were
        ' added above.
        For i = 0 To 資劵進出顯示.Columns.Count - 1
            資劵進出顯示.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        資劵進出.RowHeadersWidth = 20
        '讓DataGridView的行高可以重新調整大小
        資劵進出.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
		'設定DataGridView的行頭高度
		資劵進出.ColumnHeadersHeight = 28

		資劵進出.Columns.Add("日期", "日期")
		資劵進出.Columns.Add("股票代號", "股票代號")
		資劵進出.Columns.Add("股票名稱", "股票名稱")
		資劵進出.Columns.Add("外資買入張數", "外資買入張數")
		資劵進出.Columns.Add("外資賣出張數", "外資賣出張數")
		資劵進出.Columns.Add("外資買賣張數", "外資買賣張數")
		資劵進出.Columns.Add("外資持股庫存", "外資持股庫存")
		資劵進出.Columns.Add("投信買入張數", "投信買入張數")
		資劵進出.Columns.Add("投信賣出張數", "投信賣出張數")
		資劵進出.Columns.Add("投信買賣張數", "投信買賣張數")
		資劵進出.Columns.Add("自營商買入張數", "自營商買入張數")
		資劵進出.Columns.Add("自營商賣出張數", "自營商賣出張數")
		資劵進出.Columns.Add("自營商買賣張數", "自營商買賣張數")
		資劵進出.Columns.Add("融資餘額", "融資餘額")
		資劵進出.Columns.Add("融券餘額", "融券餘額")
		資劵進出.Columns("外資買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("外資賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("外資買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("外資持股庫存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("投信買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("投信賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("投信買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("自營商買入張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("自營商賣出張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("自營商買賣張數").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("融資餘額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		資劵進出.Columns("融券餘額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        資劵進出.Columns("日期").Visible = False
		資劵進出.Columns("外資持股庫存").Visible = False
		資劵進出.Columns("融資餘額").Visible = False
		資劵進出.Columns("融券餘額").Visible = False

		' This loop runs after 資劵進出's fifteen Add calls, so it covers all of them. The header
		' sizing above it works on the grid itself, so it could come before the columns.
		For i = 0 To 資劵進出.Columns.Count - 1
			資劵進出.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
		Next


        功能頁簽.TabPages(1).Text = "  " + GetSystemSet("自訂連結1標題", "當日行情") + "  "
        功能頁簽.TabPages(2).Text = "  " + GetSystemSet("自訂連結2標題", "大盤走勢") + "  "
        功能頁簽.TabPages(3).Text = "  " + GetSystemSet("自訂連結3標題", "法人進出") + "  "
        功能頁簽.TabPages(4).Text = "  " + GetSystemSet("自訂連結4標題", "營收盈餘") + "  "
        功能頁簽.TabPages(5).Text = "  " + GetSystemSet("自訂連結5標題", "財務報告") + "  "
        功能頁簽.TabPages(6).Text = "  " + GetSystemSet("自訂連結6標題", "盤後資訊") + "  "
        功能頁簽.TabPages(7).Text = "  " + GetSystemSet("自訂連結7標題", "個股月營收") + "  "
        功能頁簽.TabPages(8).Text = "  " + GetSystemSet("自訂連結8標題", "投資組合") + "  "
        功能頁簽.TabPages(9).Text = "  " + GetSystemSet("自訂連結9標題", "支撐與壓力") + "  "
        功能頁簽.TabPages(10).Text = "  " + GetSystemSet("自訂連結10標題", "美股ADR") + "  "
        '投資組合----------------------------------------------
        投資組合框.TabPages(0).Text = "  " + GetSystemSet("投資組合1標題", "投資組合1") + "  "
        投資組合框.TabPages(1).Text = "  " + GetSystemSet("投資組合2標題", "投資組合2") + "  "
        投資組合框.TabPages(2).Text = "  " + GetSystemSet("投資組合3標題", "投資組合3") + "  "
        投資組合框.TabPages(3).Text = "  " + GetSystemSet("投資組合4標題", "投資組合4") + "  "
        投資組合框.TabPages(4).Text = "  " + GetSystemSet("投資組合5標題", "投資組合5") + "  "
        投資組合框.TabPages(5).Text = "  " + GetSystemSet("投資組合6標題", "投資組合6") + "  "
        投資組合框.TabPages(6).Text = "  " + GetSystemSet("投資組合7標題", "投資組合7") + "  "
        投資組合框.TabPages(7).Text = "  " + GetSystemSet("投資組合8標題", "投資組合8") + "  "

        移動到投資組合1.Text = "移動到 [" + Trim(投資組合框.TabPages(0).Text) + "]"
        移動到投資組合2.Text = "移動到 [" + Trim(投資組合框.TabPages(1).Text) + "]"
        移動到投資組合3.Text = "移動到 [" + Trim(投資組合框.TabPages(2).Text) + "]"
        移動到投資組合4.Text = "移動到 [" + Trim(投資組合框.TabPages(3).Text) + "]"
        移動到投資組合5.Text = "移動到 [" + Trim(投資組合框.TabPages(4).Text) + "]"
        移動到投資組合6.Text = "移動到 [" + Trim(投資組合框.TabPages(5).Text) + "]"
        移動到投資組合7.Text = "移動到 [" + Trim(投資組合框.TabPages(6).Text) + "]"
        移動到投資組合8.Text = "移動到 [" + Trim(投資組合框.TabPages(7).Text) + "]"
        '----------------------------

        只顯示買賣餘額資料.CheckState = CInt(GetSystemSet("只顯示買賣餘額資料", "0"))

        ' CheckState comes from CInt of the stored text, default "0" (unchecked); 1 is checked and
        ' 2 indeterminate, and Checked is True for both. Only the six buy and sell columns toggle.
        ' The net columns stay visible, and the three hidden earlier stay hidden in both branches.
        If 只顯示買賣餘額資料.Checked Then
            資劵進出顯示.Columns("外資買入張數").Visible = False
            資劵進出顯示.Columns("外資賣出張數").Visible = False
            資劵進出顯示.Columns("投信買入張數").Visible = False
            資劵進出顯示.Columns("投信賣出張數").Visible = False
            資劵進出顯示.Columns("自營商買入張數").Visible = False
            資劵進出顯示.Columns("自營商賣出張數").Visible = False
        Else
            資劵進出顯示.Columns("外資買入張數").Visible = True
            資劵進出顯示.Columns("外資賣出張數").Visible = True
            資劵進出顯示.Columns("投信買入張數").Visible = True
            資劵進出顯示.Columns("投信賣出張數").Visible = True
            資劵進出顯示.Columns("自營商買入張數").Visible = True
            資劵進出顯示.Columns("自營商賣出張數").Visible = True
        End If

        股票買進手續費比率 = CVal(GetSystemSet("股票買進手續費比率", "0.001425"))
        股票賣出手續費比率 = CVal(GetSystemSet("股票賣出手續費比率", "0.001425"))
        股票賣出交易稅比率 = CVal(GetSystemSet("股票賣出交易稅比率", "0.003000"))
        不自動更新股價設定時間 = Trim(GetSystemSet("不自動更新股價時間", "13:40"))
        '-----------------------------------------
        Call ResizeWindow()
        顯示隱藏欄位()
        ' Runs after all columns, widths, visibility and ResizeWindow are set. The next line
        ' multiplies the 股價更新時間 setting by 60 and rounds it with CInt; the default 1 gives 60 and
        ' 1.5 gives 90.
        LoadStockList(1, 0)
        自動更新股價時間 = CInt(CVal(GetSystemSet("股價更新時間", "1")) * 60)

        已註冊 = False
        ' GetValue returns Nothing when the key or value is absent. That value still goes through
        ' Trim to CheckSerial, and 已註冊 stays False unless CheckSerial returns True.
        MyKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\StockManager", "StockSerial", Nothing)
        If CheckSerial(Trim(MyKey)) = True Then
            已註冊 = True
            ' Registered title. The stale-price check below runs only on this branch.
            Me.Text = "股票通-股價資料管理系統 3.9"
            ' 自動更新股價提示 defaults to "否", so without a stored "是" no query or prompt happens.
            If Trim(自動更新股價提示) = "是" Then
                ' Sorting descending makes the first row read the newest stored date, and only
                ' that row is used.
                SQL = "SELECT STOCK_DATE FROM STOCK_RECORD ORDER BY STOCK_DATE DESC"
                MyCommand = New OleDbCommand(SQL, DataDB)
                MyReader = MyCommand.ExecuteReader()
                If MyReader.Read Then
                    MyString = Trim(MyReader("STOCK_DATE"))
                Else
                    MyString = ""
                End If
                ' The reader is closed before any dialog or reload runs, so DataDB has no reader
                ' open during them.
                MyReader.Close()
                NowUpdDate = Module1.GetNowDate()
                FoundData = False
                ' An empty table leaves MyString empty, and no prompt is shown at all.
                If Trim(MyString) <> "" Then
                    ' Plain string comparison. It follows calendar order only because both values
                    ' are zero-padded year/month/day text compared character by character; when
                    ' stored data is current, the test is False and nothing happens.
                    If Trim(NowUpdDate) > Trim(MyString) Then
                        ' If the newest record is exactly one day before today and the first two
                        ' characters of Module1.GetNowTime() give a number below 16, the gap
                        ' counts as expected and the prompt is skipped. At 16 or later, or with a
                        ' gap of two or more days, FoundData stays False.
                        If Format(DateAdd("d", 1, MyString), "yyyy/MM/dd") = Trim(NowUpdDate) Then
                            If CVal(StrLeft(Module1.GetNowTime(), 2)) < 16 Then FoundData = True
                        End If
                        If FoundData = False Then
                            ' On Yes, the dialog range runs from the day after the newest stored
                            ' date through today. ShowDialog is modal, so the refresh below runs
                            ' only after the dialog closes.
                            ChkBox = MsgBox("您尚有股價資料未更新，您是否要啟動自動更新股價資料視窗?", MsgBoxStyle.YesNo)
                            If ChkBox = vbYes Then
                                記錄管理_更新股價視窗.起始日期.Text = Format(DateAdd("d", 1, MyString), "yyyy/MM/dd")
                                記錄管理_更新股價視窗.終止日期.Text = Trim(NowUpdDate)
                                記錄管理_更新股價視窗.ShowDialog()
                                ' After updating, the selected portfolio row is refreshed: the
                                ' search boxes are cleared and 股票代號 is set. History loads only
                                ' when the active tab is 股價記錄 and 立即讀取歷史股價 is "是"; any other tab
                                ' goes through 網頁連接處理 instead.
                                If 投資組合顯示.Rows.Count > 0 Then
                                    功能查詢股票代號 = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
                                    查詢個股代號.Text = ""
                                    查詢股票名稱.Text = ""
                                    股票代號.Text = Trim(功能查詢股票代號)
                                    ' The tab is matched by its control Name, not its caption, so
                                    ' renaming the tab captions from settings does not affect this
                                    ' test.
                                    If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                                        If Trim(立即讀取歷史股價) = "是" Then
                                            Call LoadStockPriceData(功能查詢股票代號)
                                        End If
                                    Else
                                        網頁連接處理()
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Unregistered title. This branch skips the stale-price check entirely.
            Me.Text = "股票通-股價資料管理系統 3.9(未註冊版)"
        End If

        起始日期.Text = Trim(GetSystemSet("讀取股價日期起", "0000/00/00"))
        終止日期.Text = Trim(GetSystemSet("讀取股價日期止", "9999/99/99"))

        分隔線位置記錄 = CInt(GetSystemSet("分隔線位置記錄", 355))
        中間分隔線.Top = 分隔線位置記錄


        ' Runs after the update prompt and after 中間分隔線.Top is set from the stored position
        ' (default 355). The mail settings below are read last: recipients default to empty, and
        ' 滿足停損郵件通知 goes through CVal then CInt with a default of 0.
        Call FormResize()
        OpenButton()

        寄件者名稱 = Trim(GetSystemSet("寄件者名稱", "股票通"))
        寄件者信箱 = Trim(GetSystemSet("寄件者信箱", "sender@mail.example"))
        寄件者伺服器 = Trim(GetSystemSet("寄件者伺服器", "msa.hinet.net"))
        收件者信箱1 = Trim(GetSystemSet("收件者信箱1", ""))
        收件者信箱2 = Trim(GetSystemSet("收件者信箱2", ""))
        收件者信箱3 = Trim(GetSystemSet("收件者信箱3", ""))
        收件者信箱4 = Trim(GetSystemSet("收件者信箱4", ""))
        收件者信箱5 = Trim(GetSystemSet("收件者信箱5", ""))
        滿足停損郵件通知 = CInt(CVal(GetSystemSet("郵件通知", 0)))

    End Sub


End Class
