Public Class 記錄管理_下載最新股票代碼

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 開始更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始更新.Click
        Dim 查詢日期 As String
        Dim 目前日期 As Date
        Dim 上市已下載, 上櫃已下載 As Boolean
        Dim 天數 As Integer
        目前日期 = GetNowDate()
        查詢日期 = Format(目前日期, "yyyy/MM/dd")
        開始更新.Enabled = False
        不更新權證股價資料.Enabled = False
        ' Steps back from today one day at a time until each market has a day with quotes, trying
        ' at most 30 days.
        Do Until (上市已下載 And 上櫃已下載) Or 天數 >= 30
            If Not 上市已下載 Then
                上市已下載 = 下載上市股票代碼(查詢日期)
            End If
            If Not 上櫃已下載 Then
                上櫃已下載 = 下載上櫃股票代碼(查詢日期)
            End If
            目前日期 = DateAdd(DateInterval.Day, -1, 目前日期)
            查詢日期 = Format(目前日期, "yyyy/MM/dd")
            天數 = 天數 + 1
        Loop
        MsgBox("股票代碼下載完成!", MsgBoxStyle.Information)
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the listed-market quotes of 查詢日期 (yyyy/MM/dd), from the same file as the price
    ''' update. Returns False when that day has no quotes.
    ''' </summary>
    Public Function 下載上市股票代碼(ByVal 查詢日期 As String) As Boolean
        Dim 查詢日期大 As String
        Dim 指令 As String
        查詢日期大 = Replace(查詢日期, "/", "")
        指令 = "http://www.twse.com.tw/ch/trading/exchange/MI_INDEX/MI_INDEX3_print.php?genpage=genpage/Report" & StrLeft(查詢日期大, 6) & "/A112" & Trim(查詢日期大) & "ALL_1.php&type=csv"
        下載上市股票代碼 = 寫入股票代碼(GetWebHtml(指令), "證券代號", Trim(查詢日期) & " 上市")
    End Function

    ''' <summary>
    ''' Reads the over-the-counter quotes of 查詢日期; the file name carries the year minus 1911.
    ''' </summary>
    Public Function 下載上櫃股票代碼(ByVal 查詢日期 As String) As Boolean
        Dim 查詢日期大 As String
        Dim 指令 As String
        查詢日期大 = Replace(查詢日期, "/", "")
        查詢日期大 = Trim(Str(Val(Mid(查詢日期大, 1, 4)) - 1911)) & Mid(查詢日期大, 5, 2) & Mid(查詢日期大, 7, 2)
        指令 = "http://www.otc.org.tw/ch/stock/aftertrading/DAILY_CLOSE_quotes/RSTA3104_" & 查詢日期大 & ".CSV"
        下載上櫃股票代碼 = 寫入股票代碼(GetWebHtml(指令), "代號", Trim(查詢日期) & " 上櫃")
    End Function

    ''' <summary>
    ''' Parses the quotes as the price update does, code in field 0 and name in field 1. A code not
    ''' in STOCK_ID_DATA is added with NOW_PRICE 0; a code already there gets the name read.
    ''' </summary>
    Private Function 寫入股票代碼(ByVal 網頁資料 As String, ByVal 標題字串 As String, ByVal 市場 As String) As Boolean
        Dim dtecmd As OleDb.OleDbCommand
        Dim dterdr As OleDb.OleDbDataReader
        Dim 股票資料(), 欄位資料() As String
        Dim 編號, 名稱 As String
        Dim 指標 As Long
        Dim 前號標, 後號標 As Integer
        Dim 已建立 As Boolean
        Dim 不更新 As Boolean
        網頁資料 = Replace(網頁資料, "=", "")
        指標 = InStr(網頁資料, 標題字串)
        If Len(網頁資料) < 1000 Then
            '無資料
            寫入股票代碼 = False
            Exit Function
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
                編號 = Trim(欄位資料(0))
                ' A code starts with a digit or letter; the header and note lines start with Chinese
                ' text, whose Asc is negative.
                If Len(編號) > 0 AndAlso Asc(編號) > 0 AndAlso UBound(欄位資料) >= 1 Then
                    名稱 = Trim(欄位資料(1))
                    不更新 = False
                    If 不更新權證股價資料.Checked Then
                        If Len(編號) > 4 Then
                            不更新 = True
                        End If
                    End If
                    If Not 不更新 Then
                        Me.Text = "正在更新 " & 市場 & "股票代號 " & 編號 & " " & 名稱
                        已建立 = False
                        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                        dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                        dtecmd.Parameters.AddWithValue("@STOCK_ID", 編號)
                        dterdr = dtecmd.ExecuteReader()
                        If dterdr.Read Then
                            已建立 = True
                        End If
                        dterdr.Close()
                        If 已建立 Then
                            SQL = "UPDATE STOCK_ID_DATA SET STOCK_NOTE = ? WHERE STOCK_ID = ?"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_NOTE", 名稱)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", 編號)
                            dtecmd.ExecuteNonQuery()
                        Else
                            SQL = "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE,NOW_PRICE) VALUES (?,?,0)"
                            dtecmd = New OleDb.OleDbCommand(SQL, DataDB)
                            dtecmd.Parameters.AddWithValue("@STOCK_ID", 編號)
                            dtecmd.Parameters.AddWithValue("@STOCK_NOTE", 名稱)
                            dtecmd.ExecuteNonQuery()
                        End If
                    End If
                End If
            End If
        Next
        寫入股票代碼 = True
    End Function

    Private Sub 記錄管理_下載最新股票代碼_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        不更新權證股價資料.CheckState = CInt(CVal(GetSystemSet("不更新權證股價資料", "1")))
    End Sub

    Private Sub 不更新權證股價資料_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 不更新權證股價資料.CheckedChanged
        WriteSystemSet("不更新權證股價資料", Trim(Str(不更新權證股價資料.CheckState)))
    End Sub
End Class
