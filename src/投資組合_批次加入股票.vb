''' <summary>
''' Takes a pasted list of stock codes, one per line, and adds each code with a known name to a
''' chosen portfolio in STOCK_POTRFOLIO. On load it fills the portfolio list with eight titles from
''' GetSystemSet and preselects the portfolio shown on the main form. Saving splits the text into
''' lines, trims each line to its code, looks up the name in STOCK_ID_DATA and inserts a row with
''' the next MAKE_NO, skipping codes with no name. Afterwards it switches the main form to that
''' portfolio, reloads its list and closes.
''' </summary>
Public Class 投資組合_批次加入股票

    '*************************************************************************
    '*  功能說明：　關閉退出按鈕事件。
    '*************************************************************************
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    '*************************************************************************
    '*  功能說明：　存入離開按鈕事件。
    '*************************************************************************
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        Dim 股票資料() As String
        Dim 股票代號, 股票名稱, 查詢股票名稱 As String
        Dim 第i行, 股票代號字數, 第j字 As Integer
        Dim 所需控制碼, 最大控制碼 As Double
        Dim 資料庫 As OleDb.OleDbCommand
        Dim 讀取資料庫 As OleDb.OleDbDataReader
        Dim 檢查輸入 As MsgBoxStyle = vbYesNo

        股票資料 = Split(Replace(Me.股票資料.Text, vbCr, ""), vbLf)
        ' Empty text, or the grey sample that the first focus clears, is reported as having no input.
        If Trim(Me.股票資料.Text) = "" Or Me.股票資料.ForeColor <> Color.Black Then
            MsgBox("您尚未輸入股票資料!", vbInformation)
        Else
            檢查輸入 = MsgBox("您是否確定要將這些股票資料加入到 [" & Trim(投資組合.Text) & "] 這個投資組合中?", vbYesNo)
            ' Answering No leaves before any line is read, so nothing is inserted.
            If 檢查輸入 = vbNo Then
                Exit Sub
            End If
            '所有股票資料第i筆
            For 第i行 = 0 To UBound(股票資料)
                股票代號 = ""
                '每行股票資料的第j字
                For 第j字 = 1 To Len(股票資料(第i行))
                    '檢查股票資料第一字的Asc碼
                    If Asc(Mid(股票資料(第i行), 第j字, 1)) > 0 Then
                        '大於0，表示不是異常控制符號，可放人股票代號中的字元
                        股票代號 = 股票代號 & Mid(股票資料(第i行), 第j字, 1)
                    Else
                        ' The code ends at the first character whose Asc value is not above 0,
                        ' e.g. "2330", a null character and more text give "2330"; the rest of the
                        ' line is dropped.
                        Exit For
                    End If
                Next
                '有股票代號在股票名稱資料庫中，表示為還未加入股票名

                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
                資料庫.Parameters.AddWithValue("STOCK_ID", Trim(股票代號))
                讀取資料庫 = 資料庫.ExecuteReader()
                ' A code with no STOCK_ID_DATA row gets an empty name and is then skipped, as is
                ' one whose STOCK_NOTE is blank.
                If 讀取資料庫.Read() Then
                    查詢股票名稱 = 讀取資料庫("STOCK_NOTE")
                Else
                    查詢股票名稱 = ""
                End If
                讀取資料庫.Close()
                If Trim(查詢股票名稱) <> "" Then
                    '取出資料庫最後一筆控制碼，以加入股票代號之用
                    SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO DESC"
                    資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
                    讀取資料庫 = 資料庫.ExecuteReader()
                    ' MAKE_NO is one above the largest in the whole table, read again for each
                    ' line, so each insert takes the next number; e.g. a largest of 41 gives 42,
                    ' then 43, and an empty table starts at 1.
                    If 讀取資料庫.Read() Then
                        最大控制碼 = 讀取資料庫("MAKE_NO") + 1
                    Else
                        最大控制碼 = 1
                    End If
                    讀取資料庫.Close()
                    '將股票資料新增到資料庫中(Accddid的股票_資料轉入 mdb檔)
                    SQL = "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE,NOW_PRICE,DN_PRICE,UP_PRICE,DATA_NOTE,STOCK_QUANTY,IN_PRICE,IN_QUANTY) VALUES ("
                    ' DATA_NO is the portfolio's list position plus one, so 1 to 8.
                    SQL = SQL & Str(投資組合.SelectedIndex + 1) & ","
                    SQL = SQL & Str(最大控制碼) & ","
                    ' OleDb binds ? marks by position, so STOCK_ID must be added before STOCK_NOTE
                    ' below.
                    SQL = SQL & "?,"
                    SQL = SQL & "?,"
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ","
                    ' This closing quote and the opening one on the next line make '', an empty
                    ' DATA_NOTE; the price and quantity fields are all written as 0.00.
                    SQL = SQL & Format(0, "##0.00") & ",'"
                    SQL = SQL & "',"
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ")"
                    資料庫 = New OleDb.OleDbCommand(SQL, DataDB)
                    資料庫.Parameters.AddWithValue("STOCK_ID", Trim(股票代號))
                    資料庫.Parameters.AddWithValue("STOCK_NOTE", Trim(查詢股票名稱))
                    資料庫.ExecuteNonQuery()
                End If
            Next
            主畫面_股票通.投資組合顯示.Visible = True
            主畫面_股票通.投資組合代號.Text = Trim(Str(投資組合.SelectedIndex + 1))
            主畫面_股票通.投資組合框.SelectedIndex = 投資組合.SelectedIndex
            主畫面_股票通.LoadStockList(投資組合.SelectedIndex + 1, 0)
            ' By now the main form shows this portfolio, reloaded by LoadStockList with 0 in place
            ' of a MAKE_NO.
            MsgBox("股票資料加入完成!", vbInformation)
            Me.Close() : Me.Dispose()
        End If
    End Sub

    Private Sub 存入離開_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 存入離開.GotFocus

    End Sub

    Private Sub 股票資料_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票資料.GotFocus
        ' Grey text is the sample; the first focus clears it and turns the text black, which the
        ' save click takes as real input.
        If 股票資料.ForeColor <> Color.Black Then
            股票資料.Text = ""
            股票資料.ForeColor = Color.Black
        End If
    End Sub

    Private Sub 股票資料_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票資料.TextChanged

    End Sub

    Private Sub 投資組合_批次加入股票_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each title comes from GetSystemSet with a default name, and two spaces are added after
        ' it.
        Dim 投資組合1, 投資組合2, 投資組合3, 投資組合4, 投資組合5 As String
        投資組合1 = GetSystemSet("投資組合1標題", "投資組合1") & "  "
        投資組合2 = GetSystemSet("投資組合2標題", "投資組合2") & "  "
        投資組合3 = GetSystemSet("投資組合3標題", "投資組合3") & "  "
        投資組合4 = GetSystemSet("投資組合4標題", "投資組合4") & "  "
        投資組合5 = GetSystemSet("投資組合5標題", "投資組合5") & "  "

        ' All eight portfolios are listed, so SelectedIndex + 1 is always 1 to 8.
        Me.投資組合.Items.Clear()
        Me.投資組合.Items.Add(投資組合1)
        Me.投資組合.Items.Add(投資組合2)
        Me.投資組合.Items.Add(投資組合3)
        Me.投資組合.Items.Add(投資組合4)
        Me.投資組合.Items.Add(投資組合5)
        Me.投資組合.Items.Add(GetSystemSet("投資組合6標題", "投資組合6") & "  ")
        Me.投資組合.Items.Add(GetSystemSet("投資組合7標題", "投資組合7") & "  ")
        ' The list is filled before the selection is set from the main form's 投資組合代號, e.g. "3"
        ' selects index 2.
        Me.投資組合.Items.Add(GetSystemSet("投資組合8標題", "投資組合8") & "  ")
        投資組合.SelectedIndex = 0
        投資組合.SelectedIndex = CVal(主畫面_股票通.投資組合代號.Text) - 1

    End Sub

End Class
