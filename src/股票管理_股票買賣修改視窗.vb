''' <summary>
''' Edits one existing STOCK_DATA row, found by the slip number in 交易單號記錄, as a 買進, 賣出, 除權 or 除息
''' transaction. Focus-loss handlers normalize each field, and 交易金額計算 derives amount, fee and tax
''' from shares and price. 賣出 and 除息 rows must point at a buy lot in 買進單號, which is chosen through
''' 股票管理_股票結餘庫存視窗. 計算庫存數量 reloads that lot's remaining shares whenever the form activates or the lot
''' field loses focus. 存入離開 checks the input, runs one UPDATE over the shared DataDB connection and
''' then reloads the lists on 股票管理_股票買賣管理; dialog results come back through shared variables such as
''' 股票代號傳回 and 買進單號傳回.
''' </summary>
Public Class 股票管理_股票買賣修改視窗

    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the old value instead of appending to
    ''' it.
    ''' </summary>
    Private Sub 交易日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交易日期.GotFocus
        交易日期.SelectAll()
    End Sub

    Private Sub 股票代號_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.GotFocus
        ' Any error from switching the input mode or selecting text is ignored, so entering the
        ' field never raises.
        On Error Resume Next
        股票代號.ImeMode = Windows.Forms.ImeMode.OnHalf
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.LostFocus
        On Error Resume Next

        ' A lot and its holdings only make sense for a given stock, so clearing the code also
        ' clears both.
        If Trim(股票代號.Text) = "" Then
            買進單號.Text = ""
            庫存股數.Text = "0"
        Else
            ' A lot that is already chosen must still belong to the typed stock; otherwise it and
            ' the holdings are reset, so the row cannot reference another stock's buy.
            If Trim(買進單號.Text) <> "" Then
                SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_ID = ? AND INOUT_SLIPNO = ?"

                Dim cmd As New OleDb.OleDbCommand(SQL, DataDB)
                cmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
                cmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(買進單號.Text))
                Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader

                If dr.Read = True Then
                Else
                    買進單號.Text = ""
                    庫存股數.Text = "0"
                End If
                dr.Close()
            End If

            Dim COUNTRECORD As Integer

            ' Counts substring matches on either code or name to pick a path: exactly one match
            ' fills code and name directly, several try an exact code match before falling back to
            ' the picker, and zero leaves the typed text unchanged. For example, "23" matching
            ' three codes opens the picker unless one code equals "23" exactly.
            SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
            Dim cmd2 As New OleDb.OleDbCommand(SQL, DataDB)
            cmd2.Parameters.AddWithValue("@STOCK_ID", "%" & Trim(股票代號.Text) & "%")
            cmd2.Parameters.AddWithValue("@STOCK_NOTE", "%" & Trim(股票代號.Text) & "%")
            Dim dr2 As OleDb.OleDbDataReader = cmd2.ExecuteReader

            If dr2.Read = True Then
                COUNTRECORD = dr2("ACOUNT")
                ' The count reader is closed before the row query runs on the same connection.
                dr2.Close()

                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
                cmd2 = New OleDb.OleDbCommand(SQL, DataDB)
                cmd2.Parameters.AddWithValue("@STOCK_ID", "%" & Trim(股票代號.Text) & "%")
                cmd2.Parameters.AddWithValue("@STOCK_NOTE", "%" & Trim(股票代號.Text) & "%")
                dr2 = cmd2.ExecuteReader

                If COUNTRECORD = 1 Then
                    If dr2.Read = True Then
                        股票代號.Text = Trim(dr2("STOCK_ID"))
                        股票名稱.Text = Trim(dr2("STOCK_NOTE"))
                    End If
                    dr2.Close()
                Else
                    If COUNTRECORD > 0 Then
                        ' With several substring matches, an exact code match wins without showing
                        ' the picker.
                        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                        cmd2 = New OleDb.OleDbCommand(SQL, DataDB)
                        cmd2.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
                        dr2 = cmd2.ExecuteReader
                        If dr2.Read = True Then
                            股票代號.Text = Trim(dr2("STOCK_ID"))
                            股票名稱.Text = Trim(dr2("STOCK_NOTE"))
                            dr2.Close()
                            ' Leaving here skips moving focus back to the code field, so the user
                            ' tabs on normally.
                            Exit Sub
                        Else
                            dr2.Close()
                            視窗管理_股票代碼視窗.查詢條件.Text = Trim(股票代號.Text)
                            視窗管理_股票代碼視窗.ShowDialog()
                            If Trim(股票代號傳回) <> "" Then
                                股票代號.Text = Trim(股票代號傳回)
                                股票名稱.Text = Trim(股票名稱傳回)
                            End If
                            股票代號.Focus()
                        End If
                    End If
                    dr2.Close()
                End If
            Else
                dr2.Close()
            End If


            If 交易類別.Text = "賣出" Then
            End If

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
    ''' Shares are shown as whole numbers with separators. For a sell, the field turns red when it
    ''' exceeds the lot's holdings, e.g. 2,000 against 1,500 in stock; 存入離開 refuses to save that
    ''' case.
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
    ''' A hand-edited fee is only reformatted here; the next price or share change overwrites it
    ''' through 交易金額計算.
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
    ''' Opens the same stock picker as a failed lookup on focus loss, seeded with the current text.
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

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Closing without saving discards every edit on the form.
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, including after the lot dialog closes;
    ''' Shown covers the first showing, as Mono raises no Activated without a window manager.
    ''' Holdings are then recomputed from the database.
    ''' </summary>
    Private Sub 股票管理_股票買賣修改視窗_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        計算庫存數量()
    End Sub

    Private Sub 股票管理_股票買賣修改視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter behaves like Tab by moving focus to the next control.
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Amount is shares times price, rounded to a whole number, e.g. 1,000 shares at 25.50 gives
    ''' 25,500. The fee uses the buy or sell rate by transaction type, and tax is set only for a
    ''' sell; 除權 and 除息 leave fee and tax untouched.
    ''' </summary>
    Public Sub 交易金額計算()
        交易金額.Text = Format(CVal(交易股數.Text) * CVal(交易單價.Text), "#,##0")

        If Trim(交易類別.Text) = "買進" Then
            手續費.Text = Format(CVal(交易金額.Text) * 股票買進手續費比率, "#,##0")
        End If

        If Trim(交易類別.Text) = "賣出" Then
            手續費.Text = Format(CVal(交易金額.Text) * 股票賣出手續費比率, "#,##0")
            交易稅.Text = Format(CVal(交易金額.Text) * 股票賣出交易稅比率, "#,##0")
        End If

        ' The 20 floor runs for a buy or a sell only; 除權 and 除息 compute no fee. For example, a
        ' computed fee of 14 becomes 20.
        If (Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "賣出") And CVal(手續費.Text) < 20 Then
            手續費.Text = "20"
        End If

    End Sub

    Private Sub 交易類別_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 交易類別.SelectedIndexChanged
        ' 買進 and 除權 hide tax, lot and holdings and reset them to "0" or blank, so no stale lot
        ' link is saved; 賣出 and 除息 show them.
        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            交易稅顯示.Visible = False
            交易稅.Visible = False
            買進單號標題.Visible = False
            買進單號.Visible = False
            買進單號倒三角.Visible = False
            庫存股數.Visible = False
            庫存股數.Visible = False
            庫存股數.Text = "0"
            庫存股數標題.Visible = False
            買進單號.Text = ""
            交易稅.Text = "0"
        Else
            交易稅顯示.Visible = True
            交易稅.Visible = True
            買進單號標題.Visible = True
            買進單號.Visible = True
            買進單號倒三角.Visible = True
            庫存股數標題.Visible = True
            庫存股數.Visible = True
        End If

        交易單價.Enabled = True
        交易股數.Enabled = True
        交易金額.Enabled = True
        ' After everything is re-enabled, 除權 leaves only shares editable and 除息 leaves only the
        ' amount editable.
        If Trim(交易類別.Text) = "除權" Then
            交易單價.Enabled = False
            交易金額.Enabled = False
        End If
        If Trim(交易類別.Text) = "除息" Then
            交易單價.Enabled = False
            交易股數.Enabled = False
        End If
    End Sub

    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        ' Every 賣出 or 除息 must reference the buy lot it draws from; saving stops here until one is
        ' picked.
        If (Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息") And Trim(買進單號.Text) = "" Then
            MsgBox("股票" & Trim(交易類別.Text) & "時需指定買進單號!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Repeats the red-colour rule as a hard stop, and sends focus back to the share field.
        If CVal(交易股數.Text) > CVal(庫存股數.Text) And Trim(交易類別.Text) = "賣出" Then
            MsgBox("賣出的股數不可大於庫存剩於股數!", MsgBoxStyle.Information)
            交易股數.Focus()
            Exit Sub
        End If

        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            ' For 買進 and 除權 the shares go into IN_QUANTY, OUT_QUANTY is zero and OUT_SLIPNO is
            ' cleared. Numbers are written into the SQL as formatted literals without separators
            ' (price to two decimals, the rest whole), while text fields use ? placeholders.
            SQL = "UPDATE STOCK_DATA SET "
            SQL = SQL & "INOUT_DATE = ?,"
            SQL = SQL & "STOCK_CLASS = ?,"
            SQL = SQL & "STOCK_ID = ?,"
            SQL = SQL & "STOCK_NOTE = ?,"
            SQL = SQL & "INOUT_PRICE = " & Format(CVal(交易單價.Text), "##0.00") & ","
            SQL = SQL & "IN_QUANTY = " & Format(CVal(交易股數.Text), "##0") & ","
            SQL = SQL & "OUT_QUANTY = " & Format(0, "##0") & ","
            SQL = SQL & "INOUT_CHARGE = " & Format(CVal(手續費.Text), "##0") & ","
            SQL = SQL & "OUT_TAX = " & Format(CVal(交易稅.Text), "##0") & ","
            SQL = SQL & "INOUT_MOUNT = " & Format(CVal(交易金額.Text), "##0") & ","
            SQL = SQL & "STOCK_MEMO = ?,"
            SQL = SQL & "OUT_SLIPNO = ''"
            SQL = SQL & " WHERE INOUT_SLIPNO = ?"
        End If

        If Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息" Then
            ' For 賣出 and 除息 the quantity columns swap: shares go into OUT_QUANTY, IN_QUANTY is
            ' zero, and OUT_SLIPNO takes the chosen lot as a parameter.
            SQL = "UPDATE STOCK_DATA SET "
            SQL = SQL & "INOUT_DATE = ?,"
            SQL = SQL & "STOCK_CLASS = ?,"
            SQL = SQL & "STOCK_ID = ?,"
            SQL = SQL & "STOCK_NOTE = ?,"
            SQL = SQL & "INOUT_PRICE = " & Format(CVal(交易單價.Text), "##0.00") & ","
            SQL = SQL & "OUT_QUANTY = " & Format(CVal(交易股數.Text), "##0") & ","
            SQL = SQL & "IN_QUANTY = " & Format(0, "##0") & ","
            SQL = SQL & "INOUT_CHARGE = " & Format(CVal(手續費.Text), "##0") & ","
            SQL = SQL & "OUT_TAX = " & Format(CVal(交易稅.Text), "##0") & ","
            SQL = SQL & "INOUT_MOUNT = " & Format(CVal(交易金額.Text), "##0") & ","
            SQL = SQL & "STOCK_MEMO = ?,"
            SQL = SQL & "OUT_SLIPNO = ?"
            SQL = SQL & " WHERE INOUT_SLIPNO = ?"
        End If

        ' OleDb binds ? placeholders by position, not by name, so parameters are added in SQL
        ' order: date, type, code, name, memo, then OUT_SLIPNO only for 賣出 and 除息, and last the
        ' slip number used by WHERE.
        Dim cmd2 As New OleDb.OleDbCommand(SQL, DataDB)
        cmd2.Parameters.AddWithValue("@INOUT_DATE", Trim(交易日期.Text))
        cmd2.Parameters.AddWithValue("@STOCK_CLASS", Trim(交易類別.Text))
        cmd2.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        cmd2.Parameters.AddWithValue("@STOCK_NOTE", Trim(股票名稱.Text))
        cmd2.Parameters.AddWithValue("@STOCK_MEMO", Trim(備註說明.Text))
        If Trim(交易類別.Text) = "賣出" Or Trim(交易類別.Text) = "除息" Then
            cmd2.Parameters.AddWithValue("@OUT_SLIPNO", Trim(買進單號.Text))
        End If
        cmd2.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號記錄.Text))
        cmd2.ExecuteNonQuery()

        ' The stock master list is reloaded only after a 買進 or 除權, while the detail list is always
        ' reloaded for this stock together with the edited slip number.
        If Trim(交易類別.Text) = "買進" Or Trim(交易類別.Text) = "除權" Then
            股票管理_股票買賣管理.LoadStockMaster(Trim(股票代號.Text))
        End If

        股票管理_股票買賣管理.LoadStockDetail(Trim(股票代號.Text), Trim(交易單號記錄.Text))

        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Recomputes the remaining shares of the chosen lot for a sell; for any other type the
    ''' holdings field keeps its current value unless the lot is blank.
    ''' </summary>
    Public Sub 計算庫存數量()
        ' A new connection is opened on every call and closed at the end, also when an exception
        ' stops the call.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDb.OleDbConnection(conn)
        DataDB2.Open()
        Try

            Dim OUTQUANTY As Double
            Dim INQUANTY As Double

            ' With no lot selected there is nothing to draw from, so holdings are zero.
            If Trim(買進單號.Text) = "" Then
                庫存股數.Text = "0"
            End If

            If Trim(交易類別.Text) = "賣出" Then
                SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') AND STOCK_ID = ? AND INOUT_SLIPNO = ? ORDER BY INOUT_DATE"
                Dim cmd1 As New OleDb.OleDbCommand(SQL, DataDB)
                cmd1.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
                cmd1.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(買進單號.Text))
                Dim dr1 As OleDb.OleDbDataReader = cmd1.ExecuteReader

                ' IN_QUANTY is read only if the lot is a 買進 or 除權 row of this stock; otherwise
                ' INQUANTY stays 0 and the holdings end at 0.
                If dr1.Read = True Then
                    INQUANTY = dr1("IN_QUANTY")
                End If

                ' This sums sold quantities of the chosen lot. It leaves out the
                ' row being edited so that row's old quantity does not count against itself.
                SQL = "SELECT SUM(OUT_QUANTY) AS AOUT_QUANTY FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND INOUT_SLIPNO <> ? AND OUT_SLIPNO = ?"
                Dim cmd2 As New OleDb.OleDbCommand(SQL, DataDB2)
                cmd2.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
                cmd2.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(交易單號記錄.Text))
                cmd2.Parameters.AddWithValue("@OUT_SLIPNO", Trim(買進單號.Text))
                Dim dr2 As OleDb.OleDbDataReader = cmd2.ExecuteReader


                If dr2.Read = True Then
                    ' SUM yields DBNull when no other sell references the lot, which counts as
                    ' nothing sold.
                    If Not IsDBNull(dr2("AOUT_QUANTY")) Then
                        OUTQUANTY = dr2("AOUT_QUANTY")
                    Else
                        OUTQUANTY = 0
                    End If

                    ' Holdings are bought minus already sold, clamped at zero: a lot of 3,000 with
                    ' 1,000 sold elsewhere shows 2,000, and 3,000 with 3,500 sold shows 0.
                    If INQUANTY > OUTQUANTY Then
                        庫存股數.Text = Format(INQUANTY - OUTQUANTY, "#,##0")
                    Else
                        庫存股數.Text = "0"
                    End If
                End If
                dr2.Close()
                dr1.Close()
            End If

        Finally
            DataDB2.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Builds a numeric slip string: the product of year, month and day, followed by seven times
    ''' the value StrLeft takes from the first six characters of the time-of-day ticks. Trim removes
    ''' the leading space that Str adds to positive numbers.
    ''' </summary>
    Public Function GetStockSlipno() As String

        Dim YearValue As Double
        Dim MonthValue As Double
        Dim DayValue As Double

        YearValue = DateTime.Now.Year
        MonthValue = DateTime.Now.Month
        DayValue = DateTime.Now.Day
        Return Trim(Str(YearValue * MonthValue * DayValue)) & Trim(Str(CVal(StrLeft(TimeOfDay.Ticks.ToString, 6)) * 7))
    End Function

    Private Sub 股票管理_股票買賣修改視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Price is shown to two decimals, and amount, fee and tax are recalculated from it.
    ''' </summary>
    Private Sub 交易單價_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 交易單價.LostFocus
        交易單價.Text = Format(CVal(交易單價.Text), "#,##0.00")
        交易金額計算()
    End Sub

    Private Sub 交易單價_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 交易單價.TextChanged

    End Sub

    Private Sub 交易金額_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 交易金額.GotFocus
        交易金額.SelectAll()
    End Sub

    ''' <summary>
    ''' A typed amount, as for 除息 where it is the only editable value, is only reformatted and does
    ''' not change fee or tax.
    ''' </summary>
    Private Sub 交易金額_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 交易金額.LostFocus
        交易金額.Text = Format(CVal(交易金額.Text), "#,##0")
    End Sub

    Private Sub 交易金額_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 交易金額.MaskInputRejected

    End Sub

    Private Sub 買進單號倒三角_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進單號倒三角.Click
        ' The lot picker needs a stock code to list lots, so it refuses to open without one.
        If Trim(股票代號.Text) = "" Then
            MsgBox("您尚未輸入股票代號資料!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        End If

        股票管理_股票結餘庫存視窗.股票代號.Text = Trim(股票代號.Text)
        股票管理_股票結餘庫存視窗.股票名稱.Text = Trim(股票名稱.Text)
        股票管理_股票結餘庫存視窗.不列入計算單號.Text = Trim(交易單號記錄.Text)
        股票管理_股票結餘庫存視窗.ShowDialog()

        If Trim(買進單號傳回) <> "" Then
            買進單號.Text = Trim(買進單號傳回)
            庫存股數.Text = Format(庫存結餘數量傳回, "#,##0")
        End If
        買進單號.Focus()
    End Sub

    Private Sub 買進單號_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 買進單號.KeyDown
        ' F2 in the lot field opens the same picker as the dropdown button.
        If e.KeyCode = Keys.F2 Then

            If Trim(股票代號.Text) = "" Then
                MsgBox("您尚未輸入股票代號資料!", MsgBoxStyle.Information)
                股票代號.Focus()
                Exit Sub
            End If

            股票管理_股票結餘庫存視窗.股票代號.Text = Trim(股票代號.Text)
            股票管理_股票結餘庫存視窗.股票名稱.Text = Trim(股票名稱.Text)
            股票管理_股票結餘庫存視窗.不列入計算單號.Text = Trim(交易單號記錄.Text)
            股票管理_股票結餘庫存視窗.ShowDialog()

            If Trim(買進單號傳回) <> "" Then
                買進單號.Text = Trim(買進單號傳回)
                庫存股數.Text = Format(庫存結餘數量傳回, "#,##0")
            End If
            買進單號.Focus()

        End If
    End Sub

    Private Sub 買進單號_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles 買進單號.KeyPress
        ' Replacing every typed character with Chr(0) blocks typing, so a lot can only be set
        ' through the picker.
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Leaving the lot field refreshes its holdings from the database.
    ''' </summary>
    Private Sub 買進單號_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 買進單號.LostFocus
        計算庫存數量()
    End Sub

    Private Sub 買進單號_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 買進單號.MaskInputRejected

    End Sub

End Class
