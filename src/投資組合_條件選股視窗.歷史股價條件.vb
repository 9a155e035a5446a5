' Screens stocks against price and volume conditions read from the Jet database StockData.mdb, and
' passes each matching stock's STOCK_ID and STOCK_NOTE to 處理查尋次數. Every screening method follows
' one pattern. It builds the connection string from AppPath and opens DataDB2. It lists candidate
' stocks over Module1.DataDB, taken from STOCK_ID_DATA or from STOCK_POTRFOLIO depending on 查詢範圍.
' For each stock it reads the STOCK_RECORD rows newest first over Module1.DataDB2 and tests the
' condition. The caption is rewritten per stock as a progress message, and Module1.SQL is shared
' scratch that the per-stock query overwrites while the outer reader stays open.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

#Region "查詢均量大小"

    ''' <summary>
    ''' Matches when the average STOCK_QUANTY of the latest 收盤均量條件1 rows is above ("大於") or below
    ''' ("小於") the average of the latest 收盤均量條件2 rows. For example, with 5 and 20, the sum of
    ''' C(0..4) / 5 is compared with the sum of C(0..19) / 20. Slots a stock did not fill stay 0 and
    ''' pull its average down. A window of 0 gives 0 / 0, which is NaN for Double, so no comparison
    ''' holds and the stock does not match.
    ''' </summary>
    Public Sub 查詢收盤均量計算(ByVal 收盤均量條件1 As Integer, ByVal 平均收盤量大小於條件 As String, ByVal 收盤均量條件2 As Integer)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        ' Slots 0 to 1000. The read loop fills at most 收盤均量條件2 + 2 of them, so both windows must
        ' stay within that size.
        Dim C(1000) As Double
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Double = 0
        ' The exact text in 查詢範圍 picks every stock in STOCK_ID_DATA. Any other text picks the
        ' distinct stocks held in STOCK_POTRFOLIO.
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        ' The outer reader runs on Module1.DataDB and stays open for the whole loop, while each
        ' per-stock query runs on Module1.DataDB2.
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 的" & Str(收盤均量條件1) & " 日的均量是否 " & Trim(平均收盤量大小於條件) & Str(收盤均量條件2) & " 日的收盤均量"

            ' Newest date first, so C(0) is always the latest trading day and higher indexes go
            ' back in time.
            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            ' Stops after 收盤均量條件2 + 2 rows at most, which is enough for both windows when the
            ' first window is not the larger one.
            Do While SQLReader2.Read And i <= 收盤均量條件2 + 1
                C(i) = SQLReader2("STOCK_QUANTY")
                i = i + 1
            Loop
            SQLReader2.Close()

            Dim tw5quanty As Double, tw20quanty As Double, totlequanty As Double, tw20totlequanty As Double
            totlequanty = 0
            tw20totlequanty = 0
            For j = 0 To 收盤均量條件1 - 1
                totlequanty = totlequanty + C(j)
            Next j
            tw5quanty = totlequanty / 收盤均量條件1

            For k = 0 To 收盤均量條件2 - 1
                tw20totlequanty = tw20totlequanty + C(k)
            Next k
            tw20quanty = tw20totlequanty / 收盤均量條件2

            ' Only the two exact strings "大於" and "小於" can match, so any other value selects
            ' nothing.
            If 平均收盤量大小於條件 = "大於" Then
                If tw5quanty > tw20quanty Then Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            If 平均收盤量大小於條件 = "小於" Then
                If tw5quanty < tw20quanty Then Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            ' Zeroes every slot the read loop could have filled. A stock with fewer rows then sums
            ' zeros instead of the previous stock's volumes.
            For l = 0 To 收盤均量條件2 + 1
                C(l) = 0
            Next l
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "查創新低"

    ''' <summary>
    ''' Matches when the latest close is strictly below the lowest of the 天數 closes before it. For
    ''' example, with 天數 = 3 and closes newest first of 9, 10, 12, 11, the low of C(1..3) is 10, and
    ''' 9 &lt; 10 matches. A latest close equal to that low does not match.
    ''' </summary>
    Public Sub 查創新低(ByVal 天數 As Integer)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim 最低價 As Double
        Dim C(1000) As Double
        最低價 = 10000
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Integer
        i = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 的最後一日收盤價是否創" & Str(天數) & " 日來新低"

            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            ' Reads the latest close plus up to 天數 earlier ones. i ends as the count actually
            ' filled, which bounds the scan below.
            Do While SQLReader2.Read And i <= 天數
                C(i) = SQLReader2("END_PRICE")
                i = i + 1
            Loop
            SQLReader2.Close()

            最低價 = 10000
            Dim j As Integer
            ' Slot 0 is the latest close, and slots 1 to i - 1 hold the earlier days this stock
            ' filled. Closes of 0 are skipped. Because the low starts at 10000, only prior closes
            ' below 10000 can set it, and a stock with no such close is not a new low.
            For j = 1 To i - 1
                If C(j) > 0 Then
                    If C(j) < 最低價 Then
                        最低價 = C(j)
                    End If
                End If
            Next
            If C(0) < 最低價 And 最低價 < 10000 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            Dim k As Integer
            ' The scan reads only slots 1 to i - 1, all rewritten for the current stock. Leftover
            ' values beyond slot 20, when 天數 > 20, are never read.
            For k = 0 To 20
                C(k) = 0
            Next k
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "查創新高"

    ''' <summary>
    ''' Mirror of 查創新低. For example, with 天數 = 3 and closes newest first of 15, 14, 12, 13, the high
    ''' of C(1..3) is 14, and 15 &gt; 14 matches.
    ''' </summary>
    Public Sub 查創新高(ByVal 天數 As Integer)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim 最高價 As Double
        Dim C(1000) As Double
        最高價 = 0
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Integer
        i = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 的最後一日收盤價是否創" & Str(天數) & " 日來新高"

            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            Do While SQLReader2.Read And i <= 天數
                C(i) = SQLReader2("END_PRICE")
                i = i + 1
            Loop
            SQLReader2.Close()
            最高價 = 0
            Dim j As Integer
            ' Only prior closes are scanned, and since the high starts at 0, a close of 0 can
            ' never raise it.
            For j = 1 To i - 1
                If C(j) > 最高價 Then
                    最高價 = C(j)
                End If
            Next
            ' The latest close must be strictly higher than every prior close in the window.
            ' Equalling the previous high does not match, and a stock with no prior close is not
            ' a new high.
            If C(0) > 最高價 And 最高價 > 0 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            Dim k As Integer
            For k = 0 To 20
                C(k) = 0
            Next k
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "讀取連續下跌資料"

    ''' <summary>
    ''' Counts consecutive falls ending at the latest day, where C(ii) &lt; C(ii + 1) means that day
    ''' closed below the day before it. For example, closes newest first of 8, 9, 10, 9 give 8 &lt;
    ''' 9 and 9 &lt; 10, then 10 &lt; 9 fails, so j = 2 and the stock matches when 連跌天數 is 2 or
    ''' less.
    ''' </summary>
    Public Sub 讀取連跌(ByVal 連跌天數 As Integer)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim j As Integer
        Dim C(30) As Double
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Integer
        i = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 是否連跌" & Str(連跌天數) & " 天以上"

            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            ' At most 20 rows are read. For positive prices, an unfilled slot of 0 ends the run
            ' because no close is below 0.
            Do While SQLReader2.Read And i < 20
                C(i) = SQLReader2("END_PRICE")
                i = i + 1
            Loop
            SQLReader2.Close()
            j = 0
            Dim ii As Integer
            ' At most 11 comparisons, so j never exceeds 11 and a 連跌天數 above 11 matches nothing.
            For ii = 0 To 10
                If C(ii) < C(ii + 1) Then
                    j = j + 1
                Else
                    Exit For
                End If
            Next ii
            If j >= 連跌天數 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            Dim k As Integer
            For k = 0 To 20
                C(k) = 0
            Next k
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "讀取連續上漲資料"

    ''' <summary>
    ''' Counts consecutive rises ending at the latest day, where C(ii) &gt; C(ii + 1). For example,
    ''' closes newest first of 12, 11, 10, 10 give j = 2. As with 讀取連跌, j tops out at 11.
    ''' </summary>
    Public Sub 讀取連漲(ByVal 連漲天數 As Integer)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim j As Integer
        Dim C(30) As Double
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Integer
        i = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 是否連漲" & Str(連漲天數) & " 天以上"

            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            Do While SQLReader2.Read And i < 20
                C(i) = SQLReader2("END_PRICE")
                i = i + 1
            Loop
            SQLReader2.Close()
            j = 0
            Dim ii As Integer
            For ii = 0 To 10
                ' The ii + 1 < i check keeps the comparison inside the rows read for this stock.
                ' Without it, a positive close compared with an unfilled slot of 0 would count as
                ' one more rise.
                If C(ii) > C(ii + 1) And ii + 1 < i Then
                    j = j + 1
                Else
                    Exit For
                End If
            Next ii
            If j >= 連漲天數 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            Dim k As Integer
            For k = 0 To 20
                C(k) = 0
            Next k
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "讀取已跌率資料"

    ''' <summary>
    ''' Walks back from the latest close through the unbroken run of falls. h sums each step's drop,
    ''' so it equals the close where the run began minus the latest close, and j ends as that
    ''' starting close. For example, closes newest first of 80, 90, 100, 95 give h = 20 and j = 100,
    ''' a 20% fall, which matches 已跌比率 of 20 or less.
    ''' </summary>
    Public Sub 讀取已跌比率(ByVal 已跌比率 As Integer)
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim f, h, j As Double
        Dim SQLReader As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 是否已跌" & Str(已跌比率) & "% 以上"
            f = 0   '-- 儲存前一天的收盤價
            h = 0   '-- 儲存下跌幅度
            j = 0   '-- 儲存用來計算跌幅的股價
            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            Do While SQLReader2.Read
                ' The first older close that is not above its newer neighbour marks the start of
                ' the falling run, so reading stops there. The check is skipped on the first row,
                ' while f is still 0.
                If SQLReader2("END_PRICE") <= f And f <> 0 Then
                    Exit Do
                End If
                If f <> 0 Then
                    h = h + (SQLReader2("END_PRICE") - f)
                End If
                f = SQLReader2("END_PRICE")
                j = SQLReader2("END_PRICE")
            Loop
            ' With no rows, h and j are both 0 and the percentage is NaN, so the test fails. With
            ' one row, h is 0, so the stock matches only when 已跌比率 is 0 or less.
            SQLReader2.Close()

            '-- 判斷是否達成下跌比率
            '-- 檢查跌幅的百分比
            If (h / j * 100) >= 已跌比率 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "讀取已漲率資料"

    ''' <summary>
    ''' Mirror of 讀取已跌比率 for rises. h ends as the latest close minus the low where the rising run
    ''' began, and j ends as that low. For example, closes newest first of 120, 110, 100, 105 give h
    ''' = 20 and j = 100, a 20% rise.
    ''' </summary>
    Public Sub 讀取已漲比率(ByVal 已漲比率 As Integer)
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim f, h, j As Double
        Dim SQLReader As OleDbDataReader
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 是否已漲" & Str(已漲比率) & "% 以上"
            f = 0   '-- 儲存前一天的收盤價
            h = 0   '-- 儲存上漲幅度
            j = 0   '-- 儲存用來計算漲幅的股價
            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            Do While SQLReader2.Read
                ' Stops at the first older close that is not below its newer neighbour, the start
                ' of the current rising run.
                If SQLReader2("END_PRICE") >= f And f <> 0 Then
                    Exit Do
                End If
                If f <> 0 Then
                    h = h + (f - SQLReader2("END_PRICE"))
                End If
                f = SQLReader2("END_PRICE")
                j = SQLReader2("END_PRICE")
            Loop
            SQLReader2.Close()

            '-- 判斷是否達成上漲比率
            '-- 檢查漲幅的百分比
            If (h / j * 100) >= 已漲比率 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

#Region "查成交量連續達到指定張數"

    ''' <summary>
    ''' Sums STOCK_QUANTY over the latest 成交天數 rows and matches when the total reaches 張數, so single
    ''' days may fall short. For example, with 3 days of 500, 700 and 900 and 張數 of 2000, the total
    ''' of 2100 matches. Days beyond a stock's rows add 0. 成交天數 must not exceed 41, the number of
    ''' slots in C.
    ''' </summary>
    Public Sub 連續天數成交張數(ByVal 成交天數 As Integer, ByVal 張數 As Double)
        Dim SQLcmd As OleDbCommand
        Dim SQLReader2 As OleDbDataReader
        Dim C(40) As Double
        Module1.conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        Dim SQLReader As OleDbDataReader
        Dim i As Integer
        i = 0
        If Trim(查詢範圍.Text) = "依股票記錄裡的所有股票" Then
            Module1.SQL = "SELECT * FROM STOCK_ID_DATA ORDER BY STOCK_ID"
        Else
            Module1.SQL = "SELECT DISTINCT STOCK_ID,STOCK_NOTE FROM STOCK_POTRFOLIO ORDER BY STOCK_ID"
        End If
        SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB)
        SQLReader = SQLcmd.ExecuteReader
        Do While SQLReader.Read
            '--依股票代碼選取最近日期收盤價資料
            Me.Text = "正在查詢股票代碼 " & Trim(SQLReader("STOCK_ID")) & " 的連續" & Str(成交天數) & " 成交量是否達到 " & Format(張數, "#,##0") & " 張以上"

            Module1.SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_ID = ? ORDER BY STOCK_DATE DESC"
            SQLcmd = New OleDbCommand(Module1.SQL, Module1.DataDB2)
            SQLcmd.Parameters.AddWithValue("?", Trim(SQLReader("STOCK_ID")))
            SQLReader2 = SQLcmd.ExecuteReader
            i = 0
            ' Reads at most 40 rows into slots 0 to 39.
            Do While SQLReader2.Read And i < 40
                C(i) = SQLReader2("STOCK_QUANTY")
                i = i + 1
            Loop
            SQLReader2.Close()

            Dim totlequanty As Double

            totlequanty = 0
            Dim j As Integer
            For j = 0 To 成交天數 - 1
                totlequanty = totlequanty + C(j)
            Next j
            If totlequanty >= 張數 Then
                Call 處理查尋次數(Trim(SQLReader("STOCK_ID")), Trim(SQLReader("STOCK_NOTE")))
            End If
            Dim k As Integer
            ' Clears all 41 slots, so a short history sums zeros rather than the previous stock's
            ' volumes.
            For k = 0 To 40
                C(k) = 0
            Next k
        Loop
        SQLReader.Close()
        DataDB2.Close()
    End Sub

#End Region

End Class
