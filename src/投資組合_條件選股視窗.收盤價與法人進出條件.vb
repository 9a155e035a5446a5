' Screens stocks against one condition at a time and tallies the hits in the 資料顯示 grid. The price
' filters take their stock list from STOCK_ID_DATA or from the portfolio table, depending on
' 查詢範圍.Text. For each stock they open a history reader over STOCK_RECORD, newest first, on a
' second connection, DataDB2, which each method opens and closes itself. The institutional filters
' instead take the newest STOCK_DATA date and follow each active stock's daily D1_INOUT or
' D2_INOUT history backwards through MyDataDB2. Every hit goes to 處理查尋次數, so calling several
' filters in a row builds a per-stock count of how many conditions each stock met.
Imports System.Data.OleDb

Partial Public Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks whether the latest close sits in the lower half of the price range over the most
    ''' recent 計算天數 closes before it, and counts the stock if so.
    ''' </summary>
    Public Sub 讀取高低價(ByVal 計算天數 As Integer)
        Dim DataRS2 As OleDbDataReader
        Dim DataCMD2 As OleDbCommand
        Const cnnstring2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        ' The form-level conn string is rebuilt here and DataDB2 gets a new open connection each
        ' call, so the per-stock history reader can run while the outer reader on DataDB is still
        ' open.
        conn = cnnstring2 & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        Dim DataRS As OleDbDataReader
        ' The scope text picks the stock list: either every stock in STOCK_ID_DATA or only the
        ' stocks held in portfolios.
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            ' DISTINCT collapses a stock listed in several portfolios into one row, as long as its
            ' STOCK_NOTE matches, so it is counted once for this condition.
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        ' DataDB is used here without being opened, so it must already be open when this method is
        ' called.
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, DataDB)
        DataRS = DataCMD.ExecuteReader
        Do While DataRS.Read
            Dim 計數 As Integer = 0
            Dim 最高價 As Double = 0
            ' The low starts at 999999 so that the first close read always replaces it.
            Dim 最低價 As Double = 999999
            ' Newest first, so the first row read is the latest close and later rows go back in
            ' time.
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD2 = New OleDbCommand(SQL, DataDB2)
            DataCMD2.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS("STOCK_ID")))
            DataRS2 = DataCMD2.ExecuteReader
            Dim 最後股價 As Double
            ' The latest close is both the value tested and part of the range. With no rows, 最後股價
            ' is left at the high sentinel.
            If DataRS2.Read Then
                If DataRS2("END_PRICE") < 最低價 Then
                    最低價 = DataRS2("END_PRICE")
                End If
                If DataRS2("END_PRICE") > 最高價 Then
                    最高價 = DataRS2("END_PRICE")
                End If
                最後股價 = DataRS2("END_PRICE")
            Else
                最後股價 = 999999
            End If
            Me.Text = "正在查尋股票代號 " & Trim(DataRS("STOCK_ID")) & " 的 " & Format(計算天數, "#,##0") & " 天內的最高價與最低價"
            ' And evaluates both operands, so Read runs before the count is checked. With 計算天數 =
            ' 20 the loop handles rows 2 to 21, giving a range built from 21 closes in all.
            Do While DataRS2.Read And 計數 < 計算天數
                If DataRS2("END_PRICE") < 最低價 Then
                    最低價 = DataRS2("END_PRICE")
                End If
                If DataRS2("END_PRICE") > 最高價 Then
                    最高價 = DataRS2("END_PRICE")
                End If
                計數 += 1
            Loop
            Dim 中間價 As Double
            中間價 = (最高價 + 最低價) / 2
            ' Keeps a stock whose latest close is at or below the midpoint of the window's high
            ' and low. Example: high 60, low 40, midpoint 50, so a close of 48 is counted. The 中間價
            ' <> 0 test drops a stock whose scanned closes are all zero. A stock with no close keeps
            ' 最後股價 at 999999, above its midpoint of 499999.5, so it is not counted.
            If 最後股價 <= 中間價 And 中間價 <> 0 Then
                處理查尋次數(Trim(DataRS("STOCK_ID")), Trim(DataRS("STOCK_NOTE")))
            End If
            ' The history reader is closed before the next stock, so each new command on DataDB2
            ' starts with no reader open.
            DataRS2.Close()
        Loop
        DataRS.Close()
        DataDB2.Close()
    End Sub
    ''' <summary>
    ''' Counts a stock whose latest close is at or above 最後收盤價. The &gt;= test means a close equal
    ''' to the threshold also counts.
    ''' </summary>
    Public Sub 讀取最後收盤價大於(ByVal 最後收盤價 As Double)
        Dim DataCMD2 As OleDbCommand
        Dim DataRS2 As OleDbDataReader
        Const cnnstring2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        conn = cnnstring2 & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        Dim DataRS As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, DataDB)
        DataRS = DataCMD.ExecuteReader
        Do While DataRS.Read
            Me.Text = "正在查詢股票代碼 " & Trim(DataRS("STOCK_ID")) & " 的最後收盤價是否大於" & Str(最後收盤價) & " 以上"
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD2 = New OleDbCommand(SQL, DataDB2)
            DataCMD2.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS("STOCK_ID")))
            DataRS2 = DataCMD2.ExecuteReader
            ' A stock with no STOCK_RECORD rows is skipped without comment.
            If DataRS2.Read Then
                If DataRS2("END_PRICE") >= 最後收盤價 Then
                    處理查尋次數(Trim(DataRS("STOCK_ID")), Trim(DataRS("STOCK_NOTE")))
                End If
            End If
            DataRS2.Close()
        Loop
        DataRS.Close()
        DataDB2.Close()
    End Sub
    ''' <summary>
    ''' Counts a stock whose latest close is at or below 最後收盤價, inclusive like the method above.
    ''' </summary>
    Public Sub 讀取最後收盤價小於(ByVal 最後收盤價 As Double)
        Dim DataCMD2 As OleDbCommand
        Dim DataRS2 As OleDbDataReader
        Const cnnstring2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        conn = cnnstring2 & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        Dim DataRS As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, DataDB)
        DataRS = DataCMD.ExecuteReader
        Do While DataRS.Read
            Me.Text = "正在查詢股票代碼 " & Trim(DataRS("STOCK_ID")) & " 的最後收盤價是小於" & Str(最後收盤價) & " 以下"
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD2 = New OleDbCommand(SQL, DataDB2)
            DataCMD2.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS("STOCK_ID")))
            DataRS2 = DataCMD2.ExecuteReader
            If DataRS2.Read Then
                If DataRS2("END_PRICE") <= 最後收盤價 Then
                    處理查尋次數(Trim(DataRS("STOCK_ID")), Trim(DataRS("STOCK_NOTE")))
                End If
            End If
            DataRS2.Close()
        Loop
        DataRS.Close()
        DataDB2.Close()
    End Sub
    ''' <summary>
    ''' Counts a stock whose latest close rose by more than 最後上漲 percent over the close in the
    ''' record just before it.
    ''' </summary>
    Public Sub 讀取最後上漲比率(ByVal 最後上漲 As Double)
        Dim DataCMD2 As OleDbCommand
        Dim DataRS2 As OleDbDataReader
        Const cnnstring2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        conn = cnnstring2 & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        Dim DataRS As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, DataDB)
        DataRS = DataCMD.ExecuteReader
        Do While DataRS.Read
            Me.Text = "正在查詢股票代碼 " & Trim(DataRS("STOCK_ID")) & " 的最後收盤價是否已上漲" & Str(最後上漲) & "% 以上"
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD2 = New OleDbCommand(SQL, DataDB2)
            DataCMD2.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS("STOCK_ID")))
            DataRS2 = DataCMD2.ExecuteReader
            Dim 今日收盤價 As Double
            Dim 昨日收盤價 As Double
            ' First row gives the latest close, or 0 when the stock has no history.
            If DataRS2.Read Then
                今日收盤價 = DataRS2("END_PRICE")
            Else
                今日收盤價 = 0
            End If
            ' The second Read moves to the next older record, the previous close. It is 0 when
            ' only one record exists.
            If DataRS2.Read Then
                昨日收盤價 = DataRS2("END_PRICE")
            Else
                昨日收盤價 = 0
            End If
            Dim 足差 As Double
            足差 = 今日收盤價 - 昨日收盤價
            ' Percentage change from the previous close. Example: 105 after 100 gives 5, so it is
            ' counted when 最後上漲 is below 5. A stock without a previous close is not counted.
            If 昨日收盤價 <> 0 And (足差 / 昨日收盤價 * 100) > 最後上漲 Then
                處理查尋次數(Trim(DataRS("STOCK_ID")), Trim(DataRS("STOCK_NOTE")))
            End If
            DataRS2.Close()
        Loop
        DataRS.Close()
        DataDB2.Close()
    End Sub
    ''' <summary>
    ''' Counts a stock whose latest close fell by more than 最後下跌 percent from the previous record's
    ''' close.
    ''' </summary>
    Public Sub 讀取最後下跌比率(ByVal 最後下跌 As Double)
        Dim DataCMD2 As OleDbCommand
        Dim DataRS2 As OleDbDataReader
        Const cnnstring2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        conn = cnnstring2 & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        最後下跌 = 最後下跌 - 最後下跌 - 最後下跌
        Dim DataRS As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, DataDB)
        DataRS = DataCMD.ExecuteReader
        Do While DataRS.Read
            Me.Text = "正在查詢股票代碼 " & Trim(DataRS("STOCK_ID")) & " 的最後收盤價是否已下跌" & Str(最後下跌) & "% 以上"
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD2 = New OleDbCommand(SQL, DataDB2)
            DataCMD2.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS("STOCK_ID")))
            DataRS2 = DataCMD2.ExecuteReader
            Dim 今日收盤價 As Double
            Dim 昨日收盤價 As Double
            If DataRS2.Read Then
                今日收盤價 = DataRS2("END_PRICE")
            Else
                今日收盤價 = 0
            End If
            If DataRS2.Read Then
                昨日收盤價 = DataRS2("END_PRICE")
            Else
                昨日收盤價 = 0
            End If
            Dim 足差 As Double
            足差 = 今日收盤價 - 昨日收盤價
            ' Example: 100 then 94 gives -6, which is below -5, so the stock is counted. A drop of
            ' exactly 5 percent is not counted.
            If (足差 / 昨日收盤價 * 100) < 最後下跌 Then
                處理查尋次數(Trim(DataRS("STOCK_ID")), Trim(DataRS("STOCK_NOTE")))
            End If
            DataRS2.Close()
        Loop
        DataRS.Close()
        DataDB2.Close()
    End Sub
    ''' <summary>
    ''' Counts stocks that the chosen institution, 外資 via D1_INOUT or 投信 via D2_INOUT, has net
    ''' bought on at least 結算天數 consecutive latest days, totalling at least 總計張數 lots.
    ''' </summary>
    Public Sub 法人進出(ByVal 結算天數 As Integer, ByVal 買賣種類 As String, ByVal 總計張數 As Double)
        ' A run-time error in any statement is passed over, and execution resumes at the next
        ' statement instead of ending the scan.
        On Error Resume Next
        ' The newest STOCK_DATE across all rows becomes the reference day, and only stocks active
        ' on that day are examined.
        SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID <> '' ORDER BY STOCK_DATE DESC"
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, MyDataDB)
        Dim DataRS As OleDbDataReader = DataCMD.ExecuteReader
        Dim 最後日期 As String = ""
        If DataRS.Read Then
            最後日期 = DataRS("STOCK_DATE")
        End If
        DataRS.Close()

        Dim DataRS2 As OleDbDataReader
        ' The candidates are stocks with a positive value in either column on the reference day.
        ' If 買賣種類 is 外資 but only D2_INOUT was positive, the streak below stops at the first row
        ' and counts 0.
        SQL = "SELECT * FROM STOCK_DATA WHERE (D1_INOUT > 0 OR D2_INOUT > 0) AND STOCK_DATE = ? ORDER BY STOCK_ID"
        DataCMD = New OleDbCommand(SQL, MyDataDB)
        DataCMD.Parameters.AddWithValue("@STOCK_DATE", 最後日期)
        DataRS2 = DataCMD.ExecuteReader
        Do While DataRS2.Read
            Me.Text = "正在讀取股票代號 " & Trim(DataRS2("STOCK_ID")) & " 的買賣超資料"
            Dim 買超 As Integer
            買超 = 0
            Dim 買超張數 As Double
            買超張數 = 0
            Dim 停止 As Boolean
            停止 = False
            SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            ' The per-stock history runs on MyDataDB2 while the candidate reader on MyDataDB stays
            ' open.
            DataCMD = New OleDbCommand(SQL, MyDataDB2)
            DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
            DataRS = DataCMD.ExecuteReader
            ' Walks back from the newest day and stops at the first day whose value is not
            ' positive, so only an unbroken streak is counted. For any other 買賣種類 nothing is
            ' counted and the loop runs through all rows.
            Do While DataRS.Read And Not 停止
                If 買賣種類 = "外資" Then
                    If DataRS("D1_INOUT") > 0 Then
                        買超 += 1
                        買超張數 += Format(DataRS("D1_INOUT") / 1000, "##0")
                    Else
                        停止 = True
                    End If
                End If
                If 買賣種類 = "投信" Then
                    If DataRS("D2_INOUT") > 0 Then
                        買超 += 1
                        買超張數 += Format(DataRS("D2_INOUT") / 1000, "##0")
                    Else
                        停止 = True
                    End If
                End If
            Loop
            DataRS.Close()
            ' Both limits are inclusive. Example: streak values of 1200 and 900 lots give 2 days
            ' and 2100 lots, which passes 結算天數 = 2 and 總計張數 = 2000.
            If 買超 >= 結算天數 And 買超張數 >= 總計張數 Then
                ' The name comes from STOCK_ID_DATA. A stock missing there is not counted even if
                ' it passed.
                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                DataCMD = New OleDbCommand(SQL, DataDB)
                DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
                DataRS = DataCMD.ExecuteReader
                If DataRS.Read Then
                    Dim STOCK_NOTE As String
                    STOCK_NOTE = DataRS("STOCK_NOTE")
                    處理查尋次數(Trim(DataRS2("STOCK_ID")), Trim(STOCK_NOTE))
                End If
                DataRS.Close()
            End If
        Loop
        DataRS2.Close()
    End Sub
    ''' <summary>
    ''' Mirror of 法人進出 for net selling: candidates are negative on the reference day, and the streak
    ''' runs while the chosen column stays negative.
    ''' </summary>
    Public Sub 法人進出賣超(ByVal 結算天數 As Integer, ByVal 買賣種類 As String, ByVal 總計張數 As Double)
        On Error Resume Next
        SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID <> '' ORDER BY STOCK_DATE DESC"
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, MyDataDB)
        Dim DataRS As OleDbDataReader = DataCMD.ExecuteReader
        Dim 最後日期 As String = ""
        If DataRS.Read Then
            最後日期 = DataRS("STOCK_DATE")
        End If
        DataRS.Close()

        Dim DataRS2 As OleDbDataReader
        SQL = "SELECT * FROM STOCK_DATA WHERE (D1_INOUT < 0 OR D2_INOUT < 0) AND STOCK_DATE = ? ORDER BY STOCK_ID"
        DataCMD = New OleDbCommand(SQL, MyDataDB)
        DataCMD.Parameters.AddWithValue("@STOCK_DATE", 最後日期)
        DataRS2 = DataCMD.ExecuteReader
        Do While DataRS2.Read
            Me.Text = "正在讀取股票代號 " & Trim(DataRS2("STOCK_ID")) & " 的買賣超資料"
            Dim 買超 As Integer
            買超 = 0
            Dim 買超張數 As Double
            買超張數 = 0
            Dim 停止 As Boolean
            停止 = False
            SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD = New OleDbCommand(SQL, MyDataDB2)
            DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
            DataRS = DataCMD.ExecuteReader
            Do While DataRS.Read And Not 停止
                If 買賣種類 = "外資" Then
                    If DataRS("D1_INOUT") < 0 Then
                        買超 += 1
                        買超張數 += Format(DataRS("D1_INOUT") / 1000, "##0")
                    Else
                        停止 = True
                    End If
                End If
                If 買賣種類 = "投信" Then
                    If DataRS("D2_INOUT") < 0 Then
                        買超 += 1
                        買超張數 += Format(DataRS("D2_INOUT") / 1000, "##0")
                    Else
                        停止 = True
                    End If
                End If
            Loop
            DataRS.Close()
            ' The lot sum is negative here, so its absolute value is compared. Example: -1200 and
            ' -800 give 2000, which meets 總計張數 = 2000.
            If 買超 >= 結算天數 And Math.Abs(買超張數) >= 總計張數 Then
                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                DataCMD = New OleDbCommand(SQL, DataDB)
                DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
                DataRS = DataCMD.ExecuteReader
                If DataRS.Read Then
                    Dim STOCK_NOTE As String
                    STOCK_NOTE = DataRS("STOCK_NOTE")
                    處理查尋次數(Trim(DataRS2("STOCK_ID")), Trim(STOCK_NOTE))
                End If
                DataRS.Close()
            End If
        Loop
        DataRS2.Close()
    End Sub
    ''' <summary>
    ''' Counts stocks whose recent daily buy and sell pattern for the chosen institution exactly
    ''' matches 參數條件, written newest day first.
    ''' </summary>
    Public Sub 法人進出買賣轉換(ByVal 買賣種類 As String, ByVal 參數條件 As String)
        SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID <> '' ORDER BY STOCK_DATE DESC"
        Dim DataCMD As OleDbCommand = New OleDbCommand(SQL, MyDataDB)
        Dim DataRS As OleDbDataReader = DataCMD.ExecuteReader
        Dim 最後日期 As String = ""
        If DataRS.Read Then
            最後日期 = DataRS("STOCK_DATE")
        End If
        DataRS.Close()

        Dim DataRS2 As OleDbDataReader
        SQL = "SELECT * FROM STOCK_DATA WHERE (D1_INOUT <> 0 OR D2_INOUT <> 0) AND STOCK_DATE = ? ORDER BY STOCK_ID"
        DataCMD = New OleDbCommand(SQL, MyDataDB)
        DataCMD.Parameters.AddWithValue("@STOCK_DATE", 最後日期)
        DataRS2 = DataCMD.ExecuteReader
        Do While DataRS2.Read
            Dim 買賣轉換 As String
            買賣轉換 = ""
            Dim 天數 As Integer
            天數 = 0
            Me.Text = "正在讀取股票代號 " & Trim(DataRS2("STOCK_ID")) & " 的買賣超資料"
            Dim 停止 As Boolean
            停止 = False
            SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            DataCMD = New OleDbCommand(SQL, MyDataDB2)
            DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
            DataRS = DataCMD.ExecuteReader
            ' Each day adds one digit: 0 for no trade, 1 for net buy, 2 for net sell. With 參數條件
            ' "122", the stock must have net bought on the latest day and net sold on each of the
            ' two days before it.
            Do While DataRS.Read And Not 停止
                If 買賣種類 = "外資" Then
                    If DataRS("D1_INOUT") = 0 Then
                        買賣轉換 += "0"
                    End If
                    If DataRS("D1_INOUT") > 0 Then
                        買賣轉換 += "1"
                    End If
                    If DataRS("D1_INOUT") < 0 Then
                        買賣轉換 += "2"
                    End If
                End If
                If 買賣種類 = "投信" Then
                    If DataRS("D2_INOUT") = 0 Then
                        買賣轉換 += "0"
                    End If
                    If DataRS("D2_INOUT") > 0 Then
                        買賣轉換 += "1"
                    End If
                    If DataRS("D2_INOUT") < 0 Then
                        買賣轉換 += "2"
                    End If
                End If
                天數 += 1
                ' Reading stops once the pattern holds as many days as 參數條件 has characters. A
                ' stock with fewer records yields a shorter string and cannot match.
                If 天數 >= Len(Trim(參數條件)) Then
                    停止 = True
                End If
            Loop
            DataRS.Close()
            ' The whole string must be equal, so the order of days matters.
            If Trim(買賣轉換) = Trim(參數條件) Then
                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                DataCMD = New OleDbCommand(SQL, DataDB)
                DataCMD.Parameters.AddWithValue("@STOCK_ID", Trim(DataRS2("STOCK_ID")))
                DataRS = DataCMD.ExecuteReader
                If DataRS.Read Then
                    Dim STOCK_NOTE As String
                    STOCK_NOTE = DataRS("STOCK_NOTE")
                    處理查尋次數(Trim(DataRS2("STOCK_ID")), Trim(STOCK_NOTE))
                End If
                DataRS.Close()
            End If
        Loop
        DataRS2.Close()
    End Sub
    ''' <summary>
    ''' Records one hit for a stock in the grid: it adds 1 to 次數 on a row with that code, or adds a
    ''' new row with 次數 = 1.
    ''' </summary>
    Public Sub 處理查尋次數(ByVal STOCK_ID As String, ByVal STOCK_NOTE As String)
        Dim 已有設定 As Boolean
        Dim 查尋次數 As Integer
        Dim 設定列號 As Integer
        Dim i As Integer
        已有設定 = False
        ' Every row is scanned without stopping early, so each row carrying the same code is
        ' incremented.
        For i = 0 To 資料顯示.Rows.Count - 1 Step 1
            Dim W股票代號 As String
            W股票代號 = Trim(資料顯示.Rows(i).Cells("股票代號").Value)
            If Trim(W股票代號) = Trim(STOCK_ID) Then
                已有設定 = True
                查尋次數 = CVal(資料顯示.Rows(i).Cells("次數").Value)
                查尋次數 = 查尋次數 + 1
                資料顯示.Rows(i).Cells("次數").Value = 查尋次數
            End If
        Next
        ' A new row is added only when no row had the code, which keeps one row per stock when the
        ' grid has no duplicates.
        If Not 已有設定 Then
            資料顯示.Rows.Add()
            設定列號 = 資料顯示.Rows.Count - 1
            資料顯示.Rows(設定列號).Cells("股票代號").Value = Trim(STOCK_ID)
            資料顯示.Rows(設定列號).Cells("股票名稱").Value = Trim(STOCK_NOTE)
            資料顯示.Rows(設定列號).Cells("次數").Value = 1
        End If
    End Sub
    Private Sub 最後上漲比率_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old threshold instead of
    ''' being appended to it.
    ''' </summary>
    Private Sub 最後收盤單價大於_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 最後收盤單價大於.Enter
        最後收盤單價大於.SelectAll()
    End Sub
    Private Sub 投資組合_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合.SelectedIndexChanged

    End Sub
    Private Sub 資料顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資料顯示.CellContentClick

    End Sub
End Class
