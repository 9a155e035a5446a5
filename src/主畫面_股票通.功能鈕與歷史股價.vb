' Handles the portfolio screen's buttons and fills its two history grids. LoadStockPriceData reads
' one stock's daily prices from DataDB and its institutional and margin figures from MyDataDB,
' newest first, colouring gains red and losses blue. The add and delete handlers call it again
' after the portfolio grid changes, but only on the 股價記錄 tab and only when 立即讀取歷史股價 is "是"; on any
' other tab they call 網頁連接處理. Edits and deletions find a STOCK_POTRFOLIO record by the portfolio
' code in 投資組合代號 together with the grid's MAKE_NO and 股票代號 cells. 更新股價 starts one of two
' background workers and rebuilds the title from a market index page, and 更新投資組合股價資料_HINET writes
' fetched prices back and reloads the list.
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills 歷史股價 from STOCK_RECORD, then 資劵進出顯示 from STOCK_DATA, clearing each grid first and
    ''' listing the newest date first. The date range applies only to the price query; the second
    ''' grid always gets the stock's full history.
    ''' </summary>
    Public Sub LoadStockPriceData(ByVal STOCK_ID As String)
        Dim I As Integer
        Dim CmdDB As OleDb.OleDbCommand
        Dim RsDB As OleDb.OleDbDataReader
        Dim 前日 As Double
        Dim Week As String
        Dim 收盤 As Double
        '讀取歷史股價     
        If (Len(Trim(起始日期.Text)) = 10) And (Len(Trim(終止日期.Text)) = 10) Then
            ' The range filter is used only when both date boxes hold exactly 10 characters after
            ' trimming; if either is shorter, longer or empty, the whole history of the stock is
            ' read.
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ? AND STOCK_ID = ? ORDER BY STOCK_DATE DESC"
        Else
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
        End If

        CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
        ' OleDb binds placeholders by position, not by name, so the two dates must be added before
        ' the stock ID to match the order of the ? marks; repeating the same test keeps the
        ' parameter count in step with the query chosen above.
        If (Len(Trim(起始日期.Text)) = 10) And (Len(Trim(終止日期.Text)) = 10) Then
            CmdDB.Parameters.AddWithValue("?", Trim(起始日期.Text))
            CmdDB.Parameters.AddWithValue("?", Trim(終止日期.Text))
        End If
        CmdDB.Parameters.AddWithValue("?", Trim(STOCK_ID))
        RsDB = CmdDB.ExecuteReader
        歷史股價.Rows.Clear()
        ' Each record becomes a new last row and its numbers are stored as formatted text, e.g.
        ' 1234.5 as "1,234.50", with the weekday from GetWeek appended to the date.
        Do While RsDB.Read
            歷史股價.Rows.Add()
            I = 歷史股價.Rows.Count - 1
            Week = GetWeek(Trim(RsDB.Item("STOCK_DATE")))
            歷史股價.Rows(I).Cells("日期").Value = Trim(RsDB.Item("STOCK_DATE")) & " " & Week
            歷史股價.Rows(I).Cells("開盤").Value = Format(RsDB.Item("OPEN_PRICE"), "#,##0.00")
            歷史股價.Rows(I).Cells("最高").Value = Format(RsDB.Item("UP_PRICE"), "#,##0.00")
            歷史股價.Rows(I).Cells("最低").Value = Format(RsDB.Item("DN_RPICE"), "#,##0.00")
            歷史股價.Rows(I).Cells("收盤").Value = Format(RsDB.Item("END_PRICE"), "#,##0.00")
            歷史股價.Rows(I).Cells("成交量").Value = Format(RsDB.Item("STOCK_QUANTY"), "#,##0")
        Loop
        RsDB.Close()
        For I = 0 To 歷史股價.Rows.Count - 2
            收盤 = CVal(歷史股價.Rows(I).Cells("收盤").Value)
            前日 = CVal(歷史股價.Rows(I + 1).Cells("收盤").Value)
            If 收盤 > 前日 Then
                歷史股價.Rows(I).Cells("漲跌").Value = "+" & Format((收盤 - 前日), "#,##0.00")
                歷史股價.Rows(I).Cells("漲跌").Style.ForeColor = Color.Red
                歷史股價.Rows(I).Cells("收盤").Style.ForeColor = Color.Red
            End If
            If 收盤 < 前日 Then
                歷史股價.Rows(I).Cells("漲跌").Value = Format((收盤 - 前日), "#,##0.00")
                歷史股價.Rows(I).Cells("漲跌").Style.ForeColor = Color.Blue
                歷史股價.Rows(I).Cells("收盤").Style.ForeColor = Color.Blue
            End If
            If 收盤 = 前日 Then
                歷史股價.Rows(I).Cells("漲跌").Value = Format(0, "#,##0.00")
            End If
        Next
        '讀取外資進出資料
        SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
        ' These figures come from a second connection, MyDataDB, not DataDB.
        CmdDB = New OleDb.OleDbCommand(SQL, MyDataDB)
        CmdDB.Parameters.AddWithValue("?", Trim(STOCK_ID))
        RsDB = CmdDB.ExecuteReader
        資劵進出顯示.Rows.Clear()
        ' Buy, sell and net columns and the foreign holdings are divided by 1000 before formatting
        ' with no decimals, e.g. a D1_INOUT of -2400 shows as "-2". The two margin balances are
        ' shown as stored.
        Do While RsDB.Read
            資劵進出顯示.Rows.Add()
            I = 資劵進出顯示.Rows.Count - 1
            Week = GetWeek(Trim(RsDB.Item("STOCK_DATE")))
            資劵進出顯示.Rows(I).Cells("日期").Value = Trim(RsDB.Item("STOCK_DATE")) & " " & Week
            資劵進出顯示.Rows(I).Cells("外資買入張數").Value = Format((RsDB.Item("D1_IN") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("外資賣出張數").Value = Format((RsDB.Item("D1_OUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("外資買賣張數").Value = Format((RsDB.Item("D1_INOUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("外資持股庫存").Value = Format((RsDB.Item("D1_END_QUANTY") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("投信買入張數").Value = Format((RsDB.Item("D2_IN") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("投信賣出張數").Value = Format((RsDB.Item("D2_OUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("投信買賣張數").Value = Format((RsDB.Item("D2_INOUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("自營商買入張數").Value = Format((RsDB.Item("D3_IN") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("自營商賣出張數").Value = Format((RsDB.Item("D3_OUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("自營商買賣張數").Value = Format((RsDB.Item("D3_INOUT") / 1000), "#,##0")
            資劵進出顯示.Rows(I).Cells("融資餘額").Value = Format((RsDB.Item("D4_END_QUANTY")), "#,##0")
            資劵進出顯示.Rows(I).Cells("融券餘額").Value = Format((RsDB.Item("D5_END_QUANTY")), "#,##0")
            ' The colour tests read the rounded text back from the cell, not the raw field, so a
            ' net of 400 shares, shown as 0, stays uncoloured; positive nets are red, negative
            ' blue.
            If CVal(資劵進出顯示.Rows(I).Cells("外資買賣張數").Value) > 0 Then
                資劵進出顯示.Rows(I).Cells("外資買賣張數").Style.ForeColor = Color.Red
            End If
            If CVal(資劵進出顯示.Rows(I).Cells("外資買賣張數").Value) < 0 Then
                資劵進出顯示.Rows(I).Cells("外資買賣張數").Style.ForeColor = Color.Blue
            End If
            If CVal(資劵進出顯示.Rows(I).Cells("投信買賣張數").Value) > 0 Then
                資劵進出顯示.Rows(I).Cells("投信買賣張數").Style.ForeColor = Color.Red
            End If
            If CVal(資劵進出顯示.Rows(I).Cells("投信買賣張數").Value) < 0 Then
                資劵進出顯示.Rows(I).Cells("投信買賣張數").Style.ForeColor = Color.Blue
            End If
            If CVal(資劵進出顯示.Rows(I).Cells("自營商買賣張數").Value) > 0 Then
                資劵進出顯示.Rows(I).Cells("自營商買賣張數").Style.ForeColor = Color.Red
            End If
            If CVal(資劵進出顯示.Rows(I).Cells("自營商買賣張數").Value) < 0 Then
                資劵進出顯示.Rows(I).Cells("自營商買賣張數").Style.ForeColor = Color.Blue
            End If
        Loop
        RsDB.Close()
    End Sub

    ''' <summary>
    ''' Closes and then disposes the form.
    ''' </summary>
    Private Sub 關閉退出_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the add dialog modally with the current portfolio code. The code after ShowDialog runs
    ''' only once the dialog is closed and then reloads details for whichever row is current.
    ''' </summary>
    Private Sub 新增股票_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 新增股票.Click
        投資組合_股票新增視窗.投資組合代號.Text = Trim(投資組合代號.Text)
        投資組合_股票新增視窗.ShowDialog()

        If 投資組合顯示.Rows.Count > 0 Then
            Dim STOCK_ID As String
            ' The current row's stock ID goes into 股票代號 before the tab and setting decide whether
            ' history or 網頁連接處理 is loaded.
            STOCK_ID = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            股票代號.Text = Trim(STOCK_ID)
            '讀取Label選定之股票歷史資料
            If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                If Trim(立即讀取歷史股價) = "是" Then
                    LoadStockPriceData(STOCK_ID)
                End If
            Else
                網頁連接處理()
            End If
        End If

    End Sub

    Private Sub 修改股票_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 修改股票.Click
        資料修改()
    End Sub

    ''' <summary>
    ''' Loads the selected portfolio record into the edit dialog and shows it. Nothing happens when
    ''' the row's MAKE_NO reads as 0, or when no record matches portfolio code, stock ID and
    ''' MAKE_NO.
    ''' </summary>
    Sub 資料修改()

        Dim MAKE_NO As Long
        Dim CmdDB As OleDb.OleDbCommand
        Dim RsDB As OleDb.OleDbDataReader
        Dim STOCK_ID As String
        If 投資組合顯示.Rows.Count = 0 Then
            MsgBox("沒有資料可供修改!", MsgBoxStyle.Information)
            Exit Sub
        Else
            MAKE_NO = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
            If MAKE_NO = 0 Then Exit Sub
            STOCK_ID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            '載入所選定的資料
            投資組合_股票修改視窗.投資組合代號.Text = 投資組合代號.Text
            ' MAKE_NO is joined into the text with Str, so only portfolio code and stock ID are
            ' bound, in that order. Str puts a leading space before a positive number, which the
            ' SQL ignores.
            SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = ? AND STOCK_ID = ? AND MAKE_NO = " & Str(MAKE_NO)
            CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
            CmdDB.Parameters.AddWithValue("?", CVal(Trim(投資組合代號.Text)))
            CmdDB.Parameters.AddWithValue("?", Trim(STOCK_ID))
            RsDB = CmdDB.ExecuteReader
            ' The reader is closed on both branches, and in the found case before the dialog
            ' opens.
            If RsDB.Read Then
                投資組合_股票修改視窗.MAKE_NO.Text = Str(MAKE_NO)
                投資組合_股票修改視窗.股票代號.Text = Trim(RsDB.Item("STOCK_ID"))
                投資組合_股票修改視窗.股票代號記錄.Text = Trim(RsDB.Item("STOCK_ID"))
                投資組合_股票修改視窗.股票名稱.Text = Trim(RsDB.Item("STOCK_NOTE"))
                投資組合_股票修改視窗.滿足點.Text = Format(RsDB.Item("UP_PRICE"), "#,##0.00")
                投資組合_股票修改視窗.停損點.Text = Format(RsDB.Item("DN_PRICE"), "#,##0.00")
                投資組合_股票修改視窗.買進股價.Text = Format(RsDB.Item("IN_PRICE"), "#,##0.00")
                投資組合_股票修改視窗.買進股數.Text = Format(RsDB.Item("IN_QUANTY"), "#,##0")
                投資組合_股票修改視窗.摘要說明.Text = Trim(RsDB.Item("DATA_NOTE"))
                RsDB.Close()
                投資組合_股票修改視窗.ShowDialog()
            Else
                RsDB.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the one record matching portfolio code, MAKE_NO and stock ID,
    ''' and removes the grid row. It then refreshes details for the row that becomes current, as the
    ''' add handler does.
    ''' </summary>
    Private Sub 刪除股票_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 刪除股票.Click
        Dim MAKE_NO As Long
        Dim CmdDB As OleDb.OleDbCommand
        Dim STOCK_ID As String
        Dim Msg As MsgBoxStyle = vbYesNo
        If 投資組合顯示.Rows.Count = 0 Then
            MsgBox("沒有資料可供刪除!", MsgBoxStyle.Information)
            Exit Sub
        Else
            MAKE_NO = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
            If MAKE_NO = 0 Then Exit Sub
            STOCK_ID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
            '是否確定刪除
            Msg = MsgBox("您是否確定要將股票代號 " & Trim(STOCK_ID) & " 此筆資料從您的投資組合中刪除?", vbYesNo)
            If Msg = vbYes Then
                ' MAKE_NO sits between the two placeholders as literal text, so the values are
                ' still added in placeholder order: portfolio code first, stock ID second.
                SQL = "DELETE FROM STOCK_POTRFOLIO WHERE DATA_NO = ? AND MAKE_NO = " & Str(MAKE_NO) & " AND STOCK_ID = ?"
                CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
                CmdDB.Parameters.AddWithValue("?", CVal(Trim(投資組合代號.Text)))
                CmdDB.Parameters.AddWithValue("?", Trim(STOCK_ID))
                CmdDB.ExecuteNonQuery()
                投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
                ' The count is checked again because removing the last row leaves an empty grid
                ' with nothing to load.
                If 投資組合顯示.Rows.Count > 0 Then
                    STOCK_ID = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
                    股票代號.Text = Trim(STOCK_ID)
                    '讀取Label選定之股票歷史資料
                    If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                        If Trim(立即讀取歷史股價) = "是" Then
                            LoadStockPriceData(STOCK_ID)
                        End If
                    Else
                        網頁連接處理()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes every STOCK_POTRFOLIO record whose DATA_NO equals the current
    ''' portfolio code, leaving other portfolios untouched, and clears all three grids.
    ''' </summary>
    Private Sub 刪除全部_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 刪除全部.Click
        Dim CmdDB As OleDb.OleDbCommand
        Dim Msg As MsgBoxStyle = vbYesNo
        If 投資組合顯示.Rows.Count = 0 Then
            MsgBox("沒有資料可供刪除!", MsgBoxStyle.Information)
            Exit Sub
        Else
            Msg = MsgBox("您是否確定刪除投資組合內的所有股票記錄資料?", vbYesNo)
            If Msg = vbYes Then
                SQL = "DELETE FROM STOCK_POTRFOLIO WHERE DATA_NO = ?"
                CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
                CmdDB.Parameters.AddWithValue("?", CVal(Trim(投資組合代號.Text)))
                CmdDB.ExecuteNonQuery()
                投資組合顯示.Rows.Clear()
                歷史股價.Rows.Clear()
                資劵進出顯示.Rows.Clear()
            End If
        End If
    End Sub

    Private Sub 更新股價_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 更新股價.Click
        ' Any trimmed setting other than exactly "HINET 理財網" selects the KIMO worker, and an unset
        ' value defaults to HINET. IsBusy is checked because RunWorkerAsync throws
        ' InvalidOperationException while the worker is still running, so a second click during an
        ' update starts nothing.
        If Trim(GetSystemSet("即時股價更新位置", "HINET 理財網")) = "HINET 理財網" Then
            If Not 背景更新投資組合股價資料_HINET.IsBusy Then
                背景更新投資組合股價資料_HINET.RunWorkerAsync()
            End If
        Else
            If Not 背景更新投資組合股價資料_KIMO.IsBusy Then
                背景更新投資組合股價資料_KIMO.RunWorkerAsync()
            End If
        End If

        讀取上市大盤()

        自動更新股價時間計時 = 0

        If 投資組合顯示.Rows.Count > 0 Then
            ' RunWorkerAsync returns at once, so this reload shows the prices from before the
            ' refresh; the worker's completion handler reloads the list with the new ones.
            LoadStockList(CVal(投資組合代號.Text), CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value))
        End If

    End Sub

    ''' <summary>
    ''' Writes the index level, change and turnover into the form title. On Error Resume Next lets
    ''' every failing statement continue with the next one. The title is replaced only when the
    ''' volume marker is found, so a missing page keeps the old title.
    ''' </summary>
    Sub 讀取上市大盤()
        On Error Resume Next
        Dim FoundPos, I As Double
        Dim 大盤 As String
        Dim 漲跌點數 As String
        Dim 大盤成交量 As String
        Dim 漲跌 As String
        Dim HtmlFile As String = GetWebHtml("http://tw.stock.yahoo.com/")
        '讀取上市大盤
        大盤 = ""
        ' 26 is the length of this marker, so the index level is the text right after it up to the
        ' next tag. If the marker is missing, 大盤 stays empty but the title is still built.
        FoundPos = InStr(HtmlFile, "上市</a></th><td class=""dx"">")
        If FoundPos > 0 Then
            For I = FoundPos + 26 To Len(HtmlFile)
                If Mid(HtmlFile, I, 1) = "<" Then
                    Exit For
                Else
                    大盤 = 大盤 & Mid(HtmlFile, I, 1)
                End If
            Next
        End If
        FoundPos = InStr(HtmlFile, "</td><td class=""vol""><span>")
        If FoundPos > 0 Then
            漲跌點數 = ""
            ' This walks backwards from the marker to the previous '>'. The text found there is
            ' shown before "點" in the title, and 大盤成交量 is shown after "成交量".
            For I = FoundPos - 1 To 1 Step -1
                If Mid(HtmlFile, I, 1) = ">" Then
                    Exit For
                Else
                    漲跌點數 = Mid(HtmlFile, I, 1) & 漲跌點數
                End If
            Next
            大盤成交量 = ""
            ' 27 is the length of this marker, so 大盤成交量 is the text right after it, up to the next
            ' tag.
            For I = FoundPos + 27 To Len(HtmlFile)
                If Mid(HtmlFile, I, 1) = "<" Then
                    Exit For
                Else
                    大盤成交量 = 大盤成交量 & Mid(HtmlFile, I, 1)
                End If
            Next
            漲跌 = ""
            ' The 201 characters ending at the marker's first character are searched for 漲.
            ' Finding it gives " + "; any text without it gives " - ".
            For I = FoundPos - 200 To FoundPos
                漲跌 = 漲跌 & Mid(HtmlFile, I, 1)
            Next
            If InStr(漲跌, "漲") <> 0 Then
                漲跌 = " + "
            Else
                漲跌 = " - "
            End If
            ' Only 已註冊 changes the title's prefix; the index text after it is the same in both
            ' branches.
            If 已註冊 = False Then
                Text = "股票通-股價資料管理系統 3.9(未註冊版) " & "上市大盤：" & 大盤 & " 點 " & 漲跌 & 漲跌點數 & " 點 成交量 " & 大盤成交量
            Else
                Text = "股票通-股價資料管理系統 3.9 " & "上市大盤：" & 大盤 & " 點 " & 漲跌 & 漲跌點數 & " 點 成交量 " & 大盤成交量
            End If
        End If
    End Sub


    ''' <summary>
    ''' Refreshes NOW_PRICE and STOCK_QUANTY of every STOCK_POTRFOLIO record, across all portfolios,
    ''' from a page fetched per stock, with the five editing buttons disabled meanwhile. It then
    ''' reloads the list, keeps the current MAKE_NO selected and restores the title.
    ''' </summary>
    Sub 更新投資組合股價資料_HINET()
        Dim NowPrice As String
        Dim StockQuanty As String
        Dim MakeNo As Long
        Dim StockID As String
        Dim CmdDB As OleDb.OleDbCommand
        Dim RsDb As OleDb.OleDbDataReader
        Dim HtmlFile As String
        新增股票.Enabled = False
        修改股票.Enabled = False
        刪除股票.Enabled = False
        刪除全部.Enabled = False
        更新股價.Enabled = False
        Dim htmlstrS As String = "<td class=""t3n0"">"
        Dim htmlstrE As String = "</td>"

        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO"
        CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
        RsDb = CmdDB.ExecuteReader()
        Do While RsDb.Read
            StockID = Trim(RsDb.Item("STOCK_ID"))
            Me.Text = "正在更新股票代號 " & Trim(StockID) & " 的股價資料"
            HtmlFile = GetWebHtml("http://money.hinet.net/z/zc/zca/zca0.djjs?a=" & Trim(StockID))
            NowPrice = ""
            ' GetWebData gets the same start and end markers both times, with 3 and 6; those
            ' results are used as the current price and the volume.
            NowPrice = GetWebData(HtmlFile, htmlstrS, htmlstrE, 3)
            StockQuanty = ""
            StockQuanty = GetWebData(HtmlFile, htmlstrS, htmlstrE, 6)
            ' A price that reads as 0, such as an empty result, skips the update and keeps the
            ' stored values. The update matches on STOCK_ID alone, so every record of that stock
            ' in any portfolio gets the same values. Str writes the price with a period as decimal
            ' separator whatever the locale, and the volume is rounded to a whole number without
            ' separators.
            If CVal(NowPrice) <> 0 Then
                SQL = "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = " & Str(CVal(NowPrice)) & ",STOCK_QUANTY = " & Format(CVal(StockQuanty), "##0") & " WHERE STOCK_ID = ?"
                CmdDB = New OleDb.OleDbCommand(SQL, DataDB)
                CmdDB.Parameters.AddWithValue("?", StockID)
                CmdDB.ExecuteNonQuery()
            End If
        Loop
        RsDb.Close()
        ' MakeNo is 0 when the grid is empty; it is passed to LoadStockList with the portfolio
        ' code to reselect the row that was current.
        If 投資組合顯示.RowCount > 0 Then
            MakeNo = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
        Else
            MakeNo = 0
        End If
        LoadStockList(CVal(投資組合代號.Text), MakeNo)
        新增股票.Enabled = True
        修改股票.Enabled = True
        刪除股票.Enabled = True
        刪除全部.Enabled = True
        更新股價.Enabled = True

        If 已註冊 = False Then
            Me.Text = "股票通-股價資料管理系統 3.9(未註冊)"
        Else
            Me.Text = "股票通-股價資料管理系統 3.9"
        End If

        If 投資組合顯示.Rows.Count > 0 Then
            StockID = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            股票代號.Text = Trim(StockID)
        End If
    End Sub


End Class
