''' <summary>
''' Downloads daily stock prices for a range of days and writes them to the STOCK_RECORD table
''' through the shared DataDB connection. The start button checks the two masked date boxes, then
''' for each calendar day calls the listed-market routine and then the OTC routine. Each routine
''' fetches a CSV page, strips the quoting around numbers, and updates or inserts one row per stock
''' code before filling in missing AVG_PRICE values. The setting for skipping codes longer than four
''' characters is loaded from and saved to a system setting, and the main window reloads its price
''' data after the loop ends.
''' </summary>
Public Class 記錄管理_更新股價視窗

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Close hides the form and Dispose releases it, so a new instance is needed to reopen the
        ' window.
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks the inputs, locks the controls, walks the days one by one, refreshes the main window
    ''' and closes; a rejected check exits before any download starts.
    ''' </summary>
    Private Sub 開始更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始更新.Click
        Dim 查詢日期 As String
        Dim 目前日期, 查詢到日期 As Date
        If Not IsDate(起始日期.Text) Then
            MsgBox("起始日期格式輸入不正確!", MsgBoxStyle.Information)
            起始日期.Focus()
            Exit Sub
        End If
        If Not IsDate(終止日期.Text) Then
            MsgBox("終止日期格式輸入不正確!", MsgBoxStyle.Information)
            終止日期.Focus()
            Exit Sub
        End If
        ' The dates are compared as text. Because both boxes use the same fixed-width
        ' year/month/day mask, text order matches date order.
        If 起始日期.Text > 終止日期.Text Then
            MsgBox("起始日期不可大於終止日期!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The registration check runs only after both dates pass, so date errors are reported
        ' first.
        If Not 已註冊 Then
            MsgBox("未註冊版本不提供此功能！", MsgBoxStyle.Information)
            Exit Sub
        End If
        目前日期 = Trim(起始日期.Text)
        查詢到日期 = Trim(終止日期.Text)
        查詢到日期 = DateAdd(DateInterval.Day, 1, 查詢到日期)
        查詢日期 = Format(目前日期, "yyyy/MM/dd")
        開始更新.Enabled = False
        起始日期.Enabled = False
        終止日期.Enabled = False
        不更新權證股價資料.Enabled = False
        ' Each pass fetches one calendar day, weekends included. Days with no data end early
        ' inside each routine's length check, so a three-day range always makes three passes and
        ' six downloads.
        Do Until 目前日期 = 查詢到日期
            Call 更新上市股價資料(Trim(查詢日期))
            Call 更新上櫃股價資料(Trim(查詢日期))
            目前日期 = DateAdd(DateInterval.Day, 1, 目前日期)
            查詢日期 = Format(目前日期, "yyyy/MM/dd")
        Loop
        主畫面_股票通.LoadStockPriceData(股票代號記錄.Text)
        MsgBox("股價資料更新完成!", MsgBoxStyle.Information)
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can move between the date boxes and buttons with Enter.
    ''' </summary>
    Private Sub 記錄管理_更新股價視窗_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole mask on focus lets typed digits replace the old date.
    ''' </summary>
    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub

    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub
    ''' <summary>
    ''' Takes a date in yyyy/MM/dd form. The slashes are removed to build the request, while the
    ''' original text is used as the STOCK_DATE key.
    ''' </summary>
    Public Sub 更新上市股價資料(ByVal 查詢日期 As String)
        Dim 查詢日期大 As String
        Dim 集中市場成交量, 開盤價, 上漲價, 下跌價, 收盤價 As Double
        Dim dtecmd As OleDb.OleDbCommand
        Dim 指令 As String
        Dim dterdr As OleDb.OleDbDataReader
        Dim 網頁資料 As String
        Dim 股票資料(), 欄位資料() As String
        Dim 編號 As String
        Dim 指標 As Long
        Dim 前號標, 後號標 As Integer
        Dim 已更新 As Boolean
        Dim 不更新 As Boolean
        查詢日期大 = Replace(查詢日期, "/", "")
        指令 = "http://www.twse.com.tw/ch/trading/exchange/MI_INDEX/MI_INDEX3_print.php?genpage=genpage/Report" & StrLeft(查詢日期大, 6) & "/A112" & Trim(查詢日期大) & "ALL_1.php&type=csv"
        網頁資料 = GetWebHtml(指令)
        網頁資料 = Replace(網頁資料, "=", "")
        指標 = InStr(網頁資料, "證券代號")
        ' Pages shorter than 1000 characters are treated as having no trading data for that day,
        ' and the routine exits before touching the table.
        If Len(網頁資料) < 1000 Then
            '無資料更新
            Exit Sub
        End If
        網頁資料 = StrRight(網頁資料, Len(網頁資料) - 指標 + 1)
        股票資料 = Split(網頁資料, Chr(10))
        ' The last element after the final line feed is skipped. Rows without any quoted field
        ' fail the next test and are ignored.
        For i = 0 To UBound(股票資料) - 1
            前號標 = InStr(股票資料(i), Chr(34))
            後號標 = InStr(前號標 + 1, 股票資料(i), Chr(34))
            ' Each pair of double quotes is blanked together with every comma between them, and
            ' then all spaces are removed. A quoted "1,234,567" becomes 1234567, so thousands
            ' separators no longer split fields.
            If (前號標 > 0) And (後號標 > 前號標) Then
                Do
                    Mid(股票資料(i), 前號標, 1) = " "
                    Mid(股票資料(i), 後號標, 1) = " "
                    For j = 前號標 To 後號標
                        If Mid(股票資料(i), j, 1) = "," Then
                            Mid(股票資料(i), j, 1) = " "
                        End If
                    Next
                    前號標 = InStr(股票資料(i), Chr(34))
                    後號標 = InStr(前號標 + 1, 股票資料(i), Chr(34))
                Loop Until (前號標 <= 0) Or (後號標 <= 前號標)
                股票資料(i) = Replace(股票資料(i), " ", "")
                欄位資料 = Split(股票資料(i), ",")
                編號 = 欄位資料(0)
                ' Only rows with at least nine fields are used. Columns 5 to 8 supply the four
                ' prices, and column 2 is divided by 1000 and truncated, so 1234567 gives 1234.
                If Asc(編號) > 0 And UBound(欄位資料) >= 8 Then
                    開盤價 = CVal(欄位資料(5))
                    上漲價 = CVal(欄位資料(6))
                    下跌價 = CVal(欄位資料(7))
                    收盤價 = CVal(欄位資料(8))
                    集中市場成交量 = Int(CVal(欄位資料(2)) / 1000)
                    已更新 = False
                    不更新 = False
                    ' When the box is checked, codes longer than four characters are skipped
                    ' entirely; no row is written for them.
                    If 不更新權證股價資料.Checked Then
                        If Len(Trim(編號)) > 4 Then
                            不更新 = True
                        End If
                    End If
                    If Not 不更新 Then
                        Me.Text = "正在更新 " & Trim(查詢日期) & " 上市股票代號 " & Trim(編號) & " 股價"
                        ' OleDb binds ? placeholders by position, not by name, so the order of
                        ' AddWithValue calls must match the order of the placeholders.
                        SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? AND STOCK_DATE = ?"
                        dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                        dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                        dtecmd.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期))
                        dterdr = dtecmd.ExecuteReader()
                        If dterdr.Read Then
                            已更新 = True
                        End If
                        dterdr.Close()
                        ' An existing row for the same code and date is overwritten, so running
                        ' the same day again replaces values instead of adding duplicates.
                        If 已更新 Then
                            SQL = "UPDATE STOCK_RECORD SET "
                            ' Str always writes a period as the decimal separator whatever the
                            ' locale, which keeps the numbers valid in the SQL text.
                            SQL = SQL & "OPEN_PRICE = " & Str(開盤價) & ","
                            SQL = SQL & "UP_PRICE = " & Str(上漲價) & ","
                            SQL = SQL & "DN_RPICE = " & Str(下跌價) & ","
                            SQL = SQL & "END_PRICE = " & Str(收盤價) & ","
                            SQL = SQL & "STOCK_QUANTY = " & Str(集中市場成交量)
                            SQL = SQL & " WHERE STOCK_ID = ? AND STOCK_DATE = ?"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                            dtecmd.Parameters.AddWithValue("@STOCK_DATE", 查詢日期)
                            dtecmd.ExecuteNonQuery()
                        Else
                            SQL = "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE,OPEN_PRICE,UP_PRICE,DN_RPICE,END_PRICE,STOCK_QUANTY) VALUES ("
                            SQL = SQL & "?,"
                            SQL = SQL & "?,"
                            SQL = SQL & Str(開盤價) & ","
                            SQL = SQL & Str(上漲價) & ","
                            SQL = SQL & Str(下跌價) & ","
                            SQL = SQL & Str(收盤價) & ","
                            SQL = SQL & Str(集中市場成交量) & ")"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                            dtecmd.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期))
                            dtecmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If
        Next
        ' Sets AVG_PRICE to the midpoint of UP_PRICE and DN_RPICE, rounded to two places, for
        ' every row in the table where it is zero or null, not only this day's rows; 10.5 and 10.2
        ' give 10.35.
        SQL = "UPDATE STOCK_RECORD SET AVG_PRICE = ROUND((UP_PRICE + DN_RPICE) / 2,2) WHERE AVG_PRICE = 0 OR AVG_PRICE IS NULL"
        dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
        dtecmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Works like the listed-market routine but takes its columns from different positions and
    ''' fills in a zero closing price from history.
    ''' </summary>
    Public Sub 更新上櫃股價資料(ByVal 查詢日期 As String)
        Dim 查詢日期大 As String
        Dim 集中市場成交量, 開盤價, 上漲價, 下跌價, 收盤價 As Double
        Dim dtecmd As OleDb.OleDbCommand
        Dim 指令 As String
        Dim dterdr As OleDb.OleDbDataReader
        Dim 網頁資料 As String
        Dim 股票資料(), 欄位資料() As String
        Dim 編號 As String
        Dim 指標 As Long
        Dim 前號標, 後號標 As Integer
        Dim 已更新 As Boolean
        Dim 不更新 As Boolean
        查詢日期大 = Replace(查詢日期, "/", "")
        查詢日期大 = Trim(Str(Val(Mid(查詢日期大, 1, 4)) - 1911)) & Mid(查詢日期大, 5, 2) & Mid(查詢日期大, 7, 2)
        指令 = "http://www.otc.org.tw/ch/stock/aftertrading/DAILY_CLOSE_quotes/RSTA3104_" & 查詢日期大 & ".CSV"
        網頁資料 = GetWebHtml(指令)
        網頁資料 = Replace(網頁資料, "=", "")
        指標 = InStr(網頁資料, "代號")
        If Len(網頁資料) < 1000 Then
            Exit Sub
        End If
        網頁資料 = StrRight(網頁資料, Len(網頁資料) - 指標 + 1)
        股票資料 = Split(網頁資料, Chr(10))
        For i = 0 To UBound(股票資料) - 1
            前號標 = InStr(股票資料(i), Chr(34))
            後號標 = InStr(前號標 + 1, 股票資料(i), Chr(34))
            If (前號標 > 0) And (後號標 > 前號標) Then
                Do
                    Mid(股票資料(i), 前號標, 1) = " "
                    Mid(股票資料(i), 後號標, 1) = " "
                    For j = 前號標 To 後號標
                        If Mid(股票資料(i), j, 1) = "," Then
                            Mid(股票資料(i), j, 1) = " "
                        End If
                    Next
                    前號標 = InStr(股票資料(i), Chr(34))
                    後號標 = InStr(前號標 + 1, 股票資料(i), Chr(34))
                Loop Until (前號標 <= 0) Or (後號標 <= 前號標)
                股票資料(i) = Replace(股票資料(i), " ", "")
                欄位資料 = Split(股票資料(i), ",")
                編號 = 欄位資料(0)
                ' Column order differs from the listed page: close is column 2, open, UP_PRICE and
                ' DN_RPICE are columns 4 to 6, and volume is column 8, again divided by 1000 and
                ' truncated.
                If Asc(編號) > 0 And UBound(欄位資料) >= 8 Then
                    開盤價 = CVal(欄位資料(4))
                    上漲價 = CVal(欄位資料(5))
                    下跌價 = CVal(欄位資料(6))
                    收盤價 = CVal(欄位資料(2))
                    集中市場成交量 = Int(CVal(欄位資料(8)) / 1000)
                    已更新 = False
                    不更新 = False
                    If 不更新權證股價資料.Checked Then
                        If Len(Trim(編號)) > 4 Then
                            不更新 = True
                        End If
                    End If
                    If Not 不更新 Then
                        Me.Text = "正在更新 " & Trim(查詢日期) & " 上櫃股票代號 " & Trim(編號) & " 股價"
                        SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? AND STOCK_DATE = ?"
                        dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                        dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                        dtecmd.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期))
                        dterdr = dtecmd.ExecuteReader()
                        If dterdr.Read Then
                            已更新 = True
                        End If
                        dterdr.Close()
                        ' When the row reports a zero close, the latest earlier positive END_PRICE
                        ' for the code is used instead. If no such row exists, zero is written.
                        If 收盤價 = 0 Then
                            ' STOCK_DATE < ? compares the stored date with the yyyy/MM/dd text,
                            ' and DESC ordering puts the most recent earlier row first, so the
                            ' first Read is the one taken.
                            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? AND END_PRICE > 0 AND STOCK_DATE < ? ORDER BY STOCK_DATE DESC"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                            dtecmd.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期))
                            dterdr = dtecmd.ExecuteReader()
                            If dterdr.Read Then
                                收盤價 = dterdr.Item("END_PRICE")
                            End If
                            dterdr.Close()
                        End If
                        If 已更新 Then
                            SQL = "UPDATE STOCK_RECORD SET "
                            SQL = SQL & "OPEN_PRICE = " & Str(開盤價) & ","
                            SQL = SQL & "UP_PRICE = " & Str(上漲價) & ","
                            SQL = SQL & "DN_RPICE = " & Str(下跌價) & ","
                            SQL = SQL & "END_PRICE = " & Str(收盤價) & ","
                            SQL = SQL & "STOCK_QUANTY = " & Str(集中市場成交量)
                            SQL = SQL & " WHERE STOCK_ID = ? AND STOCK_DATE = ?"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                            dtecmd.Parameters.AddWithValue("@STOCK_DATE", 查詢日期)
                            dtecmd.ExecuteNonQuery()
                        Else
                            SQL = "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE,OPEN_PRICE,UP_PRICE,DN_RPICE,END_PRICE,STOCK_QUANTY) VALUES ("
                            SQL = SQL & "?,"
                            SQL = SQL & "?,"
                            SQL = SQL & Str(開盤價) & ","
                            SQL = SQL & Str(上漲價) & ","
                            SQL = SQL & Str(下跌價) & ","
                            SQL = SQL & Str(收盤價) & ","
                            SQL = SQL & Str(集中市場成交量) & ")"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", Trim(編號))
                            dtecmd.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期))
                            dtecmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If
        Next
        SQL = "UPDATE STOCK_RECORD SET AVG_PRICE = ROUND((UP_PRICE + DN_RPICE) / 2,2) WHERE AVG_PRICE = 0 OR AVG_PRICE IS NULL"
        dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
        dtecmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The masked boxes show only placeholders when empty, so both are filled with the current date
    ''' in that case.
    ''' </summary>
    Private Sub 記錄管理_更新股價視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(起始日期.Text) = "____/__/__" Then
            起始日期.Text = GetNowDate()
        End If
        If Trim(終止日期.Text) = "____/__/__" Then
            終止日期.Text = GetNowDate()
        End If
        不更新權證股價資料.CheckState = CInt(CVal(GetSystemSet("不更新權證股價資料", "1")))
    End Sub

    Private Sub 不更新權證股價資料_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 不更新權證股價資料.CheckedChanged
        ' Every toggle is saved immediately, as the numeric CheckState, so the next Load restores
        ' it.
        WriteSystemSet("不更新權證股價資料", Trim(Str(不更新權證股價資料.CheckState)))
    End Sub

    ''' <summary>
    ''' Leaving the start box with an empty end box copies the start date over, so a single-day
    ''' update needs only one date typed.
    ''' </summary>
    Private Sub 起始日期_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.LostFocus
        If Trim(終止日期.Text) = "____/__/__" Then
            終止日期.Text = 起始日期.Text
        End If
    End Sub

    Private Sub 起始日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected

    End Sub
End Class
