' Moves the selected stock into portfolio 8, refreshes stored prices and quantities from web quote
' pages in two background workers, and finds a start date in a stock's records. The move first
' checks STOCK_POTRFOLIO for the code already in portfolio 8, then changes the selected row's
' DATA_NO and drops it from the grid. Each DoWork handler walks STOCK_POTRFOLIO, fetches a page
' per code with GetWebHtml, cuts values out with GetWebData and writes NOW_PRICE and STOCK_QUANTY
' back. Both workers end in one RunWorkerCompleted handler, which reloads the list through
' LoadStockList. Every query goes through the shared SQL field and the DataDB connection.
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form


    '*************************************************************************
    '*  功能說明：　將選定項目移動到投資組合8。
    '*************************************************************************
    Private Sub 移動到投資組合8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合8.Click
        ' MAKE_NO is read before anything changes so the update below can name this one record;
        ' both values come from the row holding the current cell, which must exist.
        Dim 控制碼 As Double
        Dim 股票代號 As String
        Dim 資料庫 As OleDb.OleDbCommand
        Dim 讀取資料庫 As OleDb.OleDbDataReader
        控制碼 = CDbl(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
        股票代號 = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value

        ' A stock code may be held only once in a portfolio, so any row with this code already in
        ' portfolio 8 stops the move.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 8 AND STOCK_ID = ?"
        資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
        資料庫.Parameters.AddWithValue("STOCK_ID", Trim(股票代號))
        讀取資料庫 = 資料庫.ExecuteReader()
        If 讀取資料庫.Read() Then
            讀取資料庫.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(7).Text) & "] 中已有 股票代號 " & Trim(股票代號) & _
                   " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", vbInformation)
        Else
            讀取資料庫.Close()
            ' MAKE_NO and the current portfolio narrow the update to the selected row, so the same
            ' code held in other portfolios stays where it is. Str adds a leading space, e.g. Str(12)
            ' gives " 12".
            SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 8 WHERE STOCK_ID = ? AND MAKE_NO = " & Str(控制碼) & " AND DATA_NO = " & 投資組合代號.Text
            資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
            資料庫.Parameters.AddWithValue("STOCK_ID", Trim(股票代號))
            資料庫.ExecuteNonQuery()

            ' The row leaves the grid only after the update, since it now belongs to portfolio 8
            ' rather than the one on screen; CurrentCell still points at it here.
            Me.投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)


        End If
    End Sub


    '*************************************************************************
    '*  功能說明：　更新投資組合的股票價格及庫存張數資料(自Kimo取值)。
    '*************************************************************************
    Private Sub 背景更新投資組合股價資料_KIMO_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles 背景更新投資組合股價資料_KIMO.DoWork
        ' The start and end markers bound each value on the quote page; GetWebData gets them with
        ' 2 for the price and 6 for the quantity.
        Dim 網頁資料起始字串, 網頁資料結束字串, 網頁資料, 股票代號, 目前股票價格, 目前庫存張數 As String
        Dim 目前投資組合列 As Long
        Dim 資料庫 As OleDb.OleDbCommand
        Dim 讀取資料庫 As OleDb.OleDbDataReader

        '更新股票價格
        網頁資料起始字串 = "nowrap>"
        網頁資料結束字串 = "</td>"
        ' No DATA_NO filter is used, so rows of every portfolio are read and a code held in
        ' several portfolios is fetched once per row.
        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO"
        資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
        讀取資料庫 = 資料庫.ExecuteReader()
        ' The shared 股價更新股票代號 is set for each row so the progress handler can show which code is
        ' being fetched.
        Do While 讀取資料庫.Read()
            股票代號 = Trim(讀取資料庫("STOCK_ID"))
            股價更新股票代號 = Trim(讀取資料庫("STOCK_ID"))
            '開始由Yahoo取值(正常)
            網頁資料 = GetWebHtml("http://tw.stock.yahoo.com/q/q?s=" & Trim(股票代號))

            目前股票價格 = ""
            目前股票價格 = GetWebData(網頁資料, 網頁資料起始字串, 網頁資料結束字串, 2)

            目前庫存張數 = ""
            目前庫存張數 = GetWebData(網頁資料, 網頁資料起始字串, 網頁資料結束字串, 6)

            ' Only a price that CVal turns into a nonzero value is stored, so a zero reading
            ' leaves NOW_PRICE and STOCK_QUANTY as they were.
            If CVal(目前股票價格) <> 0 Then
                ' Str writes the price with a dot whatever the locale, and Format "##0" rounds the
                ' quantity to a whole number, e.g. 1234.6 becomes 1235. The WHERE names only
                ' STOCK_ID, so every row with this code, in any portfolio, gets the same values.
                SQL = "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = " & Str(CVal(目前股票價格)) & ",STOCK_QUANTY = " & Format(CVal(目前庫存張數), "##0") & " WHERE STOCK_ID = ?"
                資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
                資料庫.Parameters.AddWithValue("STOCK_ID", 股票代號)
                資料庫.ExecuteNonQuery()
            End If
        Loop
        讀取資料庫.Close()
        'SYAHOO更新結束
        If 投資組合顯示.RowCount > 0 Then
            目前投資組合列 = CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value)
        Else
            目前投資組合列 = 0
        End If
    End Sub

    '*************************************************************************
    '*  功能說明：　顯示更新股票資料目前狀態。
    '*************************************************************************
    Private Sub 背景更新投資組合股價資料_KIMO_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles 背景更新投資組合股價資料_KIMO.ProgressChanged
        ' The title shows 股價更新股票代號, the code the DoWork loop set last.
        Me.Text = "正在更新股票代號 " & Trim(股價更新股票代號) & " 的股價資料"
    End Sub

    '*************************************************************************
    '*  功能說明：　更新投資組合的股票資料完成時執行的動作。
    '*************************************************************************
    Private Sub 背景更新投資組合股價資料_KIMO_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles 背景更新投資組合股價資料_KIMO.RunWorkerCompleted, 背景更新投資組合股價資料_HINET.RunWorkerCompleted
        ' Errors are passed over and the next statement runs, e.g. a missing current cell leaves
        ' the list and the label unchanged.
        On Error Resume Next
        ' A failed update is told, and the list is then reloaded with the prices stored so far.
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)

        ' With rows present, the shown portfolio is reloaded with the new prices and the selection
        ' kept on the current MAKE_NO, then the code box follows that row; an empty grid is left
        ' as it is.
        If 投資組合顯示.Rows.Count > 0 Then
            LoadStockList(CVal(投資組合代號.Text), CVal(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value))
            股票代號.Text = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            Exit Sub

        End If


    End Sub

    Private Sub 網頁連結10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 網頁連結10.Click

    End Sub

    '*************************************************************************
    '*  功能說明：　更新投資組合的股票價格及庫存張數資料(自Hinet取值)。
    '*************************************************************************
    Private Sub 背景更新投資組合股價資料_HINET_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles 背景更新投資組合股價資料_HINET.DoWork
        ' These markers match only cells of class t3n0, so here GetWebData gets 3 for the price
        ' and 6 for the quantity.
        Dim 網頁資料起始字串, 網頁資料結束字串, 網頁資料, 股票代號, 目前股票價格, 目前庫存張數 As String
        Dim 資料庫 As OleDb.OleDbCommand
        Dim 讀取資料庫 As OleDb.OleDbDataReader


        '更新股票價格
        'http://money.hinet.net/z/zc/zca/zca0.djjs?a=2330
        '<td class="t3n0">55.5</td>
        '<td class="t3n1">-.3</td>
        網頁資料起始字串 = "<td class=""t3n0"">"
        網頁資料結束字串 = "</td>"
        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO"
        資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
        讀取資料庫 = 資料庫.ExecuteReader()
        Do While 讀取資料庫.Read()
            股票代號 = Trim(讀取資料庫("STOCK_ID"))
            '開始由Hinet取值(正常)
            網頁資料 = GetWebHtml("http://money.hinet.net/z/zc/zca/zca0.djjs?a=" & Trim(股票代號))

            目前股票價格 = ""
            目前股票價格 = GetWebData(網頁資料, 網頁資料起始字串, 網頁資料結束字串, 3)

            目前庫存張數 = ""
            目前庫存張數 = GetWebData(網頁資料, 網頁資料起始字串, 網頁資料結束字串, 6)


            ' Same rule and update as the other worker: a zero price skips the row, and the match
            ' on STOCK_ID alone updates that code in every portfolio.
            If CVal(目前股票價格) <> 0 Then
                SQL = "UPDATE STOCK_POTRFOLIO SET NOW_PRICE = " & Str(CVal(目前股票價格)) & ",STOCK_QUANTY = " & Format(CVal(目前庫存張數), "##0") & " WHERE STOCK_ID = ?"
                資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
                資料庫.Parameters.AddWithValue("STOCK_ID", 股票代號)
                資料庫.ExecuteNonQuery()
            End If

        Loop
        讀取資料庫.Close()

    End Sub

    '*************************************************************************
    '*  功能說明：　計算出目前投資組合開始讀取的日期。
    '*
    '*  傳入參數：　股票代號。
    '*  傳出參數：　日期。 
    '*************************************************************************
    Public Function 計算讀取日期(ByVal 股票代號 As String) As String
        Dim 資料庫 As OleDb.OleDbCommand
        Dim 讀取資料庫 As OleDb.OleDbDataReader
        Dim count As Integer
        計算讀取日期 = ""
        count = 0
        ' Dates run newest first. The result is the date of the row after 低abcde rows. If there
        ' are no more rows than that it is "", so every row counts.
        SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
        資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
        資料庫.Parameters.AddWithValue("STOCK_ID", Trim(股票代號))
        讀取資料庫 = 資料庫.ExecuteReader()
        Do While 讀取資料庫.Read()
            計算讀取日期 = Trim(讀取資料庫("STOCK_DATE"))
            count = count + 1
            ' The test follows the increment, so the function returns while holding row 低abcde +
            ' 1; e.g. with 低abcde at 20 and 30 rows, the 21st newest date is returned, while 20
            ' rows or fewer run the loop out.
            If count > 低abcde Then
                讀取資料庫.Close()
                Exit Function
            End If
        Loop
        讀取資料庫.Close()
        計算讀取日期 = ""

    End Function


End Class
