''' <summary>
''' Drives the condition-screening window against closes written straight into STOCK_RECORD. Each
''' test ticks conditions, queries, and reads the codes listed in 資料顯示. The first also adds the
''' results to a portfolio and checks that a code already there is skipped; the second checks that
''' each condition compares a stock only with its own history. Each window is closed in Finally and
''' awaited until disposed, so a failed assertion does not leave it open.
''' </summary>
Public Class 條件選股測試

    <Fact>
    Public Sub 條件選股_只列出符合全部勾選條件者並加入投資組合略過已有者()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('1101', '台泥'), ('2330', '台積電'), ('5347', '世界'), ('6488', '環球晶')")
        ' Each string is a code and its closes on three days: 2330 and 6488 rise to 1020 and 520,
        ' 5347 falls to 580, and 1101 rises but stays near 30.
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
            ' With a floor of 500 and a two-day rise, 1101 fails on price and 5347 fails on its
            ' fall, which leaves 2330 and 6488.
            Assert.Equal({"2330 台積電", "6488 環球晶"}, UI(Function() CType(控制項(選股, "資料顯示"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("股票代號").Value & " " & r.Cells("股票名稱").Value).ToArray()))
            開始(Sub()
                   控制項(選股, "投資組合").SelectedIndex = 1
                   控制項(選股, "加到投資組合").PerformClick()
               End Sub)
            ' Index 1 picks portfolio 2, which already holds 6488, so only 2330 is added, as
            ' MAKE_NO 2 after the existing MAKE_NO 1.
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
            ' No stock closes at 2000 or more, so the add button finds an empty result and shows
            ' this message instead of writing rows.
            Assert.Equal("沒有股價資料可供加入到投資組合中!", 回答訊息())
        Finally
            開始(Sub() 控制項(選股, "關閉退出").PerformClick())
        End Try
        Assert.True(等待(Function() 選股.IsDisposed))
        ' Closing the window that was opened from the tab returns the portfolio tab control to its
        ' first page.
        Assert.True(等待(Function() 控制項(主畫面, "投資組合框").SelectedIndex = 0))
    End Sub

    <Fact>
    Public Sub 條件選股_新低新高高低價與上漲只看該股自己的股價()
        啟動()
        清空資料()
        ' Code, latest close, each earlier close, rows: 2330 and 5347 follow a longer history; 8069 has none.
        For Each 股 In {"1101,10,10,30", "2330,50,60,22", "2498,1000,1000,30", "5347,100,90,22", "6488,20,0,1", "8069,0,0,0", "9958,10,10,1001"}
            Dim 欄 = 股.Split(","c)
            執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES (?, ?)", 欄(0), "股" & 欄(0))
            ' 欄(3) is the row count; row 0 takes the latest close 欄(1) and every earlier row takes
            ' 欄(2), one day further back per row, so 8069 gets no rows and 6488 gets only its
            ' latest.
            For 序 = 0 To CInt(欄(3)) - 1
                執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, END_PRICE) VALUES (?, ?, ?)", 欄(0), Format(#11/30/2026#.AddDays(-序), "yyyy/MM/dd"), CDbl(欄(If(序 = 0, 1, 2))))
            Next
        Next
        開始(Sub() 控制項(主畫面, "條件選股").PerformClick())
        Dim 選股 = 視窗(Of 股票通.投資組合_條件選股視窗)()
        ' Ticks one condition (with its value, if any), queries, unticks it and lists the codes found.
        Dim 選出 = Function(條件 As String, 欄 As String, 值 As String) UI(Function()
                                                                        控制項(選股, 條件).Checked = True
                                                                        ' An empty control name leaves the value field
                                                                        ' untouched, for conditions that take no value.
                                                                        If 欄 <> "" Then 控制項(選股, 欄).Text = 值
                                                                        控制項(選股, "資料查詢").PerformClick()
                                                                        控制項(選股, 條件).Checked = False
                                                                        Return String.Join(",", CType(控制項(選股, "資料顯示"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("股票代號").Value))
                                                                    End Function)
        Try
            ' With 1000 as the day count, only 2330 ends below its earlier closes (50 after 60);
            ' flat histories such as 1101 and 9958 do not count as a new low.
            Assert.Equal("2330", 選出("創新低", "創新低日", "1000"))
            ' 5347 is the only stock that ends above its earlier closes (100 after 90).
            Assert.Equal("5347", 選出("創新高", "創新高日", "1000"))
            ' Every code that has rows is listed except 5347; 8069 has no prices to average.
            Assert.Equal("1101,2330,2498,6488,9958", 選出("讀取高低均價", "", ""))
            ' 5347 rose from 90 to 100, about 11.1 %, which is above 5 %; 2330 fell and 1101
            ' stayed flat.
            Assert.Equal("5347", 選出("最後上漲", "最後上漲比率", "5"))
        Finally
            開始(Sub() 控制項(選股, "關閉退出").PerformClick())
        End Try
        Assert.True(等待(Function() 選股.IsDisposed))
    End Sub
End Class
