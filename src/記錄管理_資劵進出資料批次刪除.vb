' Deletes the STOCK_DATA rows whose STOCK_DATE falls between the two masked date boxes, inclusive.
' It then has the main form reload prices for the code in 股票代號記錄, and closes. It sets the shared
' SQL variable and runs on MyDataDB, which must already be open.
Imports System.Data.OleDb

Public Class 記錄管理_資劵進出資料批次刪除

    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub

    Private Sub 起始日期_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected
        'MaskInputRejected事件 - 當輸入違反設定的遮罩時發生。
    End Sub

    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub


    Private Sub 終止日期_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 終止日期.MaskInputRejected
        'MaskInputRejected事件 - 當輸入違反設定的遮罩時發生。
    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Close() : Dispose()
    End Sub

    Private Sub 記錄管理_資劵進出資料批次刪除_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into Tab, so it moves focus to the next field.
        If Asc(e.KeyChar) = Keys.Return Then My.Computer.Keyboard.SendKeys("{TAB}")
    End Sub

    Private Sub 記錄管理_資劵進出資料批次刪除_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub 資料刪除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料刪除.Click

        ' OleDb binds the ? markers by position, so the start date must be added before the end
        ' date; the parameter names are ignored.
        SQL = "DELETE FROM STOCK_DATA WHERE STOCK_DATE BETWEEN ? AND ?"
        Dim MyCommand As New OleDbCommand(SQL, MyDataDB)
        MyCommand.Parameters.AddWithValue("@起始日期", Trim(起始日期.Text))
        MyCommand.Parameters.AddWithValue("@終止日期", Trim(終止日期.Text))
        MyCommand.ExecuteNonQuery()

        主畫面_股票通.LoadStockPriceData(股票代號記錄.Text)
        MsgBox("劵商進出資料刪除完成!", MsgBoxStyle.Information)

        Close() : Dispose()
    End Sub


End Class
