' Fills the portfolio grid for one portfolio with each holding's change against its last stored
' close and its profit after buy fee, sell fee and sell tax. It then colours rows past their
' stop-loss or target price, can mail an alert once a day, and appends a totals row. The first
' pass writes formatted text into the cells, and the later passes read that text back with CVal,
' so changing a cell format changes what the alert check and the totals parse. LoadStockList also
' picks the row to select, sets the current stock code and may load its price history. Changing
' the function tab shows or hides the browser, then either loads price history or lets 網頁連接處理 open
' a configured link with the stock code filled in.
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 投資組合序 picks the portfolio (DATA_NO) and MAKE_NO names the row to select afterwards; if no
    ''' row has that MAKE_NO, the first row is used.
    ''' </summary>
    Sub LoadStockList(ByVal 投資組合序 As Integer, ByVal MAKE_NO As Long)
        ' Every failing statement below is skipped rather than raised, so a missing field or a bad
        ' conversion leaves the variable it was meant to set with its earlier value, or zero if
        ' none was set.
        On Error Resume Next
        Dim DataCMD As System.Data.OleDb.OleDbCommand
        Dim rd As System.Data.OleDb.OleDbDataReader
        Dim stock_id, stock_name As String

        ' DataDB2 is opened here for the price-record lookups and closed near the end, while the
        ' portfolio rows are read and updated through DataDB, which this method does not open.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Trim(AppPath) + "StockData.mdb"
        DataDB2 = New System.Data.OleDb.OleDbConnection(conn)
        DataDB2.Open()

        Dim PREV_CLOSE_PRICE, STOCK_DIFF, STOCK_RATE, IN_PRICE, IN_TOTAL_PRICE, RECORD_TOTAL_PRICE As Double
        Dim IN_TOTAL_PRICE_ALL As Double = 0
        Dim rdb As System.Data.OleDb.OleDbDataReader
        Dim sell_fee_price, sell_tax_price, buy_fee_price As Double
        Dim RECORD_TOTAL_PRICE_ALL As Double = 0


        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " + Str(投資組合序) + " ORDER BY MAKE_NO"
        DataCMD = New System.Data.OleDb.OleDbCommand(SQL, DataDB)
        rd = DataCMD.ExecuteReader

        Dim UseRows As Integer
        Dim FindID As Integer = 0

        '佔存點顯示
        投資組合顯示.Rows.Clear()
        ' A failed query leaves rd Nothing; Read on it would fail and Resume Next would run the
        ' loop body for ever.
        While rd IsNot Nothing AndAlso rd.Read
            ' Only records dated before today are matched and the newest comes first, so the first
            ' row read is the last close before today, not today's own record.
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ?" + " AND STOCK_DATE < " + "'" + GetNowDate() + "'" + " ORDER BY STOCK_DATE DESC"
            DataCMD = New System.Data.OleDb.OleDbCommand(SQL, DataDB2)
            DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(rd("STOCK_ID")))
            rdb = DataCMD.ExecuteReader
            ' A stock with no earlier record gets a previous close of 0, which also forces its
            ' change rate to 0 below.
            If rdb.Read Then
                PREV_CLOSE_PRICE = rdb("END_PRICE")
            Else
                PREV_CLOSE_PRICE = 0
            End If
            rdb.Close()


            ' Example: a current price of 105 over a previous close of 100 gives a change of 5 and
            ' a rate of 5.00.
            STOCK_DIFF = rd("NOW_PRICE") - PREV_CLOSE_PRICE
            If PREV_CLOSE_PRICE <> 0 Then
                ' STOCK_RATE is a Double, so the formatted text is converted back into a number
                ' rounded to two decimals.
                STOCK_RATE = Format((STOCK_DIFF / PREV_CLOSE_PRICE) * 100, "#,##0.00")
            Else
                STOCK_RATE = 0
            End If

            '計算略過算出買進成本
            IN_PRICE = rd("IN_PRICE") * rd("IN_QUANTY")
            ' The cost counts the buy fee on the purchase amount and the sell fee and tax on the
            ' current market value, so the profit shown is what a sale at the current price would
            ' leave.
            buy_fee_price = IN_PRICE * 股票買進手續費比率

            sell_fee_price = rd("NOW_PRICE") * rd("IN_QUANTY") * 股票賣出手續費比率
            sell_tax_price = rd("NOW_PRICE") * rd("IN_QUANTY") * 股票賣出交易稅比率

            ' Example with all three rates at zero: 1000 shares bought at 50 cost 50000, and at a
            ' price of 55 the value is 55000, so the profit is 5000 and the ratio 10.00%.
            IN_TOTAL_PRICE = IN_PRICE + buy_fee_price + sell_fee_price + sell_tax_price
            ' The running total adds the same four parts as IN_TOTAL_PRICE, so it always equals
            ' the sum of the per-row costs.
            IN_TOTAL_PRICE_ALL = IN_TOTAL_PRICE_ALL + IN_PRICE + buy_fee_price + sell_fee_price + sell_tax_price

            '略過算出買進成本
            RECORD_TOTAL_PRICE = rd("NOW_PRICE") * rd("IN_QUANTY")

            投資組合顯示.Rows.Add()
            ' The row just added is the last one, so its index is the count minus one.
            UseRows = 投資組合顯示.Rows.Count - 1
            投資組合顯示.Rows(UseRows).Cells("MAKE_NO").Value = Format(rd("MAKE_NO"), "##0")
            投資組合顯示.Rows(UseRows).Cells("股票代號").Value = Trim(rd("STOCK_ID"))
            投資組合顯示.Rows(UseRows).Cells("股票名稱").Value = Trim(rd("STOCK_NOTE"))
            投資組合顯示.Rows(UseRows).Cells("目前股價").Value = Format(rd("NOW_PRICE"), "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("滿足點").Value = Format(rd("UP_PRICE"), "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("停損點").Value = Format(rd("DN_PRICE"), "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("前日收盤").Value = Format(PREV_CLOSE_PRICE, "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("漲跌").Value = Format(STOCK_DIFF, "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("漲跌比率").Value = Format(STOCK_RATE, "#,##0.00") + "%"
            投資組合顯示.Rows(UseRows).Cells("成交量").Value = Format(rd("STOCK_QUANTY"), "#,##0")
            投資組合顯示.Rows(UseRows).Cells("買進單價").Value = Format(rd("IN_PRICE"), "#,##0.00")
            投資組合顯示.Rows(UseRows).Cells("買進股數").Value = Format(rd("IN_QUANTY"), "#,##0")
            投資組合顯示.Rows(UseRows).Cells("投資損益").Value = Format(RECORD_TOTAL_PRICE - IN_TOTAL_PRICE, "#,##0")
            投資組合顯示.Rows(UseRows).Cells("郵件通知").Value = Trim(rd("SENT_MAIL_DATE"))
            ' A zero cost would divide by zero, so the ratio is shown as 0.00%. The row's value is
            ' then left out of the value total, and its cost is zero anyway, so it adds nothing to
            ' either total.
            If IN_TOTAL_PRICE <> 0 Then
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Value = Format(((RECORD_TOTAL_PRICE - IN_TOTAL_PRICE) / IN_TOTAL_PRICE) * 100, "#,##0.00") + "%"
                RECORD_TOTAL_PRICE_ALL += RECORD_TOTAL_PRICE
            Else
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Value = Format(0, "#,##0.00") + "%"
            End If
            投資組合顯示.Rows(UseRows).Cells("摘要說明").Value = Trim(rd("DATA_NOTE"))

            '記錄找到的序
            If rd("MAKE_NO") = MAKE_NO Then
                ' FindID stays 0 when no row matches, which points at the first row.
                FindID = UseRows
            End If

            '著色

            If (CVal(投資組合顯示.Rows(UseRows).Cells("目前股價").Value) > (投資組合顯示.Rows(UseRows).Cells("前日收盤").Value)) Then
                投資組合顯示.Rows(UseRows).Cells("目前股價").Style.ForeColor = Color.Red
            End If

            ' Rising prices are coloured red and falling ones blue, and an unchanged price keeps
            ' the default colour.
            If (CVal(投資組合顯示.Rows(UseRows).Cells("目前股價").Value) < CVal(投資組合顯示.Rows(UseRows).Cells("前日收盤").Value)) Then
                投資組合顯示.Rows(UseRows).Cells("目前股價").Style.ForeColor = Color.Blue
            End If

            ' The cell holds formatted text, so the comparison with 0 goes through a late-bound
            ' conversion of that string.
            If (投資組合顯示.Rows(UseRows).Cells("漲跌").Value > 0) Then
                投資組合顯示.Rows(UseRows).Cells("漲跌").Style.ForeColor = Color.Red
                投資組合顯示.Rows(UseRows).Cells("漲跌比率").Style.ForeColor = Color.Red
            End If

            If (投資組合顯示.Rows(UseRows).Cells("漲跌").Value < 0) Then
                投資組合顯示.Rows(UseRows).Cells("漲跌").Style.ForeColor = Color.Blue
                投資組合顯示.Rows(UseRows).Cells("漲跌比率").Style.ForeColor = Color.Blue
            End If

            ' The profit colour is based on the unrounded difference, while the cell shows it
            ' rounded to a whole number.
            If (RECORD_TOTAL_PRICE - IN_TOTAL_PRICE > 0) Then
                投資組合顯示.Rows(UseRows).Cells("投資損益").Style.ForeColor = Color.Red
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Style.ForeColor = Color.Red
            End If

            If (RECORD_TOTAL_PRICE - IN_TOTAL_PRICE < 0) Then
                投資組合顯示.Rows(UseRows).Cells("投資損益").Style.ForeColor = Color.RoyalBlue
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Style.ForeColor = Color.RoyalBlue
            End If

        End While
        rd.Close()

        Dim ALLROW, i As Integer
        Dim STOCK_PRICE_NOW, LIM_UP, LIM_DN As Double

        i = 0
        ALLROW = 投資組合顯示.Rows.Count - 1
        ' This second pass reads the formatted prices back from the cells, so it checks each row
        ' of this portfolio and none other.
        While i <= ALLROW
            STOCK_PRICE_NOW = CVal(投資組合顯示.Rows(i).Cells("目前股價").Value)
            LIM_UP = CVal(投資組合顯示.Rows(i).Cells("滿足點").Value)
            LIM_DN = CVal(投資組合顯示.Rows(i).Cells("停損點").Value)
            ' A stop-loss price of 0 means none is set. A row at or below its stop-loss gets a
            ' green background.
            If STOCK_PRICE_NOW <= LIM_DN And LIM_DN <> 0 Then
                投資組合顯示.Rows(i).DefaultCellStyle.BackColor = System.Drawing.ColorTranslator.FromHtml("#CDFDCD")
                If 滿足停損郵件通知 = 1 Then
                    stock_id = Trim(投資組合顯示.Rows(i).Cells("股票代號").Value)
                    stock_name = Trim(投資組合顯示.Rows(i).Cells("股票名稱").Value)
                    ' The mail is sent only when the row's last-sent date is not today, so each
                    ' row is alerted at most once per day.
                    If Trim(投資組合顯示.Rows(i).Cells("郵件通知").Value) <> GetNowDate() Then
                        目前股價郵件通知(stock_id, stock_name, "停損", LIM_DN)
                        投資組合顯示.Rows(i).Cells("郵件通知").Value = GetNowDate()
                        ' MAKE_NO is passed ByVal, so overwriting it does not reach the caller,
                        ' and FindID was already fixed in the first pass.
                        MAKE_NO = CVal(投資組合顯示.Rows(i).Cells("MAKE_NO").Value)
                        ' The date is also saved to the table, so reloading the list the same day
                        ' does not send the alert again. The row is matched by portfolio and code
                        ' too, as rows elsewhere can share its MAKE_NO.
                        SQL = "UPDATE STOCK_POTRFOLIO SET SENT_MAIL_DATE = " + "'" + GetNowDate() + "'" + " WHERE MAKE_NO = " + Str(MAKE_NO) + " AND DATA_NO = ? AND STOCK_ID = ?"
                        DataCMD = New System.Data.OleDb.OleDbCommand(SQL, DataDB)
                        DataCMD.Parameters.AddWithValue("@DATA_NO", 投資組合序)
                        DataCMD.Parameters.AddWithValue("@STOCK_ID", stock_id)
                        DataCMD.ExecuteNonQuery()
                    End If
                End If
            End If
            ' The target check runs after the stop-loss check, so when both hold its pink
            ' background wins. Because the stop-loss branch already set today's date in the cell,
            ' no second mail goes out for that row in the same pass.
            If STOCK_PRICE_NOW >= LIM_UP And LIM_UP <> 0 Then
                投資組合顯示.Rows(i).DefaultCellStyle.BackColor = System.Drawing.ColorTranslator.FromHtml("#FDE4E4")
                If 滿足停損郵件通知 = 1 Then
                    stock_id = Trim(投資組合顯示.Rows(i).Cells("股票代號").Value)
                    stock_name = Trim(投資組合顯示.Rows(i).Cells("股票名稱").Value)
                    If Trim(投資組合顯示.Rows(i).Cells("郵件通知").Value) <> GetNowDate() Then
                        目前股價郵件通知(stock_id, stock_name, "滿足", LIM_UP)
                        投資組合顯示.Rows(i).Cells("郵件通知").Value = GetNowDate()
                        MAKE_NO = CVal(投資組合顯示.Rows(i).Cells("MAKE_NO").Value)
                        SQL = "UPDATE STOCK_POTRFOLIO SET SENT_MAIL_DATE = " + "'" + GetNowDate() + "'" + " WHERE MAKE_NO = " + Str(MAKE_NO) + " AND DATA_NO = ? AND STOCK_ID = ?"
                        DataCMD = New System.Data.OleDb.OleDbCommand(SQL, DataDB)
                        DataCMD.Parameters.AddWithValue("@DATA_NO", 投資組合序)
                        DataCMD.Parameters.AddWithValue("@STOCK_ID", stock_id)
                        DataCMD.ExecuteNonQuery()
                    End If
                End If
            End If
            i += 1
        End While

        ' The totals row is added only after the alert pass, so it is never tested against
        ' stop-loss or target prices.
        If 投資組合顯示.Rows.Count > 0 Then
            '新增加一行統計投資
            Dim profit_all As Double = 0

            ' The loop bounds are fixed before the totals row is added, so it sums only stock
            ' rows. Each value is the cell's rounded whole-unit profit, so the total is a sum of
            ' rounded values.
            For i = 0 To 投資組合顯示.Rows.Count - 1
                profit_all += CVal(投資組合顯示.Rows(i).Cells("投資損益").Value)
            Next

            投資組合顯示.Rows.Add()
            ' MAKE_NO "0" and empty cells mark this as the summary row rather than a holding.
            UseRows = 投資組合顯示.Rows.Count - 1
            投資組合顯示.Rows(UseRows).Cells("MAKE_NO").Value = "0"
            投資組合顯示.Rows(UseRows).Cells("股票代號").Value = ""
            投資組合顯示.Rows(UseRows).Cells("股票名稱").Value = ""
            投資組合顯示.Rows(UseRows).Cells("目前股價").Value = ""
            投資組合顯示.Rows(UseRows).Cells("滿足點").Value = ""
            投資組合顯示.Rows(UseRows).Cells("停損點").Value = ""
            投資組合顯示.Rows(UseRows).Cells("前日收盤").Value = ""
            投資組合顯示.Rows(UseRows).Cells("漲跌").Value = ""
            投資組合顯示.Rows(UseRows).Cells("漲跌比率").Value = ""
            投資組合顯示.Rows(UseRows).Cells("成交量").Value = ""
            投資組合顯示.Rows(UseRows).Cells("買進單價").Value = ""
            投資組合顯示.Rows(UseRows).Cells("買進股數").Value = ""
            投資組合顯示.Rows(UseRows).Cells("投資損益").Value = Format(profit_all, "#,##0")
            ' The overall ratio uses the unrounded value and cost totals, so it can differ
            ' slightly from what the rounded profit total would give.
            If IN_TOTAL_PRICE_ALL <> 0 Then
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Value = Format(((RECORD_TOTAL_PRICE_ALL - IN_TOTAL_PRICE_ALL) / IN_TOTAL_PRICE_ALL) * 100, "#,##0.00") + "%"
            Else
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Value = Format(0, "#,##0.00") + "%"
            End If
            投資組合顯示.Rows(UseRows).Cells("摘要說明").Value = ""

            '未實現損益帶色
            If (profit_all > 0) Then
                投資組合顯示.Rows(UseRows).Cells("投資損益").Style.ForeColor = Color.Red
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Style.ForeColor = Color.Red
            End If
            If (profit_all < 0) Then
                投資組合顯示.Rows(UseRows).Cells("投資損益").Style.ForeColor = Color.RoyalBlue
                投資組合顯示.Rows(UseRows).Cells("投資損益比率").Style.ForeColor = Color.RoyalBlue
            End If
        End If


        ' After the totals row this count is non-zero exactly when the portfolio had holdings, and
        ' FindID always points at a stock row.
        If 投資組合顯示.Rows.Count > 0 Then
            ' The stock shown is taken from the row with the requested MAKE_NO, or the first row.
            stock_id = Trim(投資組合顯示.Rows(FindID).Cells("股票代號").Value)
            股票代號.Text = Trim(stock_id)
            ' The history is loaded here only while price updating is enabled, the setting is "是",
            ' and the history grid is still empty, so an existing history is not reloaded.
            If 更新股價.Enabled = True Then

                If Trim(立即讀取歷史股價) = "是" Then
                    If 歷史股價.Rows.Count = 0 Then
                        LoadStockPriceData(stock_id)
                    End If
                End If
            End If
        Else
            ' With an empty portfolio the current code is cleared and both detail grids are
            ' emptied, so no data from the previous portfolio stays visible.
            stock_id = ""
            歷史股價.Rows.Clear()
            資劵進出顯示.Rows.Clear()
        End If

        ' Row 0 is left as the grid's default selection. Any other found row is selected through
        ' its second cell.
        If FindID <> 0 Then
            投資組合顯示.CurrentCell = 投資組合顯示.Rows(FindID).Cells(1)
        End If
        股票代號記錄.Text = stock_id

        DataDB2.Close()


        ' 讀取低點abcde runs only when the 低a點 column is visible.
        If 投資組合顯示.Columns("低a點").Visible = True Then
            讀取低點abcde()
        End If

    End Sub

    ''' <summary>
    ''' The first tab hides the browser and every later tab shows it.
    ''' </summary>
    Private Sub 功能頁簽_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 功能頁簽.SelectedIndexChanged
        If 功能頁簽.SelectedIndex > 0 Then
            瀏覽器.Visible = True
        Else
            瀏覽器.Visible = False
        End If
        ' The price-record tab loads history only when the setting is "是". Every other tab goes to
        ' 網頁連接處理, which navigates only for the ten link tabs.
        If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then

            If Trim(立即讀取歷史股價) = "是" Then
                LoadStockPriceData(股票代號.Text)
            End If
        Else
            網頁連接處理()
        End If
    End Sub


    ''' <summary>
    ''' Each of the ten link tabs reads its saved URL, falling back to the default given. The text
    ''' 股票代號 in that URL is replaced by the code typed in the query box or, when that box is blank,
    ''' by the current stock code.
    ''' </summary>
    Sub 網頁連接處理()

        Dim Web_Link As String

        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結1" Then
            Web_Link = Trim(GetSystemSet("自訂連結1連結", "http://tw.stock.yahoo.com/q/q?s=股票代號"))
            If Trim(查詢個股代號.Text) = "" Then
                ' Replace swaps every occurrence, and a URL without the placeholder is opened
                ' unchanged.
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結2" Then
            ' This default has no placeholder, so it opens the same page whatever stock is
            ' selected.
            Web_Link = Trim(GetSystemSet("自訂連結2連結", "http://tw.stock.yahoo.com/"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)

        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結3" Then
            ' The default URL is used as given, including its percent-encoded part, and only the
            ' placeholder is replaced.
            Web_Link = Trim(GetSystemSet("自訂連結3連結", "http://www.netstock.net/pf/n2/legal.phtml?Broker=&User=&Key=&sno=股票代號&submit=%ACd%B8%DF"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)

        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結4" Then
            Web_Link = Trim(GetSystemSet("自訂連結4連結", "http://www.fortunengine.com.tw/stock/company/income.cfm?scode=股票代號"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結5" Then
            Web_Link = Trim(GetSystemSet("自訂連結5連結", "http://tw.stock.yahoo.com/d/s/company_股票代號.html"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結6" Then
            Web_Link = Trim(GetSystemSet("自訂連結6連結", "http://demand.polaris.com.tw/Z/ZC/ZCA/ZCA_股票代號.ASP.HTM"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結7" Then
            Web_Link = Trim(GetSystemSet("自訂連結7連結", "http://stockchannel.sinotrade.com.tw/z/zc/zch/zch_股票代號.djhtm"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結8" Then
            Web_Link = Trim(GetSystemSet("自訂連結8連結", "http://tw.stock.yahoo.com/pf/mypf"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結9" Then
            Web_Link = Trim(GetSystemSet("自訂連結9連結", "http://www.fortunengine.com.tw/stock/company/sup_res.cfm?scode=股票代號"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If
        If Trim(功能頁簽.SelectedTab.Name) = "網頁連結10" Then
            ' As with link 2, this default carries no placeholder, so the stock code does not
            ' change it.
            Web_Link = Trim(GetSystemSet("自訂連結10連結", "http://www10.masterlink.com.tw/z/ze/zer/zer_EC000020.asp.htm"))
            If Trim(查詢個股代號.Text) = "" Then
                Web_Link = Replace(Web_Link, "股票代號", Trim(股票代號.Text))
            Else
                Web_Link = Replace(Web_Link, "股票代號", Trim(查詢個股代號.Text))
            End If
            瀏覽器.Navigate(Web_Link)
        End If

    End Sub

End Class
