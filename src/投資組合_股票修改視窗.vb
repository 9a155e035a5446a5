''' <summary>
''' Edit dialog for one stock entry in a portfolio. A code typed into 股票代號 is looked up in
''' STOCK_ID_DATA when the box loses focus. A code can also come from the picker dialog, which hands
''' back its choice through the shared values 股票代號傳回 and 股票名稱傳回. Price and quantity boxes are
''' reformatted for display whenever they are left. Saving validates the entry, rejects a changed
''' code that already exists in the portfolio, and updates the STOCK_POTRFOLIO row keyed by 投資組合代號,
''' MAKE_NO and the original code in 股票代號記錄. It then refreshes the main screen, so those three boxes
''' must already hold the row's key when the dialog is shown.
''' </summary>
Public Class 投資組合_股票修改視窗

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 投資組合_股票修改視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next field like Tab; KeyPreview lets the form see keys before
        ' its controls do.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")
    End Sub

    ''' <summary>
    ''' F2 opens the picker modally. Only a nonblank returned code replaces both boxes, so closing
    ''' the picker without a choice keeps the current entries. Focus then returns to the code box
    ''' with its text selected for retyping.
    ''' </summary>
    Private Sub 投資組合_股票修改視窗_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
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

    Private Sub 投資組合_股票修改視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub 股票代號_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.Enter
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.GotFocus
        ' Any error raised while switching the input method is ignored, so focusing the box never
        ' fails because of it.
        On Error Resume Next
        股票代號.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub

    Private Sub 股票代號_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.LostFocus
        ' A blank code skips the lookup and leaves the name box untouched.
        If Trim(股票代號.Text) = "" Then Exit Sub
        Dim SQLcmd As OleDb.OleDbCommand, SQLrd As OleDb.OleDbDataReader
        ' Both conditions are substring matches, so typing "33" matches any code or name
        ' containing "33". Only the first row the reader returns is used, and its code replaces
        ' what was typed.
        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
        SQLcmd = New OleDb.OleDbCommand(SQL, DataDB)
        SQLcmd.Parameters.AddWithValue("@p1", "%" & Trim(股票代號.Text) & "%")
        SQLcmd.Parameters.AddWithValue("@p2", "%" & Trim(股票代號.Text) & "%")
        SQLrd = SQLcmd.ExecuteReader()
        ' When nothing matches, the name is cleared but the typed code stays. Saving then stops at
        ' the empty-name check.
        If SQLrd.Read Then
            股票代號.Text = Trim(SQLrd("STOCK_ID"))
            股票名稱.Text = Trim(SQLrd("STOCK_NOTE"))
        Else
            股票名稱.Text = ""
        End If
        SQLrd.Close()
    End Sub

    Private Sub 股票代號_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.TextChanged
    End Sub

    Private Sub 股票名稱_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票名稱.Enter
        股票名稱.SelectAll()
    End Sub

    Private Sub 股票名稱_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票名稱.GotFocus
        On Error Resume Next
        股票名稱.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub

    Private Sub 股票名稱_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票名稱.TextChanged
    End Sub

    Private Sub 滿足點_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 滿足點.Enter
        滿足點.SelectAll()
    End Sub

    ''' <summary>
    ''' Display format with thousands separators and two decimals, e.g. 1234.5 shows as 1,234.50.
    ''' </summary>
    Private Sub 滿足點_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 滿足點.LostFocus
        滿足點.Text = Format(CVal(滿足點.Text), "#,##0.00")
    End Sub

    Private Sub 滿足點_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 滿足點.TextChanged
    End Sub

    Private Sub 停損點_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 停損點.Enter
        停損點.SelectAll()
    End Sub

    Private Sub 停損點_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 停損點.LostFocus
        停損點.Text = Format(CVal(停損點.Text), "#,##0.00")
    End Sub

    Private Sub 停損點_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 停損點.TextChanged
    End Sub

    Private Sub 買進股價_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股價.Enter
        買進股價.SelectAll()
    End Sub

    Private Sub 買進股價_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股價.LostFocus
        買進股價.Text = Format(CVal(買進股價.Text), "#,##0.00")
    End Sub

    Private Sub 買進股價_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股價.TextChanged
    End Sub

    Private Sub 買進股數_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股數.Enter
        買進股數.SelectAll()
    End Sub

    ''' <summary>
    ''' Share counts display as whole numbers, e.g. 1500 shows as 1,500.
    ''' </summary>
    Private Sub 買進股數_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股數.LostFocus
        買進股數.Text = Format(CVal(買進股數.Text), "#,##0")
    End Sub

    Private Sub 買進股數_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進股數.TextChanged
    End Sub

    Private Sub 摘要說明_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 摘要說明.Enter
        摘要說明.SelectAll()
    End Sub

    Private Sub 摘要說明_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 摘要說明.GotFocus
        On Error Resume Next
        摘要說明.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub

    Private Sub 摘要說明_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 摘要說明.TextChanged
    End Sub

    ''' <summary>
    ''' Seeds the picker's 查詢條件 box with the current code before opening it. A blank return leaves
    ''' the entries as they are, the same as with F2.
    ''' </summary>
    Private Sub 股票代號倒三角_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號倒三角.Click
        視窗管理_股票代碼視窗.查詢條件.Text = Trim(股票代號.Text)
        視窗管理_股票代碼視窗.ShowDialog()
        If Trim(股票代號傳回) <> "" Then
            股票代號.Text = Trim(股票代號傳回)
            股票名稱.Text = Trim(股票名稱傳回)
        End If
        股票代號.Focus()
    End Sub

    Private Sub 存入離開_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        '資料檢查
        If Trim(股票代號.Text) = "" Then
            MsgBox("股票代號不可為空白!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        ElseIf Trim(股票名稱.Text) = "" Then
            MsgBox("股票名稱不可為空白!", MsgBoxStyle.Information)
            股票名稱.Focus()
            Exit Sub
        End If
        ' The duplicate check runs only when the code differs from the original, so saving a row
        ' under its own code does not collide with itself.
        If Trim(股票代號.Text) <> Trim(股票代號記錄.Text) Then
            Dim SQLcmd As OleDb.OleDbCommand, SQLrd As OleDb.OleDbDataReader
            SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE STOCK_ID = ?" _
             & " AND DATA_NO = " & Trim(投資組合代號.Text)
            SQLcmd = New OleDb.OleDbCommand(SQL, DataDB)
            SQLcmd.Parameters.AddWithValue("@p1", Trim(股票代號.Text))
            SQLrd = SQLcmd.ExecuteReader()
            If SQLrd.Read Then
                MsgBox("股票代號 " & Trim(股票代號.Text) & " 已存在於此投資組合中,您不可以建立相同的股票代號在同一個投資組合!", MsgBoxStyle.Information)
                ' The reader is closed on both paths because the UPDATE below runs on the same
                ' DataDB connection, and an OleDb connection cannot run another command while a
                ' reader is open.
                SQLrd.Close()
                Exit Sub
            Else
                SQLrd.Close()
            End If
        End If
        Dim SQLcmd2 As OleDb.OleDbCommand
        SQL = "UPDATE STOCK_POTRFOLIO SET "
        SQL = SQL & "STOCK_ID = ?,"
        SQL = SQL & "STOCK_NOTE = ?,"
        ' Numeric columns are written as literals formatted without separators, e.g. a value of
        ' 1234.5 is written as 1234.50 rather than the displayed 1,234.50, so the SQL stays valid.
        ' Quantity is also written with two decimals.
        SQL = SQL & "DN_PRICE = " & Format(CVal(停損點.Text), "##0.00") & ","
        SQL = SQL & "UP_PRICE = " & Format(CVal(滿足點.Text), "##0.00") & ","
        SQL = SQL & "DATA_NOTE = ?,"
        SQL = SQL & "IN_PRICE = " & Format(CVal(買進股價.Text), "##0.00") & ","
        SQL = SQL & "IN_QUANTY = " & Format(CVal(買進股數.Text), "##0.00")
        ' The WHERE clause matches on the original code, not the new one, so the existing row is
        ' found even when the code was changed.
        SQL = SQL & " WHERE DATA_NO = " & 投資組合代號.Text & " AND MAKE_NO = " & MAKE_NO.Text & " AND STOCK_ID = ?"
        SQLcmd2 = New OleDb.OleDbCommand(SQL, DataDB)
        ' OleDb binds ? placeholders by position, not by name. These must be added in the order
        ' they appear in the SQL: new code, name, summary, then the original code for the WHERE
        ' clause.
        SQLcmd2.Parameters.AddWithValue("@p1", Trim(股票代號.Text))
        SQLcmd2.Parameters.AddWithValue("@p2", Trim(股票名稱.Text))
        SQLcmd2.Parameters.AddWithValue("@p3", Trim(摘要說明.Text))
        SQLcmd2.Parameters.AddWithValue("@p4", Trim(股票代號記錄.Text))
        SQLcmd2.ExecuteNonQuery()
        主畫面_股票通.LoadStockList(CInt(CVal(投資組合代號.Text)), CLng(CVal(MAKE_NO.Text)))
        If Trim(股票代號記錄.Text) <> Trim(股票代號.Text) Then
            主畫面_股票通.LoadStockPriceData(Trim(股票代號.Text))
        End If
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 投資組合_股票修改視窗_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub
End Class
