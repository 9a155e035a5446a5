' Handles a stock-portfolio window: reordering rows, moving rows between portfolios, resizing the
' panels with a splitter bar, resetting column widths, looking up a stock, copying price history
' and sending price-alert mail. Rows live in STOCK_POTRFOLIO, and each handler builds its query in
' the shared SQL string and runs it on the open DataDB connection. The current portfolio number is
' spliced into the SQL from 投資組合代號.Text. The reorder handlers give the chosen row a fractional
' MAKE_NO outside the existing range, renumber every row of the portfolio to consecutive integers,
' then rebuild the grid and reselect the stock. The splitter handlers share the MouseReSezeForm
' flag: MouseDown sets it, MouseMove resizes only while it is set, and MouseUp clears it and saves
' the position.
Imports System.Data.Oledb

Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected row to the top of the current portfolio. Example: rows numbered 1, 2, 3
    ''' with row 2 selected; row 2 becomes 0.5, the count is 3, and the descending walk over 3, 1,
    ''' 0.5 assigns 3, 2, 1, so the moved row ends up first and the rest keep their order.
    ''' </summary>
    Private Sub 移到第一筆_Click(sender As Object, e As EventArgs) Handles 移到第一筆.Click
        Dim MakeNO As Double

        MakeNO = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value

        ' A zero MAKE_NO in the grid stops the handler before anything is written.
        If MakeNO = 0.0 Then
            Exit Sub
        End If

        Dim StockID As String
        Dim NewMakeNO As Double

        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value

        ' 0.5 sorts below every positive integer number, so the row comes last in the descending
        ' walk below and gets number 1.
        NewMakeNO = 0.5

        SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(NewMakeNO) & " WHERE STOCK_ID = ? AND MAKE_NO = " & Str(MakeNO) & " AND DATA_NO = " & 投資組合代號.Text
        Dim DataBaseCommand As New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseCommand.ExecuteNonQuery()

        ' The row count is the highest number to hand out, and the walk counts down from it.
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        Dim DataBaseReader_投資組合股票 As Data.OleDb.OleDbDataReader
        DataBaseReader_投資組合股票 = DataBaseCommand.ExecuteReader()

        If DataBaseReader_投資組合股票.Read = True Then
            If IsDBNull(DataBaseReader_投資組合股票("ACOUNT")) = False Then
                MakeNO = DataBaseReader_投資組合股票("ACOUNT")
            Else
                MakeNO = 0.0
            End If
        Else
            MakeNO = 0.0
        End If

        If MakeNO = 0.0 Then
            Exit Sub
        End If

        DataBaseReader_投資組合股票.Close()

        ' Reading in descending order while the counter falls from the count keeps the relative
        ' order of all other rows and closes any gaps.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO DESC"
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseReader_投資組合股票 = DataBaseCommand.ExecuteReader()
        While DataBaseReader_投資組合股票.Read = True
            ' Rows are matched by MAKE_NO and code within the portfolio, so two rows sharing a
            ' number each take their own new number.
            SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(MakeNO) & " WHERE MAKE_NO = " & Str(DataBaseReader_投資組合股票("MAKE_NO")) & " AND DATA_NO = " & 投資組合代號.Text & " AND STOCK_ID = ?"
            DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
            DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", DataBaseReader_投資組合股票("STOCK_ID"))
            DataBaseCommand.ExecuteNonQuery()
            MakeNO = MakeNO - 1
        End While
        DataBaseReader_投資組合股票.Close()

        ' The grid is rebuilt from the table, so the old current cell is lost and the moved stock
        ' must be found again by its code.
        LoadStockList(CInt(CVal(投資組合代號.Text)), 0)

        Dim RowsCount As Integer

        ' Finds the first row with the moved stock code and makes it current, so the selection
        ' follows the row to its new place.
        For RowsCount = 0 To (投資組合顯示.RowCount - 1)
            If Trim(投資組合顯示.Rows(RowsCount).Cells("股票代號").Value) = Trim(StockID) Then
                投資組合顯示.CurrentCell = 投資組合顯示.Rows(RowsCount).Cells("股票代號")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the selected row to the bottom of the current portfolio. Example: rows 1, 2, 3 with
    ''' row 1 selected; the largest number is 3, so row 1 becomes 3.5, and the ascending walk over
    ''' 2, 3, 3.5 assigns 1, 2, 3.
    ''' </summary>
    Private Sub 移到最後筆_Click(sender As Object, e As EventArgs) Handles 移到最後筆.Click
        Dim MakeNO As Double
        Dim NewMakeNO As Double
        Dim DataBaseCommand As Data.OleDb.OleDbCommand
        Dim DataBaseReader As Data.OleDb.OleDbDataReader
        Dim StockID As String

        MakeNO = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value

        If MakeNO = 0.0 Then
            Exit Sub
        End If

        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value

        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO DESC"
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseReader = DataBaseCommand.ExecuteReader()

        NewMakeNO = 0.0
        ' The first row of the descending read holds the largest MAKE_NO, and adding 0.5 places
        ' the chosen row just after it. An empty portfolio ends the handler with nothing changed.
        If DataBaseReader.Read = True Then
            NewMakeNO = DataBaseReader("MAKE_NO") + 0.5
        Else
            DataBaseReader.Close()
            Exit Sub
        End If
        DataBaseReader.Close()

        SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(NewMakeNO) & " WHERE STOCK_ID = ? AND MAKE_NO = " & Str(MakeNO) & " AND DATA_NO = " & 投資組合代號.Text
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseCommand.ExecuteNonQuery()

        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseReader = DataBaseCommand.ExecuteReader()

        If DataBaseReader.Read = True Then
            If IsDBNull(DataBaseReader("ACOUNT")) = False Then
                MakeNO = DataBaseReader("ACOUNT")
            Else
                MakeNO = 0.0
            End If
        Else
            MakeNO = 0.0
        End If

        ' Here the count only guards against an empty portfolio; numbering restarts from 1 below.
        If MakeNO = 0.0 Then
            Exit Sub
        End If

        MakeNO = 1.0

        DataBaseReader.Close()

        ' The ascending walk assigns 1, 2, 3 and so on, so the 0.5-offset row receives the largest
        ' number.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO"
        DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
        DataBaseReader = DataBaseCommand.ExecuteReader()
        While DataBaseReader.Read = True
            SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(MakeNO) & " WHERE MAKE_NO = " & Str(DataBaseReader("MAKE_NO")) & " AND DATA_NO = " & 投資組合代號.Text & " AND STOCK_ID = ?"
            DataBaseCommand = New Data.OleDb.OleDbCommand(SQL, DataDB)
            DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", DataBaseReader("STOCK_ID"))
            DataBaseCommand.ExecuteNonQuery()
            MakeNO = MakeNO + 1
        End While
        DataBaseReader.Close()

        LoadStockList(CInt(CVal(投資組合代號.Text)), 0)

        Dim RowsCount As Integer

        For RowsCount = 0 To (投資組合顯示.RowCount - 1)
            If Trim(投資組合顯示.Rows(RowsCount).Cells("股票代號").Value) = Trim(StockID) Then
                投資組合顯示.CurrentCell = 投資組合顯示.Rows(RowsCount).Cells("股票代號")
                Exit Sub

            End If
        Next
    End Sub

    ''' <summary>
    ''' Lays out every panel from the splitter's Top: the portfolio frame and its grid fill the
    ''' space above it, less fixed margins, and the tab control and browser fill the space below it
    ''' down to the form's height. Example: with the splitter at 400, the frame is 400 - 35 - 32 =
    ''' 333 high and the grid 288.
    ''' </summary>
    Public Sub FormResize()

        投資組合框.Height = 中間分隔線.Top - 35 - 32
        投資組合顯示.Height = 投資組合框.Height - 45
        個股查詢框.Top = 投資組合框.Top + 投資組合框.Height + 2
        個股查詢框1.Top = 投資組合框.Top + 投資組合框.Height + 4
        功能頁簽.Top = 中間分隔線.Top + 8
        功能頁簽.Height = Me.Height - 中間分隔線.Top - 45
        關閉退出.Top = 中間分隔線.Top - 關閉退出.Height - 10 - 32
        瀏覽器.Top = 功能頁簽.Top + 30
        瀏覽器.Height = 功能頁簽.Height - 40
        Me.Refresh()
    End Sub

    Private Sub 中間分隔線_MouseDown(sender As Object, e As MouseEventArgs) Handles 中間分隔線.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MouseReSezeForm = True
        End If
    End Sub

    Private Sub 中間分隔線_MouseMove(sender As Object, e As MouseEventArgs) Handles 中間分隔線.MouseMove
        If MouseReSezeForm = True Then
            ' e.Y is relative to the splitter, so adding its Top gives the requested position on
            ' the form. Positions above 378 or within 150 of the form's bottom edge are ignored,
            ' which keeps both halves from collapsing.
            If e.Y + 中間分隔線.Top < 378 Then
                Exit Sub
            End If
            If e.Y + 中間分隔線.Top > Me.Height - 150 Then
                Exit Sub
            End If

            中間分隔線.Top = e.Y + 中間分隔線.Top
            分隔線位置記錄 = 中間分隔線.Top
            ' 分隔線位置記錄 holds the latest position, and MouseUp persists it.
            FormResize()
        Else : Exit Sub

        End If
    End Sub

    Private Sub 中間分隔線_Enter(sender As Object, e As EventArgs) Handles 中間分隔線.Enter

    End Sub

    Private Sub 中間分隔線_MouseUp(sender As Object, e As MouseEventArgs) Handles 中間分隔線.MouseUp
        MouseReSezeForm = False
        ' Saves the final splitter position as a string setting under the key 分隔線位置記錄.
        WriteSystemSet("分隔線位置記錄", Str(分隔線位置記錄))
    End Sub

    ''' <summary>
    ''' Widths are multiples of the grid's font size, so they scale with the font. Example: at size
    ''' 9, 股票代號 gets 63 and 摘要說明 gets 33.3 × 9 = 299.7, stored as 300.
    ''' </summary>
    Private Sub 投資組合回復欄位預設寬度_Click(sender As Object, e As EventArgs) Handles 投資組合回復欄位預設寬度.Click
        投資組合顯示.Columns("股票代號").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("股票名稱").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("目前股價").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("滿足點").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("停損點").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("前日收盤").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("漲跌").Width = 6 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("漲跌比率").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("成交量").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("買進單價").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("買進股數").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("投資損益").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("投資損益比率").Width = 9 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("摘要說明").Width = 33.3 * 投資組合顯示.Font.Size
    End Sub

    ''' <summary>
    ''' Uses the same font-size scaling as the portfolio grid, applied to the price-history grid's
    ''' columns.
    ''' </summary>
    Private Sub 歷史股價回復欄位預設寬度_Click(sender As Object, e As EventArgs) Handles 歷史股價回復欄位預設寬度.Click
        歷史股價.Columns("日期").Width = 11 * 歷史股價.Font.Size
        歷史股價.Columns("開盤").Width = 6 * 歷史股價.Font.Size
        歷史股價.Columns("最高").Width = 6 * 歷史股價.Font.Size
        歷史股價.Columns("最低").Width = 6 * 歷史股價.Font.Size
        歷史股價.Columns("收盤").Width = 6 * 歷史股價.Font.Size
        歷史股價.Columns("成交量").Width = 7 * 歷史股價.Font.Size
        歷史股價.Columns("漲跌").Width = 6 * 歷史股價.Font.Size
    End Sub

    Private Sub 查詢個股代號_GotFocus(sender As Object, e As EventArgs) Handles 查詢個股代號.GotFocus
        ' Any error while switching the IME mode is ignored, so focusing the box never fails.
        ' OnHalf sets the input method to half-width characters.
        On Error Resume Next
        查詢個股代號.ImeMode = Windows.Forms.ImeMode.OnHalf

    End Sub

    ''' <summary>
    ''' On Enter, matches the typed text against both code and name in STOCK_ID_DATA. A single match
    ''' fills code and name. With several matches, an exact code match is tried first, and only if
    ''' that fails does the picker dialog open. With no match, the text is left as typed. In every
    ''' case the web view and price history then load for the resulting code.
    ''' </summary>
    Private Sub 查詢個股代號_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 查詢個股代號.KeyPress
        If e.KeyChar = vbCr Then
            If Trim(查詢個股代號.Text) = "" Then
                Exit Sub
            End If

            Dim DataBaseCommand As OleDbCommand
            Dim DataBaseReader As OleDbDataReader

            ' The count decides the path. OleDb binds the two ? markers by position, so each
            ' receives the same %text% pattern, whatever the parameter names.
            SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
            DataBaseCommand = New OleDbCommand(SQL, DataDB)
            DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", "%" & Trim(查詢個股代號.Text) & "%")
            DataBaseCommand.Parameters.AddWithValue("@STOCK_NOTE", "%" & Trim(查詢個股代號.Text) & "%")
            DataBaseReader = DataBaseCommand.ExecuteReader

            Dim StockCount As Integer

            If DataBaseReader.Read = True Then
                StockCount = DataBaseReader("ACOUNT")
                DataBaseReader.Close()

                SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID LIKE ? OR STOCK_NOTE LIKE ?"
                DataBaseCommand = New OleDbCommand(SQL, DataDB)
                DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", "%" & Trim(查詢個股代號.Text) & "%")
                DataBaseCommand.Parameters.AddWithValue("@STOCK_NOTE", "%" & Trim(查詢個股代號.Text) & "%")
                DataBaseReader = DataBaseCommand.ExecuteReader

                If StockCount = 1 Then
                    If DataBaseReader.Read = True Then
                        查詢個股代號.Text = Trim(DataBaseReader("STOCK_ID"))
                        查詢股票名稱.Text = Trim(DataBaseReader("STOCK_NOTE"))
                    End If

                    DataBaseReader.Close()

                Else

                    If StockCount > 0 Then
                        DataBaseReader.Close()

                        ' With several partial matches, an exact code match wins so that typing a
                        ' full code never opens the picker.
                        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
                        DataBaseCommand = New OleDbCommand(SQL, DataDB)
                        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(查詢個股代號.Text))
                        DataBaseReader = DataBaseCommand.ExecuteReader
                        If DataBaseReader.Read = True Then
                            查詢個股代號.Text = Trim(DataBaseReader("STOCK_ID"))
                            查詢股票名稱.Text = Trim(DataBaseReader("STOCK_NOTE"))
                            DataBaseReader.Close()
                            ' The exact code is taken, so the picker below is skipped.
                            StockCount = 0
                        End If
                        DataBaseReader.Close()
                    End If

                    If StockCount > 0 Then
                        ' From here to the end of the procedure, errors are skipped, including
                        ' those from the dialog, the web call and the price load.
                        On Error Resume Next
                        視窗管理_股票代碼視窗.查詢條件.Text = Trim(查詢個股代號.Text)
                        視窗管理_股票代碼視窗.ShowDialog()
                        ' The picker returns its choice through the shared 股票代號傳回 and 股票名稱傳回
                        ' fields; a blank code leaves the typed text unchanged.
                        If Trim(股票代號傳回) <> "" Then
                            查詢個股代號.Text = Trim(股票代號傳回)
                            查詢股票名稱.Text = Trim(股票名稱傳回)
                        End If

                        查詢個股代號.Focus()
                    End If
                    DataBaseReader.Close()
                End If
            Else
                DataBaseReader.Close()
            End If

            網頁連接處理()

            LoadStockPriceData(Trim(查詢個股代號.Text))

            查詢個股代號.SelectAll()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub 查詢個股代號_LostFocus(sender As Object, e As EventArgs) Handles 查詢個股代號.LostFocus

    End Sub

    Private Sub 查詢個股代號_TextChanged(sender As Object, e As EventArgs) Handles 查詢個股代號.TextChanged

    End Sub

    Private Sub 股票交易明細表_Click(sender As Object, e As EventArgs) Handles 股票交易明細表.Click
        統計報表_股票交易明細表.ShowDialog()
    End Sub

    Private Sub 我的股票管理1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds tab-separated text of the price-history grid: a header line of visible column titles,
    ''' then one line per row of visible cells, each line ended by vbCr. A cell's text is cut at its
    ''' first vbCr so a multi-line cell stays on one line. Values greater than zero without a comma
    ''' get two leading spaces: "12.5" becomes "  12.5" and "1,234" stays "1,234".
    ''' </summary>
    Private Sub 複製到剪貼簿_Click(sender As Object, e As EventArgs) Handles 複製到剪貼簿.Click
        Dim CopyText As String = ""
        Dim TMP As String
        Dim CL As Integer
        Dim RW As Integer
        For CL = 0 To 歷史股價.ColumnCount - 1
            If 歷史股價.Columns(CL).Visible = True Then
                CopyText = CopyText & 歷史股價.Columns(CL).HeaderText & vbTab
            End If
        Next
        CopyText = CopyText & vbCr
        For RW = 0 To 歷史股價.RowCount - 1
            For CL = 0 To 歷史股價.ColumnCount - 1
                TMP = 歷史股價.Rows(RW).Cells(CL).Value
                If InStr(TMP, vbCr) > 0 Then TMP = StrLeft(TMP, InStr(TMP, vbCr) - 1)
                If CVal(TMP) > 0.0 And InStr(TMP, ",") = 0 Then
                    If 歷史股價.Rows(RW).Cells(CL).Visible = True Then
                        CopyText = CopyText & "  " & Trim(TMP) & vbTab
                    End If
                Else
                    If 歷史股價.Rows(RW).Cells(CL).Visible = True Then
                        CopyText = CopyText & Trim(TMP) & vbTab
                    End If
                End If
            Next
            CopyText = CopyText & vbCr
        Next
        Clipboard.Clear()
        Clipboard.SetText(CopyText)
        MsgBox("資料複製完成!", vbInformation)
    End Sub

    Private Sub 前往線上討論區_Click(sender As Object, e As EventArgs) Handles 前往線上討論區.Click
        ' Failure to start the default browser is ignored.
        On Error Resume Next
        Process.Start("http://forum.example/index.php")
    End Sub

    ''' <summary>
    ''' Adds a SENT_MAIL_DATE text column to STOCK_POTRFOLIO and fills its nulls with an empty
    ''' string. Errors are skipped, so once the column exists the ALTER fails quietly and only the
    ''' UPDATE takes effect. This lets the method run on every start.
    ''' </summary>
    Public Sub 產生郵件傳送日期欄位()
        On Error Resume Next
        Dim DataBaseCommand As OleDbCommand
        SQL = "ALTER TABLE STOCK_POTRFOLIO ADD SENT_MAIL_DATE VARCHAR(10)"
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.ExecuteNonQuery()
        SQL = "UPDATE STOCK_POTRFOLIO SET SENT_MAIL_DATE = '' WHERE SENT_MAIL_DATE IS NULL"
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.ExecuteNonQuery()
    End Sub

    Private Sub 郵件寄送設定_Click(sender As Object, e As EventArgs) Handles 郵件寄送設定.Click
        系統設定_郵件寄送設定.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds and sends an HTML alert that a stock reached its target or stop price. Type 滿足 shows
    ''' the amount in red and any other type in green. The amount uses "#,##0.00", so 1234.5 reads
    ''' "1,234.50". Sender, server and up to five recipients come from shared settings fields, and
    ''' blank recipient fields are skipped.
    ''' </summary>
    Public Sub 目前股價郵件通知(股票代號 As String, 股票名稱 As String, 類型 As String, 滿足停損點 As Double)
        Dim MM As New Mail.MailMessage
        Dim SMTP As New Mail.SmtpClient

        With MM
            .From = New Mail.MailAddress(Trim(寄件者信箱), Trim(寄件者名稱))

            If Trim(類型) = "滿足" Then
                .Body = "<font face=細明體>您所設定股票代碼 " & Trim(股票代號) & "(" & Trim(股票名稱) & ") </br>已達您所設定的 <font color=#ff0000>" & Trim(類型) & "點金額 " & Format(滿足停損點, "#,##0.00") & " <font color=#000000>特以此郵件通知"
            Else
                .Body = "<font face=細明體>您所設定股票代碼 " & Trim(股票代號) & "(" & Trim(股票名稱) & ") </br>已達您所設定的 <font color=#008800>" & Trim(類型) & "點金額 " & Format(滿足停損點, "#,##0.00") & " <font color=#000000>特以此郵件通知"
            End If

            .Subject = "股票代號 " & Trim(股票代號) & " (" & Trim(股票名稱) & ") 目前股價已達 " & Trim(類型) & " 點通知"
            ' Only the body is encoded as BIG5; the subject keeps the default encoding.
            .BodyEncoding = System.Text.Encoding.GetEncoding("BIG5")

            If Trim(收件者信箱1) <> "" Then
                .To.Add(New System.Net.Mail.MailAddress(收件者信箱1))
            End If
            If Trim(收件者信箱2) <> "" Then
                .To.Add(New System.Net.Mail.MailAddress(收件者信箱2))
            End If
            If Trim(收件者信箱3) <> "" Then
                .To.Add(New System.Net.Mail.MailAddress(收件者信箱3))
            End If
            If Trim(收件者信箱4) <> "" Then
                .To.Add(New System.Net.Mail.MailAddress(收件者信箱4))
            End If
            If Trim(收件者信箱5) <> "" Then
                .To.Add(New System.Net.Mail.MailAddress(收件者信箱5))
            End If


            .IsBodyHtml = True
            .Priority = System.Net.Mail.MailPriority.Normal
        End With

        Try
            SMTP.Host = Trim(寄件者伺服器)
            ' SendAsync returns before the message is delivered, so this Catch only sees errors
            ' raised while starting the send. Delivery failures surface through the client's
            ' SendCompleted event.
            SMTP.SendAsync(MM, "TEST")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the selected row into portfolio 6 by changing its DATA_NO. The move is refused when
    ''' portfolio 6 already holds the same code, which keeps each code unique per portfolio. MAKE_NO
    ''' is carried over unchanged, so it may repeat a number already used there. The grid row is
    ''' removed directly instead of reloading.
    ''' </summary>
    Private Sub 移動到投資組合6_Click(sender As Object, e As EventArgs) Handles 移動到投資組合6.Click

        Dim StockID As String
        Dim MakeNO As Double
        Dim DataBaseCommand As OleDbCommand
        Dim DataBaseReader As OleDbDataReader

        MakeNO = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value

        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value

        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 6 AND STOCK_ID = ?"
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseReader = DataBaseCommand.ExecuteReader()

        If DataBaseReader.Read = True Then
            DataBaseReader.Close()
            ' TabPages(5) is the sixth tab, whose caption names portfolio 6.
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(5).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", vbInformation)
            Exit Sub
        End If
        DataBaseReader.Close()

        ' Matching on code, MAKE_NO and the current portfolio moves only the selected row.
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 6 WHERE STOCK_ID = ? AND MAKE_NO = " & Str(MakeNO) & " AND DATA_NO = " & 投資組合代號.Text
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseCommand.ExecuteNonQuery()

        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)

    End Sub

    ''' <summary>
    ''' Works the same way as the portfolio-6 move, but targets portfolio 7; its name is read from
    ''' TabPages(6), the seventh tab.
    ''' </summary>
    Private Sub 移動到投資組合7_Click(sender As Object, e As EventArgs) Handles 移動到投資組合7.Click

        Dim StockID As String
        Dim MakeNO As Double
        Dim DataBaseCommand As OleDbCommand
        Dim DataBaseReader As OleDbDataReader

        MakeNO = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value

        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value

        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 7 AND STOCK_ID = ?"
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseReader = DataBaseCommand.ExecuteReader()

        If DataBaseReader.Read = True Then
            DataBaseReader.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(6).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", vbInformation)
            Exit Sub
        End If
        DataBaseReader.Close()

        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 7 WHERE STOCK_ID = ? AND MAKE_NO = " & Str(MakeNO) & " AND DATA_NO = " & 投資組合代號.Text
        DataBaseCommand = New OleDbCommand(SQL, DataDB)
        DataBaseCommand.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        DataBaseCommand.ExecuteNonQuery()

        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)

    End Sub


End Class
