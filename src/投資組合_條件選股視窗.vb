' A stock-screening form. Load builds the result grid and fills every option list. The query
' button runs each ticked screening routine in turn and counts how many ran. It then keeps only
' the grid rows whose hidden 次數 value equals that count. The average-close routine walks stocks
' from either the stock list or the portfolio table on DataDB. For each stock it reads recent
' closing prices through a second connection, DataDB2, which it opens and closes within the call.
Imports System.Data.DataTable
Imports System.Data.OleDb
Partial Public Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The portfolio list is first set to index 0 and then to the main form's 投資組合代號 minus one, so
    ''' a code of 3 selects the third title at index 2.
    ''' </summary>
    Private Sub 投資組合_條件選股視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Each title falls back to its default text when no system setting exists, and two spaces
        ' are appended before it is added to the portfolio list.
        Dim 投資組合標題1 As String = GetSystemSet("投資組合1標題", "投資組合1") & "  "
        Dim 投資組合標題2 As String = GetSystemSet("投資組合2標題", "投資組合2") & "  "
        Dim 投資組合標題3 As String = GetSystemSet("投資組合3標題", "投資組合3") & "  "
        Dim 投資組合標題4 As String = GetSystemSet("投資組合4標題", "投資組合4") & "  "
        Dim 投資組合標題5 As String = GetSystemSet("投資組合5標題", "投資組合5") & "  "
        Dim 投資組合標題6 As String = GetSystemSet("投資組合6標題", "投資組合6") & "  "
        Dim 投資組合標題7 As String = GetSystemSet("投資組合7標題", "投資組合7") & "  "
        Dim 投資組合標題8 As String = GetSystemSet("投資組合8標題", "投資組合8") & "  "

        資料顯示.Rows.Clear()
        資料顯示.Columns.Add("股票代號", "股票代號")
        資料顯示.Columns.Add("股票名稱", "股票名稱")
        資料顯示.Columns.Add("次數", "次數")
        資料顯示.Columns("股票代號").Width = 100
        資料顯示.Columns("股票名稱").Width = 200
        資料顯示.Columns("次數").Width = 90
        資料顯示.Columns("次數").Visible = False

        連跌天數.Items.Clear()
        ' Both streak lists hold 2 to 10, and index 0 preselects 2.
        For i = 2 To 10
            連跌天數.Items.Add(i)
            連漲天數.Items.Add(i)
        Next
        連跌天數.SelectedIndex = 0
        連漲天數.SelectedIndex = 0
        連續天數.Items.Clear()
        For i = 1 To 30
            連續天數.Items.Add(i)
        Next
        連續天數.SelectedIndex = 0
        ' Both ratio lists hold 1 to 99, and index 0 preselects 1.
        For i = 1 To 99
            查尋已跌比.Items.Add(i)
            查尋已漲比.Items.Add(i)
        Next
        查尋已跌比.SelectedIndex = 0
        查尋已漲比.SelectedIndex = 0

        ' The list runs from 7 to 150, so index 38 preselects 45 days.
        For i = 7 To 150
            高低價天數.Items.Add(i)
        Next
        高低價天數.SelectedIndex = 38

        ' One loop fills twelve lists with 1 to 7: the four buy/sell day lists and the eight
        ' portfolio switch lists.
        For i = 1 To 7
            '外資 投信 法人買賣超1-7天
            投信買超天數.Items.Add(i)
            外資買超天數.Items.Add(i)
            投信賣超天數.Items.Add(i)
            外資賣超天數.Items.Add(i)
            '------------------------------------------------------
            '投資組合轉換條件1-7天

            外資連續賣超.Items.Add(i)  '投資組合轉換條件1-7天
            外資反手買超.Items.Add(i)
            投信連續賣超.Items.Add(i)
            投信反手買超.Items.Add(i)
            外資連續買超.Items.Add(i)
            外資反手賣超.Items.Add(i)
            投信連續買超.Items.Add(i)
            投信反手賣超.Items.Add(i)
        Next
        投信買超天數.SelectedIndex = 0
        外資買超天數.SelectedIndex = 0
        投信賣超天數.SelectedIndex = 0
        外資賣超天數.SelectedIndex = 0
        '------------------------------------------------------
        '投資組合轉換條件1-7天

        外資連續賣超.SelectedIndex = 0
        外資反手買超.SelectedIndex = 0
        投信連續賣超.SelectedIndex = 0
        投信反手買超.SelectedIndex = 0
        外資連續買超.SelectedIndex = 0
        外資反手賣超.SelectedIndex = 0
        投信連續買超.SelectedIndex = 0
        投信反手賣超.SelectedIndex = 0


        投資組合.Items.Clear()
        投資組合.Items.Add(投資組合標題1)
        投資組合.Items.Add(投資組合標題2)
        投資組合.Items.Add(投資組合標題3)
        投資組合.Items.Add(投資組合標題4)
        投資組合.Items.Add(投資組合標題5)
        投資組合.Items.Add(投資組合標題6)
        投資組合.Items.Add(投資組合標題7)
        投資組合.Items.Add(投資組合標題8)
        投資組合.SelectedIndex = 0
        投資組合.SelectedIndex = CInt(CVal(主畫面_股票通.投資組合代號.Text) - 1)

        查詢範圍.Items.Add("依股票記錄裡的所有股票")
        查詢範圍.Items.Add("依投資組合裡的所有股票")
        查詢範圍.SelectedIndex = 0

        平均收盤價大小於.Items.Add("大於")
        平均收盤價大小於.Items.Add("小於")
        平均收盤價大小於.SelectedIndex = 0

        平均收盤量大小於.Items.Add("大於")
        平均收盤量大小於.Items.Add("小於")
        平均收盤量大小於.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets typing replace the whole number.
    ''' </summary>
    Private Sub 外資買超張數_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外資買超張數.Enter
        外資買超張數.SelectAll()
    End Sub

    Private Sub 投信買超張數_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        投信買超張數.SelectAll()
    End Sub


    Private Sub 最後下跌比率_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最後下跌比率.Enter
        最後下跌比率.SelectAll()
    End Sub

    Private Sub 成交張數_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 成交張數.Enter
        成交張數.SelectAll()
    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' The form is disposed right after closing, so it must be created anew to be shown again.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 資料查詢_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料查詢.Click
        ' 條件次數 counts the conditions that actually ran, and the final filter compares each row's
        ' 次數 against it.
        Dim i, 條件次數 As Integer
        條件次數 = 0
        資料顯示.Rows.Clear()
        If 查尋連跌.Checked = True Then
            讀取連跌(CInt(CVal(連跌天數.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 查尋連漲.Checked = True Then
            讀取連漲(CInt(CVal(連漲天數.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 查尋已跌比率.Checked = True Then
            讀取已跌比率(CInt(CVal(查尋已跌比.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 查尋已漲比率.Checked = True Then
            讀取已漲比率(CInt(CVal(查尋已漲比.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 連續成交張數.Checked = True Then
            連續天數成交張數(CInt(CVal(連續天數.Text)), CVal(成交張數.Text))
            條件次數 = 條件次數 + 1
        End If
        If 讀取高低均價.Checked = True Then
            讀取高低價(CInt(CVal(高低價天數.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 最後收盤價大於.Checked = True Then
            讀取最後收盤價大於(CVal(最後收盤單價大於.Text))
            條件次數 = 條件次數 + 1
        End If
        If 最後收盤價小於.Checked = True Then
            讀取最後收盤價小於(CVal(最後收盤單價小於.Text))
            條件次數 = 條件次數 + 1
        End If
        If 最後上漲.Checked = True Then
            讀取最後上漲比率(CVal(最後上漲比率.Text))
            條件次數 = 條件次數 + 1
        End If
        If 最後下跌.Checked = True Then
            讀取最後下跌比率(CVal(最後下跌比率.Text))
            條件次數 = 條件次數 + 1
        End If
        If 投信買超.Checked = True Then
            法人進出(CInt(CVal(投信買超天數.Text)), "投信", CVal(投信買超張數.Text))
            條件次數 = 條件次數 + 1
        End If
        If 外資買超.Checked = True Then
            法人進出(CInt(CVal(外資買超天數.Text)), "外資", CVal(外資買超張數.Text))
            條件次數 = 條件次數 + 1
        End If
        If 投信賣超.Checked = True Then
            法人進出賣超(CInt(CVal(投信賣超天數.Text)), "投信", CVal(投信賣超張數.Text))
            條件次數 = 條件次數 + 1
        End If
        If 外資賣超.Checked = True Then
            法人進出賣超(CInt(CVal(外資賣超天數.Text)), "外資", CVal(外資賣超張數.Text))
            條件次數 = 條件次數 + 1
        End If
        If 創新高.Checked = True Then
            查創新高(CInt(CVal(創新高日.Text)))
            條件次數 = 條件次數 + 1
        End If
        ' The pattern passed on is the reversal-day part followed by the streak-day part, with "1"
        ' paired to buy days and "2" to sell days.
        If 外資賣轉買.Checked = True Then
            法人進出買賣轉換("外資", LineString(CInt(CVal(外資反手買超.Text)), "1") & LineString(CInt(CVal(外資連續賣超.Text)), "2"))
            條件次數 = 條件次數 + 1
        End If
        If 投信賣轉買.Checked = True Then
            法人進出買賣轉換("投信", LineString(CInt(CVal(投信反手買超.Text)), "1") & LineString(CInt(CVal(投信連續賣超.Text)), "2"))
            條件次數 = 條件次數 + 1
        End If
        ' The buy-to-sell cases swap the codes, so the reversal part uses "2" and the streak part
        ' uses "1".
        If 外資買轉賣.Checked = True Then
            法人進出買賣轉換("外資", LineString(CInt(CVal(外資反手賣超.Text)), "2") & LineString(CInt(CVal(外資連續買超.Text)), "1"))
            條件次數 = 條件次數 + 1
        End If
        If 投信買轉賣.Checked = True Then
            法人進出買賣轉換("投信", LineString(CInt(CVal(投信反手賣超.Text)), "2") & LineString(CInt(CVal(投信連續買超.Text)), "1"))
            條件次數 = 條件次數 + 1
        End If
        If 創新低.Checked = True Then
            查創新低(CInt(CVal(創新低日.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 查詢收盤均價.Checked = True Then
            查詢收盤均價計算(CInt(CVal(收盤均價1.Text)), Trim(平均收盤價大小於.Text), CInt(CVal(收盤均價2.Text)))
            條件次數 = 條件次數 + 1
        End If
        If 查詢收盤均量.Checked = True Then
            查詢收盤均量計算(CInt(CVal(收盤均量1.Text)), Trim(平均收盤量大小於.Text), CInt(CVal(收盤均量2.Text)))
            條件次數 = 條件次數 + 1
        End If
        ' Rows are walked from last to first so that RemoveAt does not shift rows that have not
        ' been checked yet.
        For i = 資料顯示.Rows.Count - 1 To 0 Step -1
            ' A row survives only when its 次數 equals the number of conditions that ran, for
            ' example 3 when three boxes are ticked.
            If CVal(CStr(資料顯示.Rows(i).Cells("次數").Value)) <> 條件次數 Then
                資料顯示.Rows.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Compares, for each stock in the chosen scope, the mean of its newest 收盤均價條件1 closes with the
    ''' mean of its newest 收盤均價條件2 closes. Each stock that passes goes to 處理查尋次數, and its grid row
    ''' is later filtered in 資料查詢_Click.
    ''' </summary>
    Public Sub 查詢收盤均價計算(ByVal 收盤均價條件1 As Integer, ByVal 平均收盤價大小於條件 As String, ByVal 收盤均價條件2 As Integer)
        ' The array has 1001 slots, indices 0 to 1000, so 收盤均價條件2 must stay at or below 999 for
        ' index 收盤均價條件2+1 to fit.
        Dim 收盤價() As Double = New Double(1000) {}
        Dim aver1, aver2, sum1, sum2 As Double
        Dim i, j As Integer
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        ' A second connection is opened because the outer reader on DataDB stays open while each
        ' stock's prices are read.
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim dr2 As OleDbDataReader
        Dim rtime As Double = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        ' The outer stock list runs on DataDB, which this method uses but does not open or close.
        cmd = New OleDbCommand(SQL, DataDB)
        dr = cmd.ExecuteReader
        While dr.Read
            ' The window title is rewritten for every stock to show progress.
            Me.Text = "正在查詢股票代碼 " & Trim(dr("STOCK_ID")) & " 的" & Str(收盤均價條件1) & " 日的均價是否 " & Trim(平均收盤價大小於條件) & Str(收盤均價條件2) & " 日的收盤均價"
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            cmd = New OleDbCommand(SQL, DataDB2)
            ' The stock ID is passed as a positional parameter, so the ? placeholder matches this
            ' single value.
            cmd.Parameters.AddWithValue("@STOCK_ID", Trim(dr("STOCK_ID")))
            dr2 = cmd.ExecuteReader
            rtime = 0
            ' Prices arrive newest first, and indices 0 through 收盤均價條件2+1 are filled; with 收盤均價條件2
            ' = 20, up to 22 closes are read. A stock with fewer records leaves the later slots at
            ' 0.
            While dr2.Read And rtime <= 收盤均價條件2 + 1
                收盤價(CInt(rtime)) = dr2("END_PRICE")
                rtime = rtime + 1
            End While
            dr2.Close()
            sum1 = 0
            sum2 = 0
            For j = 0 To 收盤均價條件1 - 1
                sum1 = sum1 + 收盤價(j)
            Next
            ' With 5 and 20, aver1 is the mean of the newest 5 closes and aver2 the mean of the
            ' newest 20. A period of 0 gives 0/0, which is NaN, so neither comparison below holds.
            aver1 = sum1 / 收盤均價條件1
            For i = 0 To 收盤均價條件2 - 1
                sum2 = sum2 + 收盤價(i)
            Next
            aver2 = sum2 / 收盤均價條件2
            ' The operator text must match the list items exactly after trimming; any other text
            ' matches neither branch.
            If 平均收盤價大小於條件 = "大於" Then
                If aver1 > aver2 Then
                    處理查尋次數(Trim(dr("STOCK_ID")), Trim(dr("STOCK_NOTE")))
                End If
            End If
            If 平均收盤價大小於條件 = "小於" Then
                If aver1 < aver2 Then
                    處理查尋次數(Trim(dr("STOCK_ID")), Trim(dr("STOCK_NOTE")))
                End If
            End If
            ' Slots up to 收盤均價條件2+1 are zeroed so that a stock with a short history does not
            ' inherit the previous stock's prices.
            For j = 0 To 收盤均價條件2 + 1
                收盤價(j) = 0
            Next
        End While
        dr.Close()


        ' Only DataDB2 is closed here, because DataDB belongs to the surrounding program.
        DataDB2.Close()
    End Sub

End Class
