Public Class 條件選股測試

    <Fact>
    Public Sub 條件選股_只列出符合全部勾選條件者並加入投資組合略過已有者()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('1101', '台泥'), ('2330', '台積電'), ('5347', '世界'), ('6488', '環球晶')")
        For Each 股價 In {"1101,30,31,32", "2330,1000,1010,1020", "5347,600,590,580", "6488,500,510,520"}
            Dim 欄 = 股價.Split(","c)
            For 日 = 1 To 3
                執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, END_PRICE) VALUES (?, ?, ?)", 欄(0), "2026/12/0" & 日, CDbl(欄(日)))
            Next
        Next
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO, MAKE_NO, STOCK_ID, STOCK_NOTE) VALUES (2, 1, '6488', '環球晶')")
        開始(Sub() 控制項(主畫面, "條件選股").PerformClick())
        Dim 選股 = 視窗(Of 股票通.投資組合_條件選股視窗)()
        ' Ticks 最後收盤價大於 (at the given price) and 查尋連漲 (2 days, the default), then queries.
        Dim 選股查詢 = Sub(價 As String) UI(Sub()
                                             控制項(選股, "最後收盤價大於").Checked = True
                                             控制項(選股, "最後收盤單價大於").Text = 價
                                             控制項(選股, "查尋連漲").Checked = True
                                             控制項(選股, "資料查詢").PerformClick()
                                         End Sub)
        Try
            選股查詢("500")
            Assert.Equal({"2330 台積電", "6488 環球晶"}, UI(Function() CType(控制項(選股, "資料顯示"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("股票代號").Value & " " & r.Cells("股票名稱").Value).ToArray()))
            開始(Sub()
                   控制項(選股, "投資組合").SelectedIndex = 1
                   控制項(選股, "加到投資組合").PerformClick()
               End Sub)
            Assert.Equal("股票資料加入到投資組合 投資組合2 完成!", 回答訊息())
            Assert.Equal({New Object() {2L, 1.0, "6488"}, New Object() {2L, 2.0, "2330"}}, 查詢("StockData.mdb", "SELECT DATA_NO, MAKE_NO, STOCK_ID FROM STOCK_POTRFOLIO ORDER BY MAKE_NO").Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))
        Finally
            開始(Sub() 控制項(選股, "關閉退出").PerformClick())
        End Try
        Assert.True(等待(Function() 選股.IsDisposed))
        ' The portfolio tab 條件選股 opens the same window; no stock closes at 2000 or more.
        開始(Sub() 控制項(主畫面, "投資組合框").SelectedTab = 控制項(主畫面, "條件選股1"))
        選股 = 視窗(Of 股票通.投資組合_條件選股視窗)()
        Try
            選股查詢("2000")
            開始(Sub() 控制項(選股, "加到投資組合").PerformClick())
            Assert.Equal("沒有股價資料可供加入到投資組合中!", 回答訊息())
        Finally
            開始(Sub() 控制項(選股, "關閉退出").PerformClick())
        End Try
        Assert.True(等待(Function() 選股.IsDisposed))
        Assert.True(等待(Function() 控制項(主畫面, "投資組合框").SelectedIndex = 0))
    End Sub
End Class
