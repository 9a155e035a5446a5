''' <summary>
''' Adds stock 2330 to portfolio 1 twice through the add window and expects the second attempt to be
''' refused, then checks the grid and the single stored row.
''' </summary>
Public Class 投資組合測試

    <Fact>
    Public Sub 新增股票_加入投資組合1並拒絕同組合重複代號()
        啟動()
        清空資料()
        UI(Sub() 主畫面.LoadStockList(1, 0))
        For Each 次 In {1, 2}
            開始(Sub() 控制項(主畫面, "新增股票").PerformClick())
            Dim 新增 = 視窗(Of 股票通.投資組合_股票新增視窗)()
            開始(Sub()
                   控制項(新增, "股票代號").Text = "2330"
                   控制項(新增, "股票名稱").Focus()
                   控制項(新增, "股票名稱").Text = "台積電"
                   控制項(新增, "停損點").Text = "500"
                   控制項(新增, "存入離開").PerformClick()
               End Sub)
            ' On the second pass two messages come in turn, one naming portfolio 1 and one saying
            ' the code is already there; the window stays open, so it is closed by hand.
            If 次 = 2 Then
                Assert.Contains("已在投資組合 投資組合1 中建立過", 回答訊息())
                Assert.Contains("已存在於此投資組合中", 回答訊息())
                UI(Sub() 控制項(新增, "關閉退出").PerformClick())
            End If
            等待(Function() Not 新增.Visible)
        Next
        Dim 投資組合顯示 As DataGridView = 控制項(主畫面, "投資組合顯示")
        Assert.Equal("2330", UI(Function() 投資組合顯示.Rows(0).Cells("股票代號").Value))
        Dim 資料 = 查詢("StockData.mdb", "SELECT DATA_NO, STOCK_NOTE, DN_PRICE FROM STOCK_POTRFOLIO")
        Assert.Equal(1, 資料.Rows.Count)
        ' The one stored row keeps the name and the stop-loss price of 500 from the first pass.
        Assert.Equal({1L, "台積電", 500.0}, 資料.Rows(0).ItemArray)
    End Sub
End Class
