''' <summary>
''' Tests the windows that empty and compact the two database files, StockData.mdb and
''' StockData2.mdb. 資料庫壓縮測試 holds the shared helpers: 列數 counts rows, 填入再刪除 inserts and deletes 3000
''' rows so each file has free pages, and 已壓縮 checks that those pages and the B-prefixed copies are
''' gone. Each test either runs 填入再刪除 or plants a B file before clicking. It then checks the
''' message, the row counts, and that the main window can still load data from the files.
''' </summary>
Public Class 刪除所有股價記錄測試

    <Fact>
    Public Sub 刪除所有股價記錄_清空代碼股價與資劵並壓縮兩個資料庫()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE) VALUES ('2330','台積電')")
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE) VALUES (1,1,'2330','台積電')")
        資料庫壓縮測試.填入再刪除()
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        開始(Sub() 控制項(主畫面, "刪除所有股價記錄").PerformClick())
        Dim 刪除 = 視窗(Of 股票通.記錄管理_刪除所有股價記錄)()
        開始(Sub() 控制項(刪除, "資料刪除").PerformClick())
        ' Answering No to the confirmation leaves the seeded record in place.
        Assert.Equal("您是否確定要刪除所有的股票代碼及歷始交易記錄?", 回答訊息(DialogResult.No))
        Assert.Equal(1L, 資料庫壓縮測試.列數("StockData.mdb", "STOCK_RECORD"))
        開始(Sub() 控制項(刪除, "資料刪除").PerformClick())
        回答訊息(DialogResult.Yes)
        ' 60 allows up to a minute for the delete and compaction before the message appears.
        Assert.Equal("所有的股票代碼及歷始交易記錄已經刪除!", 回答訊息(秒:=60))
        Assert.True(等待(Function() Not 刪除.Visible, 10))
        Assert.Equal({0L, 0L, 0L}, {資料庫壓縮測試.列數("StockData.mdb", "STOCK_ID_DATA"), 資料庫壓縮測試.列數("StockData.mdb", "STOCK_RECORD"), 資料庫壓縮測試.列數("StockData2.mdb", "STOCK_DATA")})
        資料庫壓縮測試.已壓縮()
        UI(Sub() 主畫面.LoadStockList(1, 0))
        ' The portfolio table is not emptied, so 2330 still shows in 投資組合顯示 after the reload.
        Assert.Equal("2330", UI(Function() CType(控制項(主畫面, "投資組合顯示"), DataGridView).Rows(0).Cells("股票代號").Value))
    End Sub
End Class

Public Class 資料庫壓縮測試

    Friend Shared Function 列數(ByVal 資料庫 As String, ByVal 資料表 As String) As Long
        Return 查詢(資料庫, "SELECT COUNT(*) FROM " & 資料表).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Leaves free pages in both files, which compaction removes.
    ''' </summary>
    Friend Shared Sub 填入再刪除()
        For Each 資料庫 In {"StockData.mdb", "StockData2.mdb"}
            Dim 資料表 = If(資料庫 = "StockData.mdb", "STOCK_RECORD", "STOCK_DATA")
            執行(資料庫, "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 3000) INSERT INTO " & 資料表 & " (STOCK_ID,STOCK_DATE) SELECT 'X' || i, '2000/01/01' FROM n")
            執行(資料庫, "DELETE FROM " & 資料表 & " WHERE STOCK_ID LIKE 'X%'")
            Assert.NotEqual(0L, 查詢(資料庫, "PRAGMA freelist_count").Rows(0)(0))
        Next
    End Sub

    ''' <summary>
    ''' Both files compacted (no free pages) and the B*.mdb copies gone.
    ''' </summary>
    Friend Shared Sub 已壓縮()
        Assert.Equal({0L, 0L}, {查詢("StockData.mdb", "PRAGMA freelist_count").Rows(0)(0), 查詢("StockData2.mdb", "PRAGMA freelist_count").Rows(0)(0)})
        Assert.Empty(IO.Directory.GetFiles(程式目錄, "BStockData*"))
    End Sub

    <Fact>
    Public Sub 資料庫壓縮作業_壓縮兩個資料庫保留資料且連線重新開啟()
        啟動()
        清空資料()
        填入再刪除()
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_ID,STOCK_DATE,D1_INOUT) VALUES ('2330','2024/01/02',5000)")
        開始(Sub() 控制項(主畫面, "資料庫壓縮作業").PerformClick())
        Dim 壓縮 = 視窗(Of 股票通.資料庫_資料庫壓縮作業)()
        開始(Sub() 控制項(壓縮, "開始壓縮").PerformClick())
        Assert.Equal("資料庫壓縮作業已完成!", 回答訊息(秒:=60))
        Assert.True(等待(Function() Not 壓縮.Visible, 10))
        已壓縮()
        UI(Sub() 主畫面.LoadStockPriceData("2330"))
        ' Both grids load one row each, so both files can be read again after compaction.
        Assert.Equal({1, 1}, {UI(Function() CType(控制項(主畫面, "歷史股價"), DataGridView).Rows.Count), UI(Function() CType(控制項(主畫面, "資劵進出顯示"), DataGridView).Rows.Count)})
    End Sub

    <Fact>
    Public Sub 壓縮失敗_留下的B檔使壓縮失敗時兩個視窗都重開原本的資料庫()
        啟動()
        清空資料()
        ' Each call inserts one 2330 record and reloads it; a count of 1 means the table was empty
        ' before the call and the main window reads the current file.
        Dim 歷史股價筆數 = Function() As Integer
                          執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
                          UI(Sub() 主畫面.LoadStockPriceData("2330"))
                          Return UI(Function() CType(控制項(主畫面, "歷史股價"), DataGridView).Rows.Count)
                      End Function
        ' An empty BStockData.mdb left in 程式目錄 makes the compaction fail.
        IO.File.WriteAllText(IO.Path.Combine(程式目錄, "BStockData.mdb"), "")
        Try
            開始(Sub() 控制項(主畫面, "資料庫壓縮作業").PerformClick())
            Dim 壓縮 = 視窗(Of 股票通.資料庫_資料庫壓縮作業)()
            開始(Sub() 控制項(壓縮, "開始壓縮").PerformClick())
            Assert.NotEqual("資料庫壓縮作業已完成!", 回答訊息(秒:=60))
            關閉對話框()
            Assert.Equal(1, 歷史股價筆數())

            開始(Sub() 控制項(主畫面, "刪除所有股價記錄").PerformClick())
            Dim 刪除 = 視窗(Of 股票通.記錄管理_刪除所有股價記錄)()
            開始(Sub() 控制項(刪除, "資料刪除").PerformClick())
            回答訊息(DialogResult.Yes)
            ' Deleting all records first reports some other message and then the success one.
            Assert.NotEqual("所有的股票代碼及歷始交易記錄已經刪除!", 回答訊息(秒:=60))
            Assert.Equal("所有的股票代碼及歷始交易記錄已經刪除!", 回答訊息())
            Assert.True(等待(Function() Not 刪除.Visible, 10))
            ' The records were removed despite the earlier message, since a fresh insert again
            ' yields only 1 row.
            Assert.Equal(1, 歷史股價筆數())
        Finally
            關閉對話框()
            ' The planted file is deleted even when an assert fails.
            IO.File.Delete(IO.Path.Combine(程式目錄, "BStockData.mdb"))
        End Try
    End Sub
End Class
