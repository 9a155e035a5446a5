' A dialog for adding stock codes. The add button rejects a blank code, looks the trimmed code up
' in STOCK_ID_DATA and inserts it only when no row exists. After a successful insert it passes the
' code to the maintenance form's LoadStockIdData and clears both boxes for the next entry. It
' needs the DataDB connection to be open before the button is clicked.
Imports System.Data.OleDb
Public Class 記錄管理_股票代碼新增視窗
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 股票代號_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.Enter
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.TextChanged
    End Sub

    Private Sub 股票名稱_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票名稱.Enter
        股票名稱.SelectAll()
    End Sub

    Private Sub 股票名稱_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票名稱.FontChanged

    End Sub

    Private Sub 股票名稱_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票名稱.TextChanged
    End Sub

    Private Sub 新增加入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增加入.Click
        ' A code made only of spaces trims to "" and counts as blank.
        If Trim(股票代號.Text) = "" Then
            MsgBox("您尚未輸入股票代號資料!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        End If
        ' OleDb binds ? markers by position, in the order AddWithValue is called; the "@" names
        ' are not used for matching.
        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
        Dim SQLcmd = New OleDb.OleDbCommand(SQL, DataDB)
        SQLcmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        Dim SQLReadeR As OleDbDataReader
        SQLReadeR = SQLcmd.ExecuteReader

        If SQLReadeR.Read Then
            ' The reader is closed in both branches before another command runs on the same
            ' connection.
            SQLReadeR.Close()
            MsgBox("股票代號：" & Trim(股票代號.Text) & " 已有建立記錄!", MsgBoxStyle.Information)
            股票代號.Focus()
        Else
            SQLReadeR.Close()
            ' NOW_PRICE starts at 0, and a blank name is still accepted.
            SQL = "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE,NOW_PRICE) VALUES (?,?,0)"
            SQLcmd = New OleDb.OleDbCommand(SQL, DataDB)
            SQLcmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
            SQLcmd.Parameters.AddWithValue("@STOCK_NOTE", Trim(股票名稱.Text))
            SQLcmd.ExecuteNonQuery()

            記錄管理_股票代碼維護作業.LoadStockIdData(Trim(股票代號.Text))

            股票代號.Text = ""
            股票名稱.Text = ""
            股票代號.Focus()

        End If


    End Sub

    Private Sub 記錄管理_股票代碼新增視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter moves focus as Tab would.
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub 記錄管理_股票代碼新增視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
