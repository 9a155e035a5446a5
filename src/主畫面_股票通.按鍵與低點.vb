' Maintains the portfolio grid's optional high/low columns and saves the column widths of two
' grids. On closing, every column width of 歷史股價 and 投資組合顯示 is stored through WriteSystemSet under
' its own fixed key. KeyPress gathers each typed character in 密碼. F12 checks that text against a
' fixed code to show or hide the 最大值, 最小值 and 低a點 to 低e點 columns. While those columns show, F8
' asks for a day count kept in 低abcde. Both keys run 讀取低點abcde, which fills those columns per
' stock from STOCK_RECORD and shades low cells the current price has reached.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.ComponentModel
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    Private Sub 主畫面_股票通_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

    End Sub
    Private Sub 主畫面_股票通_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        '關閉時將相關寬度儲存起來
        WriteSystemSet("歷史股價日期寬度", 歷史股價.Columns.Item("日期").Width)
        WriteSystemSet("歷史股價開盤寬度", 歷史股價.Columns.Item("開盤").Width)
        WriteSystemSet("歷史股價最高寬度", 歷史股價.Columns.Item("最高").Width)
        WriteSystemSet("歷史股價最低寬度", 歷史股價.Columns.Item("最低").Width)
        WriteSystemSet("歷史股價收盤寬度", 歷史股價.Columns.Item("收盤").Width)
        WriteSystemSet("歷史股價成交量寬度", 歷史股價.Columns.Item("成交量").Width)
        WriteSystemSet("歷史股價漲跌寬度", 歷史股價.Columns.Item("漲跌").Width)

        WriteSystemSet("投資組合股票代號寬度", 投資組合顯示.Columns.Item("股票代號").Width)
        WriteSystemSet("投資組合股票名稱寬度", 投資組合顯示.Columns.Item("股票名稱").Width)
        WriteSystemSet("投資組合目前股價寬度", 投資組合顯示.Columns.Item("目前股價").Width)
        WriteSystemSet("投資組合滿足點寬度", 投資組合顯示.Columns.Item("滿足點").Width)
        WriteSystemSet("投資組合停損點寬度", 投資組合顯示.Columns.Item("停損點").Width)
        WriteSystemSet("投資組合前日收盤寬度", 投資組合顯示.Columns.Item("前日收盤").Width)
        WriteSystemSet("投資組合漲跌寬度", 投資組合顯示.Columns.Item("漲跌").Width)
        WriteSystemSet("投資組合漲跌比率寬度", 投資組合顯示.Columns.Item("漲跌比率").Width)
        WriteSystemSet("投資組合成交量寬度", 投資組合顯示.Columns.Item("成交量").Width)
        WriteSystemSet("投資組合買進單價寬度", 投資組合顯示.Columns.Item("買進單價").Width)
        WriteSystemSet("投資組合買進股數寬度", 投資組合顯示.Columns.Item("買進股數").Width)
        WriteSystemSet("投資組合投資損益寬度", 投資組合顯示.Columns.Item("投資損益").Width)
        WriteSystemSet("投資組合投資損益比率寬度", 投資組合顯示.Columns.Item("投資損益比率").Width)
        WriteSystemSet("投資組合摘要說明寬度", 投資組合顯示.Columns.Item("摘要說明").Width)

    End Sub

    Private Sub 主畫面_股票通_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F8 Then
            '按下F8顯示,讀取那一年資料
            If 投資組合顯示.Columns.Item("低a點").Visible = True Then
                Dim Days As Double = CVal(InputBox("請輸入您要查尋的波浪日期天數", "", ""))
                ' Any input that CVal turns into zero or less, such as a cancelled prompt, changes
                ' nothing and triggers no reload.
                If Days > 0 Then
                    低abcde = Int(Days)
                    WriteSystemSet("低abcde", Days)
                    讀取低點abcde()

                End If
            End If

        End If

        If e.KeyCode = Keys.F12 Then

            ' 密碼 holds every character typed since the last F12, so it matches only if the code
            ' alone was typed since then. Trim strips spaces but no other characters.
            If Trim(密碼.Text) = "5168" Then
                '開啟高低表
                投資組合顯示.Columns.Item("最大值").Visible = True
                投資組合顯示.Columns.Item("最小值").Visible = True
                投資組合顯示.Columns.Item("低a點").Visible = True
                投資組合顯示.Columns.Item("低b點").Visible = True
                投資組合顯示.Columns.Item("低c點").Visible = True
                投資組合顯示.Columns.Item("低d點").Visible = True
                投資組合顯示.Columns.Item("低e點").Visible = True
                讀取低點abcde()
            Else
                投資組合顯示.Columns.Item("最大值").Visible = False
                投資組合顯示.Columns.Item("最小值").Visible = False
                投資組合顯示.Columns.Item("低a點").Visible = False
                投資組合顯示.Columns.Item("低b點").Visible = False
                投資組合顯示.Columns.Item("低c點").Visible = False
                投資組合顯示.Columns.Item("低d點").Visible = False
                投資組合顯示.Columns.Item("低e點").Visible = False
            End If
            密碼.Text = ""
        End If
    End Sub
    Sub 讀取低點abcde()
        '讀取低點

        Dim MaxPrice As Double = 0
        Dim MinPrice As Double = 0
        Dim NowPrice As Double
        Dim StockID As String
        Dim StartDate As String = ""

        ' For each portfolio row, two aggregate queries give the stock's range since the shared
        ' start date, and abcde derives the five low points from it.
        For i = 0 To 投資組合顯示.Rows.Count - 1
            StockID = Trim(投資組合顯示.Rows(i).Cells("股票代號").Value)
            ' Rows with a blank code, such as an empty trailing row, are skipped and keep whatever
            ' their cells held.
            If Trim(StockID) <> "" Then
                ' The cutoff date is taken from the first code that gives one and reused for every
                ' later row; "" (too few rows) counts every row.
                If Trim(StartDate) = "" Then StartDate = 計算讀取日期(StockID)
                ' OleDb binds ? placeholders by position rather than by name, so the parameters
                ' must be added in the same order. The strict > leaves out the start date's own
                ' record.
                SQL = "SELECT MAX(UP_PRICE) AS MAX_PRICE FROM STOCK_RECORD WHERE STOCK_ID = ? AND STOCK_DATE > ?"
                Dim cm As New OleDbCommand(SQL, DataDB)
                cm.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
                cm.Parameters.AddWithValue("@STOCK_DATE", Trim(StartDate))
                Dim dr As OleDbDataReader = cm.ExecuteReader
                If dr.Read Then MaxPrice = CVal(dr("MAX_PRICE"))
                dr.Close()

                SQL = "SELECT MIN(DN_RPICE) AS MIN_PRICE FROM STOCK_RECORD WHERE STOCK_ID = ? AND STOCK_DATE > ?"
                cm = New OleDbCommand(SQL, DataDB)
                cm.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
                cm.Parameters.AddWithValue("@STOCK_DATE", Trim(StartDate))
                dr = cm.ExecuteReader
                If dr.Read Then MinPrice = CVal(dr("MIN_PRICE"))
                dr.Close()

                ' These values are reset before abcde runs, so a row shows 0.00 for any of them
                ' the call does not set, rather than the previous stock's value.
                da = 0
                db = 0
                dc = 0
                dd = 0
                de = 0

                投資組合顯示.Rows(i).Cells("最大值").Value = Format(MaxPrice, "#,##0.00")
                投資組合顯示.Rows(i).Cells("最小值").Value = Format(MinPrice, "#,##0.00")
                abcde(MaxPrice, MinPrice)
                投資組合顯示.Rows(i).Cells("低a點").Value = Format(da, "#,##0.00")
                投資組合顯示.Rows(i).Cells("低b點").Value = Format(db, "#,##0.00")
                投資組合顯示.Rows(i).Cells("低c點").Value = Format(dc, "#,##0.00")
                投資組合顯示.Rows(i).Cells("低d點").Value = Format(dd, "#,##0.00")
                投資組合顯示.Rows(i).Cells("低e點").Value = Format(de, "#,##0.00")
            End If
        Next
        '現在求如果目前股價比低a點更低的話,把底色設後來
        For i = 0 To 投資組合顯示.Rows.Count - 1
            ' This second pass runs once all rows are filled. A current price of zero skips the
            ' row, so no cell is shaded.
            NowPrice = CVal(投資組合顯示.Rows(i).Cells("目前股價").Value)
            If NowPrice <> 0 Then
                ' Each low cell is compared on its own. A price of 45 against a 低a點 of 48.20
                ' shades that cell, while a 低b點 of 40.00 stays unshaded.
                If NowPrice <= CVal(投資組合顯示.Rows(i).Cells("低a點").Value) Then 投資組合顯示.Rows(i).Cells("低a點").Style.BackColor = ColorTranslator.FromHtml("#DEF5BC")
                If NowPrice <= CVal(投資組合顯示.Rows(i).Cells("低b點").Value) Then 投資組合顯示.Rows(i).Cells("低b點").Style.BackColor = ColorTranslator.FromHtml("#DEF5BC")
                If NowPrice <= CVal(投資組合顯示.Rows(i).Cells("低c點").Value) Then 投資組合顯示.Rows(i).Cells("低c點").Style.BackColor = ColorTranslator.FromHtml("#DEF5BC")
                If NowPrice <= CVal(投資組合顯示.Rows(i).Cells("低d點").Value) Then 投資組合顯示.Rows(i).Cells("低d點").Style.BackColor = ColorTranslator.FromHtml("#DEF5BC")
                If NowPrice <= CVal(投資組合顯示.Rows(i).Cells("低e點").Value) Then 投資組合顯示.Rows(i).Cells("低e點").Style.BackColor = ColorTranslator.FromHtml("#DEF5BC")
            End If
        Next
    End Sub

    Private Sub 主畫面_股票通_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Enter is turned into a TAB so focus moves to the next control.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")
        密碼.Text = 密碼.Text & e.KeyChar
    End Sub
End Class
