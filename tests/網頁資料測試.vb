''' <summary>
''' Tests the features that fetch data from the web against a local quote server, which 啟動行情伺服器
''' starts with a CSV file. They cover updating portfolio prices from both configured sources, by
''' the menu and by the background button; the registered-only history updates, which share 註冊版更新
''' for the date check, the unregistered refusal and the run; and downloading the latest stock
''' codes. Each test checks the rows written to StockData.mdb or StockData2.mdb and, where relevant,
''' the grids and the title.
''' </summary>
Public Class 網頁資料測試

    <Fact>
    Public Sub 更新投資組合股價_HINET與Yahoo更新各組合同代號並於標題顯示大盤()
        啟動()
        清空資料()
        啟動行情伺服器("網頁資料行情.csv")
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO, MAKE_NO, STOCK_ID, STOCK_NOTE) VALUES (1, 1, '2330', '台積電'), (1, 2, '5347', '世界'), (2, 3, '2330', '台積電')")
        ' 2330 is in both portfolio 1 and portfolio 2, so the update must reach every row of a
        ' code and not only the loaded portfolio.
        UI(Sub() 主畫面.LoadStockList(1, 0))
        Dim 目前股價 = Function(列 As Integer) UI(Function() CType(控制項(主畫面, "投資組合顯示"), DataGridView).Rows(列).Cells("目前股價").Value)
        Dim 股價 = Function() 查詢("StockData.mdb", "SELECT STOCK_ID, NOW_PRICE, STOCK_QUANTY FROM STOCK_POTRFOLIO ORDER BY MAKE_NO").Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray).ToArray()
        ' 2330 and 5347 expect the close and volume for the served latest day, 1090 with 23896 and
        ' 97.5 with 10688; the same figures appear as the second day's rows in the price history
        ' test.
        Dim 預期 = {New Object() {"2330", 1090.0, 23896.0}, New Object() {"5347", 97.5, 10688.0}, New Object() {"2330", 1090.0, 23896.0}}
        Dim 設定 = 設定快照(), 原標題 = UI(Function() 主畫面.Text)
        Try
            ' The menu item, from each source; the title is the program's again when it is done.
            For Each 位置 In {"HINET 理財網", "Yahoo 股市"}
                執行("StockData.mdb", "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = 0, STOCK_QUANTY = 0")
                執行("StockData.mdb", "INSERT OR REPLACE INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES (?, ?)", "即時股價更新位置", 位置)
                UI(Sub() 控制項(主畫面, "更新投資組合股價").PerformClick())
                ' The menu item's result is checked at once, with no waiting, unlike the button
                ' below.
                Assert.Equal(預期, 股價())
                ' The grid shows the price with a thousands separator and two decimals.
                Assert.Equal("1,090.00", 目前股價(0))
                Assert.StartsWith("股票通-股價資料管理系統 3.9", UI(Function() 主畫面.Text))
            Next
            ' The button updates in the background from each source, reloads the grid when it is
            ' done, and shows the market index in the title.
            For Each 位置 In {"HINET 理財網", "Yahoo 股市"}
                執行("StockData.mdb", "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = 0, STOCK_QUANTY = 0")
                執行("StockData.mdb", "INSERT OR REPLACE INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES (?, ?)", "即時股價更新位置", 位置)
                UI(Sub() 控制項(主畫面, "更新股價").PerformClick())
                ' Waits until all three rows are updated before comparing, then waits separately
                ' for the grid to reload.
                Assert.True(等待(Function() 股價().All(Function(r) CDbl(r(1)) > 0)))
                Assert.Equal(預期, 股價())
                Assert.True(等待(Function() 目前股價(0) = "1,090.00" And 目前股價(1) = "97.50"))
            Next
            ' After the button runs, the title ends with the market index, its change and the
            ' traded value; the Finally puts the original title back.
            Assert.EndsWith("上市大盤：26,976.56 點  + 92.95 點 成交量 4,095.08億", UI(Function() 主畫面.Text))
        Finally
            還原設定(設定)
            UI(Sub() 主畫面.Text = 原標題)
        End Try
    End Sub

    ' Opens the window from its menu, checks the malformed-date message and the refusal of an
    ' unregistered copy, then updates 2026/12/01 to 2026/12/02 as a registered copy.
    Private Sub 註冊版更新(Of T As Form)(ByVal 選單 As String, ByVal 完成訊息 As String)
        開始(Sub() 控制項(主畫面, 選單).PerformClick())
        Dim 更新視窗 = 視窗(Of T)()
        ' Each call fills the given start date and the same end date, presses 開始更新 and returns the
        ' text of the message that appears.
        Dim 更新 = Function(起始 As String) As String
                     開始(Sub()
                            控制項(更新視窗, "起始日期").Text = 起始
                            控制項(更新視窗, "終止日期").Text = "2026/12/02"
                            控制項(更新視窗, "開始更新").PerformClick()
                        End Sub)
                     Return 回答訊息()
                 End Function
        Try
            ' A month of 13 fails the date format check before registration is checked.
            Assert.Equal("起始日期格式輸入不正確!", 更新("2026/13/01"))
            ' A valid range is still refused while 已註冊 is False.
            Assert.Equal("未註冊版本不提供此功能！", 更新("2026/12/01"))
            全域("已註冊") = True
            ' With 已註冊 set, the same range runs and reports 完成訊息, and the window then closes
            ' itself.
            Assert.Equal(完成訊息, 更新("2026/12/01"))
            Assert.True(等待(Function() 更新視窗.IsDisposed))
        Finally
            全域("已註冊") = False
            開始(Sub() If 更新視窗.Visible Then 控制項(更新視窗, "關閉退出").PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub 更新股票歷史價格資料_註冊版寫入上市上櫃日價並略過權證()
        啟動()
        清空資料()
        啟動行情伺服器("網頁資料行情.csv")
        註冊版更新(Of 股票通.記錄管理_更新股價視窗)("更新股票歷史價格資料", "股價資料更新完成!")
        ' The CSV also holds warrant quotes, yet only 2330 and 5347 are stored, with two days
        ' each.
        Dim 資料 = 查詢("StockData.mdb", "SELECT STOCK_ID, STOCK_DATE, OPEN_PRICE, UP_PRICE, DN_RPICE, END_PRICE, STOCK_QUANTY, AVG_PRICE FROM STOCK_RECORD ORDER BY STOCK_ID, STOCK_DATE")
        ' AVG_PRICE is the midpoint of high and low, for example (1075 + 1045) / 2 = 1060 and
        ' (98.3 + 96.2) / 2 = 97.25.
        Assert.Equal({New Object() {"2330", "2026/12/01", 1055.0, 1075.0, 1045.0, 1065.0, 33373.0, 1060.0},
                      New Object() {"2330", "2026/12/02", 1060.0, 1095.0, 1055.0, 1090.0, 23896.0, 1075.0},
                      New Object() {"5347", "2026/12/01", 94.3, 97.0, 93.6, 96.6, 7287.0, 95.3},
                      New Object() {"5347", "2026/12/02", 97.1, 98.3, 96.2, 97.5, 10688.0, 97.25}},
                     資料.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
    End Sub

    <Fact>
    Public Sub 更新資劵歷史進出資料_註冊版寫入外資投信自營商買賣()
        啟動()
        清空資料()
        啟動行情伺服器("網頁資料行情.csv")
        註冊版更新(Of 股票通.記錄管理_更新資劵進出視窗)("更新資劵歷史進出資料", "資劵進出資料更新完成!")
        ' Each D group holds buys, sells and the net.
        Dim 資料 = 查詢("StockData2.mdb", "SELECT STOCK_ID, STOCK_DATE, D1_IN, D1_OUT, D1_INOUT, D2_IN, D2_OUT, D2_INOUT, D3_IN, D3_OUT, D3_INOUT FROM STOCK_DATA ORDER BY STOCK_ID, STOCK_DATE")
        ' Each net is buys less sells, for example 8,413,000 − 7,768,000 = 645,000 and 86,000 −
        ' 261,000 = −175,000; a group with no trades stores zeros.
        Assert.Equal({New Object() {"2330", "2026/12/01", 8413000.0, 7768000.0, 645000.0, 86000.0, 261000.0, -175000.0, 744000.0, 1738000.0, -994000.0},
                      New Object() {"2330", "2026/12/02", 5726000.0, 4493000.0, 1233000.0, 0.0, 0.0, 0.0, 443000.0, 693000.0, -250000.0},
                      New Object() {"5347", "2026/12/01", 1547000.0, 1363000.0, 184000.0, 0.0, 0.0, 0.0, 52000.0, 107000.0, -55000.0},
                      New Object() {"5347", "2026/12/02", 2678000.0, 849000.0, 1829000.0, 0.0, 0.0, 0.0, 459000.0, 613000.0, -154000.0}},
                     資料.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
    End Sub

    <Fact>
    Public Sub 下載最新股票代碼_寫入最近交易日上市上櫃代碼並更新名稱不重複()
        啟動()
        清空資料()
        ' The latest day is two days ago, so the download steps back past today and yesterday.
        Dim 日 = Function(天 As Integer) Today.AddDays(-天).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        ' Runs twice with 2330 renamed in between, so the second run must update the name rather
        ' than add a row.
        For Each 名稱 In {"台積電", "台灣積體電路"}
            ' The CSV is rewritten and the server restarted on each run. 1101 is dated five days
            ' back, older than the latest day, and 03001P is a warrant, so neither is stored.
            IO.File.WriteAllLines(IO.Path.Combine(程式目錄, "data", "網頁資料最新代碼.csv"), {
                日(5) & ",1101,台泥,上市,23,24,23,24,1000",
                日(2) & ",2330," & 名稱 & ",上市,1000,1000,1000,1000,1000",
                日(2) & ",03001P,台積電元大6A售01,上市,1,1,1,1,1000",
                日(2) & ",5347,世界,上櫃,90,90,90,90,1000"})
            啟動行情伺服器("網頁資料最新代碼.csv")
            開始(Sub() 控制項(主畫面, "下載最新股票代碼").PerformClick())
            Dim 下載視窗 = 視窗(Of 股票通.記錄管理_下載最新股票代碼)()
            Try
                開始(Sub() 控制項(下載視窗, "開始更新").PerformClick())
                Assert.Equal("股票代碼下載完成!", 回答訊息())
                Assert.True(等待(Function() 下載視窗.IsDisposed))
            Finally
                開始(Sub() If 下載視窗.Visible Then 控制項(下載視窗, "關閉退出").PerformClick())
            End Try
        Next
        ' Only the latest day's listed and OTC stocks remain, with the renamed 2330 stored once.
        Dim 預期 = {New Object() {"2330", "台灣積體電路"}, New Object() {"5347", "世界"}}
        Assert.Equal(預期, 查詢("StockData.mdb", "SELECT STOCK_ID, STOCK_NOTE FROM STOCK_ID_DATA ORDER BY STOCK_ID").Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
        開始(Sub() 控制項(主畫面, "股票代碼維護作業").PerformClick())
        Dim 維護 = 視窗(Of 股票通.記錄管理_股票代碼維護作業)()
        Try
            ' The maintenance window's first two columns match the table row for row.
            Assert.Equal(預期, UI(Function() CType(控制項(維護, "資料顯示"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) New Object() {r.Cells(0).Value, r.Cells(1).Value}).ToArray()))
        Finally
            開始(Sub() 控制項(維護, "關閉退出").PerformClick())
        End Try
        Assert.True(等待(Function() 維護.IsDisposed))
    End Sub
End Class
