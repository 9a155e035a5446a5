''' <summary>
''' Tests the stock code maintenance window against STOCK_ID_DATA, using 代碼表 to read code and name
''' from the table and 列表 to read the grid's first column. The first test filters, adds, edits and
''' deletes codes and checks that duplicate codes are refused. The second checks that delete and
''' edit change nothing when the filter leaves the grid empty.
''' </summary>
Public Class 股票代碼維護測試

    Private Function 代碼表() As String()
        ' SQLite's || joins each code and its name with a single space.
        Return 查詢("StockData.mdb", "SELECT STOCK_ID || ' ' || STOCK_NOTE FROM STOCK_ID_DATA ORDER BY STOCK_ID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    Private Function 列表(ByVal 資料顯示 As DataGridView) As String()
        Return UI(Function() 資料顯示.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
    End Function

    <Fact>
    Public Sub 股票代碼維護作業_查詢新增修改刪除並拒絕重複代號()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE,NOW_PRICE) VALUES ('2330','台積電',0),('2455','全新',0)")
        開始(Sub() 控制項(主畫面, "股票代碼維護作業").PerformClick())
        Dim 維護 = 視窗(Of 股票通.記錄管理_股票代碼維護作業)()
        Dim 資料顯示 As DataGridView = 控制項(維護, "資料顯示")
        Try
            UI(Sub()
                   Dim 查詢框 As TextBox = 控制項(維護, "股票代號查詢")
                   查詢框.Text = "全"
                   ' OnKeyUp is protected on Control, so it is invoked by reflection to run the
                   ' filter as if a key had been released in the box.
                   GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(查詢框, {New KeyEventArgs(Keys.Z)})
               End Sub)
            ' "全" matches 2455 through its name, so the filter looks at names as well as codes.
            Assert.Equal({"2455"}, 列表(資料顯示))

            開始(Sub() 控制項(維護, "新增股票").PerformClick())
            Dim 新增 = 視窗(Of 股票通.記錄管理_股票代碼新增視窗)()
            開始(Sub()
                   控制項(新增, "股票代號").Text = "2330"
                   控制項(新增, "股票名稱").Text = "台積"
                   控制項(新增, "新增加入").PerformClick()
               End Sub)
            ' Adding an existing code is refused with this message, and the window stays open for
            ' another try.
            Assert.Equal("股票代號：2330 已有建立記錄!", 回答訊息())
            UI(Sub()
                   控制項(新增, "股票代號").Text = "2317"
                   控制項(新增, "股票名稱").Text = "鴻海"
                   控制項(新增, "新增加入").PerformClick()
               End Sub)
            ' Once 2317 is added, the grid lists every code again, in code order.
            Assert.Equal({"2317", "2330", "2455"}, 列表(資料顯示))
            Assert.True(股票管理測試.按下關閉(新增, "關閉退出"))

            ' Row 2 is 2455, the last of the three rows.
            UI(Sub() 資料顯示.CurrentCell = 資料顯示.Rows(2).Cells(0))
            開始(Sub() 控制項(維護, "修改股票").PerformClick())
            Dim 修改 = 視窗(Of 股票通.記錄管理_股票代碼修改視窗)()
            Assert.Equal("全新", UI(Function() 控制項(修改, "股票名稱").Text))
            開始(Sub()
                   控制項(修改, "股票代號").Text = "2330"
                   控制項(修改, "存入離開").PerformClick()
               End Sub)
            ' Changing a code to one already in the table is refused.
            Assert.Equal("股票代號 2330 於股票記錄檔中已存在，您不可以建立相同的股票代號資料!", 回答訊息())
            UI(Sub()
                   控制項(修改, "股票代號").Text = "2454"
                   控制項(修改, "股票名稱").Text = "聯發科"
               End Sub)
            ' Code and name change together, so row 2455 becomes 2454 instead of a new row being
            ' added.
            Assert.True(股票管理測試.按下關閉(修改, "存入離開"))
            Assert.Equal({"2317 鴻海", "2330 台積電", "2454 聯發科"}, 代碼表())
            Assert.Equal({"2317", "2330", "2454"}, 列表(資料顯示))

            UI(Sub() 資料顯示.CurrentCell = 資料顯示.Rows(0).Cells(0))
            開始(Sub() 控制項(維護, "刪除股票").PerformClick())
            ' Answering No leaves all three codes in place.
            Assert.Equal("您確定要將股票代號：2317 此筆股票代碼資料刪除嗎?", 回答訊息(DialogResult.No))
            Assert.Equal(3, 代碼表().Length)
            開始(Sub() 控制項(維護, "刪除股票").PerformClick())
            回答訊息(DialogResult.Yes)
            ' The grid reloads after the delete, so this waits for it to drop to two rows.
            Assert.True(等待(Function() 資料顯示.Rows.Count = 2, 5))
            Assert.Equal({"2330 台積電", "2454 聯發科"}, 代碼表())
            Assert.Equal({"2330", "2454"}, 列表(資料顯示))
        Finally
            股票管理測試.關閉(維護)
        End Try
    End Sub

    <Fact>
    Public Sub 股票代碼維護作業_查詢無符合時刪除與修改不做事()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE,NOW_PRICE) VALUES ('2330','台積電',0)")
        開始(Sub() 控制項(主畫面, "股票代碼維護作業").PerformClick())
        Dim 維護 = 視窗(Of 股票通.記錄管理_股票代碼維護作業)()
        Try
            UI(Sub()
                   Dim 查詢框 As TextBox = 控制項(維護, "股票代號查詢")
                   查詢框.Text = "9999"
                   GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(查詢框, {New KeyEventArgs(Keys.D9)})
               End Sub)
            ' The filter 9999 matches nothing, which leaves the grid empty.
            Assert.Empty(列表(控制項(維護, "資料顯示")))
            UI(Sub() 控制項(維護, "刪除股票").PerformClick())
            UI(Sub() 控制項(維護, "修改股票").PerformClick())
            ' With no rows in the grid, the delete and edit buttons leave the table unchanged.
            Assert.Equal({"2330 台積電"}, 代碼表())
        Finally
            股票管理測試.關閉(維護)
        End Try
    End Sub
End Class
