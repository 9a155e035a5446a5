''' <summary>
''' Starts the program and checks its startup state: an unregistered title, the volume column headed
''' 單量, portfolio 1 selected, and the SENT_MAIL_DATE column present in STOCK_POTRFOLIO.
''' </summary>
Public Class 主畫面測試

    <Fact>
    Public Sub 啟動_開啟資料庫並顯示投資組合1與未註冊標題()
        啟動()
        Assert.EndsWith("(未註冊版)", UI(Function() 主畫面.Text))
        Dim 投資組合顯示 As DataGridView = 控制項(主畫面, "投資組合顯示")
        Assert.Equal("單量", UI(Function() 投資組合顯示.Columns("成交量").HeaderText))
        Assert.Equal("1", UI(Function() 控制項(主畫面, "投資組合代號").Text))
        Assert.Contains("SENT_MAIL_DATE", 查詢("StockData.mdb", "PRAGMA table_info(STOCK_POTRFOLIO)").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("name"))))
    End Sub
End Class
