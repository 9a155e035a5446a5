Public Class 記錄管理測試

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
            關閉對話框()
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
            關閉對話框()
        End Try
        Assert.Equal({"2317|2024/01/03|104.5", "2330|2024/01/02|593.5", "2330|2024/02/01|1.0"}, 查詢("StockData.mdb", "SELECT STOCK_ID || '|' || STOCK_DATE || '|' || END_PRICE FROM STOCK_RECORD ORDER BY STOCK_ID, STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' Runs a batch-delete dialog from its menu over 2024/01/02–2024/01/31, with rows of 2330 on
    ''' both ends of the range and on either side of it, then checks the rows left in the table
    ''' and in the main window's grid.
    ''' </summary>
    Private Sub 批次刪除(Of T As Form)(ByVal 選單 As String, ByVal 資料庫 As String, ByVal 資料表 As String, ByVal 訊息 As String, ByVal 表格 As String)
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
        執行(資料庫, "INSERT INTO " & 資料表 & " (STOCK_ID,STOCK_DATE) VALUES ('2330','2023/12/29'),('2330','2024/01/02'),('2330','2024/01/31'),('2330','2024/02/01')")
        UI(Sub() 主畫面.LoadStockList(1, 0))
        開始(Sub() 控制項(主畫面, 選單).PerformClick())
        Dim 刪除 = 視窗(Of T)()
        Try
            開始(Sub()
                   控制項(刪除, "起始日期").Text = "2024/01/02"
                   控制項(刪除, "終止日期").Text = "2024/01/31"
                   控制項(刪除, "資料刪除").PerformClick()
               End Sub)
            Assert.Equal(訊息, 回答訊息())
        Finally
            關閉對話框()
        End Try
        Assert.Equal({"2023/12/29", "2024/02/01"}, 查詢(資料庫, "SELECT STOCK_DATE FROM " & 資料表 & " ORDER BY STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal(2, UI(Function() CType(控制項(主畫面, 表格), DataGridView).Rows.Count))
    End Sub

    <Fact>
    Public Sub 股價記錄資料批次刪除_刪除日期範圍內含兩端的記錄()
        批次刪除(Of 股票通.記錄管理_股價記錄資料批次刪除)("股價記錄資料批次刪除", "StockData.mdb", "STOCK_RECORD", "股價記務資料刪除完成!", "歷史股價")
    End Sub

    <Fact>
    Public Sub 資劵進出資料批次刪除_刪除日期範圍內含兩端的記錄()
        批次刪除(Of 股票通.記錄管理_資劵進出資料批次刪除)("資劵進出資料批次刪除", "StockData2.mdb", "STOCK_DATA", "劵商進出資料刪除完成!", "資劵進出顯示")
    End Sub
End Class
