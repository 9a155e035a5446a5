''' <summary>
''' Deletes every STOCK_RECORD row whose STOCK_DATE lies between the two masked date boxes, for all
''' stocks at once. The delete handler then calls the main form's LoadStockPriceData with 股票代號記錄's
''' text, shows a message and closes. The focus handlers select all of a box's text, and the form's
''' KeyPress handler sends Tab when Enter is pressed.
''' </summary>
Public Class 記錄管理_股價記錄資料批次刪除
    ''' <summary>
    ''' Selecting everything on focus lets a newly typed date overwrite the old masked text instead
    ''' of being inserted into it.
    ''' </summary>
    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub

    Private Sub 起始日期_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected

    End Sub

    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub

    Private Sub 終止日期_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 終止日期.MaskInputRejected

    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 記錄管理_股價記錄資料批次刪除_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see Enter first, turning it into Tab.
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}") '送出按下TAB鍵的訊息
        End If
    End Sub

    Private Sub 記錄管理_股價記錄資料批次刪除_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub 資料刪除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料刪除.Click

        ' OLE DB ignores parameter names and binds ? by position, so the start date must be added
        ' before the end date; BETWEEN includes both ends.
        SQL = "DELETE FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ?"
        Dim CMD As New System.Data.OleDb.OleDbCommand(SQL, DataDB)
        ' The dates are bound as trimmed strings, not parsed dates, so converting them is left to
        ' the provider and database.
        CMD.Parameters.AddWithValue("@起始日期", Trim(Me.起始日期.Text))
        CMD.Parameters.AddWithValue("@終止日期", Trim(Me.終止日期.Text))
        ' The affected-row count is ignored, so the completion message appears even when no row
        ' matched.
        CMD.ExecuteNonQuery()

        主畫面_股票通.LoadStockPriceData(Me.股票代號記錄.Text)
        MsgBox("股價記務資料刪除完成!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Me.Close() : Me.Dispose()
    End Sub
End Class
