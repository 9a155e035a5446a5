' This form adds one stock entry to a portfolio in the STOCK_POTRFOLIO table, using the shared
' DataDB connection and the shared SQL string. When the code box loses focus, the typed text is
' matched against STOCK_ID_DATA and may open the lookup dialog 視窗管理_股票代碼視窗, which hands its choice
' back through 股票代號傳回 and 股票名稱傳回. Price and quantity boxes reformat their numbers when left. Both
' save buttons run the same steps: validate, reject a code already in the same portfolio (DATA_NO
' from 投資組合代號), take the next MAKE_NO, insert, and refresh the main screen. 存入離開 then closes the
' window, while 新增下筆 clears the fields for another entry.
Imports System.Data.OleDb
Public Class 投資組合_股票新增視窗

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Close hides the form and Dispose releases it, so it cannot be shown again after this.
        Close() : Dispose()
    End Sub


    Private Sub 投資組合_股票新增視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Compares the typed character code with Keys.Enter (13), so pressing Enter acts like Tab
        ' and moves to the next control.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")

    End Sub

    Private Sub 投資組合_股票新增視窗_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' F2 opens the lookup dialog modally. A blank return means nothing was picked, and the
        ' current code and name are then kept.
        If e.KeyCode = Keys.F2 Then
            視窗管理_股票代碼視窗.ShowDialog()
            If Trim(股票代號傳回) <> "" Then
                股票代號.Text = Trim(股票代號傳回)
                股票名稱.Text = Trim(股票名稱傳回)
            End If
            股票代號.Focus()
            股票代號.SelectAll()
        End If
    End Sub

    Private Sub 投資組合_股票新增視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub 股票代號_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.Enter
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.GotFocus
        ' Errors from setting ImeMode are ignored, so entering the box is never interrupted.
        On Error Resume Next
        股票代號.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub


    Private Sub 股票代號_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.LostFocus
        Dim MYC As OleDbCommand
        Dim DR As OleDbDataReader
        Dim ACOUNT As Integer

        ' An empty code skips both the lookup and the check for other portfolios.
        If Trim(股票代號.Text) = "" Then Exit Sub

        ' Counts rows whose code or name contains the input, e.g. "23" matches both "2330" and
        ' "1234". OleDb parameters are positional, so the same value is added once for each "?".
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", "%" & Trim(股票代號.Text) & "%")
        MYC.Parameters.AddWithValue("?", "%" & Trim(股票代號.Text) & "%")
        DR = MYC.ExecuteReader
        If DR.Read Then
            ACOUNT = DR("ACOUNT")
            DR.Close()
            SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
            MYC = New OleDbCommand(SQL, DataDB)
            MYC.Parameters.AddWithValue("?", "%" & Trim(股票代號.Text) & "%")
            MYC.Parameters.AddWithValue("?", "%" & Trim(股票代號.Text) & "%")
            DR = MYC.ExecuteReader
            ' With exactly one match, that row's code and name replace the input, so a partial
            ' entry such as "233" becomes the full code.
            If ACOUNT = 1 Then
                If DR.Read Then
                    股票代號.Text = Trim(DR("STOCK_ID"))
                    股票名稱.Text = Trim(DR("STOCK_NOTE"))
                End If
                DR.Close()
            Else
                ' With several matches, an exact code match wins and returns at once. That path
                ' skips the check against other portfolios at the end.
                If ACOUNT > 0 Then
                    DR.Close()
                    SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                    MYC = New OleDbCommand(SQL, DataDB)
                    MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
                    DR = MYC.ExecuteReader
                    If DR.Read Then
                        股票代號.Text = Trim(DR("STOCK_ID"))
                        股票名稱.Text = Trim(DR("STOCK_NOTE"))
                        DR.Close()
                        Exit Sub
                    End If
                    DR.Close()
                End If
                ' When there is no exact match, the lookup dialog opens pre-filled with the input.
                ' On Error Resume Next stays in force for the rest of this procedure.
                If ACOUNT > 0 Then
                    On Error Resume Next
                    視窗管理_股票代碼視窗.查詢條件.Text = Trim(股票代號.Text)
                    視窗管理_股票代碼視窗.ShowDialog()
                    If Trim(股票代號傳回) <> "" Then
                        股票代號.Text = Trim(股票代號傳回)
                        股票名稱.Text = Trim(股票名稱傳回)
                    End If
                    股票代號.Focus()
                End If
                ' With zero matches, this closes the reader opened for the second query, and the
                ' code is left as typed.
                DR.Close()
            End If
        Else
            DR.Close()
        End If

        ' This only warns and does not block. It names the portfolio of the first row found with
        ' this code, whose title comes from the system setting "投資組合" + DATA_NO + "標題", with
        ' "投資組合1" as the default. Trim removes the leading space that Str adds to positive
        ' numbers.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE STOCK_ID = ?"
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
        DR = MYC.ExecuteReader
        If DR.Read Then
            MsgBox("訊息提示：股票代號 " & Trim(股票代號.Text) & " 已在投資組合 " & Trim(GetSystemSet("投資組合" & Trim(Str(DR("DATA_NO"))) & "標題", "投資組合1")) & " 中建立過此股票代碼資料!", MsgBoxStyle.Information)
            DR.Close()
            Exit Sub
        End If
        DR.Close()
    End Sub

    Private Sub 股票代號_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.TextChanged

    End Sub

    Private Sub 股票名稱_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票名稱.Enter
        股票名稱.SelectAll()
    End Sub

    Private Sub 股票名稱_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票名稱.GotFocus
        On Error Resume Next
        股票名稱.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub


    Private Sub 股票名稱_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票名稱.TextChanged

    End Sub


    Private Sub 滿足點_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 滿足點.Enter
        滿足點.SelectAll()
    End Sub

    ''' <summary>
    ''' Reformats the value from CVal with thousands separators and two decimals, e.g. 1234.5 shows
    ''' as "1,234.50".
    ''' </summary>
    Private Sub 滿足點_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 滿足點.LostFocus
        滿足點.Text = Format(CVal(滿足點.Text), "#,##0.00")
    End Sub

    Private Sub 滿足點_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 滿足點.TextChanged

    End Sub

    Private Sub 停損點_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停損點.Enter
        停損點.SelectAll()
    End Sub

    Private Sub 停損點_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停損點.LostFocus
        停損點.Text = Format(CVal(停損點.Text), "#,##0.00")
    End Sub

    Private Sub 停損點_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停損點.TextChanged

    End Sub

    Private Sub 買進股價_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股價.Enter
        買進股價.SelectAll()
    End Sub

    Private Sub 買進股價_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股價.LostFocus
        買進股價.Text = Format(CVal(買進股價.Text), "#,##0.00")
    End Sub

    Private Sub 買進股價_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股價.TextChanged

    End Sub

    Private Sub 買進股數_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股數.Enter
        買進股數.SelectAll()
    End Sub

    ''' <summary>
    ''' A share count shows with no decimals, e.g. 1500 becomes "1,500".
    ''' </summary>
    Private Sub 買進股數_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股數.LostFocus
        買進股數.Text = Format(CVal(買進股數.Text), "#,##0")
    End Sub

    Private Sub 買進股數_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進股數.TextChanged

    End Sub

    Private Sub 摘要說明_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 摘要說明.Enter
        摘要說明.SelectAll()
    End Sub

    Private Sub 摘要說明_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 摘要說明.GotFocus
        On Error Resume Next
        摘要說明.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub


    Private Sub 摘要說明_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 摘要說明.TextChanged

    End Sub


    ''' <summary>
    ''' Works like F2, but first passes the current code to the dialog as its query text.
    ''' </summary>
    Private Sub 股票代號倒三角_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號倒三角.Click
        視窗管理_股票代碼視窗.查詢條件.Text = Trim(股票代號.Text)
        視窗管理_股票代碼視窗.ShowDialog()
        If Trim(股票代號傳回) <> "" Then
            股票代號.Text = Trim(股票代號傳回)
            股票名稱.Text = Trim(股票名稱傳回)
        End If
        股票代號.Focus()
    End Sub

    ''' <summary>
    ''' Saves the entry and closes the window. The checks run in order, and each one stops the save
    ''' with a message.
    ''' </summary>
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        Dim MYC As OleDbCommand
        Dim DR As OleDbDataReader
        Dim DS_SUM As Long

        If Trim(股票代號.Text) = "" Then
            MsgBox("股票代號不可為空白!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        End If
        If Trim(股票名稱.Text) = "" Then
            MsgBox("股票名稱不可為空白!", MsgBoxStyle.Information)
            股票名稱.Focus()
            Exit Sub
        End If


        ' The duplicate check is per portfolio, so the same code may exist in another portfolio.
        ' 投資組合代號 is joined into the SQL as text, so it must hold a number.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE STOCK_ID = ? AND DATA_NO = " & Trim(投資組合代號.Text)
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
        DR = MYC.ExecuteReader
        If DR.Read Then
            MsgBox("股票代號 " & Trim(股票代號.Text) & " 已存在於此投資組合中,您不可以建立相同的股票代號在同一個投資組合!", MsgBoxStyle.Information)
            DR.Close()
            Exit Sub
        End If
        DR.Close()

        ' The next MAKE_NO is the highest value in the whole table plus one, across all
        ' portfolios, e.g. 41 gives 42. An empty table starts at 1.
        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO DESC"
        MYC = New OleDbCommand(SQL, DataDB)
        DR = MYC.ExecuteReader
        If DR.Read Then
            DS_SUM = DR("MAKE_NO") + 1
        Else
            DS_SUM = 1
        End If
        DR.Close()

        ' NOW_PRICE and STOCK_QUANTY start at 0. DN_PRICE takes the stop-loss value (停損點) and
        ' UP_PRICE the target value (滿足點). The "##0.00" pattern has no thousands separator, so no
        ' display commas reach the SQL. The three "?" are filled in order: code, name, note.
        SQL = "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE,NOW_PRICE,DN_PRICE,UP_PRICE,DATA_NOTE,STOCK_QUANTY,IN_PRICE,IN_QUANTY) VALUES ("
        SQL = SQL & Str(CVal(投資組合代號.Text)) & ","
        SQL = SQL & Str(DS_SUM) & ","
        SQL = SQL & "?,"
        SQL = SQL & "?,"
        SQL = SQL & Format(0, "##0.00") & ","
        SQL = SQL & Format(CVal(停損點.Text), "##0.00") & ","
        SQL = SQL & Format(CVal(滿足點.Text), "##0.00") & ","
        SQL = SQL & "?,"
        SQL = SQL & Format(0, "##0.00") & ","
        SQL = SQL & Format(CVal(買進股價.Text), "##0.00") & ","
        SQL = SQL & Format(CVal(買進股數.Text), "##0.00") & ")"
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
        MYC.Parameters.AddWithValue("?", Trim(股票名稱.Text))
        MYC.Parameters.AddWithValue("?", Trim(摘要說明.Text))
        ' After the insert, the main screen reloads the portfolio list with the new MAKE_NO and
        ' loads price data for the saved code.
        MYC.ExecuteNonQuery()
        主畫面_股票通.LoadStockList(CInt(CVal(投資組合代號.Text)), DS_SUM)
        主畫面_股票通.LoadStockPriceData(Trim(股票代號.Text))
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the same validation and insert as 存入離開, but keeps the window open for the next stock.
    ''' </summary>
    Private Sub 新增下筆_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增下筆.Click
        Dim MYC As OleDbCommand
        Dim DR As OleDbDataReader
        Dim DS_SUM As Long

        If Trim(股票代號.Text) = "" Then
            MsgBox("股票代號不可為空白!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        End If

        If Trim(股票名稱.Text) = "" Then
            MsgBox("股票名稱不可為空白!", MsgBoxStyle.Information)
            股票名稱.Focus()
            Exit Sub
        End If

        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE STOCK_ID = ? AND DATA_NO = " & Trim(投資組合代號.Text)
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
        DR = MYC.ExecuteReader
        If DR.Read Then
            MsgBox("股票代號 " & Trim(股票代號.Text) & " 已存在於此投資組合中,您不可以建立相同的股票代號在同一個投資組合!", MsgBoxStyle.Information)
            DR.Close()
            Exit Sub
        End If
        DR.Close()

        ' The MAKE_NO rule matches the save-and-close path: the table-wide maximum plus one.
        SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO DESC"
        MYC = New OleDbCommand(SQL, DataDB)
        DR = MYC.ExecuteReader
        If DR.Read Then
            DS_SUM = DR("MAKE_NO") + 1
        Else
            DS_SUM = 1
        End If
        DR.Close()

        SQL = "INSERT INTO STOCK_POTRFOLIO (DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE,NOW_PRICE,DN_PRICE,UP_PRICE,DATA_NOTE,STOCK_QUANTY,IN_PRICE,IN_QUANTY) VALUES ("
        SQL = SQL & Str(CVal(投資組合代號.Text)) & ","
        SQL = SQL & Str(DS_SUM) & ","
        SQL = SQL & "?,"
        SQL = SQL & "?,"
        SQL = SQL & Format(0, "##0.00") & ","
        SQL = SQL & Format(CVal(停損點.Text), "##0.00") & ","
        SQL = SQL & Format(CVal(滿足點.Text), "##0.00") & ","
        SQL = SQL & "?,"
        SQL = SQL & Format(0, "##0.00") & ","
        SQL = SQL & Format(CVal(買進股價.Text), "##0.00") & ","
        SQL = SQL & Format(CVal(買進股數.Text), "##0.00") & ")"
        MYC = New OleDbCommand(SQL, DataDB)
        MYC.Parameters.AddWithValue("?", Trim(股票代號.Text))
        MYC.Parameters.AddWithValue("?", Trim(股票名稱.Text))
        MYC.Parameters.AddWithValue("?", Trim(摘要說明.Text))
        ' After the refresh, the fields reset to defaults and focus returns to the code box. The
        ' quantity resets to "0.00" even though leaving that box formats it without decimals.
        MYC.ExecuteNonQuery()
        主畫面_股票通.LoadStockList(CInt(CVal(投資組合代號.Text)), DS_SUM)
        主畫面_股票通.LoadStockPriceData(Trim(股票代號.Text))
        股票代號.Text = ""
        股票名稱.Text = ""
        滿足點.Text = "0.00"
        停損點.Text = "0.00"
        買進股價.Text = "0.00"
        買進股數.Text = "0.00"
        摘要說明.Text = ""
        股票代號.Focus()
    End Sub

End Class
