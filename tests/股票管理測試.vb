''' <summary>
''' Drives the stock ledger window end to end. Each test empties the data, seeds STOCK_DATA rows
''' through 交易 or SQL, and opens the ledger from the main window with 開啟帳本. It then works the
''' ledger's grids and its add, edit, delete and price-update buttons, and checks both the grid text
''' and the rows stored in StockData.mdb. Clicks that bring up a modal window or message box are
''' started with 開始 and handled afterwards with 視窗 or 回答訊息, while plain reads and writes of controls
''' go through UI. Every test ends in a Finally that calls 關閉, which shuts any modal windows still
''' open before the ledger itself.
''' </summary>
Public Class 股票管理測試

    ''' <summary>
    ''' One row of the ledger STOCK_DATA: a buy or 除權 puts the shares in IN_QUANTY, a sell or 除息 in
    ''' OUT_QUANTY with the buy's slip in OUT_SLIPNO.
    ''' </summary>
    Friend Shared Sub 交易(ByVal 單號 As String, ByVal 日期 As String, ByVal 類別 As String, ByVal 代號 As String, ByVal 名稱 As String, ByVal 單價 As Double, ByVal 股數 As Double, ByVal 手續費 As Double, ByVal 稅 As Double, ByVal 現價 As Double, Optional ByVal 買進單號 As String = "")
        ' 除權 counts as a buy here, so its shares land in IN_QUANTY; every other class, 除息
        ' included, goes to OUT_QUANTY. INOUT_MOUNT is always price × shares, e.g. 100 × 2000 =
        ' 200000.
        Dim 買 = 類別 = "買進" OrElse 類別 = "除權"
        執行("StockData.mdb", "INSERT INTO STOCK_DATA (INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,OUT_SLIPNO) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)",
             單號, 日期, 類別, 代號, 名稱, 單價, If(買, 股數, 0), If(買, 0, 股數), 手續費, 單價 * 股數, 現價, 稅, 買進單號)
    End Sub

    ''' <summary>
    ''' Returns True only when the window stops being Visible within the 5 given to 等待 after the
    ''' button is clicked. False means the form stayed open, for instance because it showed a
    ''' message instead of saving.
    ''' </summary>
    Friend Shared Function 按下關閉(ByVal 視窗 As Form, ByVal 按鈕 As String) As Boolean
        開始(Sub() 控制項(視窗, 按鈕).PerformClick())
        Return 等待(Function() Not 視窗.Visible, 5)
    End Function

    Private Function 開啟帳本() As 股票通.股票管理_股票買賣管理
        開始(Sub() 控制項(主畫面, "我的股票管理").PerformClick())
        Return 視窗(Of 股票通.股票管理_股票買賣管理)()
    End Function

    ''' <summary>
    ''' Closes the windows the test left open, the top one first, then the given one. The ledger's
    ''' 關閉退出 saves its column widths: those settings are removed again.
    ''' </summary>
    Friend Shared Sub 關閉(ByVal 視窗 As Form)
        ' Loops because closing one modal window can uncover another. It stops when no other modal
        ' window is visible, or when one does not hide, so a form that stays open cannot keep the
        ' loop running.
        Do
            Dim 上層 = UI(Function() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot 視窗))
            If 上層 Is Nothing Then Exit Do
            ' Forms with a non-public 關閉退出 member are closed through that button, so their own
            ' close code runs; any other form is closed directly.
            If 上層.GetType().GetProperty("關閉退出", BindingFlags.Instance Or BindingFlags.NonPublic) IsNot Nothing Then
                If Not 按下關閉(上層, "關閉退出") Then Exit Do
            Else
                開始(Sub() 上層.Close())
                If Not 等待(Function() Not 上層.Visible, 5) Then Exit Do
            End If
        Loop
        按下關閉(視窗, "關閉退出")
        執行("StockData.mdb", "DELETE FROM SYSTEM_SET WHERE SET_NAME LIKE '股票管理%寬度'")
    End Sub

    ''' <summary>
    ''' Cell values are compared as strings, so the asserts below match their display formatting,
    ''' such as "1,500" or "-17.62 %".
    ''' </summary>
    Private Function 格(ByVal 帳 As Object, ByVal 列 As Integer, ByVal 欄 As String) As String
        Return UI(Function() CStr(CType(控制項(帳, "資料顯示"), DataGridView).Rows(列).Cells(欄).Value))
    End Function

    <Fact>
    Public Sub 我的股票管理_列出有庫存股票與其批次賣出損益報酬率及總計()
        啟動()
        清空資料()
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 110)
        交易("S1", "2026/12/03", "賣出", "2330", "台積電", 120, 500, 86, 180, 0, "A1")
        交易("B1", "2026/12/02", "買進", "2317", "鴻海", 200, 1000, 285, 0, 0)
        交易("T1", "2026/12/04", "賣出", "2317", "鴻海", 210, 1000, 299, 630, 0, "B1")
        Dim 帳 = 開啟帳本()
        Try
            Dim 股票 As DataGridView = 控制項(帳, "股票資料顯示")
            ' 2317 is absent because T1 sold all 1000 of B1's shares; only codes with stock left
            ' are listed.
            Assert.Equal({"2330"}, UI(Function() 股票.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("股票代號").Value)).ToArray()))
            ' 1,500 = 2000 bought − 500 sold; 165,000 = 1,500 × the now price 110; -17.62 % =
            ' (165,000 − 200,285) / 200,285, the buy costing 200,000 plus a 285 fee. 23,719 =
            ' 165,000 − 730 + 59,734 − 200,285, where 730 matches a 0.1425% fee (235) and 0.3% tax
            ' (495) on 165,000.
            Assert.Equal({"1,500", "165,000", "23,719", "-17.62 %"}, {格(帳, 0, "庫存數量"), 格(帳, 0, "股票現值"), 格(帳, 0, "投資損益"), 格(帳, 0, "報酬率")})
            ' The sale row's 投資成本 holds its net proceeds: 500 × 120 − 86 fee − 180 tax = 59,734.
            Assert.Equal({"賣出", "59,734"}, {格(帳, 1, "類別"), 格(帳, 1, "投資成本")})
            Assert.Equal({"投資損益合計", "23,719"}, {格(帳, 2, "投資成本"), 格(帳, 2, "投資損益")})
            ' The overall total also counts 2317's closed trade: 1000 × 210 − 299 − 630 − 200,285
            ' = 8,786, and 23,719 + 8,786 = 32,505.
            Assert.Equal("32,505", UI(Function() 控制項(帳, "投資損益顯示").Text))
            UI(Sub() 控制項(帳, "查詢顯示").SelectedIndex = 1)
            ' With the second 查詢顯示 choice the stock grid holds 2 rows, one more than the in-stock
            ' list checked above.
            Assert.Equal(2, UI(Function() 股票.Rows.Count))
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 新增交易_買進賣出計手續費交易稅並拒絕未指定買進單號與超過庫存的賣出()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('2330', '台積電')")
        Dim 帳 = 開啟帳本()
        Try
            ' Pass 0 adds a buy of 2000 at 100 on 2026/12/01. Pass 1 adds a sale at 120 on
            ' 2026/12/02, first with 3000 shares, which is refused, then with 500.
            For Each 類別 In {0, 1}
                開始(Sub() 控制項(帳, "新增交易").PerformClick())
                Dim 新增 = 視窗(Of 股票通.股票管理_股票買賣新增視窗)()
                ' Focus moves onto each field before it is typed into, and onto 手續費 last, as a
                ' user going through the form would. Fee and tax are not typed here; the values
                ' asserted later are those the form fills in.
                UI(Sub()
                       控制項(新增, "交易類別").SelectedIndex = 類別
                       控制項(新增, "交易日期").Text = "2026/12/0" & (類別 + 1)
                       控制項(新增, "股票代號").Focus()
                       控制項(新增, "股票代號").Text = "2330"
                       控制項(新增, "交易單價").Focus()
                       控制項(新增, "交易單價").Text = 100 + 類別 * 20
                       控制項(新增, "交易股數").Focus()
                       控制項(新增, "交易股數").Text = If(類別 = 0, "2000", "3000")
                       控制項(新增, "手續費").Focus()
                   End Sub)
                If 類別 = 1 Then
                    開始(Sub() 控制項(新增, "存入離開").PerformClick())
                    ' A sale with no buy slip chosen is refused with a message, and the window
                    ' stays open.
                    Assert.Equal("股票賣出時需指定買進單號!", 回答訊息())
                    開始(Sub() 控制項(新增, "買進單號倒三角").PerformClick())
                    ' The drop-down opens the stock-lot window; confirming with 確定 picks the only
                    ' buy, so 庫存股數 shows its 2,000 shares.
                    Dim 庫存 = 視窗(Of 股票通.股票管理_股票結餘庫存視窗)()
                    按下關閉(庫存, "確定")
                    Assert.Equal("2,000", UI(Function() 控制項(新增, "庫存股數").Text))
                    開始(Sub() 控制項(新增, "存入離開").PerformClick())
                    ' 3000 exceeds the 2000 left in that buy, so saving is refused again; cutting
                    ' the shares to 500 lets the final 按下關閉 succeed.
                    Assert.Equal("賣出的股數不可大於庫存剩於股數!", 回答訊息())
                    UI(Sub()
                           控制項(新增, "交易股數").Focus()
                           控制項(新增, "交易股數").Text = "500"
                           控制項(新增, "手續費").Focus()
                       End Sub)
                End If
                Assert.True(按下關閉(新增, "存入離開"))
            Next
            ' The last column compares OUT_SLIPNO with the buy row's own slip number. It reads 0
            ' for the buy and 1 for a sale linked to it, whatever number the form generated.
            Dim 資料 = 查詢("StockData.mdb", "SELECT STOCK_CLASS, STOCK_NOTE, IN_QUANTY, OUT_QUANTY, INOUT_MOUNT, INOUT_CHARGE, OUT_TAX, OUT_SLIPNO = (SELECT INOUT_SLIPNO FROM STOCK_DATA WHERE STOCK_CLASS = '買進') FROM STOCK_DATA ORDER BY INOUT_DATE")
            ' These are the amounts the form computed. For the buy, 285 = 0.1425% of 200,000. For
            ' the sale, 60,000 = 500 × 120, the fee of 85.5 is rounded to 86, and the tax is 180 =
            ' 0.3% of 60,000.
            Assert.Equal({"買進", "台積電", 2000.0, 0.0, 200000.0, 285.0, 0.0, 0L}, 資料.Rows(0).ItemArray)
            Assert.Equal({"賣出", "台積電", 0.0, 500.0, 60000.0, 86.0, 180.0, 1L}, 資料.Rows(1).ItemArray)
            Assert.Equal({"1,500", "59,734"}, {格(帳, 0, "庫存數量"), 格(帳, 1, "投資成本")})
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 新增交易_除權只記股數除息只記金額並連到買進單號()
        啟動()
        清空資料()
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 0)
        Dim 帳 = 開啟帳本()
        Try
            開始(Sub() 控制項(帳, "新增交易").PerformClick())
            Dim 新增 = 視窗(Of 股票通.股票管理_股票買賣新增視窗)()
            UI(Sub()
                   控制項(新增, "交易類別").SelectedIndex = 2
                   控制項(新增, "交易日期").Text = "2026/12/05"
                   控制項(新增, "股票代號").Text = "2330"
                   控制項(新增, "交易股數").Focus()
                   控制項(新增, "交易股數").Text = "100"
                   控制項(新增, "手續費").Focus()
               End Sub)
            ' 除權 (index 2) takes shares only, so the price box is disabled; 除息 (index 3) takes an
            ' amount only, so its share box is disabled.
            Assert.False(UI(Function() 控制項(新增, "交易單價").Enabled))
            ' 新增下筆 stores the 除權 entry and keeps the window open for the 除息 one; both rows are
            ' found in the query below.
            UI(Sub()
                   控制項(新增, "新增下筆").PerformClick()
                   控制項(新增, "交易類別").SelectedIndex = 3
                   控制項(新增, "股票代號").Text = "2330"
               End Sub)
            Assert.False(UI(Function() 控制項(新增, "交易股數").Enabled))
            開始(Sub() 控制項(新增, "買進單號倒三角").PerformClick())
            Dim 庫存 = 視窗(Of 股票通.股票管理_股票結餘庫存視窗)()
            按下關閉(庫存, "確定")
            UI(Sub() 控制項(新增, "交易金額").Text = "3000")
            Assert.True(按下關閉(新增, "存入離開"))
            ' Descending class order puts the 除權 row first. 除權 keeps its 100 shares with no amount
            ' and no buy slip; 除息 keeps only the 3000 amount, with no fee, linked to A1.
            Dim 資料 = 查詢("StockData.mdb", "SELECT STOCK_CLASS, IN_QUANTY, OUT_QUANTY, INOUT_MOUNT, INOUT_CHARGE, OUT_SLIPNO FROM STOCK_DATA WHERE INOUT_SLIPNO <> 'A1' ORDER BY STOCK_CLASS DESC")
            Assert.Equal({"除權", 100.0, 0.0, 0.0, 0.0, ""}, 資料.Rows(0).ItemArray)
            Assert.Equal({"除息", 0.0, 0.0, 3000.0, 0.0, "A1"}, 資料.Rows(1).ItemArray)
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 新增交易_未註冊版已有30筆交易時拒絕()
        啟動()
        清空資料()
        ' Thirty rows reach the unregistered limit, so the next 新增交易 is refused before the add
        ' window opens.
        For i = 1 To 30
            交易("A" & i, "2026/12/01", "買進", "2330", "台積電", 100, 1000, 143, 0, 0)
        Next
        Dim 帳 = 開啟帳本()
        Try
            開始(Sub() 控制項(帳, "新增交易").PerformClick())
            ' After the refusal, the same click with 已註冊 set opens the add window; the Finally
            ' resets the flag so later tests run unregistered.
            Assert.Equal("未註冊版本只能輸入 30 筆交易資料！", 回答訊息())
            全域("已註冊") = True
            開始(Sub() 控制項(帳, "新增交易").PerformClick())
            視窗(Of 股票通.股票管理_股票買賣新增視窗)()
        Finally
            全域("已註冊") = False
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 修改交易_賣出以其買進批次的庫存檢查並存入()
        啟動()
        清空資料()
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 0)
        交易("S1", "2026/12/03", "賣出", "2330", "台積電", 100, 500, 71, 150, 0, "A1")
        交易("A2", "2026/12/02", "買進", "2330", "台積電", 100, 1000, 143, 0, 0)
        交易("S2", "2026/12/04", "賣出", "2330", "台積電", 100, 1000, 143, 300, 0, "A2")
        Dim 帳 = 開啟帳本()
        Try
            ' Row 1 of 資料顯示 is the sale S1; making one of its cells current selects the row that
            ' 修改交易 edits.
            UI(Sub() CType(控制項(帳, "資料顯示"), DataGridView).CurrentCell = CType(控制項(帳, "資料顯示"), DataGridView).Rows(1).Cells("交易日期"))
            開始(Sub() 控制項(帳, "修改交易").PerformClick())
            Dim 修改 = 視窗(Of 股票通.股票管理_股票買賣修改視窗)()
            等待(Function() 控制項(修改, "庫存股數").Text <> "0", 5)
            ' The stock shown is A1's full 2,000 shares, with S1's own 500 not subtracted.
            Assert.Equal({"A1", "2,000"}, UI(Function() {控制項(修改, "買進單號").Text, 控制項(修改, "庫存股數").Text}))
            UI(Sub()
                   控制項(修改, "交易股數").Focus()
                   控制項(修改, "交易股數").Text = "1500"
                   控制項(修改, "手續費").Focus()
               End Sub)
            Assert.True(按下關閉(修改, "存入離開"))
            ' 150,000 = 1500 × 100; the fee of 213.75 rounds to 214 and the tax is 0.3% = 450, so
            ' the edit recomputes both.
            Assert.Equal({1500.0, 150000.0, 214.0, 450.0, "A1"}, 查詢("StockData.mdb", "SELECT OUT_QUANTY, INOUT_MOUNT, INOUT_CHARGE, OUT_TAX, OUT_SLIPNO FROM STOCK_DATA WHERE INOUT_SLIPNO = 'S1'").Rows(0).ItemArray)
            ' Stock left is (2000 − 1500) from A1 plus (1000 − 1000) from A2, which gives 500.
            Assert.Equal("500", 格(帳, 0, "庫存數量"))
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 修改交易_賣出改為買進時不留下賣出的交易稅()
        啟動()
        清空資料()
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 0)
        交易("S1", "2026/12/03", "賣出", "2330", "台積電", 100, 500, 71, 150, 0, "A1")
        Dim 帳 = 開啟帳本()
        Try
            UI(Sub() CType(控制項(帳, "資料顯示"), DataGridView).CurrentCell = CType(控制項(帳, "資料顯示"), DataGridView).Rows(1).Cells("交易日期"))
            開始(Sub() 控制項(帳, "修改交易").PerformClick())
            Dim 修改 = 視窗(Of 股票通.股票管理_股票買賣修改視窗)()
            ' Index 0 turns the sale into a buy: its 500 shares move to IN_QUANTY, and the sale
            ' tax of 150 and the link to A1 are cleared.
            UI(Sub() 控制項(修改, "交易類別").SelectedIndex = 0)
            Assert.True(按下關閉(修改, "存入離開"))
            Assert.Equal({"買進", 500.0, 0.0, ""}, 查詢("StockData.mdb", "SELECT STOCK_CLASS, IN_QUANTY, OUT_TAX, OUT_SLIPNO FROM STOCK_DATA WHERE INOUT_SLIPNO = 'S1'").Rows(0).ItemArray)
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 刪除交易_有賣出的買進於第二次確認後連同賣出刪除()
        啟動()
        清空資料()
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 0)
        交易("S1", "2026/12/03", "賣出", "2330", "台積電", 120, 500, 86, 180, 0, "A1")
        Dim 帳 = 開啟帳本()
        Try
            ' The first question is always answered Yes; the second asks whether the linked sale
            ' goes too. No leaves both rows, and Yes removes A1 and S1 together.
            For Each 第二次 In {DialogResult.No, DialogResult.Yes}
                開始(Sub() 控制項(帳, "刪除交易").PerformClick())
                Assert.Contains("2026/12/01 的 買進 2330 [台積電] 數量 2,000", 回答訊息(DialogResult.Yes))
                Assert.Contains("連同賣出資料一同刪除", 回答訊息(第二次))
                等待(Function() Application.OpenForms.Cast(Of Form).All(Function(f) f.GetType().Name <> "MessageBoxForm"))
                Assert.True(等待(Function() 查詢("StockData.mdb", "SELECT * FROM STOCK_DATA").Rows.Count = If(第二次 = DialogResult.No, 2, 0)))
            Next
            ' With both rows gone, the grid keeps only its totals row.
            Assert.Equal("投資損益合計", 格(帳, 0, "投資成本"))
        Finally
            關閉(帳)
        End Try
    End Sub

    <Fact>
    Public Sub 更新股價_從行情網頁更新帳本股票的目前股價()
        啟動()
        清空資料()
        啟動行情伺服器("股票管理行情.csv")
        交易("A1", "2026/12/01", "買進", "2330", "台積電", 1000, 1000, 1425, 0, 0)
        交易("B1", "2026/12/02", "買進", "2317", "鴻海", 200, 1000, 285, 0, 0)
        Dim 帳 = 開啟帳本()
        Try
            UI(Sub() 控制項(帳, "更新股價").PerformClick())
            ' Quotes served from 股票管理行情.csv rewrite NOW_PRICE for both slips: A1 (2330) to 1090
            ' and B1 (2317) to 203.5.
            Assert.Equal({1090.0, 203.5}, 查詢("StockData.mdb", "SELECT NOW_PRICE FROM STOCK_DATA ORDER BY INOUT_SLIPNO").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
            ' Row 0 is 2317. 2,315 = 203,500 − 200,285 − 900, and the 900 matches the 0.1425% fee
            ' and 0.3% tax on 203,500.
            Assert.Equal({"203.50", "2,315"}, {格(帳, 0, "目前股價"), 格(帳, 0, "投資損益")})
            Assert.Equal("股票買賣管理", UI(Function() 帳.Text))
        Finally
            關閉(帳)
        End Try
    End Sub
End Class
