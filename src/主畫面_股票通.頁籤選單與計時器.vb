' Drives the main window's portfolio tabs, grid clicks, context menu, tray icon and timed price
' refresh against the STOCK_POTRFOLIO table, using the shared OleDb connection DataDB and the
' shared SQL string. Switching to one of the eight portfolio tabs sets 投資組合代號 to that portfolio's
' number and reloads the grid through LoadStockList. It then either loads the selected stock's
' price history or calls 網頁連接處理, depending on which 功能頁簽 tab is open, and grid cell clicks follow
' the same path. Price refreshes fetch each stock's quote page, write NOW_PRICE and STOCK_QUANTY
' back and reload the grid, while the timer starts the same work on background workers. Many menu
' items only open modal dialogs, some after copying the selected stock code into them.
Imports System.Data.OleDb

Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes prices on the UI thread. For each STOCK_POTRFOLIO row, in MAKE_NO order, it
    ''' downloads the stock's quote page, pulls out the price and volume fields and writes them
    ''' back, then reloads the grid for the portfolio in 投資組合代號. The window title shows progress
    ''' while the loop runs, and the normal caption is put back at the end.
    ''' </summary>
    Sub 更新投資組合股價資料_KIMO()

        新增股票.Enabled = False
        修改股票.Enabled = False
        刪除股票.Enabled = False
        刪除全部.Enabled = False
        更新股價.Enabled = False
        Dim sStart As String = "nowrap>"      '開始準備資料處理
        Dim sEnd As String = "</td>" '結束處理資料

        ' There is no DATA_NO filter, so rows of every portfolio are refreshed, not only the one
        ' on screen. A stock held in several portfolios is fetched once per row.
        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO"
        Dim DataNum As Long
        Dim cmd As OleDbCommand = New OleDbCommand(SQL, DataDB)
        Dim daoRs As OleDbDataReader = cmd.ExecuteReader

        Do While daoRs.Read() <> False

            Dim StockNum As String = Trim(daoRs.Item("STOCK_ID"))
            Me.Text = "正在更新股票代號 " & Trim(StockNum) & " 的股價資料"
            ' The stock code is appended to the quote page's query string, and the whole HTML page
            ' comes back as one string.
            Dim StockData As String = GetWebHtml("http://tw.stock.yahoo.com/q/q?s=" & Trim(StockNum))
            Dim 現在價格 As String = ""
            現在價格 = GetWebData(StockData, sStart, sEnd, 2)
            Dim 成交量 As String = ""
            成交量 = GetWebData(StockData, sStart, sEnd, 6)
            ' A price that converts to zero writes nothing, so the stored price and volume for
            ' that row stay as they were.
            If CVal(現在價格) <> 0 Then
                ' Str writes the price with a period as the decimal separator whatever the
                ' regional settings, for example 56.7 becomes " 56.7". Format with "##0" rounds
                ' the volume to a plain integer, for example 1234.6 becomes 1235. The stock code
                ' is sent as a parameter.
                SQL = "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = " & Str(CVal(現在價格)) & ",STOCK_QUANTY = " & Format(CVal(成交量), "##0") & " WHERE STOCK_ID = ?"
                cmd = New OleDbCommand(SQL, DataDB)
                cmd.Parameters.AddWithValue("@STOCK_ID", StockNum)
                cmd.ExecuteNonQuery()
            End If

        Loop
        daoRs.Close()
        ' The current row's MAKE_NO is passed to LoadStockList together with the displayed
        ' portfolio number, and an empty grid passes 0.
        If 投資組合顯示.RowCount > 0 Then
            DataNum = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
        Else
            DataNum = 0
        End If
        LoadStockList(CVal(投資組合代號.Text), DataNum)

        新增股票.Enabled = True
        修改股票.Enabled = True
        刪除股票.Enabled = True
        刪除全部.Enabled = True
        更新股價.Enabled = True

        ' Replaces the per-stock progress text left in the title by the loop, adding the
        ' unregistered mark when 已註冊 is False.
        If 已註冊 = False Then
            Me.Text = "股票通-股價資料管理系統 3.9(未註冊)"
        Else
            Me.Text = "股票通-股價資料管理系統 3.9"
        End If
        ' After the reload, 股票代號 is brought in line with the code on the current grid row.
        If 投資組合顯示.Rows.Count > 0 Then
            Dim StockNum As String = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            股票代號.Text = Trim(StockNum)
        End If

    End Sub

    Private Sub 更新投資組合股價_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新投資組合股價.Click
        ' The source comes from the 即時股價更新位置 setting, which defaults to HINET 理財網. Any other value
        ' uses the KIMO routine in this file.
        If Trim(GetSystemSet("即時股價更新位置", "HINET 理財網")) = "HINET 理財網" Then
            更新投資組合股價資料_HINET()
        Else
            更新投資組合股價資料_KIMO()
        End If
    End Sub

    Private Sub 自訂連結設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自訂連結設定ToolStripMenuItem.Click
        系統設定_自訂連結設定.ShowDialog()
    End Sub

    Private Sub 股價記錄_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股價記錄.Click

    End Sub

    Private Sub 投資組合1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合1.Click

    End Sub

    ''' <summary>
    ''' Tabs whose names contain 股票管理 or 條件選股 behave like buttons: they open a modal dialog and then
    ''' jump back to tab 0. Portfolio tabs reload the grid. The 資劵進出查詢 tab clears two grids and
    ''' calls CloseButton.
    ''' </summary>
    Private Sub 投資組合框_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合框.SelectedIndexChanged
        Dim StockNum As String
        ' 立即讀取歷史股價 is set to 否 before the dialog opens and is restored from the 讀取歷史股價 setting
        ' only after SelectedIndex is set to 0. Changing the index raises this handler again while
        ' the flag is still 否, so that nested run reloads tab 0 without loading price history.
        If InStr(投資組合框.SelectedTab.Name, "股票管理") > 0 Then
            立即讀取歷史股價 = "否"
            股票管理_股票買賣管理.ShowDialog()
            投資組合框.SelectedIndex = 0
            立即讀取歷史股價 = GetSystemSet("讀取歷史股價", "是")
        ElseIf InStr(投資組合框.SelectedTab.Name, "條件選股") > 0 Then
            立即讀取歷史股價 = "否"
            投資組合_條件選股視窗.ShowDialog()
            投資組合框.SelectedIndex = 0
            立即讀取歷史股價 = GetSystemSet("讀取歷史股價", "是")
        Else
            ' Eight nearly identical blocks follow, one per portfolio tab. Each shows the function
            ' buttons, stores its number in 投資組合代號, hides only the move-to item for the portfolio
            ' being shown, calls OpenButton and loads the list with LoadStockList(n, 0). A change
            ' to one block has to be repeated in the other seven.
            If Trim(投資組合框.SelectedTab.Name) = "投資組合1" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "1"
                移動到投資組合1.Visible = False
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(1, 0)
            End If

            If Trim(投資組合框.SelectedTab.Name) = "投資組合2" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "2"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = False
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(2, 0)
            End If
            If Trim(投資組合框.SelectedTab.Name) = "投資組合3" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "3"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = False
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(3, 0)
            End If

            If Trim(投資組合框.SelectedTab.Name) = "投資組合4" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "4"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = False
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(4, 0)
            End If

            If Trim(投資組合框.SelectedTab.Name) = "投資組合5" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "5"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = False
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(5, 0)
            End If
            If Trim(投資組合框.SelectedTab.Name) = "投資組合6" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "6"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = False
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(6, 0)
            End If
            If Trim(投資組合框.SelectedTab.Name) = "投資組合7" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "7"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = False
                移動到投資組合8.Visible = True
                OpenButton()
                LoadStockList(7, 0)
            End If
            If Trim(投資組合框.SelectedTab.Name) = "投資組合8" Then
                顯示功能鈕()
                投資組合顯示.Visible = True
                投資組合代號.Text = "8"
                移動到投資組合1.Visible = True
                移動到投資組合2.Visible = True
                移動到投資組合3.Visible = True
                移動到投資組合4.Visible = True
                移動到投資組合5.Visible = True
                移動到投資組合6.Visible = True
                移動到投資組合7.Visible = True
                移動到投資組合8.Visible = False
                OpenButton()
                LoadStockList(8, 0)
            End If

            ' The query tab clears the price-history grid and 資劵進出顯示, and it leaves 投資組合代號
            ' unchanged.
            If Trim(投資組合框.SelectedTab.Name) = "資劵進出查詢" Then
                查詢日期.Focus()
                查詢日期.SelectAll()
                歷史股價.Rows.Clear()
                資劵進出顯示.Rows.Clear()
                CloseButton()
            End If

            ' Runs for every tab except the query tab as long as the grid has rows. The current
            ' row's code then decides what the right-hand panel shows.
            If 投資組合顯示.Rows.Count > 0 And Trim(投資組合框.SelectedTab.Name) <> "資劵進出查詢" Then
                StockNum = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
                股票代號.Text = Trim(StockNum)
                ' History is loaded only while the 股價記錄 tab is open and the flag is 是. With any
                ' other 功能頁簽 tab open, 網頁連接處理 runs instead.
                If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                    If Trim(立即讀取歷史股價) = "是" Then
                        LoadStockPriceData(StockNum)
                    End If
                Else
                    網頁連接處理()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the six grid action buttons; 隱藏功能鈕 below hides the same six.
    ''' </summary>
    Sub 顯示功能鈕()
        新增股票.Visible = True
        修改股票.Visible = True
        刪除股票.Visible = True
        刪除全部.Visible = True
        更新股價.Visible = True
        關閉退出.Visible = True
    End Sub
    Sub 隱藏功能鈕()
        新增股票.Visible = False
        修改股票.Visible = False
        刪除股票.Visible = False
        刪除全部.Visible = False
        更新股價.Visible = False
        關閉退出.Visible = False
    End Sub
    Private Sub 投資組合框_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合框.TabIndexChanged
    End Sub

    ''' <summary>
    ''' Clicking a price-history row selects the row with the same date in 資劵進出顯示. Both dates are
    ''' cut to 10 characters by StrLeft and compared as text.
    ''' </summary>
    Private Sub 歷史股價_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 歷史股價.CellClick
        Dim StockDate As String = StrLeft(Trim(歷史股價.Rows(歷史股價.CurrentCell.RowIndex).Cells("日期").Value), 10)
        Dim Iny As Integer
        For Iny = 0 To 資劵進出顯示.Rows.Count - 1
            If StockDate = StrLeft(資劵進出顯示.Rows(Iny).Cells("日期").Value, 10) Then
                資劵進出顯示.Rows(Iny).Cells("日期").Selected = True
                Exit For
            End If
            ' The scan stops once the clicked date compares greater than a row's date. This relies
            ' on 資劵進出顯示 listing dates from newest to oldest. When no row matches, nothing is
            ' selected.
            If StockDate > Trim(資劵進出顯示.Rows(Iny).Cells("日期").Value) Then
                Exit For
            End If
        Next
    End Sub


    Private Sub 歷史股價_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 歷史股價.CellContentClick

    End Sub

    Private Sub 投資組合名稱設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱設定.Click

        系統設定_投資組合名稱設定.ShowDialog()
    End Sub

    Private Sub 資料庫壓縮作業_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料庫壓縮作業.Click
        資料庫_資料庫壓縮作業.ShowDialog()
    End Sub

    Private Sub 系統設定作業_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系統設定作業.Click
        系統設定_系統設定作業.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the search boxes and sets 股票代號 from the clicked row, then makes the same
    ''' history-or-web choice as the tab handler.
    ''' </summary>
    Private Sub 投資組合顯示_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 投資組合顯示.CellClick
        Dim StockNum As String
        If 投資組合顯示.Rows.Count > 0 Then
            StockNum = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            查詢個股代號.Text = ""
            查詢股票名稱.Text = ""
            股票代號.Text = Trim(StockNum)
            If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                If Trim(立即讀取歷史股價) = "是" Then
                    LoadStockPriceData(StockNum)
                End If
            Else
                網頁連接處理()
            End If

        End If
    End Sub

    Private Sub 投資組合顯示欄位設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合顯示欄位設定.Click
        系統設定_投資組合顯示欄位設定.ShowDialog()
    End Sub

    Private Sub 投資組合顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 投資組合顯示.CellContentClick

    End Sub

    Private Sub 股票代碼維護作業_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代碼維護作業.Click
        記錄管理_股票代碼維護作業.ShowDialog()
    End Sub

    ''' <summary>
    ''' When the grid has rows, the selected stock code is copied into the dialog's 股票代號記錄 before it
    ''' opens; otherwise that box is not set here. The two batch-delete handlers and
    ''' 更新資劵歷史進出資料_Click use the same pattern.
    ''' </summary>
    Private Sub 更新股票歷史價格資料_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新股票歷史價格資料.Click
        Dim StockNum As String
        If 投資組合顯示.Rows.Count > 0 Then
            StockNum = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            記錄管理_更新股價視窗.股票代號記錄.Text = StockNum
        End If
        記錄管理_更新股價視窗.ShowDialog()

    End Sub

    Private Sub 只顯示買賣餘額資料_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 只顯示買賣餘額資料.CheckedChanged
        ' CheckState is saved as a number. Str puts a leading space before non-negative values and
        ' Trim removes it, so Checked is stored as 1 and Unchecked as 0.
        WriteSystemSet("只顯示買賣餘額資料", Trim(Str(只顯示買賣餘額資料.CheckState)))
        ' When checked, the six foreign, trust and dealer buy/sell count columns are hidden;
        ' unchecking shows them again.
        If 只顯示買賣餘額資料.Checked = True Then
            資劵進出顯示.Columns("外資買入張數").Visible = False
            資劵進出顯示.Columns("外資賣出張數").Visible = False
            資劵進出顯示.Columns("投信買入張數").Visible = False
            資劵進出顯示.Columns("投信賣出張數").Visible = False
            資劵進出顯示.Columns("自營商買入張數").Visible = False
            資劵進出顯示.Columns("自營商賣出張數").Visible = False
        Else
            資劵進出顯示.Columns("外資買入張數").Visible = True
            資劵進出顯示.Columns("外資賣出張數").Visible = True
            資劵進出顯示.Columns("投信買入張數").Visible = True
            資劵進出顯示.Columns("投信賣出張數").Visible = True
            資劵進出顯示.Columns("自營商買入張數").Visible = True
            資劵進出顯示.Columns("自營商賣出張數").Visible = True
        End If
    End Sub

    Private Sub 瀏覽器_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles 瀏覽器.DocumentCompleted

    End Sub

    Private Sub 資劵進出資料批次刪除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資劵進出資料批次刪除.Click
        Dim StockNum As String
        If 投資組合顯示.Rows.Count > 0 Then
            StockNum = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            記錄管理_資劵進出資料批次刪除.股票代號記錄.Text = StockNum
        End If
        記錄管理_資劵進出資料批次刪除.ShowDialog()
    End Sub

    Private Sub 股價記錄資料批次刪除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股價記錄資料批次刪除.Click
        Dim StockNum As String
        If 投資組合顯示.Rows.Count > 0 Then
            StockNum = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            記錄管理_股價記錄資料批次刪除.股票代號記錄.Text = StockNum
        End If
        記錄管理_股價記錄資料批次刪除.ShowDialog()
    End Sub

    Private Sub 刪除所有股價記錄_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刪除所有股價記錄.Click
        記錄管理_刪除所有股價記錄.ShowDialog()
    End Sub

    Private Sub 下載最新股票代碼_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下載最新股票代碼.Click
        記錄管理_下載最新股票代碼.ShowDialog()
    End Sub

    ''' <summary>
    ''' Errors are ignored throughout. On every resize the 暫時停止更新股價 checkbox is also kept 10 pixels
    ''' in from the right edge.
    ''' </summary>
    Private Sub 主畫面_股票通_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Minimising sends the form to the tray by showing the icon and hiding the window.
        ' 開啟_Click reverses this.
        If Me.WindowState = FormWindowState.Minimized Then
            NotifyIcon1.Visible = True
            Me.Visible = False
        End If

        暫時停止更新股價.Left = Me.Width - 暫時停止更新股價.Width - 10

    End Sub

    ''' <summary>
    ''' Restores the window from the tray maximised, whatever size it had before it was minimised.
    ''' </summary>
    Private Sub 開啟_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開啟.Click
        NotifyIcon1.Visible = False
        Me.WindowState = FormWindowState.Maximized
        Me.Visible = True
    End Sub

    Private Sub 更新資劵歷史進出資料_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新資劵歷史進出資料.Click
        Dim StockNum As String
        If 投資組合顯示.Rows.Count > 0 Then
            StockNum = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            記錄管理_更新資劵進出視窗.股票代號記錄.Text = StockNum
        End If
        記錄管理_更新資劵進出視窗.ShowDialog()
    End Sub

    Private Sub 結束_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 結束.Click
        ' End stops the program at once without running any form-closing code, so the tray icon is
        ' hidden explicitly first.
        NotifyIcon1.Visible = False

        End
    End Sub

    ''' <summary>
    ''' Refresh intervals are counted in timer ticks, not in clock time.
    ''' </summary>
    Private Sub 自動更新股價計時器_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自動更新股價計時器.Tick
        Dim DataNum As Long
        ' The current time is built as zero-padded 24-hour HH:mm so that a text comparison follows
        ' clock order, for example "13:35" >= "13:30". From 不自動更新股價設定時間 until midnight nothing
        ' happens, and the counter does not advance either.
        If Trim(Format(TimeOfDay.Hour, "00") & ":" & Format(TimeOfDay.Minute, "00")) >= Trim(不自動更新股價設定時間) Then

        Else

            自動更新股價時間計時 = 自動更新股價時間計時 + 1
            ' The counter must exceed 自動更新股價時間, so with a setting of 5 the refresh starts on the
            ' sixth counted tick. A setting of 0 turns automatic refresh off.
            If 自動更新股價時間計時 > 自動更新股價時間 And 自動更新股價時間 <> 0 Then
                ' While paused, the counter is not reset, so the refresh fires on the first tick
                ' after the box is cleared.
                If 暫時停止更新股價.Checked = True Then
                    Exit Sub
                End If
                If Trim(GetSystemSet("即時股價更新位置", "HINET 理財網")) = "HINET 理財網" Then
                    ' RunWorkerAsync raises an error if the worker is still running. A refresh
                    ' still in progress from an earlier round is therefore left alone, and the
                    ' same check guards the KIMO worker below.
                    If 背景更新投資組合股價資料_HINET.IsBusy <> True Then
                        ' 開始執行非同步作業
                        背景更新投資組合股價資料_HINET.RunWorkerAsync()
                    End If
                Else
                    If 背景更新投資組合股價資料_KIMO.IsBusy <> True Then
                        背景更新投資組合股價資料_KIMO.RunWorkerAsync()
                    End If
                End If

                讀取上市大盤()
                自動更新股價時間計時 = 0
                ' This reload runs straight away; the worker's completion handler reloads the list
                ' again with the new prices.
                If 投資組合顯示.Rows.Count > 0 Then
                    ' Reloads the displayed portfolio, passing the selected row's MAKE_NO.
                    DataNum = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
                    LoadStockList(CVal(投資組合代號.Text), DataNum)
                End If

            End If
        End If

    End Sub

    Private Sub 投資組合顯示_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 投資組合顯示.CellDoubleClick
        資料修改()
    End Sub

    ''' <summary>
    ''' A right-click shows the row context menu with the move items trimmed to what the current row
    ''' can do. Errors are ignored, and nothing is shown if the grid is empty or the current row's
    ''' MAKE_NO converts to 0.
    ''' </summary>
    Private Sub 投資組合顯示_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 投資組合顯示.MouseDown
        On Error Resume Next
        Dim DataNum As Long
        If 投資組合顯示.Rows.Count = 0 Then Exit Sub

        DataNum = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
        If DataNum = 0 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If 投資組合顯示.Rows.Count = 0 Then Exit Sub

            上移.Visible = True
            下移.Visible = True
            移到第一筆.Visible = True
            移到最後筆.Visible = True
            分隔線.Visible = True


            ' With a single row nothing can move, so every move item and the separator are hidden.
            If 投資組合顯示.Rows.Count = 1 Then
                上移.Visible = False
                下移.Visible = False
                移到第一筆.Visible = False
                移到最後筆.Visible = False
                分隔線.Visible = False
            End If

            If 投資組合顯示.CurrentCell.RowIndex = 投資組合顯示.RowCount - 2 Then
                下移.Visible = False
                移到最後筆.Visible = False
            End If

            ' The first row cannot move up, so only the down items stay visible.
            If 投資組合顯示.CurrentCell.RowIndex = 0 Then
                上移.Visible = False
                移到第一筆.Visible = False
            End If
            右鍵功能表.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub


    ''' <summary>
    ''' Moves the selected stock up one place by giving it a MAKE_NO half a step below its
    ''' predecessor's, then renumbering the whole portfolio. For example, with MAKE_NO 1, 2, 3 and
    ''' row 3 selected, row 3 becomes 1.5. The descending renumber then turns 2 into 3, 1.5 into 2
    ''' and 1 into 1, so the two rows swap places.
    ''' </summary>
    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移.Click
        ' Held as a Double so the half-step value fits. A MAKE_NO of 0 means there is no real row,
        ' and nothing happens.
        Dim DataNum As Double = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value
        Dim StockNum As String
        If DataNum = 0 Then Exit Sub
        StockNum = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        ' The first row in descending order below the current MAKE_NO is the predecessor in the
        ' same portfolio. If there is none, the row is already first and the method returns.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE MAKE_NO < " & Format(DataNum, "##0") & " AND DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO DESC"
        Dim cmd As OleDbCommand = New OleDbCommand(SQL, DataDB)
        Dim daoRs As OleDbDataReader = cmd.ExecuteReader()
        Dim Up_No As Double = 0
        If daoRs.Read() Then
            Up_No = daoRs!MAKE_NO - 0.5
        Else
            daoRs.Close()
            Exit Sub
        End If
        daoRs.Close()
        ' Matching on code, the old MAKE_NO and the portfolio moves only this row. Str writes the
        ' half step with a period, for example 1.5.
        SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(Up_No) & " WHERE STOCK_ID = ? AND MAKE_NO = " & Str(DataNum) & " AND DATA_NO = " & 投資組合代號.Text
        cmd = New OleDbCommand(SQL, DataDB)
        cmd.Parameters.AddWithValue("@STOCK_ID", Trim(StockNum))
        cmd.ExecuteNonQuery()
        ' The portfolio's row count N is the highest number the renumbering loop hands out. A
        ' count of zero ends the method.
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text
        cmd = New OleDbCommand(SQL, DataDB)
        daoRs = cmd.ExecuteReader()
        If daoRs.Read() Then
            If IsDBNull(daoRs!ACOUNT) = False Then
                DataNum = daoRs!ACOUNT
            Else
                DataNum = 0
            End If
        Else
            DataNum = 0
        End If
        If DataNum = 0 Then
            Exit Sub
        End If
        daoRs.Close()
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO DESC"
        cmd = New OleDbCommand(SQL, DataDB)
        daoRs = cmd.ExecuteReader()
        Do While daoRs.Read() <> False
            ' Rows are found by their current MAKE_NO and code, so two rows sharing a number each
            ' get their own. Walking from the highest value down leaves the numbers as 1 to N with
            ' no gaps.
            SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(DataNum) & " WHERE MAKE_NO = " & Str(daoRs!MAKE_NO) & " AND DATA_NO = " & 投資組合代號.Text & " AND STOCK_ID = ?"
            cmd = New OleDbCommand(SQL, DataDB)
            cmd.Parameters.AddWithValue("@STOCK_ID", daoRs!STOCK_ID)
            cmd.ExecuteNonQuery()
            DataNum = DataNum - 1
        Loop
        daoRs.Close()
        LoadStockList(CVal(投資組合代號.Text), 0)
        Dim iny As Integer
        ' The list was reloaded with 0, so the moved stock is found again by its code and made
        ' current, because its MAKE_NO has changed.
        For iny = 0 To 投資組合顯示.RowCount - 1
            If Trim(投資組合顯示.Rows(iny).Cells("股票代號").Value) = Trim(StockNum) Then
                投資組合顯示.CurrentCell = 投資組合顯示.Rows(iny).Cells("股票代號")
                Exit For
            End If
        Next
    End Sub

End Class
