Public Class 記錄管理測試

    ''' <summary>
    ''' Closes every window and message box left open but the main window, the last opened first,
    ''' so the next test starts clean even when this one failed.
    ''' </summary>
    Private Sub 關閉視窗()
        Dim 其他視窗 = Function() Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot 主畫面 AndAlso x.Visible).Reverse().ToList()
        UI(Sub() 其他視窗().ForEach(Sub(f) f.Close()))
        等待(Function() 其他視窗().Count = 0)
    End Sub

    Private Function 列數(ByVal 資料庫 As String, ByVal 資料表 As String) As Long
        Return 查詢(資料庫, "SELECT COUNT(*) FROM " & 資料表).Rows(0)(0)
    End Function

    <Fact>
    Public Sub 股票代碼維護作業_查詢新增修改刪除並拒絕重複代號()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE) VALUES ('2317','鴻海'),('2330','台積電')")
        開始(Sub() 控制項(主畫面, "股票代碼維護作業").PerformClick())
        Dim 維護 = 視窗(Of 股票通.記錄管理_股票代碼維護作業)()
        Try
            Dim 資料顯示 As DataGridView = 控制項(維護, "資料顯示")
            Dim 列表 = Function() UI(Function() 資料顯示.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
            Assert.Equal({"2317", "2330"}, 列表())
            UI(Sub()
                   控制項(維護, "股票代號查詢").Text = "台積"
                   GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(控制項(維護, "股票代號查詢"), {New KeyEventArgs(Keys.D)})
               End Sub)
            Assert.Equal({"2330"}, 列表())

            開始(Sub() 控制項(維護, "新增股票").PerformClick())
            Dim 新增 = 視窗(Of 股票通.記錄管理_股票代碼新增視窗)()
            For Each 代號 In {"2330", "2454"}
                開始(Sub()
                       控制項(新增, "股票代號").Text = 代號
                       控制項(新增, "股票名稱").Text = "聯發科"
                       控制項(新增, "新增加入").PerformClick()
                   End Sub)
                If 代號 = "2330" Then Assert.Equal("股票代號：2330 已有建立記錄!", 回答訊息())
            Next
            等待(Function() 控制項(新增, "股票代號").Text = "")
            UI(Sub() 控制項(新增, "關閉退出").PerformClick())
            Assert.Equal({"2317", "2330", "2454"}, 列表())

            UI(Sub() 資料顯示.CurrentCell = 資料顯示.Rows(2).Cells(0))
            開始(Sub() 控制項(維護, "修改股票").PerformClick())
            Dim 修改 = 視窗(Of 股票通.記錄管理_股票代碼修改視窗)()
            For Each 代號 In {"2317", "2455"}
                開始(Sub()
                       控制項(修改, "股票代號").Text = 代號
                       控制項(修改, "存入離開").PerformClick()
                   End Sub)
                If 代號 = "2317" Then Assert.Contains("股票代號 2317 於股票記錄檔中已存在", 回答訊息())
            Next
            等待(Function() Not 修改.Visible)

            UI(Sub() 資料顯示.CurrentCell = 資料顯示.Rows(0).Cells(0))
            開始(Sub() 控制項(維護, "刪除股票").PerformClick())
            Assert.Contains("2317", 回答訊息(DialogResult.Yes))
            等待(Function() 資料顯示.Rows.Count = 2)
            Assert.Equal({"2330", "2455"}, 列表())
            Assert.Equal({"2330|台積電", "2455|聯發科"}, 查詢("StockData.mdb", "SELECT STOCK_ID || '|' || STOCK_NOTE FROM STOCK_ID_DATA ORDER BY STOCK_ID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Finally
            關閉視窗()
        End Try
    End Sub

    <Fact>
    Public Sub 歷始股價資料匯出匯入_日期範圍寫入CSV並讀回新增與更新且拒絕空檔名()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE,OPEN_PRICE,UP_PRICE,DN_RPICE,END_PRICE,STOCK_QUANTY,AVG_PRICE) VALUES " &
             "('2330','2024/01/02',590,595,588,593.5,25000,592),('2317','2024/01/03',104,105,103,104.5,30000,104),('2330','2024/02/01',600,610,600,605,20000,606)")
        Dim 檔名 = IO.Path.Combine(程式目錄, "匯出.csv")
        開始(Sub() 控制項(主畫面, "歷始股價資料匯出").PerformClick())
        Dim 匯出 = 視窗(Of 股票通.記錄管理_歷始股價資料匯出)()
        Try
            開始(Sub() 控制項(匯出, "資料匯出").PerformClick())
            Assert.Equal("您尚未選擇欲匯出的資料檔!", 回答訊息())
            開始(Sub()
                   控制項(匯出, "匯出檔案名稱").Text = 檔名
                   控制項(匯出, "起始日期").Text = "2024/01/01"
                   控制項(匯出, "終止日期").Text = "2024/01/31"
                   控制項(匯出, "資料匯出").PerformClick()
               End Sub)
            Assert.Equal("歷史股價資料匯出完成!", 回答訊息())
        Finally
            關閉視窗()
        End Try
        Assert.Equal("""2024/01/02"",""2330"",""590"",""595"",""588"",""593.5"",""25000"",""592""" & vbLf &
                     """2024/01/03"",""2317"",""104"",""105"",""103"",""104.5"",""30000"",""104""" & vbLf, IO.File.ReadAllText(檔名))

        執行("StockData.mdb", "DELETE FROM STOCK_RECORD WHERE STOCK_ID = '2317'")
        執行("StockData.mdb", "UPDATE STOCK_RECORD SET END_PRICE = 1 WHERE STOCK_ID = '2330'")
        開始(Sub() 控制項(主畫面, "歷始股價資料匯入").PerformClick())
        Dim 匯入 = 視窗(Of 股票通.記錄管理_歷始股價資料匯入)()
        Try
            開始(Sub() 控制項(匯入, "資料匯入").PerformClick())
            Assert.Equal("您尚未選擇欲匯入的資料檔!", 回答訊息())
            開始(Sub()
                   控制項(匯入, "匯入檔案名稱").Text = 檔名
                   控制項(匯入, "資料匯入").PerformClick()
               End Sub)
            Assert.Equal("資料匯入完成!", 回答訊息())
        Finally
            關閉視窗()
        End Try
        Assert.Equal({"2317|2024/01/03|104.5", "2330|2024/01/02|593.5", "2330|2024/02/01|1.0"}, 查詢("StockData.mdb", "SELECT STOCK_ID || '|' || STOCK_DATE || '|' || END_PRICE FROM STOCK_RECORD ORDER BY STOCK_ID, STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub 股價記錄資料批次刪除_刪除日期範圍內含兩端的記錄()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2023/12/29'),('2330','2024/01/02'),('2330','2024/01/31'),('2330','2024/02/01')")
        UI(Sub() 主畫面.LoadStockList(1, 0))
        開始(Sub() 控制項(主畫面, "股價記錄資料批次刪除").PerformClick())
        Dim 刪除 = 視窗(Of 股票通.記錄管理_股價記錄資料批次刪除)()
        Try
            開始(Sub()
                   控制項(刪除, "起始日期").Text = "2024/01/02"
                   控制項(刪除, "終止日期").Text = "2024/01/31"
                   控制項(刪除, "資料刪除").PerformClick()
               End Sub)
            Assert.Equal("股價記務資料刪除完成!", 回答訊息())
        Finally
            關閉視窗()
        End Try
        Assert.Equal({"2023/12/29", "2024/02/01"}, 查詢("StockData.mdb", "SELECT STOCK_DATE FROM STOCK_RECORD ORDER BY STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Dim 歷史股價 As DataGridView = 控制項(主畫面, "歷史股價")
        Assert.Equal(2, UI(Function() 歷史股價.Rows.Count))
    End Sub

    <Fact>
    Public Sub 資劵進出資料批次刪除_刪除日期範圍內含兩端的記錄()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_ID,STOCK_DATE) VALUES ('2330','2023/12/29'),('2330','2024/01/02'),('2330','2024/01/31'),('2330','2024/02/01')")
        UI(Sub() 主畫面.LoadStockList(1, 0))
        開始(Sub() 控制項(主畫面, "資劵進出資料批次刪除").PerformClick())
        Dim 刪除 = 視窗(Of 股票通.記錄管理_資劵進出資料批次刪除)()
        Try
            開始(Sub()
                   控制項(刪除, "起始日期").Text = "2024/01/02"
                   控制項(刪除, "終止日期").Text = "2024/01/31"
                   控制項(刪除, "資料刪除").PerformClick()
               End Sub)
            Assert.Equal("劵商進出資料刪除完成!", 回答訊息())
        Finally
            關閉視窗()
        End Try
        Assert.Equal({"2023/12/29", "2024/02/01"}, 查詢("StockData2.mdb", "SELECT STOCK_DATE FROM STOCK_DATA ORDER BY STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Dim 資劵進出顯示 As DataGridView = 控制項(主畫面, "資劵進出顯示")
        Assert.Equal(2, UI(Function() 資劵進出顯示.Rows.Count))
    End Sub

    ''' <summary>
    ''' Free pages left by deletes: none once a file is compacted.
    ''' </summary>
    Private Function 空頁(ByVal 資料庫 As String) As Long
        Return 查詢(資料庫, "PRAGMA freelist_count").Rows(0)(0)
    End Function

    Private Sub 填入再刪除(ByVal 資料庫 As String, ByVal 資料表 As String)
        執行(資料庫, "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 3000) INSERT INTO " & 資料表 & " (STOCK_ID,STOCK_DATE) SELECT 'X' || i, '2000/01/01' FROM n")
        執行(資料庫, "DELETE FROM " & 資料表 & " WHERE STOCK_ID LIKE 'X%'")
    End Sub

    <Fact>
    Public Sub 刪除所有股價記錄_清空代碼股價與資劵並壓縮兩個資料庫()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE) VALUES ('2330','台積電')")
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
        填入再刪除("StockData.mdb", "STOCK_RECORD")
        填入再刪除("StockData2.mdb", "STOCK_DATA")
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        開始(Sub() 控制項(主畫面, "刪除所有股價記錄").PerformClick())
        Dim 刪除 = 視窗(Of 股票通.記錄管理_刪除所有股價記錄)()
        Try
            開始(Sub() 控制項(刪除, "資料刪除").PerformClick())
            Assert.Contains("刪除所有的股票代碼及歷始交易記錄", 回答訊息(DialogResult.Yes))
            Assert.Equal("所有的股票代碼及歷始交易記錄已經刪除!", 回答訊息(秒:=60))
        Finally
            關閉視窗()
        End Try
        Assert.Equal({0L, 0L, 0L}, {列數("StockData.mdb", "STOCK_ID_DATA"), 列數("StockData.mdb", "STOCK_RECORD"), 列數("StockData2.mdb", "STOCK_DATA")})
        Assert.Equal({0L, 0L}, {空頁("StockData.mdb"), 空頁("StockData2.mdb")})
        Assert.Empty(IO.Directory.GetFiles(程式目錄, "BStockData*"))
        UI(Sub() 主畫面.LoadStockList(1, 0))
        Assert.Equal("2330", UI(Function() CType(控制項(主畫面, "投資組合顯示"), DataGridView).Rows(0).Cells("股票代號").Value))
    End Sub

    <Fact>
    Public Sub 資料庫壓縮作業_刪除所有記錄後壓縮保留新資料且連線重新開啟()
        啟動()
        清空資料()
        Try
            開始(Sub() 控制項(主畫面, "刪除所有股價記錄").PerformClick())
            Dim 刪除 = 視窗(Of 股票通.記錄管理_刪除所有股價記錄)()
            開始(Sub() 控制項(刪除, "資料刪除").PerformClick())
            回答訊息(DialogResult.Yes)
            Assert.Equal("所有的股票代碼及歷始交易記錄已經刪除!", 回答訊息(秒:=60))
            等待(Function() Not 刪除.Visible)
            填入再刪除("StockData.mdb", "STOCK_RECORD")
            填入再刪除("StockData2.mdb", "STOCK_DATA")
            執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE) VALUES ('2330','台積電')")
            執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
            執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
            執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_ID,STOCK_DATE,D1_INOUT) VALUES ('2330','2024/01/02',5000)")
            開始(Sub() 控制項(主畫面, "資料庫壓縮作業").PerformClick())
            Dim 壓縮 = 視窗(Of 股票通.資料庫_資料庫壓縮作業)()
            開始(Sub() 控制項(壓縮, "開始壓縮").PerformClick())
            Assert.Equal("資料庫壓縮作業已完成!", 回答訊息(秒:=60))
        Finally
            關閉視窗()
        End Try
        Assert.Equal({0L, 0L}, {空頁("StockData.mdb"), 空頁("StockData2.mdb")})
        Assert.Empty(IO.Directory.GetFiles(程式目錄, "BStockData*"))
        Assert.Equal({1L, 1L, 1L}, {列數("StockData.mdb", "STOCK_POTRFOLIO"), 列數("StockData.mdb", "STOCK_RECORD"), 列數("StockData2.mdb", "STOCK_DATA")})
        UI(Sub() 主畫面.LoadStockPriceData("2330"))
        Assert.Equal({1, 1}, {UI(Function() CType(控制項(主畫面, "歷史股價"), DataGridView).Rows.Count), UI(Function() CType(控制項(主畫面, "資劵進出顯示"), DataGridView).Rows.Count)})
        開始(Sub() 控制項(主畫面, "條件選股").PerformClick())
        Dim 選股 = 視窗(Of 股票通.投資組合_條件選股視窗)()
        Try
            UI(Sub()
                   控制項(選股, "外資買超").Checked = True
                   控制項(選股, "外資買超張數").Text = "1"
                   控制項(選股, "資料查詢").PerformClick()
               End Sub)
            Assert.Equal("2330", UI(Function() CType(控制項(選股, "資料顯示"), DataGridView).Rows(0).Cells("股票代號").Value))
        Finally
            關閉視窗()
        End Try
    End Sub
End Class
