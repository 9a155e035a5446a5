' Records one stock transaction (a buy, sale, rights or dividend entry) as a new STOCK_DATA row
' through the connection DataDB. Focus handlers reformat each field's text, and 交易金額計算 derives the
' amount, fee and tax from it. Leaving the stock code box resolves the code against STOCK_ID_DATA.
' The buy lot and its remaining shares are picked in 股票管理_股票結餘庫存視窗. Picker dialogs hand back
' results through variables declared outside this class, such as 股票代號傳回 and 買進單號傳回, which are read
' right after ShowDialog returns. Both save buttons validate, insert, and then have 股票管理_股票買賣管理
' reload that stock's master and detail.
Imports System.Data.OleDb

Public Class 股票管理_股票買賣新增視窗

    Private Sub 交易日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易日期.GotFocus
        交易日期.SelectAll()
    End Sub

    Private Sub 股票代號_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.GotFocus
        On Error Resume Next
        股票代號.ImeMode = Windows.Forms.ImeMode.OnHalf
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.LostFocus
        ' Any failing statement below is skipped and the handler carries on with the next one, so
        ' a failed lookup leaves the fields as they stand instead of raising.
        On Error Resume Next

        買進單號.Text = ""
        庫存股數.Text = "0"

        ' The buy lot and remaining shares are cleared before this exit, so changing or blanking
        ' the code never keeps a lot picked for another stock.
        If Trim(股票代號.Text) = "" Then Exit Sub

        ' The typed text is matched as a substring of either the code or the name, so "23" matches
        ' every code or name containing 23; the count decides which of the three branches below
        ' runs.
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
        Dim dbscom As New OleDb.OleDbCommand(SQL, DataDB)
        dbscom.Parameters.AddWithValue("?", "%" + Trim(股票代號.Text) + "%")
        dbscom.Parameters.AddWithValue("?", "%" + Trim(股票代號.Text) + "%")
        Dim dbsdr As OleDb.OleDbDataReader = dbscom.ExecuteReader
        If dbsdr.Read() Then
            Dim ACOUNT As Integer
            ACOUNT = dbsdr("ACOUNT")
            ' The count reader is closed before a second command runs on the same connection.
            dbsdr.Close()
            SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
            dbscom = New OleDbCommand(SQL, DataDB)
            dbscom.Parameters.AddWithValue("?", "%" + Trim(股票代號.Text) + "%")
            dbscom.Parameters.AddWithValue("?", "%" + Trim(股票代號.Text) + "%")
            dbsdr = dbscom.ExecuteReader
            ' Exactly one match is taken directly, and the stored code and name replace whatever
            ' partial text was typed.
            If ACOUNT = 1 Then
                If dbsdr.Read() Then
                    股票代號.Text = Trim(dbsdr("STOCK_ID"))
                    股票名稱.Text = Trim(dbsdr("STOCK_NOTE"))
                End If
                dbsdr.Close()
            ElseIf ACOUNT > 0 Then
                ' With several matches, an exact code match still wins without a dialog; only when
                ' the text is not an exact code does the picker open, seeded with that text.
                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                dbscom = New OleDbCommand(SQL, DataDB)
                dbscom.Parameters.AddWithValue("?", Trim(股票代號.Text))
                dbsdr = dbscom.ExecuteReader
                If dbsdr.Read() Then
                    股票代號.Text = Trim(dbsdr("STOCK_ID"))
                    股票名稱.Text = Trim(dbsdr("STOCK_NOTE"))
                    dbsdr.Close()
                    Exit Sub
                End If
                dbsdr.Close()
                視窗管理_股票代碼視窗.查詢條件.Text = Trim(股票代號.Text)
                視窗管理_股票代碼視窗.ShowDialog()

                ' A blank return from the picker keeps the typed text, so the code box is left
                ' unresolved and the name is not updated.
                If Trim(股票代號傳回) <> "" Then
                    股票代號.Text = Trim(股票代號傳回)
                    股票名稱.Text = Trim(股票名稱傳回)
                End If
                股票代號.Focus()
                dbsdr.Close()
            Else
                dbsdr.Close()
            End If
        Else
            dbsdr.Close()
        End If
    End Sub

    Private Sub 股票代號_MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.MarginChanged

    End Sub

    Private Sub 股票代號_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 股票代號.MaskInputRejected

    End Sub

    Private Sub 交易單價_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        交易單價.SelectAll()
    End Sub

    Private Sub 交易單價_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        交易單價.Text = Format(CVal(交易單價.Text), "#,##0.00")
        交易金額計算()
    End Sub


    Private Sub 交易單價_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)

    End Sub

    Private Sub 交易股數_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易股數.GotFocus
        交易股數.SelectAll()
    End Sub

    ''' <summary>
    ''' The share count is reformatted as a whole number with thousands separators. For a sale it is
    ''' shown in red when it exceeds the remaining shares of the chosen lot; for example, 1,500
    ''' against a balance of 1,000 turns red. This is only a warning, and the save buttons enforce
    ''' the same limit.
    ''' </summary>
    Private Sub 交易股數_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易股數.LostFocus
        交易股數.Text = Format(CVal(交易股數.Text), "#,##0")

        If Trim(交易類別.Text) = "賣出" Then
            If CVal(交易股數.Text) > CVal(庫存股數.Text) Then
                交易股數.ForeColor = Color.Red
            Else
                交易股數.ForeColor = Color.Black
            End If
        Else
            交易股數.ForeColor = Color.Black
        End If

        交易金額計算()
    End Sub

    Private Sub 交易股數_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 交易股數.MaskInputRejected

    End Sub

    Private Sub 手續費_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 手續費.GotFocus
        手續費.SelectAll()
    End Sub

    ''' <summary>
    ''' The fee can be typed over by hand, but the next 交易金額計算 run, from leaving the price or share
    ''' box, replaces it for a buy or sale.
    ''' </summary>
    Private Sub 手續費_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 手續費.LostFocus
        手續費.Text = Format(CVal(手續費.Text), "#,##0")
    End Sub

    Private Sub 手續費_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 手續費.MaskInputRejected

    End Sub

    Private Sub 備註說明_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 備註說明.GotFocus
        On Error Resume Next
        備註說明.ImeMode = Windows.Forms.ImeMode.OnHalf
        備註說明.SelectAll()
    End Sub

    Private Sub 備註說明_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 備註說明.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Opens the code picker seeded with the current text; the code and name change only when the
    ''' picker returns a non-blank code.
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
    ''' Saves the entry and clears the form for the next one. The transaction type and date are
    ''' kept, so a run of same-day entries only needs the stock and figures. This body and
    ''' 存入離開_Click build the same row, so a change to one must be made to the other.
    ''' </summary>
    Private Sub 新增下筆_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增下筆.Click
        ' Sales and dividends must point to a buy lot, whose number is written to OUT_SLIPNO.
        If (Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息") And Trim(買進單號.Text) = "" Then
            MsgBox("股票" + Trim(交易類別.Text) + "時需指定買進單號!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The remaining-shares figure comes from the lot picker, and 0 when no lot is chosen, so a
        ' sale can never exceed the chosen lot's balance.
        If CVal(交易股數.Text) > CVal(庫存股數.Text) And Trim(交易類別.Text) = "賣出" Then
            MsgBox("賣出的股數不可大於庫存剩於股數!", MsgBoxStyle.Information)
            交易股數.Focus()
            Exit Sub
        End If

        Dim INOUTSLIPNO As String
        ' The new slip number is also passed to LoadStockDetail after the insert.
        INOUTSLIPNO = GetStockSlipno()
        Dim BUYSLIPNO As String = ""

        ' For a buy or rights entry the share count goes into IN_QUANTY and OUT_QUANTY is 0; the
        ' sale branch below swaps them.
        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            SQL = "INSERT INTO STOCK_DATA " & _
                        "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                   "VALUES ("

            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            ' Numbers are written into the SQL text with Str$, which always uses a period as the
            ' decimal point, whatever the locale; for example, 12.5 becomes " 12.5". Only the text
            ' columns use ? placeholders.
            SQL = SQL + Str$(CVal(交易單價.Text)) + ","
            SQL = SQL + Str$(CVal(交易股數.Text)) + ","
            SQL = SQL + "0,"
            SQL = SQL + Str$(CVal(手續費.Text)) + ","
            SQL = SQL + Str$(CVal(交易金額.Text)) + ","
            ' NOW_PRICE is always stored as 0 from this window.
            SQL = SQL + Str$(0) + ","
            SQL = SQL + Str$(CVal(交易稅.Text)) + ","
            SQL = SQL + "?,"

            SQL = SQL + "?)"
        End If

        If Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息" Then
            SQL = "INSERT INTO STOCK_DATA " & _
                   "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                   "VALUES ("

            SQL = "INSERT INTO STOCK_DATA " & _
                 "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                   "VALUES ("

            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + Str$(CVal(交易單價.Text)) + ","
            SQL = SQL + "0,"
            SQL = SQL + Str$(CVal(交易股數.Text)) + ","
            SQL = SQL + Str$(CVal(手續費.Text)) + ","
            SQL = SQL + Str$(CVal(交易金額.Text)) + ","
            SQL = SQL + Str$(0) + ","
            SQL = SQL + Str$(CVal(交易稅.Text)) + ","
            SQL = SQL + "?,"
            SQL = SQL + "?)"
            ' Only sales and dividends carry a buy lot; a buy or rights row gets an empty
            ' OUT_SLIPNO.
            BUYSLIPNO = Trim(買進單號.Text)
        End If

        ' OleDb binds ? placeholders by position, so these seven values must stay in the order the
        ' placeholders appear: slip, date, type, code, name, memo, then buy lot. The numeric
        ' columns in between are inline and take no parameter.
        Dim dbcom As New OleDb.OleDbCommand(SQL, DataDB)
        dbcom.Parameters.AddWithValue("?", Trim(INOUTSLIPNO))
        dbcom.Parameters.AddWithValue("?", Trim(交易日期.Text))
        dbcom.Parameters.AddWithValue("?", Trim(交易類別.Text))
        dbcom.Parameters.AddWithValue("?", Trim(股票代號.Text))
        dbcom.Parameters.AddWithValue("?", Trim(股票名稱.Text))
        dbcom.Parameters.AddWithValue("?", Trim(備註說明.Text))
        dbcom.Parameters.AddWithValue("?", BUYSLIPNO)
        dbcom.ExecuteNonQuery()

        股票管理_股票買賣管理.LoadStockMaster(Trim(股票代號.Text))
        股票管理_股票買賣管理.LoadStockDetail(Trim(股票代號.Text), Trim(INOUTSLIPNO))

        股票代號.Text = ""
        股票名稱.Text = ""
        買進單號.Text = ""
        交易單價.Text = "0.00"
        交易股數.Text = "0"
        交易金額.Text = ""
        手續費.Text = "0"
        交易稅.Text = "0"
        備註說明.Text = ""
        股票代號.Focus()
    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 股票管理_股票買賣新增視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter is 13, the carriage-return code, so pressing Enter moves to the next field as
        ' Tab would.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")
    End Sub

    ''' <summary>
    ''' Selecting index 0 raises SelectedIndexChanged, so the form opens laid out for a buy, with
    ''' the tax and lot fields hidden.
    ''' </summary>
    Private Sub 股票管理_股票買賣新增視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        交易類別.Items.Clear()
        交易類別.Items.Add("買進")
        交易類別.Items.Add("賣出")
        交易類別.Items.Add("除權")
        交易類別.Items.Add("除息")
        交易類別.SelectedIndex = 0
        交易日期.Text = GetNowDate()
    End Sub

    ''' <summary>
    ''' Amount is shares times price, rounded to a whole number by the format. For example, 1,000
    ''' shares at 25.50 give 25,500. The fee and tax are then computed from that rounded amount
    ''' text, not from the raw product. For rights and dividend entries, only the amount is
    ''' rewritten, so a rights entry with its price disabled gets shares times whatever price is
    ''' still shown.
    ''' </summary>
    Sub 交易金額計算()
        交易金額.Text = Format(CVal(交易股數.Text) * CVal(交易單價.Text), "#,##0")
        If Trim(交易類別.Text) = "買進" Then 手續費.Text = Format(CVal(交易金額.Text) * 股票買進手續費比率, "#,##0")
        If Trim(交易類別.Text) = "賣出" Then
            手續費.Text = Format(CVal(交易金額.Text) * 股票賣出手續費比率, "#,##0")
            交易稅.Text = Format(CVal(交易金額.Text) * 股票賣出交易稅比率, "#,##0")
        End If
        ' A fee below 20 is raised to 20 for a buy or a sale; rights and dividends compute no fee.
        If (Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "賣出") And CVal(手續費.Text) < 20 Then 手續費.Text = "20"
    End Sub

    ''' <summary>
    ''' Buys and rights issues need neither tax, buy lot nor remaining shares. Clearing the shares
    ''' keeps a stale value from passing the sale check later, and clearing the tax keeps a sale's
    ''' tax off the row.
    ''' </summary>
    Private Sub 交易類別_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易類別.SelectedIndexChanged
        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            交易稅顯示.Visible = False : 交易稅.Visible = False
            買進單號標題.Visible = False : 買進單號.Visible = False : 買進單號倒三角.Visible = False
            庫存股數.Visible = False : 庫存股數.Visible = False : 庫存股數.Text = "0" : 庫存股數標題.Visible = False
            買進單號.Text = "" : 交易稅.Text = "0"
        Else
            交易稅顯示.Visible = True : 交易稅.Visible = True
            買進單號標題.Visible = True : 買進單號.Visible = True : 買進單號倒三角.Visible = True
            庫存股數標題.Visible = True : 庫存股數.Visible = True
        End If
        交易單價.Enabled = True : 交易股數.Enabled = True : 交易金額.Enabled = True
        ' A rights entry leaves only the share count editable among price, shares and amount.
        If Trim(交易類別.Text) = "除權" Then
            交易單價.Enabled = False : 交易金額.Enabled = False
        End If

        ' A dividend entry leaves only the amount editable, and the amount's own focus handler
        ' reformats it without rerunning the fee calculation.
        If Trim(交易類別.Text) = "除息" Then
            交易單價.Enabled = False : 交易股數.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Performs the same checks and insert as 新增下筆_Click, then closes the window instead of
    ''' clearing it.
    ''' </summary>
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        If (Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息") And Trim(買進單號.Text) = "" Then
            MsgBox("股票" + Trim(交易類別.Text) + "時需指定買進單號!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If CVal(交易股數.Text) > CVal(庫存股數.Text) And Trim(交易類別.Text) = "賣出" Then
            MsgBox("賣出的股數不可大於庫存剩於股數!", MsgBoxStyle.Information)
            交易股數.Focus()
            Exit Sub
        End If

        Dim INOUTSLIPNO As String
        INOUTSLIPNO = GetStockSlipno()
        Dim BUYSLIPNO As String = ""

        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            SQL = "INSERT INTO STOCK_DATA " & _
                        "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                   "VALUES ("

            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + Str$(CVal(交易單價.Text)) + ","
            SQL = SQL + Str$(CVal(交易股數.Text)) + ","
            SQL = SQL + "0,"
            SQL = SQL + Str$(CVal(手續費.Text)) + ","
            SQL = SQL + Str$(CVal(交易金額.Text)) + ","
            SQL = SQL + Str$(0) + ","
            SQL = SQL + Str$(CVal(交易稅.Text)) + ","
            SQL = SQL + "?,"

            SQL = SQL + "?)"
        End If

        If Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息" Then
            SQL = "INSERT INTO STOCK_DATA " & _
                  "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                  "VALUES ("

            SQL = "INSERT INTO STOCK_DATA " & _
                 "(INOUT_SLIPNO,INOUT_DATE,STOCK_CLASS,STOCK_ID,STOCK_NOTE,INOUT_PRICE,IN_QUANTY,OUT_QUANTY,INOUT_CHARGE,INOUT_MOUNT,NOW_PRICE,OUT_TAX,STOCK_MEMO,OUT_SLIPNO) " & _
                   "VALUES ("

            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + Str$(CVal(交易單價.Text)) + ","
            SQL = SQL + "0,"
            SQL = SQL + Str$(CVal(交易股數.Text)) + ","
            SQL = SQL + Str$(CVal(手續費.Text)) + ","
            SQL = SQL + Str$(CVal(交易金額.Text)) + ","
            SQL = SQL + Str$(0) + ","
            SQL = SQL + Str$(CVal(交易稅.Text)) + ","
            SQL = SQL + "?,"
            SQL = SQL + "?)"
            BUYSLIPNO = Trim(買進單號.Text)
        End If

        Dim dbcom As New OleDb.OleDbCommand(SQL, DataDB)
        dbcom.Parameters.AddWithValue("?", Trim(INOUTSLIPNO))
        dbcom.Parameters.AddWithValue("?", Trim(交易日期.Text))
        dbcom.Parameters.AddWithValue("?", Trim(交易類別.Text))
        dbcom.Parameters.AddWithValue("?", Trim(股票代號.Text))
        dbcom.Parameters.AddWithValue("?", Trim(股票名稱.Text))
        dbcom.Parameters.AddWithValue("?", Trim(備註說明.Text))
        dbcom.Parameters.AddWithValue("?", BUYSLIPNO)
        dbcom.ExecuteNonQuery()

        股票管理_股票買賣管理.LoadStockMaster(Trim(股票代號.Text))
        股票管理_股票買賣管理.LoadStockDetail(Trim(股票代號.Text), Trim(INOUTSLIPNO))
        ' The window is closed and disposed only after the management window has reloaded.
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' A lot can only be looked up once a stock code is filled in. The balance window is seeded
    ''' with the code and name, and on return the lot number and its remaining shares are filled in
    ''' together. A blank return leaves the previous lot in place.
    ''' </summary>
    Private Sub 買進單號倒三角_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進單號倒三角.Click
        If Trim(股票代號.Text) = "" Then
            MsgBox("您尚未輸入股票代號資料!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        End If

        股票管理_股票結餘庫存視窗.股票代號.Text = Trim(股票代號.Text)
        股票管理_股票結餘庫存視窗.股票名稱.Text = Trim(股票名稱.Text)

        股票管理_股票結餘庫存視窗.ShowDialog()

        If Trim(買進單號傳回) <> "" Then
            買進單號.Text = Trim(買進單號傳回)
            庫存股數.Text = Format(庫存結餘數量傳回, "#,##0")
        End If
        買進單號.Focus()
    End Sub

    ''' <summary>
    ''' F2 in the lot box runs the same lookup as the dropdown button.
    ''' </summary>
    Private Sub 買進單號_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 買進單號.KeyDown
        If e.KeyCode = Keys.F2 Then
            If Trim(股票代號.Text) = "" Then
                MsgBox("您尚未輸入股票代號資料!", MsgBoxStyle.Information)
                股票代號.Focus()
                Exit Sub
            End If

            股票管理_股票結餘庫存視窗.股票代號.Text = Trim(股票代號.Text)
            股票管理_股票結餘庫存視窗.股票名稱.Text = Trim(股票名稱.Text)

            股票管理_股票結餘庫存視窗.ShowDialog()

            If Trim(買進單號傳回) <> "" Then
                買進單號.Text = Trim(買進單號傳回)
                庫存股數.Text = Format(庫存結餘數量傳回, "#,##0")
            End If
            買進單號.Focus()
        End If

    End Sub

    Private Sub 買進單號_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles 買進單號.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub 買進單號_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 買進單號.KeyUp

    End Sub

    Private Sub 買進單號_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 買進單號.LostFocus
        ' Leaving the lot box empty resets the remaining shares to 0, so a sale without a lot is
        ' stopped by the lot check before the quantity check.
        If Trim(買進單號.Text) = "" Then 庫存股數.Text = "0"
    End Sub

    Private Sub 買進單號_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 買進單號.MaskInputRejected

    End Sub

    ''' <summary>
    ''' The slip number is built from two parts joined as text. The first is the product of year,
    ''' month and day; for example, month 3 and day 4 contribute a factor of 12. The second is
    ''' StrLeft of the time-of-day tick string with 6, multiplied by 7. Trim removes the leading
    ''' space that Str gives positive numbers.
    ''' </summary>
    Function GetStockSlipno() As String
        Dim SlipBase As Double
        SlipBase = DateTime.Now.Year * DateTime.Now.Month * DateTime.Now.Day
        GetStockSlipno = Trim(Str(SlipBase)) + Trim(Str(CVal(StrLeft(TimeOfDay.Ticks.ToString, 6)) * 7))
    End Function

    ''' <summary>
    ''' This is the handler bound to the price box: it formats the price to two decimals and then
    ''' recomputes the amount, fee and tax from it.
    ''' </summary>
    Private Sub 交易單價_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易單價.LostFocus
        交易單價.Text = Format(CVal(交易單價.Text), "#,##0.00")
        交易金額計算()
    End Sub

    Private Sub 交易單價_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易單價.TextChanged

    End Sub

    Private Sub 交易金額_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易金額.GotFocus
        交易金額.SelectAll()
    End Sub

    ''' <summary>
    ''' A hand-typed amount is only reformatted here; the fee and tax keep their earlier values
    ''' until the price or shares are left again, which recomputes the amount from them.
    ''' </summary>
    Private Sub 交易金額_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易金額.LostFocus
        交易金額.Text = Format(CVal(交易金額.Text), "#,##0")
    End Sub

    Private Sub 交易金額_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 交易金額.MaskInputRejected

    End Sub
End Class
