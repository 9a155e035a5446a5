''' <summary>
''' Exercises the record windows opened from the main window: exporting and importing historical
''' prices as CSV, and batch deletes over a date range. Each test seeds STOCK_RECORD or
''' StockData2.mdb's STOCK_DATA with SQL, fills a window's fields, and clicks its button through 開始.
''' It answers the message box with 回答訊息, then compares the file text, the table rows or the main
''' window's grid. 關閉對話框 runs in each Finally.
''' </summary>
Public Class 記錄管理測試

    <Fact>
    Public Sub 歷始股價資料匯出匯入_日期範圍寫入CSV並讀回新增與更新且拒絕空檔名()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE,OPEN_PRICE,UP_PRICE,DN_RPICE,END_PRICE,STOCK_QUANTY,AVG_PRICE) VALUES " &
             "('2330','2024/01/02',590,595,588,593.5,25000,592),('2317','2024/01/03',104,105,103,104.5,30000,104),('2330','2024/02/01',600,610,600,605,20000,606)")
        ' The export file is written under 程式目錄, read back below, and then used as the import
        ' file.
        Dim 檔名 = IO.Path.Combine(程式目錄, "匯出.csv")
        開始(Sub() 控制項(主畫面, "歷始股價資料匯出").PerformClick())
        Dim 匯出 = 視窗(Of 股票通.記錄管理_歷始股價資料匯出)()
        Try
            開始(Sub() 控制項(匯出, "資料匯出").PerformClick())
            ' Clicking with no file name is refused with a message before anything is written.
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
        ' Only the two January rows fall inside 2024/01/01–2024/01/31, so 2024/02/01 is left out.
        ' Every field is quoted, in the order date, code, open, high, low, close, volume, average,
        ' and each line ends with a single LF.
        Assert.Equal("""2024/01/02"",""2330"",""590"",""595"",""588"",""593.5"",""25000"",""592""" & vbLf &
                     """2024/01/03"",""2317"",""104"",""105"",""103"",""104.5"",""30000"",""104""" & vbLf, IO.File.ReadAllText(檔名))

        執行("StockData.mdb", "DELETE FROM STOCK_RECORD WHERE STOCK_ID = '2317'")
        執行("StockData.mdb", "UPDATE STOCK_RECORD SET END_PRICE = 1 WHERE STOCK_ID = '2330'")
        開始(Sub() 控制項(主畫面, "歷始股價資料匯入").PerformClick())
        ' Before the import, the 2317 row is gone and every 2330 close is 1, so the result shows
        ' which file rows were added and which updated.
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
        ' The 2317 row is added back and 2330's 2024/01/02 gets its 593.5 close again. 2024/02/01,
        ' which is not in the file, keeps the 1.
        Assert.Equal({"2317|2024/01/03|104.5", "2330|2024/01/02|593.5", "2330|2024/02/01|1.0"}, 查詢("StockData.mdb", "SELECT STOCK_ID || '|' || STOCK_DATE || '|' || END_PRICE FROM STOCK_RECORD ORDER BY STOCK_ID, STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>
    ''' Empties the file name box of an import or export window, opens its file dialog with the
    ''' drop-down button and cancels it.
    ''' </summary>
    Private Sub 取消檔案對話盒(ByVal 表單 As Form, ByVal 檔名欄 As String)
        UI(Sub() 控制項(表單, 檔名欄).Text = "")
        開始(Sub() 控制項(表單, "檔案倒三角").PerformClick())
        Dim 對話盒 As Form = Nothing
        Assert.True(等待(Function()
                           對話盒 = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot 主畫面 AndAlso f IsNot 表單 AndAlso f.Visible)
                           Return 對話盒 IsNot Nothing
                       End Function))
        開始(Sub() 對話盒.CancelButton.PerformClick())
        Assert.True(等待(Function() Not 對話盒.Visible))
    End Sub

    <Fact>
    Public Sub 歷始股價資料匯出匯入_取消選檔不帶入檔名且無法開啟的檔案交還視窗()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE) VALUES ('2330','2024/01/02')")
        開始(Sub() 控制項(主畫面, "歷始股價資料匯出").PerformClick())
        Dim 匯出 = 視窗(Of 股票通.記錄管理_歷始股價資料匯出)()
        Try
            取消檔案對話盒(匯出, "匯出檔案名稱")
            ' Cancelling leaves the name box empty, so no path is filled in.
            Assert.Equal("", UI(Function() 控制項(匯出, "匯出檔案名稱").Text))
            UI(Sub()
                   控制項(匯出, "匯出檔案名稱").Text = IO.Path.Combine(程式目錄, "無此目錄", "匯出.csv")
                   控制項(匯出, "起始日期").Text = "2024/01/01"
                   控制項(匯出, "終止日期").Text = "2024/01/31"
               End Sub)
            ' A path under a missing folder makes the export click throw, and the button is still
            ' enabled afterwards.
            Assert.ThrowsAny(Of Exception)(Sub() UI(Sub() 控制項(匯出, "資料匯出").PerformClick()))
            Assert.True(UI(Function() 控制項(匯出, "資料匯出").Enabled))
        Finally
            關閉對話框()
        End Try
        開始(Sub() 控制項(主畫面, "歷始股價資料匯入").PerformClick())
        Dim 匯入 = 視窗(Of 股票通.記錄管理_歷始股價資料匯入)()
        Try
            取消檔案對話盒(匯入, "匯入檔案名稱")
            Assert.Equal("", UI(Function() 控制項(匯入, "匯入檔案名稱").Text))
            開始(Sub()
                   控制項(匯入, "匯入檔案名稱").Text = IO.Path.Combine(程式目錄, "無此檔.csv")
                   控制項(匯入, "資料匯入").PerformClick()
               End Sub)
            回答訊息()
            ' For an import file that does not exist, the message is answered, and the window must
            ' stay visible with 資料匯入 enabled.
            Assert.True(等待(Function() 控制項(匯入, "資料匯入").Enabled And 匯入.Visible, 5))
        Finally
            關閉對話框()
        End Try
    End Sub

    <Fact>
    Public Sub 歷始股價資料匯入_略過標題列與欄位不足或非數字的列()
        啟動()
        清空資料()
        Dim 檔名 = IO.Path.Combine(程式目錄, "匯入.csv")
        ' The file holds a header row, one full row, one row with only five fields and one with
        ' "--" as its high; only the full 2330 row is expected to be stored.
        IO.File.WriteAllText(檔名, """日期"",""代號"",""開盤"",""最高"",""最低"",""收盤"",""成交量"",""均價""" & vbLf &
                             """2024/01/02"",""2330"",""590"",""595"",""588"",""593.5"",""25000"",""592""" & vbLf &
                             """2024/01/03"",""2317"",""104"",""105"",""103""" & vbLf &
                             """2024/01/04"",""2454"",""1000"",""--"",""990"",""995"",""100"",""995""" & vbLf)
        開始(Sub() 控制項(主畫面, "歷始股價資料匯入").PerformClick())
        Dim 匯入 = 視窗(Of 股票通.記錄管理_歷始股價資料匯入)()
        Try
            開始(Sub()
                   控制項(匯入, "匯入檔案名稱").Text = 檔名
                   控制項(匯入, "資料匯入").PerformClick()
               End Sub)
            Assert.Equal("資料匯入完成!", 回答訊息())
        Finally
            關閉對話框()
        End Try
        ' The numbers come back as reals, so 590 reads as 590.0 once joined into text.
        Assert.Equal({"2330|2024/01/02|590.0|595.0|588.0|593.5|25000.0|592.0"}, 查詢("StockData.mdb", "SELECT STOCK_ID || '|' || STOCK_DATE || '|' || OPEN_PRICE || '|' || UP_PRICE || '|' || DN_RPICE || '|' || END_PRICE || '|' || STOCK_QUANTY || '|' || AVG_PRICE FROM STOCK_RECORD ORDER BY STOCK_ID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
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
        ' The main window's stock list is reloaded after the inserts, and the grid named by 表格 is
        ' counted at the end.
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
        ' Both end dates, 2024/01/02 and 2024/01/31, are deleted; the days just outside the range,
        ' 2023/12/29 and 2024/02/01, stay.
        Assert.Equal({"2023/12/29", "2024/02/01"}, 查詢(資料庫, "SELECT STOCK_DATE FROM " & 資料表 & " ORDER BY STOCK_DATE").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The main grid shows only the 2 rows left, so the window refreshes after the delete.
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
