''' <summary>
''' Lets the user pick a date range and, for each calendar day in it, downloads
''' institutional-trading tables from the exchange and OTC web services and merges them into the
''' STOCK_DATA table. 開始更新_Click checks the two masked date fields and walks the days. For each day
''' it calls the foreign, investment-trust, dealer and OTC readers in that order, passing the date
''' as yyyy/MM/dd text. Every reader fetches CSV text through GetWebHtml, cuts it down to the rows
''' after a header keyword, cleans each row with 去除雙引號, and upserts one row per stock code keyed by
''' STOCK_DATE and STOCK_ID. On update each reader writes only its own column group, so the readers
''' add to one shared row, while the first reader to meet a date and code inserts it with zeros in
''' the other groups.
''' </summary>
Public Class 記錄管理_更新資劵進出視窗

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Closes the form and releases it; the update handler ends the same way once its loop is
        ' done.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 開始更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始更新.Click
        Dim NowString As String
        Dim EndDate As Date
        Dim NowDate As Date
        ' Both fields must parse as dates before anything else runs; each failure sends focus back
        ' to the bad field and stops.
        If IsDate(起始日期.Text) = False Then
            MsgBox("起始日期格式輸入不正確!", MsgBoxStyle.Information)
            起始日期.Focus()
            Exit Sub
        End If
        If IsDate(終止日期.Text) = False Then
            MsgBox("終止日期格式輸入不正確!", MsgBoxStyle.Information)
            終止日期.Focus()
            Exit Sub
        End If
        ' Compares the texts, not Date values; this orders correctly because both masked fields
        ' share the fixed-width yyyy/MM/dd layout, e.g. "2013/02/05" > "2013/01/31" is decided at
        ' the seventh character. Passing this check also guarantees the day loop below reaches its
        ' stop date.
        If 起始日期.Text > 終止日期.Text Then
            MsgBox("起始日期不可大於終止日期!", MsgBoxStyle.Information)
            Exit Sub
        End If
        '檢查是否已註冊
        If 已註冊 = False Then
            ' Checked only after the dates pass, so date errors are reported first.
            MsgBox("未註冊版本不提供此功能！", MsgBoxStyle.Information)
            Exit Sub
        End If

        NowDate = Trim(起始日期.Text)
        EndDate = Trim(終止日期.Text)
        ' The stop date is one day past the end date so the end date itself is processed:
        ' 2013/03/01 to 2013/03/02 gives EndDate 2013/03/03 and the loop runs for 03/01 and 03/02.
        ' Equal start and end dates run exactly once.
        EndDate = DateAdd(DateInterval.Day, 1, EndDate)
        ' Readers take the day as yyyy/MM/dd text; they strip the slashes themselves for their
        ' URLs and store this slashed form in STOCK_DATE.
        NowString = Format(NowDate, "yyyy/MM/dd")
        開始更新.Enabled = False
        起始日期.Enabled = False
        終止日期.Enabled = False
        不更新權證股價資料.Enabled = False
        ' Walks every calendar day, weekends included; a day whose download comes back short makes
        ' each reader exit without writing. Call order only decides which reader inserts a new
        ' row; the others then update their own columns.
        Do Until NowDate = EndDate
            讀取外資買賣鈔(Trim(NowString))
            讀取投信買賣鈔(Trim(NowString))
            讀取自營商買賣鈔(Trim(NowString))
            讀取上櫃全部買賣鈔(Trim(NowString))
            NowDate = DateAdd(DateInterval.Day, 1, NowDate)
            NowString = Format(NowDate, "yyyy/MM/dd")
        Loop
        主畫面_股票通.LoadStockPriceData(股票代號記錄.Text)
        MsgBox("資劵進出資料更新完成!", MsgBoxStyle.Information)
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 記錄管理_更新資劵進出視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Turns Enter into Tab so the user can move between fields with Enter.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")
    End Sub

    ''' <summary>
    ''' Selecting everything on focus lets a typed date replace the whole masked value.
    ''' </summary>
    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub

    ''' <summary>
    ''' Same select-all behaviour for the end-date field.
    ''' </summary>
    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub

    ''' <summary>
    ''' Writes each listed stock's foreign holding count for one day into D1_END_QUANTY. Every other
    ''' column on an existing row stays as it was. 資料日期 is yyyy/MM/dd; the slashes are removed for
    ''' the URL but kept for STOCK_DATE.
    ''' </summary>
    Public Sub 讀取外資投資持股統計(ByVal 資料日期 As String)
        ' Any runtime error, such as a missing field or a failed query, is passed over and the
        ' next statement runs, so one bad row does not stop the rest of the day.
        On Error Resume Next
        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 外資申買股數 As String
        Dim 外資申賣股數 As String
        Dim 外資庫存股數 As String
        Dim 外資持股比率 As String
        Dim 全體外資可申購比率 As String
        Dim 其他外資可續購股數 As String
        Dim 全體外資持股比率 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        Dim 交易日期 As String
        NowDate = Replace(資料日期, "/", "")
        ' The window title doubles as the progress display, naming the day and source being read.
        Me.Text = "正在讀取上市股票 " & Trim(資料日期) & " 的外資持股庫存"
        WebData = GetWebHtml("http://www.tse.com.tw/ch/trading/fund/MI_QFIIS/MI_QFIIS_print.php?begin_date=" & NowDate & "&category=all&order_by=SortByStockCode&language=ch&save=csv")
        ' Every '=' is removed before parsing, so a cell written as ="2330" becomes "2330" and
        ' then plain 2330 after 去除雙引號.
        WebData = Replace(WebData, "=", "")
        ' A response under 1000 characters is treated as having no table for that day and nothing
        ' is written; the trading readers use 500 as the cut-off.
        If Len(WebData) < 1000 Then Exit Sub
        Dim n As Integer
        ' Drops everything before the header keyword: Len - n + 1 trailing characters start
        ' exactly at position n, so the header line becomes element 0 after the split.
        n = InStr(WebData, "證券代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        ' The table ends where the footnote marker starts; cutting there keeps the notes out of
        ' the row loop.
        n = InStr(WebData, "註：")
        If n > 0 Then
            WebData = StrLeft(WebData, n - 2)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        ' Starts at 1 to skip the header line and stops one short of the last element, which is
        ' whatever follows the final line break.
        For i = 1 To UBound(SData) - 1
            ' Quoted fields may hold thousand separators; 去除雙引號 removes the quotes and those
            ' commas so the comma split yields one value per column.
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(0)
            證券名稱 = MM(1)
            外資申買股數 = MM(2)
            外資申賣股數 = MM(3)
            全體外資可申購比率 = MM(4)
            外資庫存股數 = MM(5)
            外資持股比率 = MM(6)
            其他外資可續購股數 = MM(7)
            全體外資持股比率 = MM(8)
            交易日期 = MM(9)
            NowDate = MM(10)
            ' Only rows with at least six fields and a non-empty code are stored; this is enough
            ' for MM(5), the one value written here.
            If UBound(MM) >= 5 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                ' Looks up the date/code row first so a day can be reloaded, or filled by several
                ' readers, without duplicates. OleDb binds the ? markers by position, so
                ' parameters must be added date first, then code.
                SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                TempRs = TempCmd.ExecuteReader
                ' No existing row: close the reader, then insert. Both branches close it before
                ' the next command runs on MyDataDB.
                If TempRs.Read = False Then
                    TempRs.Close()
                    ' The VALUES list must stay in step with the 14 columns: two markers for date
                    ' and code, then twelve numbers, here with only the sixth column,
                    ' D1_END_QUANTY, taken from the data.
                    SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                    SQL = SQL & "?,"
                    SQL = SQL & "?,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    ' Numbers are written straight into the SQL text, formatted with "##0" so they
                    ' carry no group separators or decimals; only date and code go through
                    ' parameters.
                    SQL = SQL & Format(CVal(外資庫存股數), "##0") & ","
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0)"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempCmd.ExecuteNonQuery()
                Else
                    TempRs.Close()
                    ' Existing row: only the holding count changes, so figures stored by the other
                    ' readers survive.
                    SQL = "UPDATE STOCK_DATA SET D1_END_QUANTY = " & Format(CVal(外資庫存股數), "##0") & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempCmd.ExecuteNonQuery()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores foreign buy, sell and net figures for one day in D1_IN, D1_OUT and D1_INOUT. This
    ''' table has a leading column, so the code is MM(1) and the figures MM(3) to MM(5).
    ''' </summary>
    Public Sub 讀取外資買賣鈔(ByVal 資料日期 As String)
        On Error Resume Next
        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 買進 As String
        Dim 賣出 As String
        Dim 買賣超 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        Dim 不列入名單 As Boolean
        NowDate = Replace(資料日期, "/", "")
        Me.Text = "正在讀取上市股票 " & Trim(資料日期) & " 的外資買賣鈔張數"
        ' The URL embeds the date as yyyyMMdd, e.g. 2013/03/05 becomes A20130305.dat.
        WebData = GetWebHtml("http://www.tse.com.tw/ch/trading/fund/TWT38U/TWT38U_print.php?edition=ch&filename=genpage/A" & Trim(NowDate) & ".dat&type=csv")
        WebData = Replace(WebData, "=", "")
        If Len(WebData) < 500 Then Exit Sub
        Dim n As Integer
        n = InStr(WebData, "證券代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        For i = 1 To UBound(SData) - 1
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(1)
            證券名稱 = MM(2)
            買進 = MM(3)
            賣出 = MM(4)
            買賣超 = MM(5)
            不列入名單 = False
            ' With the checkbox ticked, any code longer than four characters after trimming, such
            ' as a six-character one, is left out; four-character codes pass.
            If 不更新權證股價資料.Checked Then
                If Len(Trim(證券代號)) > 4 Then
                    不列入名單 = True
                End If
            End If
            If 不列入名單 = False Then
                ' A row too short for the fields written, or with an empty code, is skipped; under Resume
                ' Next a condition that failed would run the body with the previous row's values.
                If UBound(MM) >= 5 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                    ' Same upsert as the holdings reader: the first reader to meet a date and code
                    ' inserts the row, later ones update their own columns.
                    SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempRs = TempCmd.ExecuteReader
                    If TempRs.Read = False Then
                        TempRs.Close()
                        ' The three figures take positions 3 to 5, i.e. D1_IN, D1_OUT, D1_INOUT,
                        ' with zeros in every other group.
                        SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                        SQL = SQL & "?,"
                        SQL = SQL & "?,"
                        SQL = SQL & Format(CVal(買進), "##0") & ","
                        SQL = SQL & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & Format(CVal(買賣超), "##0") & ","
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0)"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    Else
                        TempRs.Close()
                        ' Rewrites only the D1 trio, leaving holdings, D2, D3 and the balances as
                        ' other readers left them.
                        SQL = "UPDATE STOCK_DATA SET "
                        SQL = SQL & "D1_IN = " & Format(CVal(買進), "##0") & ","
                        SQL = SQL & "D1_OUT = " & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & "D1_INOUT = " & Format(CVal(買賣超), "##0")
                        SQL = SQL & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Investment-trust counterpart of the foreign reader with the same row layout (code in MM(1),
    ''' figures MM(3) to MM(5)), writing the D2 group instead.
    ''' </summary>
    Public Sub 讀取投信買賣鈔(ByVal 資料日期 As String)
        On Error Resume Next
        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 買進 As String
        Dim 賣出 As String
        Dim 買賣超 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        Dim 不列入名單 As Boolean
        NowDate = Replace(資料日期, "/", "")
        Me.Text = "正在讀取上市股票 " & Trim(資料日期) & " 的投信買賣鈔張數"
        WebData = GetWebHtml("http://www.tse.com.tw/ch/trading/fund/TWT44U/TWT44U_print.php?edition=ch&filename=genpage/A" & Trim(NowDate) & ".dat&type=csv")
        WebData = Replace(WebData, "=", "")
        If Len(WebData) < 500 Then Exit Sub
        Dim n As Integer
        n = InStr(WebData, "證券代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        For i = 1 To UBound(SData) - 1
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(1)
            證券名稱 = MM(2)
            買進 = MM(3)
            賣出 = MM(4)
            買賣超 = MM(5)
            不列入名單 = False
            If 不更新權證股價資料.Checked Then
                If Len(Trim(證券代號)) > 4 Then
                    不列入名單 = True
                End If
            End If
            If 不列入名單 = False Then
                If UBound(MM) >= 5 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                    SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempRs = TempCmd.ExecuteReader
                    If TempRs.Read = False Then
                        TempRs.Close()
                        ' Figures take positions 7 to 9 (D2_IN, D2_OUT, D2_INOUT); position 6,
                        ' D1_END_QUANTY, stays 0.
                        SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                        SQL = SQL & "?,"
                        SQL = SQL & "?,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & Format(CVal(買進), "##0") & ","
                        SQL = SQL & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & Format(CVal(買賣超), "##0") & ","
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0)"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    Else
                        TempRs.Close()
                        ' Only the D2 trio changes on an existing row.
                        SQL = "UPDATE STOCK_DATA SET "
                        SQL = SQL & "D2_IN = " & Format(CVal(買進), "##0") & ","
                        SQL = SQL & "D2_OUT = " & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & "D2_INOUT = " & Format(CVal(買賣超), "##0")
                        SQL = SQL & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dealer counterpart writing the D3 group. Unlike the two readers above, this table has no
    ''' leading column: the code is MM(0) and the figures MM(2) to MM(4), so the field-count check
    ''' below uses 4.
    ''' </summary>
    Public Sub 讀取自營商買賣鈔(ByVal 資料日期 As String)
        On Error Resume Next
        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 買進 As String
        Dim 賣出 As String
        Dim 買賣超 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        Dim 不列入名單 As Boolean
        NowDate = Replace(資料日期, "/", "")
        Me.Text = "正在讀取上市股票 " & Trim(資料日期) & " 的自營商買賣鈔張數"
        WebData = GetWebHtml("http://www.tse.com.tw/ch/trading/fund/TWT43U/TWT43U_print.php?edition=ch&filename=genpage/A" & Trim(NowDate) & ".dat&type=csv")
        WebData = Replace(WebData, "=", "")
        If Len(WebData) < 500 Then Exit Sub
        Dim n As Integer
        n = InStr(WebData, "證券代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        For i = 1 To UBound(SData) - 1
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(0)
            證券名稱 = MM(1)
            買進 = MM(2)
            賣出 = MM(3)
            買賣超 = MM(4)
            不列入名單 = False
            If 不更新權證股價資料.Checked Then
                If Len(Trim(證券代號)) > 4 Then
                    不列入名單 = True
                End If
            End If
            If 不列入名單 = False Then
                ' UBound >= 4 is the minimum for MM(4), the last field written here.
                If UBound(MM) >= 4 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                    SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempRs = TempCmd.ExecuteReader
                    If TempRs.Read = False Then
                        TempRs.Close()
                        ' Figures take positions 10 to 12, D3_IN, D3_OUT, D3_INOUT.
                        SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                        SQL = SQL & "?,"
                        SQL = SQL & "?,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & "0,"
                        SQL = SQL & Format(CVal(買進), "##0") & ","
                        SQL = SQL & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & Format(CVal(買賣超), "##0") & ","
                        SQL = SQL & "0,"
                        SQL = SQL & "0)"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    Else
                        TempRs.Close()
                        SQL = "UPDATE STOCK_DATA SET "
                        SQL = SQL & "D3_IN = " & Format(CVal(買進), "##0") & ","
                        SQL = SQL & "D3_OUT = " & Format(CVal(賣出), "##0") & ","
                        SQL = SQL & "D3_INOUT = " & Format(CVal(買賣超), "##0")
                        SQL = SQL & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores a day's margin and short balances in D4_END_QUANTY and D5_END_QUANTY; of the sixteen
    ''' fields read, only MM(6) and MM(12) are written. This URL takes the date with its slashes.
    ''' </summary>
    Public Sub 讀取資劵餘額(ByVal 資料日期 As String)
        On Error Resume Next
        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 資買進 As String
        Dim 資賣出 As String
        Dim 資現償 As String
        Dim 資前日餘額 As String
        Dim 資餘額 As String
        Dim 資限額 As String
        Dim 券買進 As String
        Dim 券賣出 As String
        Dim 券現償 As String
        Dim 券前日餘額 As String
        Dim 券餘額 As String
        Dim 券限額 As String
        Dim 資券互抵 As String
        Dim 註記 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        NowDate = Replace(資料日期, "/", "")
        Me.Text = "正在讀取上市股票 " & Trim(資料日期) & " 的資劵餘額資料"
        WebData = GetWebHtml("http://www.tse.com.tw/ch/trading/exchange/MI_MARGN/MI_MARGN3_2.php?select2=&input_date=" & Trim(資料日期) & "&type=csv")
        WebData = Replace(WebData, "=", "")
        If Len(WebData) < 500 Then Exit Sub
        Dim n As Integer
        ' This table's header keyword is 股票代號, not 證券代號.
        n = InStr(WebData, "股票代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        ' Starts at 2: element 0 is the header line and element 1 is skipped as well.
        For i = 2 To UBound(SData) - 1
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(0)
            證券名稱 = MM(1)
            資買進 = MM(2)
            資賣出 = MM(3)
            資現償 = MM(4)
            資前日餘額 = MM(5)
            資餘額 = MM(6)
            資限額 = MM(7)
            券買進 = MM(8)
            券賣出 = MM(9)
            券現償 = MM(10)
            券前日餘額 = MM(11)
            券餘額 = MM(12)
            券限額 = MM(13)
            資券互抵 = MM(14)
            註記 = MM(15)
            ' Needs at least thirteen fields, enough for MM(12), the short balance.
            If UBound(MM) >= 12 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                TempRs = TempCmd.ExecuteReader
                If TempRs.Read = False Then
                    TempRs.Close()
                    ' The balances take the last two positions, D4_END_QUANTY then D5_END_QUANTY.
                    SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                    SQL = SQL & "?,"
                    SQL = SQL & "?,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & "0,"
                    SQL = SQL & Format(CVal(資餘額), "##0") & ","
                    SQL = SQL & Format(CVal(券餘額), "##0") & ")"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempCmd.ExecuteNonQuery()
                Else
                    TempRs.Close()
                    SQL = "UPDATE STOCK_DATA SET "
                    SQL = SQL & "D4_END_QUANTY = " & Format(CVal(資餘額), "##0") & ","
                    SQL = SQL & "D5_END_QUANTY = " & Format(CVal(券餘額), "##0")
                    SQL = SQL & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempCmd.ExecuteNonQuery()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the OTC table that carries all three investor groups in one row and writes D1, D2 and
    ''' D3 together. D1_END_QUANTY, D4 and D5 are zero on insert and untouched on update.
    ''' </summary>
    Public Sub 讀取上櫃全部買賣鈔(ByVal 資料日期 As String)
        On Error Resume Next

        Dim WebData As String
        Dim SData() As String
        Dim 證券代號 As String
        Dim 證券名稱 As String
        Dim 外資買進 As String
        Dim 外資賣出 As String
        Dim 外資買賣超 As String
        Dim 投信買進 As String
        Dim 投信賣出 As String
        Dim 投信買賣超 As String
        Dim 自營商買進 As String
        Dim 自營商賣出 As String
        Dim 自營商買賣超 As String
        Dim NowDate As String
        Dim TempCmd As OleDb.OleDbCommand
        Dim TempRs As OleDb.OleDbDataReader
        Dim 不列入名單 As Boolean
        NowDate = Replace(資料日期, "/", "")
        ' The file name uses the year minus 1911, then month and day: 2013/03/05 → "20130305" →
        ' 2013 - 1911 = 102 → "1020305". Trim removes the leading space Str puts before a positive
        ' number.
        NowDate = Trim(Str(Val(Mid(NowDate, 1, 4)) - 1911)) & Mid(NowDate, 5, 2) & Mid(NowDate, 7, 2)
        Me.Text = "正在讀取櫃市股票 " & Trim(資料日期) & " 的三大法人買賣資料"

        WebData = GetWebHtml("http://www.otc.org.tw/ch/stock/3insti/DAILY_TradE/BIGD_" & Trim(NowDate) & "S_Q.CSV")

        WebData = Replace(WebData, "=", "")
        If Len(WebData) < 500 Then Exit Sub
        Dim n As Integer
        ' The header keyword here is just 代號.
        n = InStr(WebData, "代號")
        If n > 0 Then
            WebData = StrRight(WebData, Len(WebData) - n + 1)
        End If
        SData = Split(WebData, vbLf)
        Dim i As Integer
        For i = 1 To UBound(SData) - 1
            SData(i) = 去除雙引號(SData(i))
            Dim MM() As String
            MM = Split(SData(i), ",")
            證券代號 = MM(0)
            證券名稱 = MM(1)
            外資買進 = MM(2)
            外資賣出 = MM(3)
            外資買賣超 = MM(4)
            投信買進 = MM(5)
            投信賣出 = MM(6)
            投信買賣超 = MM(7)
            自營商買進 = MM(8)
            自營商賣出 = MM(9)
            自營商買賣超 = MM(10)
            不列入名單 = False
            If 不更新權證股價資料.Checked Then
                If Len(Trim(證券代號)) > 4 Then
                    不列入名單 = True
                End If
            End If
            If 不列入名單 = False Then
                ' Eleven fields, MM(0) to MM(10), are needed for all nine figures.
                If UBound(MM) >= 10 AndAlso 證券代號 <> "" AndAlso Asc(證券代號) > 0 Then
                    SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                    TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                    TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                    TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                    TempRs = TempCmd.ExecuteReader
                    If TempRs.Read = False Then
                        TempRs.Close()
                        ' All nine figures go in one insert: positions 3 to 5 foreign, 7 to 9
                        ' trust, 10 to 12 dealer, with D1_END_QUANTY at 6 left 0.
                        SQL = "INSERT INTO STOCK_DATA (STOCK_DATE,STOCK_ID,D1_IN,D1_OUT,D1_INOUT,D1_END_QUANTY,D2_IN,D2_OUT,D2_INOUT,D3_IN,D3_OUT,D3_INOUT,D4_END_QUANTY,D5_END_QUANTY) VALUES ("
                        SQL = SQL & "?,"
                        SQL = SQL & "?,"
                        SQL = SQL & Format(CVal(外資買進), "##0") & ","
                        SQL = SQL & Format(CVal(外資賣出), "##0") & ","
                        SQL = SQL & Format(CVal(外資買賣超), "##0") & ","
                        SQL = SQL & "0,"
                        SQL = SQL & Format(CVal(投信買進), "##0") & ","
                        SQL = SQL & Format(CVal(投信賣出), "##0") & ","
                        SQL = SQL & Format(CVal(投信買賣超), "##0") & ","
                        SQL = SQL & Format(CVal(自營商買進), "##0") & ","
                        SQL = SQL & Format(CVal(自營商賣出), "##0") & ","
                        SQL = SQL & Format(CVal(自營商買賣超), "##0") & ","
                        SQL = SQL & "0,"
                        SQL = SQL & "0)"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    Else
                        TempRs.Close()
                        ' Rewrites the three groups and leaves D1_END_QUANTY and the balances
                        ' alone.
                        SQL = "UPDATE STOCK_DATA SET "
                        SQL = SQL & "D1_IN = " & Format(CVal(外資買進), "##0") & ","
                        SQL = SQL & "D1_OUT = " & Format(CVal(外資賣出), "##0") & ","
                        SQL = SQL & "D1_INOUT = " & Format(CVal(外資買賣超), "##0") & ","
                        SQL = SQL & "D2_IN = " & Format(CVal(投信買進), "##0") & ","
                        SQL = SQL & "D2_OUT = " & Format(CVal(投信賣出), "##0") & ","
                        SQL = SQL & "D2_INOUT = " & Format(CVal(投信買賣超), "##0") & ","
                        SQL = SQL & "D3_IN = " & Format(CVal(自營商買進), "##0") & ","
                        SQL = SQL & "D3_OUT = " & Format(CVal(自營商賣出), "##0") & ","
                        SQL = SQL & "D3_INOUT = " & Format(CVal(自營商買賣超), "##0")
                        SQL = SQL & " WHERE STOCK_DATE = ? AND STOCK_ID = ?"
                        TempCmd = New OleDb.OleDbCommand(SQL, MyDataDB)
                        TempCmd.Parameters.AddWithValue("STOCK_DATE", Trim(資料日期))
                        TempCmd.Parameters.AddWithValue("STOCK_ID", Trim(證券代號))
                        TempCmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Blanks out each pair of double quotes and every comma between them, then removes all spaces,
    ''' so a quoted number with separators becomes one field. Example: a,"1,234",x → quotes at 3 and
    ''' 9 → a, 1 234 ,x → a,1234,x. Spaces elsewhere in the line, such as inside a name, are removed
    ''' too.
    ''' </summary>
    Public Function 去除雙引號(ByVal InputData As String) As String
        Dim P1 As Integer, P2 As Integer
        ' With no quote, P1 is 0 and the search for P2 starts at 1 and also finds nothing, so the
        ' text passes through with only spaces removed.
        P1 = InStr(InputData, Chr(34))
        P2 = InStr(P1 + 1, InputData, Chr(34))
        If P1 > 0 And P2 > P1 Then
            ' Each pass consumes one pair: its quotes become spaces, so the next InStr finds the
            ' following pair. An odd final quote leaves P2 at 0, ending the loop with that quote
            ' kept.
            Do While P1 > 0 And P2 > P1
                Mid(InputData, P1, 1) = " "
                Mid(InputData, P2, 1) = " "
                Dim i As Integer
                For i = P1 To P2
                    If Mid(InputData, i, 1) = "," Then
                        Mid(InputData, i, 1) = " "
                    End If
                Next
                P1 = InStr(InputData, Chr(34))
                P2 = InStr(P1 + 1, InputData, Chr(34))
            Loop
        End If

        去除雙引號 = Replace(InputData, " ", "")
    End Function

    Private Sub 起始日期_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.LostFocus
        ' If the end date is still the empty mask when the start field loses focus, the start date
        ' is copied over, so a one-day range needs only one entry.
        If Trim(終止日期.Text) = "____/__/__" Then
            終止日期.Text = 起始日期.Text
        End If
    End Sub

    Private Sub 起始日期_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Both fields start at GetNowDate(). The checkbox state comes from the saved setting with
    ''' default "1", which as a CheckState value means Checked.
    ''' </summary>
    Private Sub 記錄管理_更新資劵進出視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        起始日期.Text = GetNowDate()
        終止日期.Text = GetNowDate()
        不更新權證股價資料.CheckState = CVal(GetSystemSet("不更新權證股價資料", "1"))
    End Sub
End Class
