''' <summary>
''' Tests the main window's portfolio grid: switching among eight portfolios, the computed change
''' and profit columns with their colours, the edit dialog, the delete confirmations, batch adding,
''' and the right-click menu that reorders rows or moves them to another portfolio. Every test calls
''' 清空資料, seeds STOCK_POTRFOLIO through 加入, and then shows a portfolio through LoadStockList or the
''' tabs. Results are checked in two places: 格 reads a grid cell as text, while 代號順序 reads a
''' portfolio's codes back from the database in MAKE_NO order. 右鍵 makes a row current and raises a
''' right mouse press inside it, so the menu's items act on that row.
''' </summary>
Public Class 主畫面投資組合測試

    ''' <summary>
    ''' Looked up again on each use, so the helpers always act on the grid currently on the form.
    ''' </summary>
    Private ReadOnly Property 表 As DataGridView
        Get
            Return 控制項(主畫面, "投資組合顯示")
        End Get
    End Property

    ''' <summary>
    ''' CStr turns an empty cell into "", which the reordering test relies on for the grid's
    ''' trailing row.
    ''' </summary>
    Private Function 格(ByVal 列 As Integer, ByVal 欄 As String) As String
        Return UI(Function() CStr(表.Rows(列).Cells(欄).Value))
    End Function

    ''' <summary>
    ''' Reads STOCK_POTRFOLIO rather than the grid, so it shows what was stored; a portfolio with no
    ''' rows gives "".
    ''' </summary>
    Private Function 代號順序(ByVal 組合 As Integer) As String
        Return String.Join(",", 查詢("StockData.mdb", "SELECT STOCK_ID FROM STOCK_POTRFOLIO WHERE DATA_NO = ? ORDER BY MAKE_NO", 組合).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    ''' <summary>
    ''' Parameters follow the column list. Unless given, a stock is named 股 at price 10, with no
    ''' target, stop, buy price or shares.
    ''' </summary>
    Private Sub 加入(ByVal 組合 As Integer, ByVal 序 As Integer, ByVal 代號 As String, Optional ByVal 名稱 As String = "股", Optional ByVal 現價 As Double = 10, Optional ByVal 滿足 As Double = 0, Optional ByVal 停損 As Double = 0, Optional ByVal 買價 As Double = 0, Optional ByVal 股數 As Double = 0)
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO, MAKE_NO, STOCK_ID, STOCK_NOTE, NOW_PRICE, UP_PRICE, DN_PRICE, IN_PRICE, IN_QUANTY, SENT_MAIL_DATE) VALUES (?,?,?,?,?,?,?,?,?,'')", 組合, 序, 代號, 名稱, 現價, 滿足, 停損, 買價, 股數)
    End Sub

    ''' <summary>
    ''' A right click on a row of the portfolio grid, which opens 右鍵功能表.
    ''' </summary>
    Private Sub 右鍵(ByVal 列 As Integer)
        UI(Sub()
               表.CurrentCell = 表.Rows(列).Cells("股票代號")
               ' GetCellDisplayRectangle gives the cell's area in grid coordinates, and pressing 5
               ' pixels inside it puts the press on that row.
               Dim 框 = 表.GetCellDisplayRectangle(表.CurrentCell.ColumnIndex, 列, False)
               ' OnMouseDown is protected, hence reflection; the call still reaches the grid's own
               ' override, as a real right press would.
               GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(表, {New MouseEventArgs(MouseButtons.Right, 1, 框.X + 5, 框.Y + 5, 0)})
           End Sub)
    End Sub

    <Fact>
    Public Sub 投資組合頁簽_切換八組並算出前日收盤漲跌損益與顏色()
        啟動()
        清空資料()
        ' Dates are relative to today and use the invariant culture, so they keep the slash form
        ' whatever the locale.
        Dim 日 = Function(天 As Integer) Now.AddDays(天).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        加入(1, 1, "2330", "台積電", 51.5, 滿足:=50, 買價:=40, 股數:=1000)
        加入(1, 2, "2498", "宏達電", 30, 停損:=31, 買價:=35, 股數:=2000)
        ' Portfolios 2 to 8 get one stock each, 112 to 118, so each tab shows a distinct code.
        For 組合 = 2 To 8
            加入(組合, 組合 + 1, "11" & 組合)
        Next
        ' 2330 has closes for two days ago, yesterday and today; 2498 has one only for yesterday.
        For Each 記錄 In {({"2330", 日(-2), 48}), ({"2330", 日(-1), 50}), ({"2330", 日(0), 60}), ({"2498", 日(-1), 32})}
            執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, END_PRICE) VALUES (?,?,?)", 記錄)
        Next
        Dim 頁簽 As TabControl = 控制項(主畫面, "投資組合框")
        Try
            ' Walks from 8 down so the loop ends on tab 0, portfolio 1, whose rows the later
            ' checks read.
            For 組合 = 8 To 1 Step -1
                Dim 頁 = 組合 - 1
                UI(Sub() 頁簽.SelectedIndex = 頁)
                Assert.Equal(CStr(組合), UI(Function() 控制項(主畫面, "投資組合代號").Text))
                ' The menu item that would move a stock into the portfolio being shown is hidden.
                Assert.False(UI(Function() 控制項(主畫面, "移動到投資組合" & 組合).Available))
                ' Portfolio 1 is skipped here because its rows are checked in detail below.
                If 組合 > 1 Then Assert.Equal("11" & 組合, 格(0, "股票代號"))
            Next
            ' 2330: previous close 50 (today's 60 does not count), 51.5 - 50 = 1.50, 3.00%; cost
            ' 40×1000 + 40000×0.001425 + 51500×0.001425 + 51500×0.003 = 40,284.8875, so the profit
            ' is 51,500 - 40,284.8875 = 11,215.1125, 27.84%. 2498: 30 - 32 = -2.00, -6.25%; cost
            ' 70000 + 99.75 + 85.5 + 180 = 70,365.25, profit -10,365.25, -14.73%. Sum 11,215 - 10,365
            ' = 850; (111,500 - 110,650.1375) / 110,650.1375 = 0.77%.
            Assert.Equal({"2330", "50.00", "1.50", "3.00%", "11,215", "27.84%"}, {"股票代號", "前日收盤", "漲跌", "漲跌比率", "投資損益", "投資損益比率"}.Select(Function(欄) 格(0, 欄)).ToArray())
            Assert.Equal({"2498", "32.00", "-2.00", "-6.25%", "-10,365", "-14.73%"}, {"股票代號", "前日收盤", "漲跌", "漲跌比率", "投資損益", "投資損益比率"}.Select(Function(欄) 格(1, 欄)).ToArray())
            ' The third row is a total row, marked by MAKE_NO 0.
            Assert.Equal({"0", "850", "0.77%"}, {"MAKE_NO", "投資損益", "投資損益比率"}.Select(Function(欄) 格(2, 欄)).ToArray())
            Dim 前景 = Function(列 As Integer, 欄 As String) UI(Function() 表.Rows(列).Cells(欄).Style.ForeColor)
            ' 2330's rise and profit are shown in red.
            Assert.Equal({System.Drawing.Color.Red, System.Drawing.Color.Red, System.Drawing.Color.Red, System.Drawing.Color.Red}, {"目前股價", "漲跌", "漲跌比率", "投資損益"}.Select(Function(欄) 前景(0, 欄)).ToArray())
            ' 2498's fall is shown in blue and its loss in RoyalBlue.
            Assert.Equal({System.Drawing.Color.Blue, System.Drawing.Color.Blue, System.Drawing.Color.Blue, System.Drawing.Color.RoyalBlue}, {"目前股價", "漲跌", "漲跌比率", "投資損益"}.Select(Function(欄) 前景(1, 欄)).ToArray())
            ' The total profit of 850 is shown in red.
            Assert.Equal(System.Drawing.Color.Red, 前景(2, "投資損益"))
            ' 2330's price of 51.5 is at or above its 滿足 of 50, and 2498's 30 is below its 停損 of
            ' 31; each row gets its own background.
            Assert.Equal("#FDE4E4", UI(Function() System.Drawing.ColorTranslator.ToHtml(表.Rows(0).DefaultCellStyle.BackColor)))
            Assert.Equal("#CDFDCD", UI(Function() System.Drawing.ColorTranslator.ToHtml(表.Rows(1).DefaultCellStyle.BackColor)))
        Finally
            UI(Sub() 頁簽.SelectedIndex = 0)
        End Try
    End Sub

    <Fact>
    Public Sub 修改股票_拒絕空白代號名稱並更新所選列且雙擊也開啟()
        啟動()
        清空資料()
        加入(1, 1, "2330", "台積電")
        加入(1, 2, "2498", "宏達電", 停損:=30)
        UI(Sub() 主畫面.LoadStockList(1, 0))
        ' Making the second row, 2498, current means 修改股票 opens on it.
        UI(Sub() 表.CurrentCell = 表.Rows(1).Cells("股票代號"))
        開始(Sub() 控制項(主畫面, "修改股票").PerformClick())
        Dim 修改 = 視窗(Of 股票通.投資組合_股票修改視窗)()
        Try
            ' DN_PRICE 30 is shown with two decimals.
            Assert.Equal("30.00", UI(Function() 控制項(修改, "停損點").Text))
            開始(Sub()
                   控制項(修改, "股票代號").Text = ""
                   控制項(修改, "存入離開").PerformClick()
               End Sub)
            ' An empty code is refused with a message, and the dialog stays open.
            Assert.Equal("股票代號不可為空白!", 回答訊息())
            開始(Sub()
                   控制項(修改, "股票代號").Text = "2498"
                   控制項(修改, "股票名稱").Text = ""
                   控制項(修改, "存入離開").PerformClick()
               End Sub)
            ' Once the code is back, an empty name is refused the same way.
            Assert.Equal("股票名稱不可為空白!", 回答訊息())
            開始(Sub()
                   控制項(修改, "股票名稱").Text = "宏達電子"
                   控制項(修改, "停損點").Text = "35"
                   控制項(修改, "買進股數").Text = "2,000"
                   控制項(修改, "存入離開").PerformClick()
               End Sub)
            ' A valid save closes the dialog, so the test waits for that.
            Assert.True(等待(Function() Not 修改.Visible))
        Finally
            ' The dialog is closed here only if an assertion stopped the test while it was still
            ' open.
            If UI(Function() 修改.Visible) Then UI(Sub() 控制項(修改, "關閉退出").PerformClick())
        End Try
        ' The grid row shows the edit, with the shares grouped.
        Assert.Equal({"宏達電子", "35.00", "2,000"}, {"股票名稱", "停損點", "買進股數"}.Select(Function(欄) 格(1, 欄)).ToArray())
        ' The typed "2,000" is stored as the number 2000.
        Assert.Equal({"宏達電子", 35.0, 2000.0}, 查詢("StockData.mdb", "SELECT STOCK_NOTE, DN_PRICE, IN_QUANTY FROM STOCK_POTRFOLIO WHERE STOCK_ID = '2498'").Rows(0).ItemArray)
        ' A double click first makes the clicked row current, as its first click does.
        開始(Sub()
               表.CurrentCell = 表.Rows(0).Cells("股票代號")
               ' DataGridViewCellEventArgs(1, 0) is column 1 of row 0. OnCellDoubleClick is
               ' protected, hence reflection.
               GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(表, {New DataGridViewCellEventArgs(1, 0)})
           End Sub)
        Dim 雙擊 = 視窗(Of 股票通.投資組合_股票修改視窗)()
        Try
            ' The dialog opens on the double-clicked row, 2330.
            Assert.Equal("2330", UI(Function() 控制項(雙擊, "股票代號").Text))
        Finally
            UI(Sub() 控制項(雙擊, "關閉退出").PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub 刪除股票與刪除全部_答否不刪答是才刪()
        啟動()
        清空資料()
        加入(1, 1, "2330")
        加入(1, 2, "2498")
        加入(2, 3, "2317")
        UI(Sub() 主畫面.LoadStockList(1, 0))
        ' No is answered first, then Yes, on the same button. 2330 is row 0, so the message names
        ' it.
        For Each 回答 In {DialogResult.No, DialogResult.Yes}
            開始(Sub() 控制項(主畫面, "刪除股票").PerformClick())
            Assert.Contains("股票代號 2330 此筆資料", 回答訊息(回答))
            ' The deletion follows the answer, so the test polls the database.
            Assert.True(等待(Function() 代號順序(1) = If(回答 = DialogResult.No, "2330,2498", "2498")))
        Next
        ' The grid is reloaded with 2498 on top.
        Assert.Equal("2498", 格(0, "股票代號"))
        For Each 回答 In {DialogResult.No, DialogResult.Yes}
            開始(Sub() 控制項(主畫面, "刪除全部").PerformClick())
            ' 刪除全部 gets the same No-then-Yes answers.
            Assert.Equal("您是否確定刪除投資組合內的所有股票記錄資料?", 回答訊息(回答))
        Next
        Assert.True(等待(Function() 表.Rows.Count = 0))
        ' Only portfolio 1 is emptied; 2317 in portfolio 2 stays.
        Assert.Equal("", 代號順序(1))
        Assert.Equal("2317", 代號順序(2))
    End Sub

    <Fact>
    Public Sub 批次加入_只加入代碼表中有的代號到所選投資組合()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('2330','台積電'),('2498','宏達電')")
        Dim 頁簽 As TabControl = 控制項(主畫面, "投資組合框")
        ' Index 5 is portfolio 6; the dialog preselects it, and the item text ends in two spaces.
        UI(Sub() 頁簽.SelectedIndex = 5)
        Dim 批次 As Form = Nothing
        Try
            開始(Sub() 控制項(主畫面, "批次加入").PerformClick())
            批次 = 視窗(Of 股票通.投資組合_批次加入股票)()
            Assert.Equal("投資組合6  ", UI(Function() 控制項(批次, "投資組合").Text))
            開始(Sub()
                   控制項(批次, "股票資料").Focus()
                   控制項(批次, "股票資料").Text = "2330台積電" & vbCrLf & "9999無此股" & vbCrLf & "2498宏達電"
                   控制項(批次, "投資組合").SelectedIndex = 7
                   控制項(批次, "存入離開").PerformClick()
               End Sub)
            ' The confirmation names portfolio 8, index 7, and is answered Yes.
            Assert.Contains("[投資組合8]", 回答訊息(DialogResult.Yes))
            Assert.Equal("股票資料加入完成!", 回答訊息())
            Assert.True(等待(Function() Not 批次.Visible))
            ' 9999 is not in STOCK_ID_DATA, so it is skipped; the other two are added in the order
            ' the text lists them.
            Assert.Equal("2330,2498", 代號順序(8))
            ' The main window then shows portfolio 8.
            Assert.Equal({"8", "2330", "宏達電"}, {UI(Function() 控制項(主畫面, "投資組合代號").Text), 格(0, "股票代號"), 格(1, "股票名稱")})
        Finally
            If 批次 IsNot Nothing AndAlso UI(Function() 批次.Visible) Then UI(Sub() 控制項(批次, "關閉退出").PerformClick())
            UI(Sub() 頁簽.SelectedIndex = 0)
        End Try
    End Sub

    <Fact>
    Public Sub 右鍵功能表_排序各列並移到其他投資組合且拒絕重複代號()
        啟動()
        清空資料()
        ' 1101 to 1103 get MAKE_NO 1 to 3, and 03001P gets 4.
        For 序 = 1 To 3
            加入(1, 序, "110" & 序)
        Next
        加入(1, 4, "03001P")
        加入(2, 5, "1102")
        ' After the reordering 1101 has MAKE_NO 4 in 投資組合1 too; only the selected row moves.
        加入(3, 4, "1101")
        UI(Sub() 主畫面.LoadStockList(1, 0))
        Dim 選單 As ContextMenuStrip = 控制項(主畫面, "右鍵功能表")
        ' Right-clicks the row, clicks the named menu item, then closes the menu as a pick would.
        Dim 按 = Sub(列 As Integer, 項目 As String)
                    右鍵(列)
                    UI(Sub()
                           控制項(主畫面, 項目).PerformClick()
                           選單.Close()
                       End Sub)
                End Sub
        Try
            右鍵(3)
            ' On the last row, 下移 and 移到最後筆 are hidden.
            Assert.Equal({True, False, False}, {UI(Function() 選單.Visible), UI(Function() 控制項(主畫面, "下移").Available), UI(Function() 控制項(主畫面, "移到最後筆").Available)})
            按(3, "上移")
            ' 上移 on row 3 swaps 03001P with 1103 above it.
            Assert.Equal("1101,1102,03001P,1103", 代號順序(1))
            按(2, "移到第一筆")
            ' 03001P, now row 2, goes to the top.
            Assert.Equal("03001P,1101,1102,1103", 代號順序(1))
            按(1, "移到最後筆")
            ' 1101, now row 1, goes to the end.
            Assert.Equal("03001P,1102,1103,1101", 代號順序(1))
            按(0, "下移")
            ' 03001P, on row 0, moves down past 1102.
            Assert.Equal("1102,03001P,1103,1101", 代號順序(1))
            Assert.Equal("1102,03001P,1103,1101", String.Join(",", Enumerable.Range(0, 4).Select(Function(列) 格(列, "股票代號"))))
            ' After the moves, the portfolio's numbers are renumbered to 1 to 4.
            Assert.Equal({1.0, 2.0, 3.0, 4.0}, 查詢("StockData.mdb", "SELECT MAKE_NO FROM STOCK_POTRFOLIO WHERE DATA_NO = 1 ORDER BY MAKE_NO").Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))).ToArray())
            右鍵(0)
            開始(Sub() 控制項(主畫面, "移動到投資組合2").PerformClick())
            ' Portfolio 2 already holds 1102, so the move is refused with a message and nothing
            ' changes.
            Assert.Equal("投資組合名稱 [投資組合2] 中已有 股票代號 1102 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", 回答訊息())
            按(3, "移動到投資組合2")
            ' 1101, on row 3, leaves portfolio 1.
            Assert.Equal("1102,03001P,1103", 代號順序(1))
            ' Portfolio 2, ordered by MAKE_NO, lists the moved 1101 ahead of its own 1102.
            Assert.Equal("1101,1102", 代號順序(2))
            ' Portfolio 3's own 1101 is untouched.
            Assert.Equal("1101", 代號順序(3))
            ' The grid shows three stocks, followed by a row with no code value.
            Assert.Equal("1102,03001P,1103,", String.Join(",", Enumerable.Range(0, UI(Function() 表.Rows.Count)).Select(Function(列) 格(列, "股票代號"))))
        Finally
            UI(Sub() 選單.Close())
        End Try
    End Sub

    <Fact>
    Public Sub 重新載入_選回指定序號的列並顯示其代號()
        啟動()
        清空資料()
        加入(1, 1, "2330")
        加入(1, 2, "2498")
        UI(Sub() 主畫面.LoadStockList(1, 2))
        ' LoadStockList(1, 2) makes the row with MAKE_NO 2 current, which is row index 1, and
        ' shows its code.
        Assert.Equal({"2498", "1"}, UI(Function() {控制項(主畫面, "股票代號").Text, CStr(表.CurrentCell.RowIndex)}))
    End Sub

    <Fact>
    Public Sub 右鍵功能表_移入的股票與他列同序號時各列仍各自編號()
        啟動()
        Dim 選單 As ContextMenuStrip = 控制項(主畫面, "右鍵功能表")
        Try
            ' Each step holds the menu item, the row right-clicked, the moved stock's code and its
            ' expected MAKE_NO afterwards.
            For Each 步 In {({"下移", 0, "1101", 3}), ({"上移", 3, "1103", 2}), ({"移到第一筆", 3, "1103", 1}), ({"移到最後筆", 0, "1101", 4})}
                清空資料()
                ' 2317 was moved in from another portfolio and kept its number 2, which 1102 has too.
                For Each 列 In {({1, "1101"}), ({2, "1102"}), ({2, "2317"}), ({3, "1103"})}
                    加入(1, 列(0), 列(1))
                Next
                UI(Sub() 主畫面.LoadStockList(1, 0))
                右鍵(步(1))
                UI(Sub()
                       控制項(主畫面, 步(0)).PerformClick()
                       選單.Close()
                   End Sub)
                ' Whatever the move, the four rows end with the distinct numbers 1 to 4.
                Assert.Equal({1.0, 2.0, 3.0, 4.0}, 查詢("StockData.mdb", "SELECT MAKE_NO FROM STOCK_POTRFOLIO ORDER BY MAKE_NO").Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0))).ToArray())
                Assert.Equal(CDbl(步(3)), CDbl(查詢("StockData.mdb", "SELECT MAKE_NO FROM STOCK_POTRFOLIO WHERE STOCK_ID = ?", 步(2)).Rows(0)(0)))
                ' The current cell follows the moved stock.
                Assert.Equal(步(2), UI(Function() 表.Rows(表.CurrentCell.RowIndex).Cells("股票代號").Value))
            Next
        Finally
            UI(Sub() 選單.Close())
        End Try
    End Sub
End Class
