' Shows a report of stock purchase lots with the sales tied to each lot, works out profit and
' return per lot, per stock and overall, and can send the grid to a printed report. The Load
' handler builds the grid columns and fills in default dates. The query button lists the stock
' codes traded in the date range, then calls LoadStockDetail once per code; each call appends lot
' rows, sale rows and a subtotal row, and adds its subtotal to the form-level total. Printing only
' reads what is already in the grid, so a query must run first, and PrintBox draws the frame and
' headers for each page.
Imports System.Data.OleDb
Public Class 統計報表_股票交易明細表
    ''' <summary>
    ''' Running grand total of profit. The query handler sets it to zero, each LoadStockDetail call
    ''' adds its per-stock subtotal, and the query handler then writes it into the final total row.
    ''' </summary>
    Dim 投資損益總計 As Double
    Private Sub 日期起_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 日期起.GotFocus

        日期起.SelectAll()

    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click

        Close()

    End Sub

    Private Sub 日期止_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 日期止.GotFocus

        日期止.SelectAll()

    End Sub

    Private Sub 日期止_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 日期止.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab, so pressing Enter moves focus to the next control. Asc of the carriage
    ''' return is 13, which equals Keys.Enter.
    ''' </summary>
    Private Sub 統計報表_股票交易明細表_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then

            My.Computer.Keyboard.SendKeys("{TAB}")

        End If

    End Sub

    ''' <summary>
    ''' Builds the grid from scratch. Column order matters: the printing code reads cells by index 3
    ''' to 14 in this same order. The 投資成本 column has the header 買賣金額, and PrintBox prints that
    ''' header text.
    ''' </summary>
    Private Sub 統計報表_股票交易明細表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Trim(顯示字體大小) = "大" Then

            資料顯示.Font = New System.Drawing.Font("細明體", 12)

        End If

        If Trim(顯示字體大小) = "小" Then

            資料顯示.Font = New System.Drawing.Font("細明體", 9)

        End If

        資料顯示.Rows.Clear()
        資料顯示.Columns.Clear()

        資料顯示.Columns.Add("交易單號", "交易單號")
        資料顯示.Columns.Add("股票代號", "股票代號")
        資料顯示.Columns.Add("股票名稱", "股票名稱")
        資料顯示.Columns.Add("交易日期", "交易日期")
        資料顯示.Columns.Add("交易類別", "交易類別")
        資料顯示.Columns.Add("買進數量", "買進數量")
        資料顯示.Columns.Add("賣出數量", "賣出數量")
        資料顯示.Columns.Add("交易單價", "交易單價")
        資料顯示.Columns.Add("交易金額", "交易金額")
        資料顯示.Columns.Add("手續費", "手續費")
        資料顯示.Columns.Add("交易稅", "交易稅")
        資料顯示.Columns.Add("投資成本", "買賣金額")
        資料顯示.Columns.Add("庫存數量", "庫存數量")
        資料顯示.Columns.Add("投資損益", "投資損益")
        資料顯示.Columns.Add("報酬率", "報酬率")

        資料顯示.RowHeadersWidth = 20

        資料顯示.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        資料顯示.ColumnHeadersHeight = 28

        資料顯示.Columns("交易單號").Width = 150
        資料顯示.Columns("股票代號").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("股票名稱").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("交易日期").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("交易類別").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("買進數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("賣出數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易單價").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("交易金額").Width = 資料顯示.Font.Size * 8
        資料顯示.Columns("手續費").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("交易稅").Width = 資料顯示.Font.Size * 6
        資料顯示.Columns("投資成本").Width = 資料顯示.Font.Size * 9
        資料顯示.Columns("庫存數量").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("投資損益").Width = 資料顯示.Font.Size * 7
        資料顯示.Columns("報酬率").Width = 資料顯示.Font.Size * 7

        資料顯示.Columns("交易類別").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        資料顯示.Columns("買進數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("賣出數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易單價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易金額").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("手續費").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("交易稅").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("投資成本").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("庫存數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("投資損益").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("報酬率").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        資料顯示.Columns("交易單號").Visible = False

        ' Sorting is turned off so rows stay in the order they were added. The blanking of
        ' repeated codes and the placement of subtotal rows both depend on that order.
        Dim i As Integer

        ' Column widths above scale with the font size. For example, a width factor of 8 gives 96
        ' at size 12 and 72 at size 9.
        For i = 0 To 資料顯示.Columns.Count - 1

            資料顯示.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

        Next i

        日期起.Text = StrLeft(GetNowDate(), 7) & "/01"
        日期止.Text = GetNowDate()

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, any failing statement is skipped and the method carries on. A
    ''' failed query can therefore leave a partial or empty grid without any message.
    ''' </summary>
    Private Sub 資料查詢_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料查詢.Click

        On Error Resume Next

        投資損益總計 = 0
        股票代號記錄.Items.Clear()

        資料顯示.Rows.Clear()

        Dim AddRow As Double
        Dim Command As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim 股票代號 As String

        Dim i, j As Integer
        '------------------------------
        SQL = "SELECT STOCK_ID,STOCK_NOTE,SUM(IN_QUANTY) AS AIN_QUANTY,SUM(OUT_QUANTY ) AS AOUT_QUANTY" & " FROM STOCK_DATA WHERE INOUT_DATE BETWEEN ? AND ? GROUP BY STOCK_ID,STOCK_NOTE"

        ' The grouped query returns one row per STOCK_ID and STOCK_NOTE pair that has activity
        ' between the two dates. Only STOCK_ID is kept, so a code stored with two different notes
        ' is added twice and its detail is loaded twice.
        Command = New OleDbCommand(SQL, DataDB)
        ' OleDb binds these parameters by position, not by name, so the start date must be added
        ' before the end date.
        Command.Parameters.AddWithValue("@DateFrom", Trim(日期起.Text))
        Command.Parameters.AddWithValue("@DateTo", Trim(日期止.Text))
        Reader = Command.ExecuteReader()

        While Reader.Read

            股票代號記錄.Items.Add(Trim(Reader("STOCK_ID")))

        End While

        ' This reader is closed before LoadStockDetail runs, because that method opens its own
        ' reader on the same DataDB connection.
        Reader.Close()
        '-------------------------------
        For i = 0 To 股票代號記錄.Items.Count - 1

            ' Each call appends that stock's rows to the end of the grid, so stocks appear in the
            ' order their codes were listed.
            Call LoadStockDetail(股票代號記錄.Items(i).ToString)

        Next i
        '-------------------------------
        If 資料顯示.Rows.Count > 0 Then

            股票代號 = Trim(資料顯示.Rows(0).Cells("股票代號").Value)

            ' Blanks the code and name on every row after the first row of each stock. A subtotal
            ' row has an empty code, so the next stock's first row differs from it and is shown.
            ' For example, the sequence 2330 lot, 2330 sale, subtotal, 2317 lot keeps only the two
            ' lot rows' codes.
            For j = 1 To 資料顯示.Rows.Count - 1

                If Trim(股票代號) = Trim(資料顯示.Rows(j).Cells("股票代號").Value) Then

                    資料顯示.Rows(j).Cells("股票代號").Value = ""
                    資料顯示.Rows(j).Cells("股票名稱").Value = ""

                Else

                    股票代號 = Trim(資料顯示.Rows(j).Cells("股票代號").Value)

                End If

            Next j

        End If

        ' The grand total row is added only when at least one row exists. Its label goes in the
        ' 投資成本 column, and the total goes under 投資損益.
        If 資料顯示.Rows.Count > 0 Then

            資料顯示.Rows.Add()
            AddRow = 資料顯示.Rows.Count - 1

            資料顯示.Rows(AddRow).Cells("交易單號").Value = ""
            資料顯示.Rows(AddRow).Cells("股票代號").Value = ""
            資料顯示.Rows(AddRow).Cells("股票名稱").Value = ""
            資料顯示.Rows(AddRow).Cells("交易日期").Value = ""
            資料顯示.Rows(AddRow).Cells("交易類別").Value = ""
            資料顯示.Rows(AddRow).Cells("買進數量").Value = ""
            資料顯示.Rows(AddRow).Cells("交易單價").Value = ""
            資料顯示.Rows(AddRow).Cells("交易金額").Value = ""
            資料顯示.Rows(AddRow).Cells("手續費").Value = ""
            資料顯示.Rows(AddRow).Cells("交易稅").Value = ""
            資料顯示.Rows(AddRow).Cells("投資成本").Value = "投資損益總計"
            資料顯示.Rows(AddRow).Cells("庫存數量").Value = ""
            資料顯示.Rows(AddRow).Cells("投資損益").Value = Format(投資損益總計, "#,##0")

            資料顯示.Rows(AddRow).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#EAFFFF")

        End If

    End Sub

    Private Sub 資料列印_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料列印.Click

        Dim i, j As Integer
        Dim Title As String

        Dim Numbers As Integer
        Dim RowsCount As Integer

        ' Only an empty grid is refused here; any rows are printed exactly as they are displayed.
        If 資料顯示.Rows.Count = 0 Then

            MsgBox("無資料可供列印!", MsgBoxStyle.Information)
            Exit Sub

        End If

        PrintShow.InitPage()

        PrintShow.換算率.Text = "15"
        PrintShow.PaperType.Text = "2"

        Numbers = 1
        RowsCount = 1

        Call PrintBox(Numbers)

        PrintShow.SetFont("標楷體", 9)

        For i = 0 To 資料顯示.Rows.Count - 1

            ' When both the code and the name are blank, Title is just "-", and nothing is printed
            ' in the first column.
            Title = Trim(資料顯示.Rows(i).Cells("股票代號").Value) & "-" & Trim(資料顯示.Rows(i).Cells("股票名稱").Value)

            If Trim(Title) <> "-" Then PrintShow.PrintP(410, 1470 + RowsCount * 400, Trim(Title))

            If Trim(資料顯示.Rows(i).Cells(3).Value) <> "" Then PrintShow.PrintP(1830, 1470 + RowsCount * 400, Trim(資料顯示.Rows(i).Cells(3).Value))

            If Trim(資料顯示.Rows(i).Cells(4).Value) <> "" Then PrintShow.PrintP(3280, 1470 + RowsCount * 400, Trim(資料顯示.Rows(i).Cells(4).Value))

            ' Prints columns 5 to 13 at x = 1930 + 1150 × (j − 3); for example, j = 5 lands at
            ' 4230. A cell containing the total label is printed 170 units further left. Unit
            ' price is formatted with PrintDouble's last argument 2 instead of 0, matching its
            ' two-decimal display in the grid.
            For j = 5 To 13

                If Trim(資料顯示.Rows(i).Cells(j).Value) <> "" Then

                    If InStr(資料顯示.Rows(i).Cells(j).Value, "投資損益") > 0 Then

                        PrintShow.PrintP(1760 + 1150 * (j - 3), 1470 + RowsCount * 400, Trim(資料顯示.Rows(i).Cells(j).Value))

                    ElseIf Trim(資料顯示.Columns(j).HeaderText) = "交易單價" Then

                        PrintShow.PrintP(1930 + 1150 * (j - 3), 1470 + RowsCount * 400, PrintDouble(CVal(資料顯示.Rows(i).Cells(j).Value), 10, 2))

                    Else

                        PrintShow.PrintP(1930 + 1150 * (j - 3), 1470 + RowsCount * 400, PrintDouble(CVal(資料顯示.Rows(i).Cells(j).Value), 10, 0))

                    End If

                End If

            Next j

            ' The return cell holds text such as "12.50 %". The percent sign is removed before
            ' CVal, and " %" is added back after formatting.
            If Trim(資料顯示.Rows(i).Cells(14).Value) <> "" Then

                PrintShow.PrintP(14580, 1470 + RowsCount * 400, PrintDouble(CVal(Replace(資料顯示.Rows(i).Cells(14).Value, "%", "")), 7, 0) & " %")

            End If

            RowsCount = RowsCount + 1

            ' PrintBox draws 24 bands per page, one for headers and 23 for data. After the 23rd
            ' data line a new page starts, unless this was the last grid row, so no blank trailing
            ' page is produced.
            If RowsCount > 23 And i <> 資料顯示.Rows.Count - 1 Then

                RowsCount = 1
                Numbers = Numbers + 1
                PrintShow.NewPageP()
                Call PrintBox(Numbers)

            End If

        Next i

        PrintShow.RefDocument(1)
        PrintShow.ShowDialog()

    End Sub

    ''' <summary>
    ''' Appends the rows for one stock code. Each buy or ex-rights lot is shown with its computed
    ''' profit, followed by the sell or ex-dividend rows whose OUT_SLIPNO equals the lot's slip
    ''' number, and then one subtotal row. The lot query filters only by code and class, not by the
    ''' report dates.
    ''' </summary>
    Public Sub LoadStockDetail(ByVal 股票代號 As String)

        On Error Resume Next

        Dim ARow As Double
        Dim iRec As Integer
        Dim Command As OleDbCommand
        Dim OutTax As Double
        Dim AOutTax As Double
        Dim 投資損益比例 As Double
        Dim AOut_Quanty As Double
        Dim AInou_Mount As Double
        Dim 買賣股數 As Double
        Dim charge As Double
        Dim AInou_Charge As Double
        Dim 投資成本 As Double
        Dim 投資損益 As Double
        Dim 股票種類損益 As Double
        Dim ABalance As Double
        Dim Quanty As Double
        Dim RunDate As String
        Dim Reader As OleDbDataReader
        Dim Reader2 As OleDbDataReader

        股票種類損益 = 0

        ' Points the second connection at StockData.mdb under AppPath, using the Jet provider.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"

        ' A second connection to the same database; the sales sum and detail queries run on it
        ' while the outer lot reader stays open on DataDB.
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        iRec = 0
        '------------------------------
        SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') AND STOCK_ID = ? ORDER BY INOUT_DATE,INOUT_SLIPNO"

        Command = New OleDbCommand(SQL, DataDB)
        Command.Parameters.AddWithValue("@StockId", Trim(股票代號))
        Reader = Command.ExecuteReader()

        While Reader.Read

            ' The cost of a lot is its amount plus its charge plus OUT_TAX.
            Quanty = Reader("IN_QUANTY")
            RunDate = Trim(Reader("INOUT_DATE"))

            charge = Reader("INOUT_CHARGE")
            OutTax = Reader("OUT_TAX")
            投資成本 = Reader("INOUT_MOUNT") + charge + OutTax
            '----------------------------------------------------------
            SQL = "SELECT SUM(OUT_QUANTY) AS AOUT_QUANTY,SUM(INOUT_CHARGE) AS AINOUT_CHARGE,SUM(OUT_TAX) AS AOUT_TAX,SUM(INOUT_MOUNT) AS AINOUT_MOUNT FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
            ' These sums cover every sale linked to this lot. SUM over no matching rows returns
            ' NULL, and the DBNull checks below turn that into 0.
            Command = New OleDbCommand(SQL, DataDB2)
            Command.Parameters.AddWithValue("@StockId", Trim(股票代號))
            Command.Parameters.AddWithValue("@SlipNo", Trim(Reader("INOUT_SLIPNO")))
            Reader2 = Command.ExecuteReader()

            If Reader2.Read Then

                If Not (IsDBNull(Reader2("AOUT_QUANTY"))) Then

                    AOut_Quanty = Reader2("AOUT_QUANTY")

                Else

                    AOut_Quanty = 0

                End If

                If Not (IsDBNull(Reader2("AINOUT_MOUNT"))) Then

                    AInou_Mount = Reader2("AINOUT_MOUNT")

                Else

                    AInou_Mount = 0

                End If

                If Not (IsDBNull(Reader2("AINOUT_CHARGE"))) Then

                    AInou_Charge = Reader2("AINOUT_CHARGE")

                Else

                    AInou_Charge = 0

                End If

                If Not (IsDBNull(Reader2("AOUT_TAX"))) Then

                    AOutTax = Reader2("AOUT_TAX")

                Else

                    AOutTax = 0

                End If

            End If

            ' Must be closed before the detail query below opens another reader on DataDB2.
            Reader2.Close()
            '----------------------------------------------------------

            買賣股數 = Quanty - AOut_Quanty
            ' The shares still held are valued at NOW_PRICE, and profit is realised sales minus
            ' cost plus that value less the sell tax and fee rates. Example: cost 50,071, 400 of
            ' 1,000 sold for 24,000 with a charge of 34 and tax of 72, and 600 left at 55, giving
            ' 33,000. Profit is then 6,823 minus 33,000 × each rate.
            ABalance = 買賣股數 * Reader("NOW_PRICE")

            資料顯示.Rows.Add()
            ARow = 資料顯示.Rows.Count - 1
            投資損益 = AInou_Mount - 投資成本 - AInou_Charge - AOutTax + ABalance - (ABalance * 股票賣出交易稅比率) - (ABalance * 股票賣出手續費比率)
            股票種類損益 = 股票種類損益 + 投資損益
            投資損益比例 = Format((ABalance - 投資成本) / 投資成本 * 100, "#,##0.00")

            ' When no shares remain, the value-based ratio would always be −100%, so the ratio
            ' uses profit over cost instead. For example, profit 3,000 on cost 50,071 gives 5.99.
            If ABalance = 0 Then

                投資損益比例 = Format(投資損益 / 投資成本 * 100, "#,##0.00")

            End If

            ' A zero cost would otherwise divide by zero, so the ratio is fixed at 100.
            If 投資成本 = 0 Then

                投資損益比例 = 100

            End If

            資料顯示.Rows(ARow).Cells("交易單號").Value = Trim(Reader("INOUT_SLIPNO"))
            資料顯示.Rows(ARow).Cells("股票代號").Value = Trim(Reader("STOCK_ID"))
            資料顯示.Rows(ARow).Cells("股票名稱").Value = Trim(Reader("STOCK_NOTE"))
            資料顯示.Rows(ARow).Cells("交易日期").Value = Trim(Reader("INOUT_DATE"))
            資料顯示.Rows(ARow).Cells("交易類別").Value = Trim(Reader("STOCK_CLASS"))
            資料顯示.Rows(ARow).Cells("買進數量").Value = Format(Reader("IN_QUANTY"), "#,##0")
            資料顯示.Rows(ARow).Cells("交易單價").Value = Format(Reader("INOUT_PRICE"), "#,##0.00")
            資料顯示.Rows(ARow).Cells("交易金額").Value = Format(Reader("INOUT_MOUNT"), "#,##0")
            資料顯示.Rows(ARow).Cells("手續費").Value = Format(charge, "#,##0")
            資料顯示.Rows(ARow).Cells("交易稅").Value = Format(OutTax, "#,##0")
            資料顯示.Rows(ARow).Cells("投資成本").Value = Format(投資成本, "#,##0")
            資料顯示.Rows(ARow).Cells("庫存數量").Value = Format(買賣股數, "#,##0")
            資料顯示.Rows(ARow).Cells("投資損益").Value = Format(投資損益, "#,##0")
            資料顯示.Rows(ARow).Cells("報酬率").Value = Format(投資損益比例, "#,##0.00") & " %"

            '---------------------------------------
            '買賣項目
            '---------------------------------------

            SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND OUT_SLIPNO = ?"
            ' Lists each linked sale row. The 投資成本 variable is reused here for net proceeds, which
            ' is the amount minus the charge and tax. Sale rows leave the quantity-bought,
            ' holding, profit and ratio cells empty.
            Command = New OleDbCommand(SQL, DataDB2)
            Command.Parameters.AddWithValue("@StockId", Trim(股票代號))
            Command.Parameters.AddWithValue("@SlipNo", Trim(Reader("INOUT_SLIPNO")))
            Reader2 = Command.ExecuteReader()

            Do While Reader2.Read

                charge = Reader2("INOUT_CHARGE")
                OutTax = Reader2("OUT_TAX")
                投資成本 = Reader2("INOUT_MOUNT") - charge - OutTax

                資料顯示.Rows.Add()
                ARow = 資料顯示.Rows.Count - 1

                資料顯示.Rows(ARow).Cells("交易單號").Value = Trim(Reader2("INOUT_SLIPNO"))
                資料顯示.Rows(ARow).Cells("股票代號").Value = Trim(Reader2("STOCK_ID"))
                資料顯示.Rows(ARow).Cells("股票名稱").Value = Trim(Reader2("STOCK_NOTE"))
                資料顯示.Rows(ARow).Cells("交易日期").Value = Trim(Reader2("INOUT_DATE"))
                資料顯示.Rows(ARow).Cells("交易類別").Value = Trim(Reader2("STOCK_CLASS"))
                資料顯示.Rows(ARow).Cells("賣出數量").Value = Format(Reader2("OUT_QUANTY"), "#,##0")
                資料顯示.Rows(ARow).Cells("交易單價").Value = Format(Reader2("INOUT_PRICE"), "#,##0.00")
                資料顯示.Rows(ARow).Cells("交易金額").Value = Format(Reader2("INOUT_MOUNT"), "#,##0")
                資料顯示.Rows(ARow).Cells("手續費").Value = Format(charge, "#,##0")
                資料顯示.Rows(ARow).Cells("交易稅").Value = Format(OutTax, "#,##0")
                資料顯示.Rows(ARow).Cells("投資成本").Value = Format(投資成本, "#,##0")

            Loop

            ' Closed before the next lot so that DataDB2 again has no open reader.
            Reader2.Close()

        End While

        Reader.Close()

        資料顯示.Rows.Add()
        ' The subtotal row for this stock has an empty 交易類別, which the colouring loop below uses
        ' to mark it.
        ARow = 資料顯示.Rows.Count - 1

        資料顯示.Rows(ARow).Cells("交易單號").Value = ""
        資料顯示.Rows(ARow).Cells("股票代號").Value = ""
        資料顯示.Rows(ARow).Cells("股票名稱").Value = ""
        資料顯示.Rows(ARow).Cells("交易日期").Value = ""
        資料顯示.Rows(ARow).Cells("交易類別").Value = ""
        資料顯示.Rows(ARow).Cells("買進數量").Value = ""
        資料顯示.Rows(ARow).Cells("交易單價").Value = ""
        資料顯示.Rows(ARow).Cells("交易金額").Value = ""
        資料顯示.Rows(ARow).Cells("手續費").Value = ""
        資料顯示.Rows(ARow).Cells("交易稅").Value = ""
        資料顯示.Rows(ARow).Cells("投資成本").Value = "投資損益合計"
        資料顯示.Rows(ARow).Cells("庫存數量").Value = ""
        資料顯示.Rows(ARow).Cells("投資損益").Value = Format(股票種類損益, "#,##0")

        投資損益總計 = 投資損益總計 + 股票種類損益

        Dim i As Integer

        ' Re-colours every row in the grid on each call, including rows from earlier stocks. Buy
        ' and ex-rights rows get one colour, rows with an empty class (subtotals) get another, and
        ' sale rows keep the default. The grand total row is added later by the caller and
        ' coloured there.
        For i = 0 To 資料顯示.Rows.Count - 1

            If Trim(資料顯示.Rows(i).Cells("交易類別").Value) = "買進" Or Trim(資料顯示.Rows(i).Cells("交易類別").Value) = "除權" Then

                資料顯示.Rows(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FBE4E4")

            End If

            If Trim(資料顯示.Rows(i).Cells("交易類別").Value) = "" Then

                資料顯示.Rows(i).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FBFDBF")

            End If

        Next i

        If iRec > 0 Then

            資料顯示.Rows(iRec).Cells(3).Selected = True

        End If

        DataDB2.Close()

    End Sub

    ''' <summary>
    ''' Draws one page's frame, grid lines, title, date range, page number and column headers. It is
    ''' called once for the first page and again after each NewPageP.
    ''' </summary>
    Public Sub PrintBox(ByVal PrintPage As Integer)

        Dim i As Integer
        Dim BarRight As Integer
        Dim BarBottom As Integer

        PrintShow.SetFont("標楷體", 18)

        PrintShow.PrintP(5900, 300, "股票交易明細表")

        BarRight = 15650
        BarBottom = 10950

        ' Three nested rectangles, inset by 30 and then 50 units, with the middle one filled
        ' white, leave a thick outer border.
        PrintShow.LineP(300, 1300, BarRight, BarBottom, 0, "BF")

        PrintShow.LineP(330, 1330, BarRight - 30, BarBottom - 30, &HFFFFFF, "BFB")

        PrintShow.LineP(350, 1350, BarRight - 50, BarBottom - 50, 0, "B")

        PrintShow.LineP(1800, 1350, 1800, BarBottom - 50, 0, "")

        ' Vertical lines fall at 1800, 2950, and so on up to 14450, one band per printed column.
        ' Headers and data are offset from each line so they sit inside their band.
        For i = 1800 To 14600 Step 1150

            PrintShow.LineP(i, 1350, i, BarBottom - 50, 0, "")

        Next i

        ' Lines run every 400 units from 1350 to 10950, giving 25 lines and 24 bands. This matches
        ' the 23-line limit in the print loop.
        For i = 1350 To BarBottom Step 400

            PrintShow.LineP(350, i, BarRight - 50, i, 0, "")

        Next i

        PrintShow.SetFont("標楷體", 9)

        ' Prints the current text of the date boxes, which is read when printing happens.
        PrintShow.PrintP(400, 1050, "查詢日期：" & Trim(日期起.Text) & " ～ " & Trim(日期止.Text))
        PrintShow.PrintP(14500, 1050, "頁數：" & Format(PrintPage, "##0"))

        PrintShow.PrintP(400, 1470, "股票代號-名稱")

        ' Headers for grid columns 3 to 14 are placed at 2000 + 1150 × (i − 3), just right of each
        ' band's left line.
        For i = 3 To 14

            PrintShow.PrintP(2000 + 1150 * (i - 3), 1470, Trim(資料顯示.Columns(i).HeaderText))

        Next i

    End Sub

End Class
