' Keeps a stock trading ledger in the STOCK_DATA table and shows it in two grids. The left grid
' lists stocks, and the right grid lists the chosen stock's buy or rights lots, each followed by
' the sell or dividend rows whose OUT_SLIPNO equals that lot's INOUT_SLIPNO. For each lot the code
' works out the remaining shares, market value, profit or loss and return, and adds a totals row.
' 計算總投資損益 repeats the per-lot profit formula over every stock for the portfolio total, and it runs
' after each add, edit, delete or price update. The shared SQL text, the DataDB connection and a
' second connection, DataDB2, are used by several methods, and column widths round-trip through
' settings keys.
Imports System.Data.OleDb

Public Class 股票管理_股票買賣管理

    ''' <summary>
    ''' Runs each time the form gains focus and reapplies the font-size setting. The detail grid is
    ''' then stretched to the form width minus the left grid's width minus 14. In the "大" case the
    ''' left grid is 220 wide, so a 1000-wide form gives the detail grid 766; the "小" case keeps the
    ''' left grid's current width.
    ''' </summary>
    Private Sub 股票管理_股票買賣管理_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '==== 設定顯示大小 ====
        If Trim(顯示字體大小) = "大" Then
            股票資料顯示.Font = New Font("細明體", 12)
            資料顯示.Font = New Font("細明體", 12)
            股票資料顯示.Width = 220
            資料顯示.Left = 225
        End If
        ' Only the exact values "大" and "小" change the layout; any other setting leaves fonts and
        ' positions as they are.
        If Trim(顯示字體大小) = "小" Then
            股票資料顯示.Font = New Font("細明體", 9)
            資料顯示.Font = New Font("細明體", 9)
            資料顯示.Left = 175
        End If
        資料顯示.Width = Me.Width - 股票資料顯示.Width - 14
    End Sub

    Private Sub 股票管理_股票買賣管理_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Builds both grids and then fills them, in this order: columns, then the stock list, then the
    ''' detail for the current stock, then the portfolio total. The cells are written by column
    ''' name, so the columns must exist before any load runs. Setting 查詢顯示.SelectedIndex also raises
    ''' 查詢顯示_SelectedIndexChanged, which loads the lists early; the grids are cleared and rebuilt
    ''' afterwards. The fixed widths are replaced by GetSystemSet values under the same keys that
    ''' 關閉退出_Click writes, with the font-based width as fallback. The 投資成本 column shows the header
    ''' 買賣金額.
    ''' </summary>
    Private Sub 股票管理_股票買賣管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '==== 設定顯示大小 ====
        If Trim(顯示字體大小) = "大" Then
            股票資料顯示.Font = New Font("細明體", 12)
            資料顯示.Font = New Font("細明體", 12)
            股票資料顯示.Width = 220
            資料顯示.Left = 225
        End If
        ' The "小" branch moves the detail grid to x = 175 but does not resize the left grid,
        ' unlike the "大" branch.
        If Trim(顯示字體大小) = "小" Then
            股票資料顯示.Font = New Font("細明體", 9)
            資料顯示.Font = New Font("細明體", 9)
            資料顯示.Left = 175
        End If

        '==== 設定查詢顯示內容 ====
        查詢顯示.Items.Clear()
        查詢顯示.Items.Add("尚有庫存的股票")
        查詢顯示.Items.Add("全部的股票記錄")
        查詢顯示.SelectedIndex = 0

        '==== 設定表示單欄位的寬度 ====
        股票資料顯示.Rows.Clear()
        股票資料顯示.Columns.Clear()
        股票資料顯示.Columns.Add("股票代號", "股票代號")
        股票資料顯示.Columns.Add("股票名稱", "股票名稱")
        股票資料顯示.RowHeadersWidth = 20
        股票資料顯示.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        股票資料顯示.ColumnHeadersHeight = 28
        '==== 設定欄位寬度 ====
        股票資料顯示.Columns("股票代號").Width = 股票資料顯示.Font.Size * 7
        股票資料顯示.Columns("股票名稱").Width = 股票資料顯示.Font.Size * 7
        ' Clicking a header cannot reorder the stock list. Widths here are font size times 7, so a
        ' 12-point font gives 84 pixels.
        For I = 0 To 股票資料顯示.Columns.Count - 1
            股票資料顯示.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        資料顯示.Rows.Clear()
        資料顯示.Columns.Clear()
        資料顯示.Columns.Add("交易單號", "交易單號")
        資料顯示.Columns.Add("股票代號", "股票代號")
        資料顯示.Columns.Add("股票名稱", "股票名稱")
        資料顯示.Columns.Add("交易日期", "交易日期")
        資料顯示.Columns.Add("類別", "類別")
        資料顯示.Columns.Add("買進數量", "買進數量")
        資料顯示.Columns.Add("賣出數量", "賣出數量")
        資料顯示.Columns.Add("交易單價", "交易單價")
        資料顯示.Columns.Add("交易金額", "交易金額")
        資料顯示.Columns.Add("手續費", "手續費")
        資料顯示.Columns.Add("交易稅", "交易稅")
        資料顯示.Columns.Add("投資成本", "買賣金額")
        資料顯示.Columns.Add("庫存數量", "庫存數量")
        資料顯示.Columns.Add("目前股價", "目前股價")
        資料顯示.Columns.Add("股票現值", "股票現值")
        資料顯示.Columns.Add("投資損益", "投資損益")
        資料顯示.Columns.Add("報酬率", "報酬率")
        資料顯示.RowHeadersWidth = 20
        資料顯示.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        資料顯示.ColumnHeadersHeight = 28

        '==== 設定欄位寬度 ====
        資料顯示.Columns("交易單號").Width = 150
        資料顯示.Columns("股票代號").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("股票名稱").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("交易日期").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("類別").Width = 資料顯示.Font.Size * 4
        資料顯示.Columns("買進數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("賣出數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易單價").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易金額").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("手續費").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("交易稅").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("投資成本").Width = 資料顯示.Font.Size * 9
        資料顯示.Columns("庫存數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("目前股價").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("股票現值").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("投資損益").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("報酬率").Width = 資料顯示.Font.Size * 7

        ' --- 讀取使用者設定過的寬度 ---
        資料顯示.Columns("交易日期").Width = GetSystemSet("股票管理交易日期寬度", 8 * 資料顯示.Font.Size)
        資料顯示.Columns("類別").Width = GetSystemSet("股票管理類別寬度", 4 * 資料顯示.Font.Size)
        資料顯示.Columns("買進數量").Width = GetSystemSet("股票管理買進數量寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("賣出數量").Width = GetSystemSet("股票管理賣出數量寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("交易單價").Width = GetSystemSet("股票管理交易單價寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("交易金額").Width = GetSystemSet("股票管理交易金額寬度", 8 * 資料顯示.Font.Size)
        資料顯示.Columns("手續費").Width = GetSystemSet("股票管理手續費寬度", 6 * 資料顯示.Font.Size)
        資料顯示.Columns("交易稅").Width = GetSystemSet("股票管理交易稅寬度", 6 * 資料顯示.Font.Size)
        資料顯示.Columns("投資成本").Width = GetSystemSet("股票管理投資成本寬度", 9 * 資料顯示.Font.Size)
        資料顯示.Columns("庫存數量").Width = GetSystemSet("股票管理庫存數量寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("目前股價").Width = GetSystemSet("股票管理目前股價寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("股票現值").Width = GetSystemSet("股票管理股票現值寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("投資損益").Width = GetSystemSet("股票管理投資損益寬度", 7 * 資料顯示.Font.Size)
        資料顯示.Columns("報酬率").Width = GetSystemSet("股票管理報酬率寬度", 7 * 資料顯示.Font.Size)

        資料顯示.Columns("類別").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        資料顯示.Columns("買進數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("賣出數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易單價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("手續費").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易稅").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("投資成本").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("庫存數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("目前股價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("股票現值").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("投資損益").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("報酬率").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        資料顯示.Columns("交易單號").Visible = False
        資料顯示.Columns("股票代號").Visible = False
        資料顯示.Columns("股票名稱").Visible = False
        ' Sorting is turned off because the meaning of the detail rows depends on their order:
        ' each sell row sits right under its lot, and the totals row is last. The hidden 交易單號,
        ' 股票代號 and 股票名稱 columns still hold values, which 資料修改 and 刪除交易_Click read from the current
        ' row.
        For I = 0 To 資料顯示.Columns.Count - 1
            資料顯示.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '==== 讀取股票的資料 ====
        Call LoadStockMaster("")
        '==== 設定起始值 ====
        Dim 股票代號 As String
        ' CurrentCell is only used when the grid has rows. When LoadStockMaster is given an empty
        ' id it picks no row, so the default current row, normally the first, decides which detail
        ' is shown.
        If 股票資料顯示.Rows.Count > 0 Then
            股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            ' Passing an empty slip number means no detail row is selected after the load.
            LoadStockDetail(Trim(股票代號), "")
        End If
        '==== 設定總投資損益 ====
        Call 計算總投資損益()

        ' The ten tab captions use the settings keys 自訂連結N標題, padded with two spaces on each side.
        ' The matching 自訂連結N連結 keys supply the addresses in 網頁連接處理.
        If Trim(顯示字體大小) = "大" Then
            功能頁簽.Font = New Font("細明體", 12)
        End If
        ' Only "大" and "小" set the tab font; any other value keeps the designer font.
        If Trim(顯示字體大小) = "小" Then
            功能頁簽.Font = New Font("細明體", 9)
        End If
        功能頁簽.TabPages(0).Text = "  " & GetSystemSet("自訂連結1標題", "當日行情") & "  "
        功能頁簽.TabPages(1).Text = "  " & GetSystemSet("自訂連結2標題", "大盤走勢") & "  "
        功能頁簽.TabPages(2).Text = "  " & GetSystemSet("自訂連結3標題", "法人進出") & "  "
        功能頁簽.TabPages(3).Text = "  " & GetSystemSet("自訂連結4標題", "營收盈餘") & "  "
        功能頁簽.TabPages(4).Text = "  " & GetSystemSet("自訂連結5標題", "財務報告") & "  "
        功能頁簽.TabPages(5).Text = "  " & GetSystemSet("自訂連結6標題", "盤後資訊") & "  "
        功能頁簽.TabPages(6).Text = "  " & GetSystemSet("自訂連結7標題", "個股月營收") & "  "
        功能頁簽.TabPages(7).Text = "  " & GetSystemSet("自訂連結8標題", "投資組合") & "  "
        功能頁簽.TabPages(8).Text = "  " & GetSystemSet("自訂連結9標題", "支撐與壓力") & "  "
        功能頁簽.TabPages(9).Text = "  " & GetSystemSet("自訂連結10標題", "美股ADR") & "  "
    End Sub

    ''' <summary>
    ''' Fills the left grid with one row per STOCK_ID and STOCK_NOTE pair, using the summed
    ''' IN_QUANTY and OUT_QUANTY of all that pair's rows. In the "尚有庫存的股票" mode a pair is listed
    ''' only when bought exceeds sold: 1,000 in and 400 out is shown, while 1,000 in and 1,000 out
    ''' is not. In the "全部的股票記錄" mode every pair is listed. Because the grouping includes
    ''' STOCK_NOTE, one id saved with two different names gives two rows. The row whose id matches
    ''' 股票代號 becomes selected.
    ''' </summary>
    Public Sub LoadStockMaster(ByVal 股票代號 As String)
        ' A statement that raises an error is skipped and the method carries on, so a row can be
        ' left half filled with no message shown.
        On Error Resume Next

        Dim R As Double
        ' Zero means "change nothing", so a match on row 0 cannot be told apart from no match.
        Dim SelectRecord As Integer = 0
        ' SQL is a shared field; every method here overwrites it just before building its command.
        SQL = "SELECT STOCK_ID,STOCK_NOTE,SUM(IN_QUANTY) AS AIN_QUANTY,SUM(OUT_QUANTY ) AS AOUT_QUANTY FROM STOCK_DATA GROUP BY STOCK_ID,STOCK_NOTE"
        Dim DataCmd As OleDbCommand = New OleDbCommand(SQL, DataDB)
        Dim DataReader As OleDbDataReader
        DataReader = DataCmd.ExecuteReader
        股票資料顯示.Rows.Clear()
        Do While DataReader.Read()
            ' The filter is read from the combo's text for each row, so any text other than the
            ' two exact items leaves the list empty.
            If Trim(查詢顯示.Text) = "尚有庫存的股票" Then
                ' The sums come back from the database as objects, and the comparison is made on
                ' their values.
                If DataReader("AIN_QUANTY") > DataReader("AOUT_QUANTY") Then
                    股票資料顯示.Rows.Add()
                    ' New rows are appended, so the last index is Count - 1; R is a Double and is
                    ' converted when used as an index.
                    R = 股票資料顯示.Rows.Count - 1
                    股票資料顯示.Rows(R).Cells("股票代號").Value = Trim(DataReader("STOCK_ID"))
                    股票資料顯示.Rows(R).Cells("股票名稱").Value = Trim(DataReader("STOCK_NOTE"))
                    ' Ids are compared trimmed, so padded database values still match.
                    If Trim(股票代號) = Trim(DataReader("STOCK_ID")) Then SelectRecord = R
                End If
            End If
            If Trim(查詢顯示.Text) = "全部的股票記錄" Then
                股票資料顯示.Rows.Add()
                R = 股票資料顯示.Rows.Count - 1
                股票資料顯示.Rows(R).Cells("股票代號").Value = Trim(DataReader("STOCK_ID"))
                股票資料顯示.Rows(R).Cells("股票名稱").Value = Trim(DataReader("STOCK_NOTE"))
                If Trim(股票代號) = Trim(DataReader("STOCK_ID")) Then SelectRecord = R
            End If
        Loop
        DataReader.Close()
        ' A positive index selects the first cell of the matching row; index 0 relies on the
        ' grid's default current row.
        If SelectRecord > 0 Then 股票資料顯示.Rows(SelectRecord).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' Rebuilds the detail grid for one stock. For each buy or rights lot, a sum query over its
    ''' linked sell and dividend rows gives the remaining shares and the proceeds; a lot row is
    ''' added, and then each linked row is listed beneath it. A totals row and row colours follow.
    ''' Finally the row whose slip number equals 交易單號 is selected. DataDB2 is a separate connection,
    ''' which lets the per-lot queries run while the lot reader on DataDB is still open.
    ''' </summary>
    Public Sub LoadStockDetail(ByVal 股票代號 As String, ByVal 交易單號 As String)
        ' As in LoadStockMaster, a failing statement is skipped and the method goes on.
        On Error Resume Next

        Dim R As Double
        Dim MSGR As Integer
        Dim NowPrice As Double
        Dim OutTax, AOutQuanty, Tax, INOUTCHARGE, AINOUTCHARGE, 投資損益, OUTRUN As Double
        Dim AINOUTMOUNT As Double
        Dim TotalCost As Double
        Dim RunQuanty As Double
        Dim RunDate As String
        Dim OutQuanty As Double
        Dim DataCmd As OleDbCommand
        Dim DataReader, DataReader22 As OleDbDataReader
        ' Running sum of 投資損益 over all lots; it is written into the totals row.
        Dim 總合 As Double = 0
        ' == 2012/08/11 ====
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        ' DataDB2 is a shared field; 計算總投資損益 also replaces it. Each method opens its own instance
        ' and closes it on exit.
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        ' Zero means no detail row will be selected at the end.
        MSGR = 0
        資料顯示.Rows.Clear()
        ' Only 買進 and 除權 rows count as lots. Sorting by date and then slip number lists them in
        ' time order, with the slip number deciding between lots of the same date.
        SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') AND STOCK_ID = ? ORDER BY INOUT_DATE,INOUT_SLIPNO"
        DataCmd = New OleDbCommand(SQL, DataDB)
        DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號))
        DataReader = DataCmd.ExecuteReader
        Do While DataReader.Read()
            ' RunQuanty is the number of shares the lot started with, before any sells.
            RunQuanty = DataReader("IN_QUANTY")
            RunDate = Trim(DataReader("INOUT_DATE"))
            INOUTCHARGE = DataReader("INOUT_CHARGE")
            Tax = DataReader("OUT_TAX")
            ' Lot cost is the trade amount plus the fee and tax. For example, 50,000 + 71 + 0
            ' gives 50,071.
            TotalCost = DataReader("INOUT_MOUNT") + INOUTCHARGE + Tax
            ' An aggregate with no GROUP BY always returns one row. When no sells are linked, the
            ' sums are NULL, and the checks below turn them into 0.
            SQL = "SELECT SUM(OUT_QUANTY) AS AOUT_QUANTY,SUM(INOUT_CHARGE) AS AINOUT_CHARGE,SUM(OUT_TAX) AS AOUT_TAX,SUM(INOUT_MOUNT) AS AINOUT_MOUNT FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
            DataCmd = New OleDbCommand(SQL, DataDB2)
            DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號))
            ' The link is OUT_SLIPNO on the sell row equal to INOUT_SLIPNO on the lot row.
            DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(DataReader("INOUT_SLIPNO")))
            DataReader22 = DataCmd.ExecuteReader
            ' Because the aggregate always returns a row, all four totals are refreshed for every
            ' lot, so values from the previous lot are not carried over.
            If DataReader22.Read() Then
                If IsDBNull(DataReader22("AOUT_QUANTY")) = False Then
                    AOutQuanty = DataReader22("AOUT_QUANTY")
                Else
                    AOutQuanty = 0
                End If
                If IsDBNull(DataReader22("AINOUT_MOUNT")) = False Then
                    AINOUTMOUNT = DataReader22("AINOUT_MOUNT")
                Else
                    AINOUTMOUNT = 0
                End If
                If IsDBNull(DataReader22("AINOUT_CHARGE")) = False Then
                    AINOUTCHARGE = DataReader22("AINOUT_CHARGE")
                Else
                    AINOUTCHARGE = 0
                End If
                If IsDBNull(DataReader22("AOUT_TAX")) = False Then
                    OutTax = DataReader22("AOUT_TAX")
                Else
                    OutTax = 0
                End If
            End If
            ' This reader has to be closed before the same connection runs the listing query
            ' further down.
            DataReader22.Close()
            ' Remaining shares are the lot's IN_QUANTY minus the summed quantity of its linked
            ' sells, which is read into AOutQuanty. For example, 1,000 bought and 400 sold leaves
            ' 600.
            OutQuanty = RunQuanty - AOutQuanty
            ' NowPrice holds the market value of the remaining shares, not a price: 600 shares at
            ' a NOW_PRICE of 60 give 36,000.
            NowPrice = OutQuanty * DataReader("NOW_PRICE")
            資料顯示.Rows.Add()
            ' The lot row is added before its sell rows, which keeps them underneath it.
            R = 資料顯示.Rows.Count - 1
            投資損益 = AINOUTMOUNT - TotalCost - AINOUTCHARGE - OutTax + NowPrice - NowPrice * 股票賣出交易稅比率 - NowPrice * 股票賣出手續費比率
            總合 = 總合 + 投資損益
            ' The return compares market value with cost: (36,000 - 50,071) / 50,071 × 100 gives
            ' -28.10. Format turns the result into text, and OUTRUN converts it back to a number.
            OUTRUN = Format((NowPrice - TotalCost) / TotalCost * 100, "#,##0.00")
            ' With no market value, for example when the lot is fully sold or has no price, the
            ' return is taken from the realized profit instead. With a profit of 5,000 on a cost
            ' of 50,071, that gives 9.99.
            If NowPrice = 0 Then OUTRUN = Format(投資損益 / TotalCost * 100, "#,##0.00")
            ' A lot with zero cost shows 100 %, replacing both results above.
            If TotalCost = 0 Then OUTRUN = 100
            資料顯示.Rows(R).Cells("交易單號").Value = Trim(DataReader("INOUT_SLIPNO"))
            資料顯示.Rows(R).Cells("股票代號").Value = Trim(DataReader("STOCK_ID"))
            資料顯示.Rows(R).Cells("股票名稱").Value = Trim(DataReader("STOCK_NOTE"))
            資料顯示.Rows(R).Cells("交易日期").Value = Trim(DataReader("INOUT_DATE"))
            資料顯示.Rows(R).Cells("類別").Value = Trim(DataReader("STOCK_CLASS"))
            資料顯示.Rows(R).Cells("買進數量").Value = Format(DataReader("IN_QUANTY"), "#,##0")
            資料顯示.Rows(R).Cells("交易單價").Value = Format(DataReader("INOUT_PRICE"), "#,##0.00")
            資料顯示.Rows(R).Cells("交易金額").Value = Format(DataReader("INOUT_MOUNT"), "#,##0")
            資料顯示.Rows(R).Cells("手續費").Value = Format(INOUTCHARGE, "#,##0")
            資料顯示.Rows(R).Cells("交易稅").Value = Format(Tax, "#,##0")
            資料顯示.Rows(R).Cells("投資成本").Value = Format(TotalCost, "#,##0")
            資料顯示.Rows(R).Cells("庫存數量").Value = Format(OutQuanty, "#,##0")
            資料顯示.Rows(R).Cells("目前股價").Value = Format(DataReader("NOW_PRICE"), "#,##0.00")
            資料顯示.Rows(R).Cells("股票現值").Value = Format(NowPrice, "#,##0")
            資料顯示.Rows(R).Cells("投資損益").Value = Format(投資損益, "#,##0")
            資料顯示.Rows(R).Cells("報酬率").Value = Format(OUTRUN, "#,##0.00") & " %"
            ' The row index is remembered so the caller's slip number can be selected once the
            ' grid is built.
            If Trim(DataReader("INOUT_SLIPNO")) = Trim(交易單號) Then MSGR = R
            ' Lists the same linked rows that were summed above, one detail row each.
            SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
            DataCmd = New OleDbCommand(SQL, DataDB2)
            DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號))
            DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(DataReader("INOUT_SLIPNO")))
            ' Runs on DataDB2 so the outer lot reader on DataDB stays open.
            DataReader22 = DataCmd.ExecuteReader
            Do While DataReader22.Read()
                INOUTCHARGE = DataReader22("INOUT_CHARGE")
                Tax = DataReader22("OUT_TAX")
                ' For a sell row, the 投資成本 column shows net proceeds, which is amount minus fee
                ' minus tax. For example, 22,000 - 31 - 66 gives 21,903.
                TotalCost = DataReader22("INOUT_MOUNT") - INOUTCHARGE - Tax
                資料顯示.Rows.Add()
                R = 資料顯示.Rows.Count - 1
                資料顯示.Rows(R).Cells("交易單號").Value = Trim(DataReader22("INOUT_SLIPNO"))
                資料顯示.Rows(R).Cells("股票代號").Value = Trim(DataReader22("STOCK_ID"))
                資料顯示.Rows(R).Cells("股票名稱").Value = Trim(DataReader22("STOCK_NOTE"))
                資料顯示.Rows(R).Cells("交易日期").Value = Trim(DataReader22("INOUT_DATE"))
                資料顯示.Rows(R).Cells("類別").Value = Trim(DataReader22("STOCK_CLASS"))
                資料顯示.Rows(R).Cells("賣出數量").Value = Format(DataReader22("OUT_QUANTY"), "#,##0")
                資料顯示.Rows(R).Cells("交易單價").Value = Format(DataReader22("INOUT_PRICE"), "#,##0.00")
                資料顯示.Rows(R).Cells("交易金額").Value = Format(DataReader22("INOUT_MOUNT"), "#,##0")
                資料顯示.Rows(R).Cells("手續費").Value = Format(INOUTCHARGE, "#,##0")
                資料顯示.Rows(R).Cells("交易稅").Value = Format(Tax, "#,##0")
                資料顯示.Rows(R).Cells("投資成本").Value = Format(TotalCost, "#,##0")
                ' A sell row can also be the one selected, when the caller passes its slip number.
                If Trim(DataReader22("INOUT_SLIPNO")) = Trim(交易單號) Then MSGR = R
            Loop
            DataReader22.Close()
        Loop
        ' Closing the lot reader frees DataDB for the commands the caller may run next.
        DataReader.Close()
        資料顯示.Rows.Add()
        ' The totals row has a blank 類別, which the colouring loop uses to pick it out. Its blank
        ' 交易單號 also makes 資料修改 and 刪除交易_Click ignore it.
        R = 資料顯示.Rows.Count - 1
        資料顯示.Rows(R).Cells("交易單號").Value = ""
        資料顯示.Rows(R).Cells("股票代號").Value = ""
        資料顯示.Rows(R).Cells("股票名稱").Value = ""
        資料顯示.Rows(R).Cells("交易日期").Value = ""
        資料顯示.Rows(R).Cells("類別").Value = ""
        資料顯示.Rows(R).Cells("買進數量").Value = ""
        資料顯示.Rows(R).Cells("交易單價").Value = ""
        資料顯示.Rows(R).Cells("交易金額").Value = ""
        資料顯示.Rows(R).Cells("手續費").Value = ""
        資料顯示.Rows(R).Cells("交易稅").Value = ""
        資料顯示.Rows(R).Cells("投資成本").Value = "投資損益合計"
        資料顯示.Rows(R).Cells("庫存數量").Value = ""
        資料顯示.Rows(R).Cells("目前股價").Value = ""
        資料顯示.Rows(R).Cells("股票現值").Value = ""
        資料顯示.Rows(R).Cells("投資損益").Value = Format(總合, "#,##0")

        ' --- 將不同的記錄反白顯示 ---
        For I As Integer = 0 To 資料顯示.Rows.Count - 1
            ' Lot rows get one background colour; sell and dividend rows keep the default.
            If Trim(資料顯示.Rows(I).Cells("類別").Value) = "買進" Or Trim(資料顯示.Rows(I).Cells("類別").Value) = "除權" Then
                資料顯示.Rows(I).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FBE4E4")
            End If
            ' Only the totals row has a blank 類別, so only it gets the second colour.
            If Trim(資料顯示.Rows(I).Cells("類別").Value) = "" Then
                資料顯示.Rows(I).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FBFDBF")
            End If
        Next

        ' Cell 3 is 交易日期, the first visible column, because columns 0–2 are hidden.
        If MSGR > 0 Then 資料顯示.Rows(MSGR).Cells(3).Selected = True

        ' The second connection is opened afresh on each call and closed here.
        DataDB2.Close()
    End Sub
    Private Sub 資料顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Refreshes NOW_PRICE for every stock that has a buy or rights row. For each distinct id it
    ''' fetches the quote page with GetWebHtml. GetWebData, given the markers "nowrap&gt;" and
    ''' "&lt;/td&gt;" and the index 2, supplies the price text. The trade buttons are disabled
    ''' during the loop so no ledger change can start while prices are being written.
    ''' </summary>
    Public Sub 股票交易股價資料_KIMO()
        Dim LeftBracket As String = "nowrap>"
        Dim RightBracket As String = "</td>"
        Dim STOCKID As String
        Dim HTTPDATA As String
        Dim STOCKDATA As String
        Dim STOCKDATA1 As String

        '==== 停止股票的相關操作 ====
        '  --- 開始更新股價資料 ---
        更新股價.Enabled = False
        新增交易.Enabled = False
        修改交易.Enabled = False
        刪除交易.Enabled = False
        ' DISTINCT gives one web request per stock, even when the stock has several lots.
        SQL = "SELECT DISTINCT STOCK_ID FROM STOCK_DATA WHERE STOCK_CLASS = '買進' OR STOCK_CLASS = '除權'"
        Dim DataCmd As OleDbCommand = New OleDbCommand(SQL, DataDB)
        Dim DataReader As OleDbDataReader
        DataReader = DataCmd.ExecuteReader
        Do While DataReader.Read()
            STOCKID = Trim(DataReader("STOCK_ID"))

            ' The caption shows progress; 更新股價_Click sets it back to the plain title afterwards.
            Me.Text = "正在更新股票代號 " & Trim(STOCKID) & " 的股價資料"

            HTTPDATA = GetWebHtml("http://tw.stock.yahoo.com/q/q?s=" & Trim(STOCKID))
            STOCKDATA = ""
            STOCKDATA = GetWebData(HTTPDATA, LeftBracket, RightBracket, 2)
            STOCKDATA1 = ""
            STOCKDATA1 = GetWebData(HTTPDATA, LeftBracket, RightBracket, 6)

            ' When CVal returns 0 for the extracted text, the stored price is kept as it was.
            If CVal(STOCKDATA) <> 0 Then
                ' Str writes the number with a period as the decimal mark, whatever the regional
                ' settings; for example, 58.3 becomes " 58.3" with a leading space. This keeps the
                ' SQL literal readable by the database.
                SQL = "UPDATE STOCK_DATA SET NOW_PRICE = " & Str(CVal(STOCKDATA)) & " WHERE STOCK_ID = ?"
                DataCmd = New OleDbCommand(SQL, DataDB)
                ' Every row of the stock gets the new price, including its sell rows.
                ' LoadStockDetail reads the price from the lot rows.
                DataCmd.Parameters.AddWithValue("@STOCK_ID", STOCKID)
                DataCmd.ExecuteNonQuery()
            End If
        Loop
        DataReader.Close()
        更新股價.Enabled = True
        新增交易.Enabled = True
        修改交易.Enabled = True
        刪除交易.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the current detail row. The stored record for its hidden slip
    ''' number is copied into the dialog's fields, and the dialog is shown modally. This method does
    ''' not reload the grids; the callers run 計算總投資損益 afterwards.
    ''' </summary>
    Public Sub 資料修改()
        Dim DataCmd As OleDbCommand
        Dim DataReader As OleDbDataReader
        Dim 交易單號 As String
        ' Once a detail load has run, the grid always holds at least its totals row, so this check
        ' only stops edits on a grid that was never filled.
        If 資料顯示.Rows.Count = 0 Then
            MsgBox("沒有任何資料可供修改!", MsgBoxStyle.Information)
            Exit Sub
        End If
        交易單號 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("交易單號").Value)
        ' The totals row has a blank slip number, so editing it does nothing.
        If Trim(交易單號) = "" Then Exit Sub
        '==== 設定股票類別的項目 ====
        股票管理_股票買賣修改視窗.交易類別.Items.Clear()
        股票管理_股票買賣修改視窗.交易類別.Items.Add("買進")
        股票管理_股票買賣修改視窗.交易類別.Items.Add("賣出")
        股票管理_股票買賣修改視窗.交易類別.Items.Add("除權")
        股票管理_股票買賣修改視窗.交易類別.Items.Add("除息")
        SQL = "SELECT * FROM STOCK_DATA WHERE INOUT_SLIPNO = ?"
        DataCmd = New OleDbCommand(SQL, DataDB)
        DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號))
        DataReader = DataCmd.ExecuteReader
        ' 買進單號 receives OUT_SLIPNO, which is the link from a sell or dividend row to its lot; on a
        ' lot row the field is copied as stored.
        If DataReader.Read() Then
            股票管理_股票買賣修改視窗.交易單號記錄.Text = Trim(DataReader("INOUT_SLIPNO"))
            股票管理_股票買賣修改視窗.交易日期.Text = Trim(DataReader("INOUT_DATE"))
            股票管理_股票買賣修改視窗.交易類別.Text = Trim(DataReader("STOCK_CLASS"))
            股票管理_股票買賣修改視窗.股票代號.Text = Trim(DataReader("STOCK_ID"))
            股票管理_股票買賣修改視窗.股票名稱.Text = Trim(DataReader("STOCK_NOTE"))
            股票管理_股票買賣修改視窗.交易單價.Text = Format(DataReader("INOUT_PRICE"), "#,##0.00")
            ' Lot rows keep their shares in IN_QUANTY and sell rows in OUT_QUANTY, so the nonzero
            ' one is shown as the trade quantity.
            If DataReader("IN_QUANTY") <> 0 Then
                股票管理_股票買賣修改視窗.交易股數.Text = Format(DataReader("IN_QUANTY"), "#,##0")
            Else
                股票管理_股票買賣修改視窗.交易股數.Text = Format(DataReader("OUT_QUANTY"), "#,##0")
            End If
            股票管理_股票買賣修改視窗.手續費.Text = Format(DataReader("INOUT_CHARGE"), "#,##0")
            股票管理_股票買賣修改視窗.交易金額.Text = Format(DataReader("INOUT_MOUNT"), "#,##0")
            股票管理_股票買賣修改視窗.交易稅.Text = Format(DataReader("OUT_TAX"), "#,##0")
            股票管理_股票買賣修改視窗.備註說明.Text = Trim(DataReader("STOCK_MEMO"))
            股票管理_股票買賣修改視窗.買進單號.Text = Trim(DataReader("OUT_SLIPNO"))
            股票管理_股票買賣修改視窗.ShowDialog()
        End If
        DataReader.Close()
    End Sub
    Private Sub 資料顯示_CellContextMenuStripNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs)
    End Sub
    Private Sub 資料顯示_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Call 資料修改()
    End Sub

    ''' <summary>
    ''' Saves the fourteen adjustable column widths under the same keys Load reads, then closes and
    ''' disposes the form. Closing the form any other way skips these calls, because FormClosed does
    ''' nothing.
    ''' </summary>
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        WriteSystemSet("股票管理交易日期寬度", 資料顯示.Columns("交易日期").Width)
        WriteSystemSet("股票管理類別寬度", 資料顯示.Columns("類別").Width)
        WriteSystemSet("股票管理買進數量寬度", 資料顯示.Columns("買進數量").Width)
        WriteSystemSet("股票管理賣出數量寬度", 資料顯示.Columns("賣出數量").Width)
        WriteSystemSet("股票管理交易單價寬度", 資料顯示.Columns("交易單價").Width)
        WriteSystemSet("股票管理交易金額寬度", 資料顯示.Columns("交易金額").Width)
        WriteSystemSet("股票管理手續費寬度", 資料顯示.Columns("手續費").Width)
        WriteSystemSet("股票管理交易稅寬度", 資料顯示.Columns("交易稅").Width)
        WriteSystemSet("股票管理投資成本寬度", 資料顯示.Columns("投資成本").Width)
        WriteSystemSet("股票管理庫存數量寬度", 資料顯示.Columns("庫存數量").Width)
        WriteSystemSet("股票管理目前股價寬度", 資料顯示.Columns("目前股價").Width)
        WriteSystemSet("股票管理股票現值寬度", 資料顯示.Columns("股票現值").Width)
        WriteSystemSet("股票管理投資損益寬度", 資料顯示.Columns("投資損益").Width)
        WriteSystemSet("股票管理報酬率寬度", 資料顯示.Columns("報酬率").Width)
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Counts every STOCK_DATA row. When 已註冊 is False and 30 or more rows exist, the add dialog is
    ''' refused. Otherwise the dialog is shown modally and the portfolio total is recomputed; the
    ''' detail grid is not reloaded here.
    ''' </summary>
    Private Sub 新增交易_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增交易.Click
        Dim DataCmd As OleDbCommand
        Dim DataReader As OleDbDataReader
        Dim STOCKCOUNT As Double = 0
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_DATA"
        DataCmd = New OleDbCommand(SQL, DataDB)
        DataReader = DataCmd.ExecuteReader
        If DataReader.Read() Then
            If IsDBNull(DataReader("ACOUNT")) = False Then STOCKCOUNT = DataReader("ACOUNT")
        End If
        DataReader.Close()
        ' The limit applies to rows of every kind, so 30 rows made up of buys and sells together
        ' already block a new entry.
        If 已註冊 = False And STOCKCOUNT >= 30 Then
            MsgBox("未註冊版本只能輸入 30 筆交易資料！", MsgBoxStyle.Information)
            Exit Sub
        End If
        股票管理_股票買賣新增視窗.ShowDialog()
        Call 計算總投資損益()
    End Sub

    ''' <summary>
    ''' The total is recomputed after the dialog closes, even if nothing was changed.
    ''' </summary>
    Private Sub 修改交易_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改交易.Click
        Call 資料修改()
        Call 計算總投資損益()
    End Sub

    ''' <summary>
    ''' Deletes the trade on the current detail row after asking for confirmation. A row that has a
    ''' buy quantity is handled as a lot. If any row links to that lot through OUT_SLIPNO, the user
    ''' is asked again, and the lot is then deleted together with all its linked rows. Any other row
    ''' is deleted on its own. After that the grids are refreshed, and the stock leaves the left
    ''' list once its detail holds only the totals row.
    ''' </summary>
    Private Sub 刪除交易_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刪除交易.Click
        Dim Quanty As Double
        Dim MSG As String
        Dim 找到買進資料 As Boolean
        Dim MSGR1 As MsgBoxStyle
        Dim DataCmd As OleDbCommand
        Dim DataReader As OleDbDataReader
        Dim 交易單號, 股票代號, 股票名稱, 交易日期 As String
        Dim 類別 As String
        Dim 買進數量, 賣出數量 As Double
        MSGR1 = MsgBoxStyle.YesNo
        If 資料顯示.Rows.Count = 0 Then
            MsgBox("沒有任何資料可供刪除!", MsgBoxStyle.Information)
            Exit Sub
        End If
        交易單號 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("交易單號").Value)
        交易日期 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("交易日期").Value)
        股票代號 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
        股票名稱 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("股票名稱").Value)
        買進數量 = CVal(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("買進數量").Value)
        賣出數量 = CVal(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("賣出數量").Value)
        ' A blank slip number, as on the totals row, ends the method before any prompt.
        If Trim(交易單號) = "" Then Exit Sub
        找到買進資料 = False
        ' Rights rows also fill 買進數量, so both buys and rights take the lot label; sell and
        ' dividend rows take 賣出.
        If 買進數量 > 0 Then
            類別 = "買進"
            Quanty = 買進數量
        Else
            類別 = "賣出"
            Quanty = 賣出數量
        End If
        MSG = "您是否確定要將於 " & Trim(交易日期) & " 的 " & Trim(類別) & " " & Trim(股票代號) & " [" & Trim(股票名稱) & "] 數量 " & Format(Quanty, "#,##0") & " 此筆交易資料刪除?"
        MSGR1 = MsgBox(MSG, MsgBoxStyle.YesNo)
        If MSGR1 = MsgBoxResult.Yes Then
            If Trim(類別) = "買進" Or Trim(類別) = "除權" Then
                ' A single linked row is enough to need the second confirmation.
                SQL = "SELECT * FROM STOCK_DATA WHERE OUT_SLIPNO = ?"
                DataCmd = New OleDbCommand(SQL, DataDB)
                DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(交易單號))
                DataReader = DataCmd.ExecuteReader
                If DataReader.Read() Then
                    '==== 是否有 賣出 ====
                    找到買進資料 = True
                End If
                DataReader.Close()
                If 找到買進資料 = False Then
                    SQL = "DELETE FROM STOCK_DATA WHERE INOUT_SLIPNO = ?"
                    DataCmd = New OleDbCommand(SQL, DataDB)
                    DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號))
                    DataCmd.ExecuteNonQuery()
                    資料顯示.Rows.RemoveAt(資料顯示.CurrentCell.RowIndex)
                    If 資料顯示.Rows.Count > 0 Then
                        交易單號 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("交易單號").Value)
                    Else
                        交易單號 = ""
                    End If
                    Call LoadStockDetail(Trim(股票代號), 交易單號)
                Else
                    '==== 問問使用者是否要一次全部刪除 ====
                    MSGR1 = MsgBox("您要刪除此筆的買進資料中有相關的賣出資料,若您要刪除此筆資料將會連同賣出資料一同刪除,您是否確定要將他刪除?", MsgBoxStyle.YesNo)
                    ' Answering No here leaves both the lot and its sells in place.
                    If MSGR1 = MsgBoxResult.Yes Then
                        SQL = "DELETE FROM STOCK_DATA WHERE INOUT_SLIPNO = ?"
                        DataCmd = New OleDbCommand(SQL, DataDB)
                        DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號))
                        DataCmd.ExecuteNonQuery()
                        SQL = "DELETE FROM STOCK_DATA WHERE OUT_SLIPNO = ?"
                        DataCmd = New OleDbCommand(SQL, DataDB)
                        DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(交易單號))
                        DataCmd.ExecuteNonQuery()
                        ' The lot and its rows are all gone, so no slip number is passed to
                        ' reselect.
                        Call LoadStockDetail(Trim(股票代號), "")
                    End If
                End If
            Else
                ' Deleting a sell or dividend row reduces its lot's summed sells, so the lot's
                ' remaining shares rise on the reload.
                SQL = "DELETE FROM STOCK_DATA WHERE INOUT_SLIPNO = ?"
                DataCmd = New OleDbCommand(SQL, DataDB)
                DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號))
                DataCmd.ExecuteNonQuery()
                資料顯示.Rows.RemoveAt(資料顯示.CurrentCell.RowIndex)
                交易單號 = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("交易單號").Value)
                Call LoadStockDetail(Trim(股票代號), 交易單號)
            End If

            ' When the detail grid holds only its totals row, the stock is taken off the left list
            ' and the next selected stock is shown.
            If 資料顯示.Rows.Count = 1 Then
                股票資料顯示.Rows.RemoveAt(股票資料顯示.CurrentCell.RowIndex)
                ' After the left row is removed, the grid's new current row decides which stock's
                ' detail is shown.
                If 股票資料顯示.Rows.Count > 0 Then
                    股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
                    Call LoadStockDetail(股票代號, "")
                End If
            End If
        End If
        ' This runs whatever the answers were, so the total also refreshes after a cancelled
        ' delete.
        Call 計算總投資損益()
    End Sub

    ''' <summary>
    ''' Prices are written to the database first; then the current stock's detail is reloaded and
    ''' the total recomputed so both use the new NOW_PRICE. The left list itself is not reloaded.
    ''' </summary>
    Private Sub 更新股價_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新股價.Click
        Dim 股票代號 As String = ""
        Call 股票交易股價資料_KIMO()
        If 股票資料顯示.Rows.Count > 0 Then 股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
        Call LoadStockDetail(股票代號, "")
        Me.Text = "股票買賣管理"
        Call 計算總投資損益()
    End Sub

    ''' <summary>
    ''' Switching between the in-stock and all-records views rebuilds the list and shows the first
    ''' stock's detail.
    ''' </summary>
    Private Sub 查詢顯示_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查詢顯示.SelectedIndexChanged
        Dim 股票代號 As String
        Call LoadStockMaster("")
        If 股票資料顯示.Rows.Count > 0 Then
            股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            Call LoadStockDetail(Trim(股票代號), "")
        End If
    End Sub

    ''' <summary>
    ''' A click shows the clicked stock's detail and stores its id in 查詢個股代號. 網頁連接處理 reads that
    ''' field when building addresses, so the field has to be set before that call.
    ''' </summary>
    Private Sub 股票資料顯示_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 股票資料顯示.CellClick
        Dim 股票代號 As String
        If 股票資料顯示.Rows.Count > 0 Then
            股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            查詢個股代號.Text = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            Call LoadStockDetail(Trim(股票代號), "")
            If 顯示相關新聞.CheckState = CheckState.Checked Then Call 網頁連接處理()
        End If
    End Sub

    Private Sub 股票資料顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 股票資料顯示.CellContentClick

    End Sub

    Private Sub 資料顯示_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資料顯示.CellContentClick

    End Sub

    '==== 計算總投資損益 ====
    Public Sub 計算總投資損益()
        ' Adds up the per-lot profit for every stock that has a buy or rights row, using the same
        ' formula and sums as LoadStockDetail. It ignores the 查詢顯示 filter, so fully sold lots
        ' still add their realized result. A failing statement is skipped, so a bad lot can be
        ' left out of the sum without any message.
        On Error Resume Next

        Dim DataCmd As OleDbCommand
        Dim DataReader, DataReader22, DataReader11 As OleDbDataReader
        Dim 投資損益總計 As Double = 0
        Dim STOCKID As String
        Dim RunQuanty As Double
        Dim RunDate As String
        Dim INOUTCHARGE, AINOUTCHARGE, TotalCost, OutTax, AOutQuanty, Tax, NowPrice, 投資損益, OutQuanty, AINOUTMOUNT As Double
        ' == 2012/08/11 ====
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        ' The nested per-lot queries run on this second connection.
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        STOCKID = ""

        ' The stock ids are copied into the hidden list box and this reader is closed before the
        ' per-stock queries run. After that, only the lot reader is open on DataDB during the loop;
        ' the queries under it run on DataDB2.
        SQL = "SELECT DISTINCT STOCK_ID FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') ORDER BY STOCK_ID"
        DataCmd = New OleDbCommand(SQL, DataDB)
        DataReader11 = DataCmd.ExecuteReader
        所有股票資料.Items.Clear()
        Do While DataReader11.Read()
            所有股票資料.Items.Add(Trim(DataReader11("STOCK_ID")))
        Loop
        DataReader11.Close()
        ' Each id is read from the list box, so DataReader11 is already closed when the loop
        ' starts.
        For JJ As Integer = 0 To 所有股票資料.Items.Count - 1
            STOCKID = Trim(所有股票資料.Items(JJ).ToString)
            '==== 股票的買進資料 ====
            SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') AND STOCK_ID = ? ORDER BY INOUT_DATE,INOUT_SLIPNO"
            DataCmd = New OleDbCommand(SQL, DataDB)
            DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(STOCKID))
            ' The lot reader stays open on DataDB for the whole inner loop.
            DataReader = DataCmd.ExecuteReader
            Do While DataReader.Read()
                RunQuanty = DataReader("IN_QUANTY")
                RunDate = Trim(DataReader("INOUT_DATE"))
                INOUTCHARGE = DataReader("INOUT_CHARGE")
                Tax = DataReader("OUT_TAX")
                TotalCost = DataReader("INOUT_MOUNT") + INOUTCHARGE + Tax


                ' The same aggregate as in LoadStockDetail; its single result row always refreshes
                ' the four totals.
                SQL = "SELECT SUM(OUT_QUANTY) AS AOUT_QUANTY,SUM(INOUT_CHARGE) AS AINOUT_CHARGE,SUM(OUT_TAX) AS AOUT_TAX,SUM(INOUT_MOUNT) AS AINOUT_MOUNT FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
                DataCmd = New OleDbCommand(SQL, DataDB2)
                DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(STOCKID))
                DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(DataReader("INOUT_SLIPNO")))
                DataReader22 = DataCmd.ExecuteReader
                If DataReader22.Read() Then
                    If IsDBNull(DataReader22("AOUT_QUANTY")) = False Then
                        AOutQuanty = DataReader22("AOUT_QUANTY")
                    Else
                        AOutQuanty = 0
                    End If
                    If IsDBNull(DataReader22("AINOUT_MOUNT")) = False Then
                        AINOUTMOUNT = DataReader22("AINOUT_MOUNT")
                    Else
                        AINOUTMOUNT = 0
                    End If
                    If IsDBNull(DataReader22("AINOUT_CHARGE")) = False Then
                        AINOUTCHARGE = DataReader22("AINOUT_CHARGE")
                    Else
                        AINOUTCHARGE = 0
                    End If
                    If IsDBNull(DataReader22("AOUT_TAX")) = False Then
                        OutTax = DataReader22("AOUT_TAX")
                    Else
                        OutTax = 0
                    End If
                End If
                ' Closed before the same connection runs the next query.
                DataReader22.Close()

                ' For example, 1,000 shares bought with 400 sold leave OutQuanty at 600.
                OutQuanty = RunQuanty - AOutQuanty
                ' Market value of the remaining shares, using the price stored on this lot's row.
                NowPrice = OutQuanty * DataReader("NOW_PRICE")
                投資損益 = AINOUTMOUNT - TotalCost - AINOUTCHARGE - OutTax + NowPrice - NowPrice * 股票賣出交易稅比率 - NowPrice * 股票賣出手續費比率
                投資損益總計 = 投資損益總計 + 投資損益

                '==== 賣出資料 ====
                SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
                DataCmd = New OleDbCommand(SQL, DataDB2)
                DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(STOCKID))
                DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(DataReader("INOUT_SLIPNO")))
                DataReader22 = DataCmd.ExecuteReader
                Do While DataReader22.Read()
                    INOUTCHARGE = DataReader22("INOUT_CHARGE")
                    Tax = DataReader22("OUT_TAX")
                    TotalCost = DataReader22("INOUT_MOUNT") - INOUTCHARGE - Tax
                Loop
                DataReader22.Close()
            Loop
            DataReader.Close()
        Next
        投資損益顯示.Text = Format(投資損益總計, "#,##0")

        ' Closes the second connection opened at the start of this method.
        DataDB2.Close()
    End Sub

    Private Sub 所有股票資料_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 所有股票資料.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Double-clicking a detail row opens the edit dialog and then refreshes the total.
    ''' </summary>
    Private Sub 資料顯示_CellDoubleClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資料顯示.CellDoubleClick
        資料修改()
        計算總投資損益()
    End Sub

    ''' <summary>
    ''' Puts the columns back to their font-based widths. The settings keep the old widths until
    ''' 關閉退出_Click saves these.
    ''' </summary>
    Private Sub 回復欄位預設寬度_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 回復欄位預設寬度.Click
        資料顯示.Columns("交易日期").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("類別").Width = 資料顯示.Font.Size * 4
        資料顯示.Columns("買進數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("賣出數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易單價").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易金額").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("手續費").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("交易稅").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("投資成本").Width = 資料顯示.Font.Size * 9
        資料顯示.Columns("庫存數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("目前股價").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("股票現值").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("投資損益").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("報酬率").Width = 資料顯示.Font.Size * 7
    End Sub

    Private Sub 股票管理_股票買賣管理_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Each resize reruns the layout, so the grids and browser follow the form size.
        WinReSize()
    End Sub

    ''' <summary>
    ''' With 顯示相關新聞 checked, the grids take the upper part of the form and the tab control and
    ''' browser fill the rest. For a form 800 high and a detail grid at top 40, the grids become 330
    ''' high, the tabs start at 375 and are 375 high, and the browser starts at 405 and is 335 high.
    ''' When unchecked, both grids reach 50 pixels from the bottom, measured from the left grid's
    ''' top.
    ''' </summary>
    Public Sub WinReSize()
        If 顯示相關新聞.CheckState = CheckState.Checked Then
            瀏覽器.Visible = True
            功能頁簽.Visible = True
            股票資料顯示.Height = Me.Height / 2 - 70
            資料顯示.Height = Me.Height / 2 - 70
            功能頁簽.Top = 資料顯示.Top + 資料顯示.Height + 5
            功能頁簽.Height = Me.Height - 功能頁簽.Top - 50
            瀏覽器.Top = 功能頁簽.Top + 30
            瀏覽器.Height = 功能頁簽.Height - 40
        Else
            瀏覽器.Visible = False
            功能頁簽.Visible = False
            股票資料顯示.Height = Me.Height - 股票資料顯示.Top - 50
            資料顯示.Height = Me.Height - 股票資料顯示.Top - 50
        End If
    End Sub

    ''' <summary>
    ''' Shows the page for the selected tab. The address comes from the 自訂連結N連結 setting, with a
    ''' built-in default, and every literal occurrence of 股票代號 is replaced by the id in 查詢個股代號. A
    ''' template ending in s=股票代號 with the id 1234 becomes s=1234. A tab whose name matches none of
    ''' the ten keeps the browser hidden.
    ''' </summary>
    Public Sub 網頁連接處理()
        瀏覽器.Visible = False
        Dim URL As String
        ' Tab names are distinct, so at most one branch navigates on each call.
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結1" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結1連結", "http://tw.stock.yahoo.com/q/q?s=股票代號"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結2" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結2連結", "http://tw.stock.yahoo.com/"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結3" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結3連結", "http://www.netstock.net/pf/n2/legal.phtml?Broker=&User=&Key=&sno=股票代號&submit=%ACd%B8%DF"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結4" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結4連結", "http://www.fortunengine.com.tw/stock/company/income.cfm?scode=股票代號"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結5" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結5連結", "http://tw.stock.yahoo.com/d/s/company_股票代號.html"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結6" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結6連結", "http://demand.polaris.com.tw/Z/ZC/ZCA/ZCA_股票代號.ASP.HTM"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結7" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結7連結", "http://stockchannel.sinotrade.com.tw/z/zc/zch/zch_股票代號.djhtm"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結8" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結8連結", "http://tw.stock.yahoo.com/pf/mypf"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結9" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結9連結", "http://www.fortunengine.com.tw/stock/company/sup_res.cfm?scode=股票代號"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結10" Then
            瀏覽器.Visible = True
            URL = Trim(GetSystemSet("自訂連結10連結", "http://www10.masterlink.com.tw/z/ze/zer/zer_EC000020.asp.htm"))
            URL = Replace(URL, "股票代號", Trim(查詢個股代號.Text))
            瀏覽器.Navigate(URL)
        End If
    End Sub

    Private Sub 顯示相關新聞_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 顯示相關新聞.CheckedChanged

    End Sub

    ''' <summary>
    ''' When the checkbox is clicked its check state has already toggled. The layout is therefore
    ''' redone for the new state before the current stock's page is loaded.
    ''' </summary>
    Private Sub 顯示相關新聞_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 顯示相關新聞.Click
        Dim 股票代號 As String
        Call WinReSize()
        If 股票資料顯示.Rows.Count > 0 Then
            股票代號 = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            查詢個股代號.Text = Trim(股票資料顯示.Rows(股票資料顯示.CurrentCell.RowIndex).Cells("股票代號").Value)

            '==== 顯示相關新聞 ====
            If 顯示相關新聞.CheckState = CheckState.Checked Then Call 網頁連接處理()
        End If
    End Sub

    ''' <summary>
    ''' Changing tabs reloads the browser for the id last stored in 查詢個股代號, provided the stock list
    ''' has rows.
    ''' </summary>
    Private Sub 功能頁簽_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 功能頁簽.SelectedIndexChanged
        If 股票資料顯示.Rows.Count > 0 Then Call 網頁連接處理()
    End Sub

End Class
