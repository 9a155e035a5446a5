' Copies every row of the screening result grid into the portfolio chosen in the 投資組合 list, and
' clamps several numeric filter boxes when they lose focus. For each grid row, a parameterized
' lookup checks STOCK_POTRFOLIO for that stock under the portfolio number (list index plus one).
' Only stocks not found get a new row, whose MAKE_NO is one past the highest in the whole table
' and whose price, quantity and note columns are zeroed or empty.
Partial Public Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

#Region " 加到投資組合 "
    Private Sub 加到投資組合_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 加到投資組合.Click
        Dim I As Integer, STOCK_ID As String, STOCK_NOTE As String, MAKE_NO As Double
        Dim YY As OleDb.OleDbCommand, RFR As OleDb.OleDbDataReader, FOUND As Boolean
        ' An empty grid only shows a message and touches no database rows.
        If 資料顯示.RowCount = 0 Then
            MsgBox("沒有股價資料可供加入到投資組合中!", MsgBoxStyle.Information)

        Else
            For I = 0 To 資料顯示.Rows.Count - 1
                STOCK_ID = Trim(資料顯示.Rows(I).Cells("股票代號").Value)
                STOCK_NOTE = Trim(資料顯示.Rows(I).Cells("股票名稱").Value)

                ' Index 0 gives DATA_NO 1; Str puts a leading space before positive numbers, which
                ' the SQL accepts.
                SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE STOCK_ID = ? AND DATA_NO = " & Str(投資組合.SelectedIndex + 1)
                YY = New OleDb.OleDbCommand(SQL, DataDB)
                YY.Parameters.AddWithValue("@STOCK_ID", Trim(STOCK_ID))
                RFR = YY.ExecuteReader()
                FOUND = False

                ' Any match means the stock is already in this portfolio, so it is skipped; a
                ' stock appearing twice in the grid is caught too, because the first insert is
                ' already visible on the second pass.
                If RFR.Read = True Then
                    FOUND = True
                End If
                ' The reader is closed before the connection runs the next command.
                RFR.Close()

                If FOUND = False Then
                    ' MAKE_NO is numbered across all portfolios, not per portfolio: if the highest
                    ' is 41, the new row gets 42, and an empty table starts at 1.
                    SQL = "SELECT * FROM STOCK_POTRFOLIO ORDER BY MAKE_NO DESC"
                    YY = New OleDb.OleDbCommand(SQL, DataDB)
                    RFR = YY.ExecuteReader()

                    If RFR.Read = True Then
                        MAKE_NO = RFR("MAKE_NO") + 1
                    Else
                        MAKE_NO = 1
                    End If
                    RFR.Close()

                    SQL = "INSERT INTO STOCK_POTRFOLIO " & _
                    "(DATA_NO,MAKE_NO,STOCK_ID,STOCK_NOTE,NOW_PRICE,DN_PRICE,UP_PRICE,DATA_NOTE,STOCK_QUANTY,IN_PRICE,IN_QUANTY) " & _
                    "VALUES ("
                    ' The DATA_NO column gets the portfolio number, and MAKE_NO the number read above.
                    SQL = SQL & Str(投資組合.SelectedIndex + 1) & ","
                    SQL = SQL & Str(MAKE_NO) & ","
                    SQL = SQL & "?,"
                    SQL = SQL & "?,"
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ","
                    ' The trailing quote here and the one opening the next line write an empty
                    ' string literal into DATA_NOTE.
                    SQL = SQL & Format(0, "##0.00") & ",'"
                    SQL = SQL & "',"
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ","
                    SQL = SQL & Format(0, "##0.00") & ")"

                    YY = New OleDb.OleDbCommand(SQL, DataDB)
                    ' OleDb binds parameters by position, so these must be added in the same order
                    ' as the two question marks: STOCK_ID, then STOCK_NOTE.
                    YY.Parameters.AddWithValue("@STOCK_ID", Trim(STOCK_ID))
                    YY.Parameters.AddWithValue("@STOCK_NOTE", Trim(STOCK_NOTE))
                    YY.ExecuteNonQuery()
                End If
            Next
            MsgBox("股票資料加入到投資組合 " & Trim(投資組合.Text) & " 完成!", MsgBoxStyle.Information)
        End If
    End Sub
#End Region

#Region "外資買超張數_"
    Private Sub 外資買超張數_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 外資買超張數.LostFocus

    End Sub

    Private Sub 外資買超張數_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 外資買超張數.TextChanged

    End Sub
#End Region

#Region "創新高日_"
    Private Sub 創新高日_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 創新高日.LostFocus
        ' Only values above 1000 are rewritten; for example, 1500 becomes "1,000".
        If CVal(創新高日.Text) > 1000 Then 創新高日.Text = Format(1000, "#,##0")
    End Sub

    Private Sub 創新高日_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 創新高日.TextChanged

    End Sub
#End Region

#Region "創新低日_"
    Private Sub 創新低日_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 創新低日.LostFocus
        If CVal(創新低日.Text) > 1000 Then 創新低日.Text = Format(1000, "#,##0")
    End Sub

    Private Sub 創新低日_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 創新低日.TextChanged

    End Sub
#End Region

#Region "投信買超張數_"
    Private Sub 投信買超張數_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投信買超張數.TextChanged

    End Sub
#End Region

#Region "最後上漲比率_"
    Private Sub 最後上漲比率_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 最後上漲比率.Enter
        最後上漲比率.SelectAll()
    End Sub

    Private Sub 最後上漲比率_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles 最後上漲比率.TextChanged

    End Sub
#End Region

#Region "收盤均價_"
    Private Sub 收盤均價1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收盤均價1.LostFocus
        ' The lower bound stays between 1 and 998, leaving room for an upper bound at least one
        ' higher.
        If CVal(收盤均價1.Text) > 998 Then 收盤均價1.Text = "998"
        If CVal(收盤均價1.Text) < 1 Then 收盤均價1.Text = "1"
    End Sub

    Private Sub 收盤均價_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收盤均價1.TextChanged

    End Sub

    Private Sub 收盤均價2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收盤均價2.LostFocus
        If CVal(收盤均價2.Text) > 999 Then 收盤均價2.Text = "999"
        ' Keeps the upper bound above the lower one; for example, a lower bound of 50 and an upper
        ' bound of 40 give "51.00".
        If CVal(收盤均價2.Text) <= CVal(收盤均價1.Text) Then 收盤均價2.Text = Format(CVal(收盤均價1.Text) + 1, "##0.00")
    End Sub

    Private Sub 收盤均價2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收盤均價2.TextChanged

    End Sub
#End Region

End Class
