''' <summary>
''' Exercises the settings dialogs opened from the main window's menu. Each test changes values,
''' saves with 存入離開, checks the effect on the main window, the globals or SYSTEM_SET, and then
''' reopens the dialog to see the values read back. Settings are snapshotted first and restored in
''' Finally. Where the main window has already applied the changed values, the dialog is opened and
''' saved again after the restore so the main window takes up the old values, and then the snapshot
''' is restored once more.
''' </summary>
Public Class 系統設定測試

    ''' <summary>
    ''' Opens a settings dialog from its menu item on the main window.
    ''' </summary>
    Private Function 開啟(Of T As Form)(ByVal 選單 As String) As T
        開始(Sub() 控制項(主畫面, 選單).PerformClick())
        Return 視窗(Of T)()
    End Function

    Private Sub 存入(ByVal 設定 As Form)
        UI(Sub() 控制項(設定, "存入離開").PerformClick())
    End Sub

    <Fact>
    Public Sub 系統設定作業_存入後套用到主畫面並於下次開啟讀回()
        啟動()
        Dim 快照 = 設定快照()
        Dim 投資組合顯示 As DataGridView = 控制項(主畫面, "投資組合顯示")
        Try
            Dim 設定 = 開啟(Of 股票通.系統設定_系統設定作業)("系統設定作業")
            UI(Sub()
                   控制項(設定, "字體大小").Text = "小"
                   控制項(設定, "更新時間").Text = "5"
                   控制項(設定, "即時股價更新位置").Text = "Yahoo 股市"
                   控制項(設定, "股票買進手續費比率設定").Text = "0.001"
                   控制項(設定, "股票賣出交易稅比率設定").Text = "0.0015"
                   控制項(設定, "存入離開").PerformClick()
               End Sub)
            ' The font setting 小 gives a grid font of size 9, and the volume header switches from
            ' 單量 to 成交量.
            Assert.Equal({"成交量", "9"}, UI(Function() {投資組合顯示.Columns("成交量").HeaderText, CStr(投資組合顯示.Font.Size)}))
            ' The update time of 5 is held as 300 in 自動更新股價時間, five times sixty; the fee and tax
            ' ratios keep the values typed.
            Assert.Equal(New Object() {300, 0.001, 0.0015}, New Object() {全域("自動更新股價時間"), 全域("股票買進手續費比率"), 全域("股票賣出交易稅比率")})
            ' SYSTEM_SET stores the number as typed, not the 300.
            Assert.Equal("5", 查詢("StockData.mdb", "SELECT SET_VALUE FROM SYSTEM_SET WHERE SET_NAME = '股價更新時間'").Rows(0)(0))
            設定 = 開啟(Of 股票通.系統設定_系統設定作業)("系統設定作業")
            ' The ratios read back formatted to six decimals, so 0.001 shows as 0.001000.
            Assert.Equal({"小", "5", "Yahoo 股市", "0.001000", "0.001500"}, UI(Function() {"字體大小", "更新時間", "即時股價更新位置", "股票買進手續費比率設定", "股票賣出交易稅比率設定"}.Select(Function(名稱) CStr(控制項(設定, 名稱).Text)).ToArray()))
            UI(Sub() 控制項(設定, "關閉退出").PerformClick())
        Finally
            關閉對話框()
            還原設定(快照)
            存入(開啟(Of 股票通.系統設定_系統設定作業)("系統設定作業"))
            還原設定(快照)
        End Try
        ' After the restore the grid is back to the 單量 header and a size 12 font.
        Assert.Equal({"單量", "12"}, UI(Function() {投資組合顯示.Columns("成交量").HeaderText, CStr(投資組合顯示.Font.Size)}))
    End Sub

    <Fact>
    Public Sub 自訂連結與投資組合名稱設定_存入後改變頁簽與選單標題並於下次開啟讀回()
        啟動()
        Dim 快照 = 設定快照()
        Try
            Dim 連結 = 開啟(Of 股票通.系統設定_自訂連結設定)("自訂連結設定ToolStripMenuItem")
            UI(Sub()
                   控制項(連結, "自訂連結2標題").Text = "我的連結"
                   控制項(連結, "自訂連結2連結").Text = "http://www.example.com/?id=股票代號"
               End Sub)
            存入(連結)
            Dim 名稱 = 開啟(Of 股票通.系統設定_投資組合名稱設定)("投資組合名稱設定")
            UI(Sub() 控制項(名稱, "投資組合名稱2").Text = " 長期持有 ")
            存入(名稱)
            ' Tab and page captions get two spaces on each side, and the portfolio name is trimmed
            ' first; the move-to menu item puts the name in brackets, and tab 3 keeps its caption.
            Assert.Equal({"  我的連結  ", "  法人進出  ", "  長期持有  ", "移動到 [長期持有]"}, UI(Function() {控制項(主畫面, "功能頁簽").TabPages(2).Text, 控制項(主畫面, "功能頁簽").TabPages(3).Text, 控制項(主畫面, "投資組合框").TabPages(1).Text, 控制項(主畫面, "移動到投資組合2").Text}))
            連結 = 開啟(Of 股票通.系統設定_自訂連結設定)("自訂連結設定ToolStripMenuItem")
            Assert.Equal("http://www.example.com/?id=股票代號", UI(Function() 控制項(連結, "自訂連結2連結").Text))
            開始(Sub() 控制項(連結, "關閉退出").PerformClick())
            ' Closing the link dialog without saving asks for confirmation, which is answered Yes.
            Assert.Contains("確定要離開", 回答訊息(DialogResult.Yes))
            名稱 = 開啟(Of 股票通.系統設定_投資組合名稱設定)("投資組合名稱設定")
            ' The stored portfolio name reads back trimmed.
            Assert.Equal("長期持有", UI(Function() 控制項(名稱, "投資組合名稱2").Text))
            UI(Sub() 控制項(名稱, "關閉退出").PerformClick())
        Finally
            關閉對話框()
            還原設定(快照)
            存入(開啟(Of 股票通.系統設定_自訂連結設定)("自訂連結設定ToolStripMenuItem"))
            存入(開啟(Of 股票通.系統設定_投資組合名稱設定)("投資組合名稱設定"))
            還原設定(快照)
        End Try
    End Sub

    <Fact>
    Public Sub 投資組合顯示欄位設定_隱藏後再顯示欄位()
        啟動()
        Dim 快照 = 設定快照()
        Dim 投資組合顯示 As DataGridView = 控制項(主畫面, "投資組合顯示")
        Try
            For Each 顯示 In {False, True}
                Dim 欄位 = 開啟(Of 股票通.系統設定_投資組合顯示欄位設定)("投資組合顯示欄位設定")
                ' The checkbox starts in the opposite state to the one being set: shown on the
                ' first pass and hidden on the second.
                Assert.Equal(Not 顯示, UI(Function() 控制項(欄位, "停損點").Checked))
                開始(Sub()
                       控制項(欄位, "停損點").Checked = 顯示
                       控制項(欄位, "存入離開").PerformClick()
                   End Sub)
                Assert.Equal("資料設定完成!", 回答訊息())
                ' Only the stop-loss column follows the checkbox; 滿足點 stays visible throughout.
                Assert.Equal({顯示, True}, UI(Function() {投資組合顯示.Columns("停損點").Visible, 投資組合顯示.Columns("滿足點").Visible}))
                ' SYSTEM_SET stores the choice as "1" or "0".
                Assert.Equal(If(顯示, "1", "0"), 查詢("StockData.mdb", "SELECT SET_VALUE FROM SYSTEM_SET WHERE SET_NAME = '停損點顯示'").Rows(0)(0))
            Next
        Finally
            關閉對話框()
            還原設定(快照)
            ' Re-applies column visibility to the grid once the snapshot has been restored.
            UI(Sub() 主畫面.顯示隱藏欄位())
        End Try
    End Sub

    <Fact>
    Public Sub 註冊本軟體_拒絕序號並保持未註冊()
        啟動()
        Try
            Dim 註冊 = 開啟(Of 股票通.系統設定_註冊軟體)("註冊本軟體")
            開始(Sub()
                   控制項(註冊, "註冊序號").Text = "ABCD-1234-EFGH"
                   控制項(註冊, "註冊軟體").PerformClick()
               End Sub)
            ' A wrong serial shows this message, keeps the dialog open and leaves the program
            ' unregistered in both the title and the 已註冊 global.
            Assert.Equal("不是正確的軟體序號請重新輸入！", 回答訊息())
            Assert.True(UI(Function() 註冊.Visible))
            Assert.EndsWith("(未註冊版)", UI(Function() 主畫面.Text))
            Assert.False(全域("已註冊"))
        Finally
            關閉對話框()
        End Try
    End Sub
End Class
