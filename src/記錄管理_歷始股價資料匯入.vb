''' <summary>
''' Imports historical daily stock prices from a CSV file into the STOCK_RECORD table through the
''' shared connection DataDB and the shared SQL string. The file-picker button puts the chosen path
''' into the file-name box, and the import button then reads that file line by line. Each line is
''' split into date, stock ID, open, high, low, close, volume and average price. The row is looked
''' up by stock ID and date: it is inserted if absent and updated if present, so importing the same
''' file again overwrites rows rather than duplicating them. Afterwards the main form reloads prices
''' for its current stock code, and this form closes.
''' </summary>
Public Class 記錄管理_歷始股價資料匯入

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 資料匯入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料匯入.Click
        ' Any failing line passes control to the next statement instead of stopping the import; a
        ' row with fewer than eight fields or a non-numeric value is skipped below.
        On Error Resume Next
        ' Split replaces this array on every line, so the field count comes from the line itself
        ' and not from this size.
        Dim Value(20) As String
        Dim StockID, StockDate, OpenPrice, EndPrice, UpPrice, DnPrice, Quanty, AvgPrice As String
        ' A blank or whitespace-only name returns before the buttons are disabled, so nothing has
        ' to be re-enabled.
        If Trim(匯入檔案名稱.Text) = "" Then
            MsgBox("您尚未選擇欲匯入的資料檔!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim CSVString As String = ""
        資料匯入.Enabled = False
        關閉退出.Enabled = False

        Dim FN As String = Trim(匯入檔案名稱.Text)
        ' File number 1 must match the EOF, LineInput and FileClose calls below.
        FileOpen(1, FN, OpenMode.Input)
        ' A file that cannot be opened is reported, as EOF(1) below would fail on every pass.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            資料匯入.Enabled = True
            關閉退出.Enabled = True
            Exit Sub
        End If
        Do While (Not EOF(1))
            CSVString = LineInput(1) ' 讀入一行的資料
            ' Stripping quotes lets a quoted value such as "12.5" pass IsNumeric as 12.5.
            CSVString = Replace(CSVString, """", "") ' 地一個數據只會有""單數的情況
            Value = Split(CSVString, ",") ' 將這一筆的資料以逗號分隔儲存於Value
            ' A header line fails IsNumeric on Value(2), and a seven-field line gives UBound 6 <
            ' 7, so both are skipped. Fields past index 7 are ignored, and the date and ID are not
            ' checked.
            If UBound(Value) < 7 OrElse Not (IsNumeric(Value(2)) And IsNumeric(Value(3)) And IsNumeric(Value(4)) And IsNumeric(Value(5)) And IsNumeric(Value(6)) And IsNumeric(Value(7))) Then Continue Do
            StockDate = Value(0) ' 交易日期
            StockID = Value(1) ' 證券代號
            OpenPrice = Value(2) ' 開盤價
            UpPrice = Value(3) ' 最高價
            DnPrice = Value(4) ' 最低價
            EndPrice = Value(5) ' 收盤價
            Quanty = Value(6) ' 成交股數
            AvgPrice = Value(7) ' 平均價
            Me.Text = "正在匯入日期：" & Trim(StockDate) & " 的 " & Trim(StockID) & " 股價資料"
            ' OleDb binds ? placeholders by position, so the parameter names are only labels and
            ' the order of AddWithValue calls must follow the placeholders.
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? AND STOCK_DATE = ?"
            Dim DataCmd As New OleDb.OleDbCommand(SQL, DataDB)
            DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
            DataCmd.Parameters.AddWithValue("@STOCK_DATE", Trim(StockDate))
            Dim DataRd As OleDb.OleDbDataReader
            DataRd = DataCmd.ExecuteReader
            Dim Data2Cmd As New OleDb.OleDbCommand()
            If DataRd.Read() = False Then
                SQL = "INSERT INTO STOCK_RECORD (STOCK_ID,STOCK_DATE,OPEN_PRICE,UP_PRICE,DN_RPICE,END_PRICE,STOCK_QUANTY,AVG_PRICE) VALUES ("
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                SQL = SQL & "?)"
                Data2Cmd.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
                Data2Cmd.Parameters.AddWithValue("@STOCK_DATE", Trim(StockDate))
                Data2Cmd.Parameters.AddWithValue("@OPEN_PRICE", CDbl(OpenPrice))
                Data2Cmd.Parameters.AddWithValue("@UP_PRICE", CDbl(UpPrice))
                Data2Cmd.Parameters.AddWithValue("@DN_RPICE", CDbl(DnPrice))
                Data2Cmd.Parameters.AddWithValue("@END_PRICE", CDbl(EndPrice))
                Data2Cmd.Parameters.AddWithValue("@STOCK_QUANTY", CDbl(Quanty))
                Data2Cmd.Parameters.AddWithValue("@AVG_PRICE", CDbl(AvgPrice))
            Else
                ' In the UPDATE, the six SET values come first and the two key values last,
                ' matching the placeholder order.
                SQL = "UPDATE STOCK_RECORD SET "
                SQL = SQL & "OPEN_PRICE = ?,"
                SQL = SQL & "UP_PRICE = ?,"
                SQL = SQL & "DN_RPICE = ?,"
                SQL = SQL & "END_PRICE = ?,"
                SQL = SQL & "STOCK_QUANTY = ?,"
                SQL = SQL & "AVG_PRICE = ?"
                SQL = SQL & " WHERE STOCK_ID = ? AND STOCK_DATE = ?"
                Data2Cmd.Parameters.AddWithValue("@OPEN_PRICE", CDbl(OpenPrice))
                Data2Cmd.Parameters.AddWithValue("@UP_PRICE", CDbl(UpPrice))
                Data2Cmd.Parameters.AddWithValue("@DN_RPICE", CDbl(DnPrice))
                Data2Cmd.Parameters.AddWithValue("@END_PRICE", CDbl(EndPrice))
                Data2Cmd.Parameters.AddWithValue("@STOCK_QUANTY", CDbl(Quanty))
                Data2Cmd.Parameters.AddWithValue("@AVG_PRICE", CDbl(AvgPrice))
                Data2Cmd.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
                Data2Cmd.Parameters.AddWithValue("@STOCK_DATE", Trim(StockDate))
            End If
            ' The reader is closed before ExecuteNonQuery runs another command on the same
            ' connection.
            DataRd.Close()
            Data2Cmd.CommandText = SQL
            Data2Cmd.Connection = DataDB
            Data2Cmd.ExecuteNonQuery()
        Loop
        資料匯入.Enabled = True
        關閉退出.Enabled = True
        FileClose(1)
        主畫面_股票通.LoadStockPriceData(主畫面_股票通.股票代號記錄.Text)
        ' By this point the main form already shows the imported prices for its selected stock
        ' code.
        MsgBox("資料匯入完成!", MsgBoxStyle.Information)
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 檔案倒三角_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 檔案倒三角.Click
        檔案對話盒.Filter = ".CSV文字檔|*.csv"
        檔案對話盒.FileName = "*.csv"
        ' A cancelled dialog leaves the previous file name unchanged.
        If 檔案對話盒.ShowDialog() = DialogResult.OK Then 匯入檔案名稱.Text = 檔案對話盒.FileName
        資料匯入.Focus()
    End Sub
End Class
