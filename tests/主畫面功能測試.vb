' The main window's own jobs: price history, quick query, the 資劵進出 query, the link tabs, the
' low points, the tray, the forum link and the saved column widths.
Public Class 主畫面功能測試
    ''' <summary>
    ''' Window message numbers used by 按鍵: WM_KEYDOWN carries a Keys value such as F8 or F12, and
    ''' WM_CHAR carries a character code such as 13 for Enter or each digit of 5168.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100, WM_CHAR As Integer = &H102

    ''' <summary>
    ''' A key as the control receives it from the keyboard, through its WndProc, so the form sees it
    ''' first (KeyPreview). SendKeys needs an active window, which Xvfb without a window manager has
    ''' not.
    ''' </summary>
    Private Shared Sub 按鍵(ByVal 控制 As Control, ByVal 訊息 As Integer, ByVal 鍵 As Integer)
        ' WndProc is protected, so it is reached by reflection; the MethodInfo taken from Control
        ' still runs the override of the control's own type. Reading Handle creates the window
        ' handle if the control has none yet. wParam holds the key and lParam is zero.
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(控制, {Message.Create(控制.Handle, 訊息, New IntPtr(鍵), IntPtr.Zero)})
    End Sub

    ''' <summary>
    ''' Rows(0) throws when no row has that SET_NAME, so a setting that was never written fails the
    ''' test with an exception rather than a mismatch.
    ''' </summary>
    Private Shared Function 設定值(ByVal 名稱 As String) As String
        Return 查詢("StockData.mdb", "SELECT SET_VALUE FROM SYSTEM_SET WHERE SET_NAME = ?", 名稱).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Puts back the settings table as it was read before the test.
    ''' </summary>
    Private Shared Sub 還原設定(ByVal 原設定 As DataTable)
        執行("StockData.mdb", "DELETE FROM SYSTEM_SET")
        ' Because every row is deleted first, names a test added, such as the 自訂連結 entries, are
        ' dropped too, and the table ends with exactly the captured rows. The table passed in must
        ' have been read before the test changed anything.
        For Each 列 As DataRow In 原設定.Rows
            執行("StockData.mdb", "INSERT INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES (?, ?)", 列("SET_NAME"), 列("SET_VALUE"))
        Next
    End Sub

    ''' <summary>
    ''' Every code goes to portfolio 1 with MAKE_NO set to its position plus one, so 加入投資組合("2330",
    ''' "2317") gives 2330 number 1 and 2317 number 2.
    ''' </summary>
    Private Shared Sub 加入投資組合(ByVal ParamArray 代號() As String)
        For i = 0 To 代號.Length - 1
            執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO, MAKE_NO, STOCK_ID, STOCK_NOTE, SENT_MAIL_DATE) VALUES (1, ?, ?, '', '')", i + 1, 代號(i))
        Next
    End Sub

    <Fact>
    Public Sub 股價記錄_讀取日期範圍內股價與資劵進出並複製到剪貼簿()
        啟動()
        清空資料()
        ' Settings are captured before the read because reading the history writes 讀取股價日期止. In the
        ' seed, the 2023/12/29 row lies before the range and the 2317 row is another stock, so
        ' neither may show.
        Dim 原設定 = 查詢("StockData.mdb", "SELECT * FROM SYSTEM_SET")
        加入投資組合("2330")
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, OPEN_PRICE, UP_PRICE, DN_RPICE, END_PRICE, STOCK_QUANTY) VALUES ('2330','2023/12/29',47,49,46,48,900), ('2330','2024/01/02',48,50.5,47.5,50,1000), ('2330','2024/01/03',50,53,49,52,1200), ('2330','2024/01/04',52,52,50,51,1500), ('2317','2024/01/03',100,101,99,100,500)")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_DATE, STOCK_ID, D1_INOUT) VALUES ('2024/01/04','2330',1234567), ('2024/01/03','2330',-2000), ('2024/01/04','2317',5000)")
        Dim 起始日期 As Control = 控制項(主畫面, "起始日期"), 終止日期 As Control = 控制項(主畫面, "終止日期")
        ' The range shown before the test is kept so the Finally block can put it back.
        Dim 原範圍 = UI(Function() {起始日期.Text, 終止日期.Text})
        Dim 歷史股價 As DataGridView = 控制項(主畫面, "歷史股價"), 資劵進出顯示 As DataGridView = 控制項(主畫面, "資劵進出顯示")
        Try
            UI(Sub()
                   主畫面.LoadStockList(1, 0)
                   起始日期.Text = "2024/01/02"
                   終止日期.Text = "2024/01/04"
                   控制項(主畫面, "讀取").PerformClick()
               End Sub)
            ' Rows come newest first, each date followed by its weekday; only the three 2330 days
            ' inside the range remain.
            Assert.Equal({"2024/01/04 四", "2024/01/03 三", "2024/01/02 二"}, UI(Function() 歷史股價.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("日期").Value)).ToArray()))
            ' Each change is a close minus the next older row's close: 51 - 52 gives -1.00 for
            ' 01/04, and 52 - 50 gives +2.00 for 01/03. A rise carries an explicit plus sign.
            Assert.Equal({"-1.00", "+2.00"}, UI(Function() {歷史股價.Rows(0).Cells("漲跌").Value, 歷史股價.Rows(1).Cells("漲跌").Value}))
            ' D1_INOUT is shown in thousands, rounded and grouped: 1,234,567 becomes 1,235 and
            ' -2000 becomes -2. 2317's 5000 on 01/04 stays out.
            Assert.Equal({"2024/01/04 四", "1,235", "2024/01/03 三", "-2"}, UI(Function() {資劵進出顯示.Rows(0).Cells("日期").Value, 資劵進出顯示.Rows(0).Cells("外資買賣張數").Value, 資劵進出顯示.Rows(1).Cells("日期").Value, 資劵進出顯示.Rows(1).Cells("外資買賣張數").Value}))
            ' The end of the range is saved to SYSTEM_SET when the history is read.
            Assert.Equal("2024/01/04", 設定值("讀取股價日期止"))

            開始(Sub() 控制項(主畫面, "複製到剪貼簿").PerformClick())
            ' The copy ends in a message box, so the click is started through 開始 and the box's
            ' text is taken by 回答訊息.
            Assert.Equal("資料複製完成!", 回答訊息())
            ' The clipboard holds a tab-separated header, then each row begins with vbCr. Prices
            ' are padded to seven characters, and only the start of the text is compared.
            Assert.StartsWith(String.Join(vbTab, {"日期/星期", "開盤", "最高", "最低", "收盤", "成交量", "漲跌", vbCr & "2024/01/04 四", "  52.00", "  52.00", "  50.00", "  51.00", "1,500", "-1.00", vbCr & "2024/01/03 三"}), UI(Function() Clipboard.GetText()))

            UI(Sub()
                   歷史股價.Columns("日期").Width = 300
                   控制項(主畫面, "歷史股價回復欄位預設寬度").PerformClick()
               End Sub)
            ' The default width is derived from the grid's own font, 11 times its size, so the
            ' check holds whatever font is in use.
            Assert.Equal(UI(Function() CInt(11 * 歷史股價.Font.Size)), UI(Function() 歷史股價.Columns("日期").Width))
        Finally
            ' This runs even after a failed assertion, so later tests see the same range and
            ' settings.
            UI(Sub()
                   起始日期.Text = 原範圍(0)
                   終止日期.Text = 原範圍(1)
               End Sub)
            還原設定(原設定)
        End Try
    End Sub

    <Fact>
    Public Sub 查詢個股代號_唯一符合直接顯示而多筆符合由代碼視窗選回()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('2330','台積電'), ('2303','聯電'), ('2317','鴻海'), ('2881','富邦金'), ('2881A','富邦特')")
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, END_PRICE) VALUES ('2330','2024/01/04',51), ('2317','2024/01/05',100), ('2881','2024/01/03',65)")
        Dim 查詢個股代號 As TextBox = 控制項(主畫面, "查詢個股代號"), 查詢股票名稱 As Control = 控制項(主畫面, "查詢股票名稱")
        Dim 歷史股價 As DataGridView = 控制項(主畫面, "歷史股價")
        Try
            ' Enter reaches the code box as WM_CHAR 13, which starts the lookup. With a single
            ' matching code, the name and history are shown at once.
            UI(Sub()
                   主畫面.LoadStockList(1, 0)
                   查詢個股代號.Text = "2330"
                   按鍵(查詢個股代號, WM_CHAR, 13)
               End Sub)
            Assert.Equal({"台積電", "2024/01/04 四"}, UI(Function() {查詢股票名稱.Text, 歷史股價.Rows(0).Cells("日期").Value}))

            ' An exact code that 2881A also contains is taken without the picker, and its history shown.
            UI(Sub()
                   查詢個股代號.Text = "2881"
                   按鍵(查詢個股代號, WM_CHAR, 13)
               End Sub)
            ' 2881 has only the one record from 01/03, so the grid has exactly one row.
            Assert.Equal({"富邦金", "1", "2024/01/03 三"}, UI(Function() {查詢股票名稱.Text, CStr(歷史股價.Rows.Count), 歷史股價.Rows(0).Cells("日期").Value}))

            開始(Sub()
                   查詢個股代號.Text = "23"
                   按鍵(查詢個股代號, WM_CHAR, 13)
               End Sub)
            ' 23 occurs in 2303, 2317 and 2330, so the picker opens and lists them in code order.
            Dim 代碼視窗 = 視窗(Of 股票通.視窗管理_股票代碼視窗)()
            Dim 資料顯示 As DataGridView = 控制項(代碼視窗, "資料顯示")
            Assert.Equal({"2303", "2317", "2330"}, UI(Function() 資料顯示.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()))
            ' Making the second row, 2317, current and pressing 確定 sends that code back to the
            ' main window.
            UI(Sub()
                   資料顯示.CurrentCell = 資料顯示.Rows(1).Cells(0)
                   控制項(代碼視窗, "確定").PerformClick()
               End Sub)
            ' The code is written back only after the picker closes, so the test polls for it.
            Assert.True(等待(Function() 查詢個股代號.Text = "2317"))
            Assert.Equal({"鴻海", "2024/01/05 五"}, UI(Function() {查詢股票名稱.Text, 歷史股價.Rows(0).Cells("日期").Value}))
        Finally
            UI(Sub()
                   ' ToList copies the matches first because closing a form changes OpenForms
                   ' while it is enumerated. A picker left open would otherwise be found by a
                   ' later test.
                   For Each 開著的 In Application.OpenForms.OfType(Of 股票通.視窗管理_股票代碼視窗).Where(Function(f) f.Visible).ToList()
                       開著的.Close()
                   Next
                   查詢個股代號.Text = ""
                   查詢股票名稱.Text = ""
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub 資劵進出查詢_列出查詢日期的資料並依所選方式排序()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_ID_DATA (STOCK_ID, STOCK_NOTE) VALUES ('2330','台積電'), ('2303','聯電'), ('2317','鴻海')")
        執行("StockData2.mdb", "INSERT INTO STOCK_DATA (STOCK_DATE, STOCK_ID, D1_INOUT, D2_INOUT, D3_INOUT) VALUES ('2024/01/05','2330',5000000,-2000000,1000000), ('2024/01/05','2303',-3000000,4000000,-1000000), ('2024/01/05','2317',1000000,0,3000000), ('2024/01/04','1101',9000000,9000000,9000000)")
        ' The 1101 row is dated 2024/01/04, so a 2024/01/05 query must leave it out; the D columns
        ' hold shares, which are shown in thousands.
        Dim 投資組合框 As TabControl = 控制項(主畫面, "投資組合框"), 資劵進出 As DataGridView = 控制項(主畫面, "資劵進出"), 查詢日期 As Control = 控制項(主畫面, "查詢日期")
        ' Joins the 股票代號 column of every grid row with commas, giving the order the current sort
        ' produced.
        Dim 代號 = Function() String.Join(",", 資劵進出.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("股票代號").Value))
        Try
            ' Mono's MaskedTextBox raises no KeyPress while it has a mask, so Enter in 查詢日期 does
            ' nothing here; each of the four buttons reads the day as well.
            UI(Sub()
                   投資組合框.SelectedTab = 控制項(主畫面, "資劵進出查詢")
                   查詢日期.Text = "2024/01/05"
               End Sub)
            ' Expected orders: by code ascending; by D1 descending, 5,000,000 then 1,000,000 then
            ' -3,000,000; by D2, 4,000,000 then 0 then -2,000,000; by D3, 3,000,000 then 1,000,000
            ' then -1,000,000.
            For Each 排序 In {({"依股票代號", "2303,2317,2330"}), ({"依外資買超", "2330,2317,2303"}), ({"依投信買超", "2303,2317,2330"}), ({"依自營商買超", "2317,2330,2303"})}
                Dim 選項 As RadioButton = 控制項(主畫面, 排序(0))
                UI(Sub() 選項.PerformClick())
                Assert.Equal(排序(1), UI(代號))
            Next
            ' After the last sort 2317 is first, and its 1,000,000, 0 and 3,000,000 shares show as
            ' 1,000, 0 and 3,000.
            Assert.Equal({"鴻海", "1,000", "0", "3,000"}, UI(Function() {資劵進出.Rows(0).Cells("股票名稱").Value, 資劵進出.Rows(0).Cells("外資買賣張數").Value, 資劵進出.Rows(0).Cells("投信買賣張數").Value, 資劵進出.Rows(0).Cells("自營商買賣張數").Value}))
        Finally
            ' Puts back the code sort and the first tab for the tests that follow.
            UI(Sub()
                   控制項(主畫面, "依股票代號").Checked = True
                   投資組合框.SelectedIndex = 0
               End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's WebBrowser hands each address to an engine that renders nothing here. This stands
    ''' between the browser and that engine and keeps the addresses the browser is told to go to.
    ''' </summary>
    Private Class 導覽記錄
        Inherits System.Runtime.Remoting.Proxies.RealProxy
        ''' <summary>
        ''' The real object behind the proxy; every call is forwarded to it.
        ''' </summary>
        Private ReadOnly 本體 As Object
        ''' <summary>
        ''' One list is shared by this proxy and any proxy it builds for a returned object, so all
        ''' addresses land in one place.
        ''' </summary>
        Private ReadOnly 網址 As List(Of String)

        ''' <summary>
        ''' 介面 is the type the transparent proxy will pose as, which is the field's declared type
        ''' when the proxy replaces the engine.
        ''' </summary>
        Public Sub New(ByVal 介面 As Type, ByVal 本體 As Object, ByVal 網址 As List(Of String))
            MyBase.New(介面)
            Me.本體 = 本體
            Me.網址 = 網址
        End Sub

        ''' <summary>
        ''' Every call made on the transparent proxy arrives here as a message.
        ''' </summary>
        Public Overrides Function Invoke(ByVal 訊息 As System.Runtime.Remoting.Messaging.IMessage) As System.Runtime.Remoting.Messaging.IMessage
            Dim 呼叫 As System.Runtime.Remoting.Messaging.IMethodCallMessage = 訊息
            Dim 方法 As MethodInfo = 呼叫.MethodBase
            ' An exception thrown by the real call leaves Invoke wrapped in a
            ' TargetInvocationException.
            Dim 結果 = 方法.Invoke(本體, 呼叫.Args)
            ' The object returned by the Navigation property is wrapped in a further proxy over
            ' the same list, so its Go calls are recorded too.
            If 方法.Name = "get_Navigation" Then 結果 = New 導覽記錄(方法.ReturnType, 結果, 網址).GetTransparentProxy()
            ' Only Go calls whose first argument is a string are kept.
            If 方法.Name = "Go" AndAlso TypeOf 呼叫.Args(0) Is String Then 網址.Add(呼叫.Args(0))
            ' The reply carries the real result and no out arguments.
            Return New System.Runtime.Remoting.Messaging.ReturnMessage(結果, Nothing, 0, 呼叫.LogicalCallContext, 呼叫)
        End Function
    End Class

    <Fact>
    Public Sub 網頁連結_各頁籤開啟設定的連結並帶入股票代號()
        啟動()
        清空資料()
        ' Settings are captured before the custom links are written.
        Dim 原設定 = 查詢("StockData.mdb", "SELECT * FROM SYSTEM_SET")
        加入投資組合("2330")
        ' Links 2 to 10 each hold the placeholder 股票代號 twice. INSERT OR REPLACE overwrites any
        ' value already stored under that name.
        For i = 2 To 10
            執行("StockData.mdb", "INSERT OR REPLACE INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES (?, ?)", "自訂連結" & i & "連結", "http://example.test/" & i & "?s=股票代號&t=股票代號")
        Next
        Dim 瀏覽器 As WebBrowser = 控制項(主畫面, "瀏覽器"), 功能頁簽 As TabControl = 控制項(主畫面, "功能頁簽"), 查詢個股代號 As Control = 控制項(主畫面, "查詢個股代號")
        ' webHost is the private field of WebBrowserBase that holds the engine receiving each
        ' navigation.
        Dim 引擎 = GetType(WebBrowserBase).GetField("webHost", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The real engine is kept so the Finally block can put it back.
        Dim 原引擎 = UI(Function() 引擎.GetValue(瀏覽器))
        Dim 網址 As New List(Of String)
        Try
            UI(Sub()
                   主畫面.LoadStockList(1, 0)
                   引擎.SetValue(瀏覽器, New 導覽記錄(引擎.FieldType, 原引擎, 網址).GetTransparentProxy())
                   ' Selecting tabs 1 to 10 in turn makes each one navigate for the current stock,
                   ' which is 2330 after LoadStockList.
                   For i = 1 To 10
                       功能頁簽.SelectedIndex = i
                   Next
                   查詢個股代號.Text = "2303"
                   功能頁簽.SelectedIndex = 1
               End Sub)
            ' Tab 1 uses the built-in quote address, and tabs 2 to 10 (Range(2, 9)) use the custom
            ' links with both placeholders replaced. Reselecting tab 1 after typing 2303 uses the
            ' typed code.
            Dim 預期 = {"http://tw.stock.yahoo.com/q/q?s=2330"}.Concat(Enumerable.Range(2, 9).Select(Function(i) "http://example.test/" & i & "?s=2330&t=2330")).Concat({"http://tw.stock.yahoo.com/q/q?s=2303"})
            Assert.Equal(預期, 網址)
        Finally
            UI(Sub()
                   引擎.SetValue(瀏覽器, 原引擎)
                   查詢個股代號.Text = ""
                   功能頁簽.SelectedIndex = 0
               End Sub)
            還原設定(原設定)
        End Try
    End Sub

    <Fact>
    Public Sub 低點_輸入5168按F12顯示黃金分割低點而F8換天數重算()
        啟動()
        清空資料()
        ' Both the 全域 day count and SYSTEM_SET are saved, because F8 changes both.
        Dim 原設定 = 查詢("StockData.mdb", "SELECT * FROM SYSTEM_SET"), 原天數 = 全域("低abcde")
        加入投資組合("2330", "2317")
        執行("StockData.mdb", "INSERT INTO STOCK_RECORD (STOCK_ID, STOCK_DATE, UP_PRICE, DN_RPICE) VALUES ('2330','2024/01/02',150,100), ('2330','2024/01/03',200,140), ('2330','2024/01/04',180,150), ('2330','2024/01/05',190,160), ('2330','2024/01/08',170,165)")
        Dim 格 As DataGridView = 控制項(主畫面, "投資組合顯示")
        ' Joins the seven low-point columns of one row with spaces, so a whole row is compared as
        ' one string.
        Dim 低點 = Function(列 As Integer) String.Join(" ", {"最大值", "最小值", "低a點", "低b點", "低c點", "低d點", "低e點"}.Select(Function(欄) 格.Rows(列).Cells(欄).Value))
        Dim 輸入框 As Form = Nothing
        Try
            全域("低abcde") = 200
            ' F12 first empties what was typed before, then 5168 and F12 show the columns.
            UI(Sub()
                   主畫面.LoadStockList(1, 0)
                   按鍵(格, WM_KEYDOWN, Keys.F12)
                   ' The digits go in one WM_CHAR message at a time, as typing would send them.
                   For Each 字 In "5168"
                       按鍵(格, WM_CHAR, AscW(字))
                   Next
                   按鍵(格, WM_KEYDOWN, Keys.F12)
               End Sub)
            ' All five days: high 200, low 100, so a = 200 - 100 × 0.191 and so on down to e.
            Assert.Equal("200.00 100.00 180.90 161.80 150.00 138.20 119.10", UI(Function() 低點(0)))
            ' 2317 has no STOCK_RECORD rows, so every column of its row is zero.
            Assert.Equal("0.00 0.00 0.00 0.00 0.00 0.00 0.00", UI(Function() 低點(1)))

            開始(Sub() 按鍵(格, WM_KEYDOWN, Keys.F8))
            ' The prompt is found as a visible plain Form, not a subclass, which tells it apart
            ' from the program's own windows.
            Assert.True(等待(Function()
                               輸入框 = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)
                               Return 輸入框 IsNot Nothing
                           End Function))
            Assert.Equal("請輸入您要查尋的波浪日期天數", UI(Function() 輸入框.Controls.OfType(Of Label).Single().Text))
            ' Entering 3 and pressing the accept button recalculates over the last three days.
            UI(Sub()
                   輸入框.Controls.OfType(Of TextBox).Single().Text = "3"
                   輸入框.AcceptButton.PerformClick()
               End Sub)
            ' The last three days: high 190, low 150, so a = 190 - 40 × 0.191 and so on.
            Assert.True(等待(Function() 低點(0) = "190.00 150.00 182.36 174.72 170.00 165.28 157.64"), UI(Function() 低點(0)))
            ' The new day count is written to SYSTEM_SET.
            Assert.Equal("3", 設定值("低abcde"))
        Finally
            UI(Sub()
                   ' Closes the prompt if an assertion stopped the test while it was open, then
                   ' sends F12 with nothing typed.
                   If 輸入框 IsNot Nothing AndAlso 輸入框.Visible Then 輸入框.Close()
                   按鍵(格, WM_KEYDOWN, Keys.F12)
               End Sub)
            全域("低abcde") = 原天數
            還原設定(原設定)
        End Try
    End Sub

    <Fact>
    Public Sub 縮小_隱藏視窗到通知區而開啟還原()
        啟動()
        ' NotifyIcon1 is the tray icon that stands in for the hidden window.
        Dim 圖示 As NotifyIcon = 控制項(主畫面, "NotifyIcon1")
        ' Mono takes a window as minimised once a window manager has marked it hidden; Xvfb has
        ' none, so the test marks it, as the window manager would, before the Resize that follows.
        Dim 視窗資料 = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
        ' cached_window_state is the private field of Mono's internal Hwnd that holds the window
        ' state.
        Dim 視窗狀態 = 視窗資料.GetField("cached_window_state", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' ObjectFromHandle returns the Hwnd object for the main window's handle.
        Dim 視窗 = UI(Function() 視窗資料.GetMethod("ObjectFromHandle", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {主畫面.Handle}))
        Try
            UI(Sub()
                   視窗狀態.SetValue(視窗, FormWindowState.Minimized)
                   ' OnResize is protected, so it is called by reflection to run the form's resize
                   ' handling with the minimised mark in place.
                   GetType(Form).GetMethod("OnResize", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(主畫面, {EventArgs.Empty})
               End Sub)
            ' Minimising hides the window and shows the tray icon.
            Assert.Equal({False, True}, UI(Function() {主畫面.Visible, 圖示.Visible}))
            ' The first item of the tray menu is the 開啟 item.
            Assert.Same(控制項(主畫面, "開啟"), UI(Function() 圖示.ContextMenuStrip.Items(0)))
            ' A window manager drops the mark once the window is hidden.
            UI(Sub()
                   視窗狀態.SetValue(視窗, CType(-1, FormWindowState))
                   控制項(主畫面, "開啟").PerformClick()
               End Sub)
            ' 開啟 shows the window again and hides the icon.
            Assert.Equal({True, False}, UI(Function() {主畫面.Visible, 圖示.Visible}))
        Finally
            UI(Sub()
                   視窗狀態.SetValue(視窗, CType(-1, FormWindowState))
                   主畫面.Visible = True
                   圖示.Visible = False
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub 前往線上討論區_交給系統而程式繼續執行()
        啟動()
        ' The forum address is passed to the system, and the click returns.
        UI(Sub() 控制項(主畫面, "前往線上討論區").PerformClick())
        ' The main window stays shown after the hand-off.
        Assert.True(UI(Function() 主畫面.Visible))
    End Sub

    <Fact>
    Public Sub 欄位寬度_關閉時儲存而啟動時讀回()
        啟動()
        Dim 原設定 = 查詢("StockData.mdb", "SELECT * FROM SYSTEM_SET")
        Dim 歷史股價 As DataGridView = 控制項(主畫面, "歷史股價"), 投資組合顯示 As DataGridView = 控制項(主畫面, "投資組合顯示")
        Try
            ' The FormClosed handler is invoked directly, so the widths are saved while the window
            ' stays open for the rest of the test.
            UI(Sub()
                   歷史股價.Columns("日期").Width = 150
                   投資組合顯示.Columns("股票代號").Width = 90
                   主畫面.GetType().GetMethod("主畫面_股票通_FormClosed", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(主畫面, {主畫面, New FormClosedEventArgs(CloseReason.UserClosing)})
               End Sub)
            ' The widths are stored as text under their SYSTEM_SET names.
            Assert.Equal({"150", "90"}, {設定值("歷史股價日期寬度"), 設定值("投資組合股票代號寬度")})
            ' The defaults are pressed first so that the check shows ResizeWindow reading the
            ' saved widths back.
            UI(Sub()
                   控制項(主畫面, "歷史股價回復欄位預設寬度").PerformClick()
                   控制項(主畫面, "投資組合回復欄位預設寬度").PerformClick()
                   主畫面.ResizeWindow()
               End Sub)
            Assert.Equal({150, 90}, UI(Function() {歷史股價.Columns("日期").Width, 投資組合顯示.Columns("股票代號").Width}))
        Finally
            還原設定(原設定)
            ' Settings are restored before the defaults are pressed, so the grids end at their
            ' default widths.
            UI(Sub()
                   控制項(主畫面, "歷史股價回復欄位預設寬度").PerformClick()
                   控制項(主畫面, "投資組合回復欄位預設寬度").PerformClick()
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub CVal_數字文字與空值()
        啟動()
        ' CVal is a public shared function of 股票通.Module1 in the program's assembly.
        Dim CVal = 程式組件.GetType("股票通.Module1").GetMethod("CVal")
        Dim 值 = Function(輸入 As Object) CDbl(CVal.Invoke(Nothing, {輸入}))
        ' Grouping commas, a trailing space, a leading plus and a trailing CR are all accepted.
        Assert.Equal(1234.5, 值("1,234.50"))
        Assert.Equal(-0.5, 值("-0.5 "))
        Assert.Equal(3.0, 值("+3"))
        Assert.Equal(12.5, 值("12.5" & vbCr))
        ' Empty text, Nothing, DBNull and non-numeric text all give 0.
        For Each 輸入 In {"", Nothing, DBNull.Value, "abc"}
            Assert.Equal(0.0, 值(輸入))
        Next
    End Sub
End Class
