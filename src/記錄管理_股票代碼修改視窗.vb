' Edits one row of STOCK_ID_DATA, identified by its original code held in 股票代號記錄, which must be
' filled before saving. 存入離開 rejects a changed code that already exists, updates the code and
' name, refreshes the maintenance form's list and closes. 修改加入 instead inserts a new row after the
' same duplicate check and clears the fields for the next entry. Both share the SQL string and the
' DataDB connection with the rest of the program.
Imports System.Data.OleDb
Public Class 記錄管理_股票代碼修改視窗

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value.
    ''' </summary>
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

    Private Sub 修改加入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CmstockRec As OleDbCommand
        Dim SrstockRec As OleDbDataReader
        '檢查該代碼資料是否已存在，若存在則不執行該筆資料之輸入
        SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
        CmstockRec = New OleDbCommand(SQL, DataDB)
        ' OleDb binds parameters by position, not by name, so the order of AddWithValue calls must
        ' match the ? marks.
        CmstockRec.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        SrstockRec = CmstockRec.ExecuteReader
        ' The reader is closed on both branches so the connection is free for the next command.
        If SrstockRec.Read = True Then
            SrstockRec.Close()
            MsgBox("股票代號：" & Trim(股票代號.Text) & " 已有建立記錄!", MsgBoxStyle.Information)
            股票代號.Focus()
            Exit Sub
        Else
            SrstockRec.Close()
        End If

        ' New rows always start with NOW_PRICE 0; only the code and name come from the form.
        SQL = "INSERT INTO STOCK_ID_DATA (STOCK_ID,STOCK_NOTE,NOW_PRICE) " & _
        "VALUES (?,?,0)"

        CmstockRec = New OleDbCommand(SQL, DataDB)
        CmstockRec.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        CmstockRec.Parameters.AddWithValue("@STOCK_NOTE", Trim(股票名稱.Text))
        CmstockRec.ExecuteNonQuery()
        ' The maintenance form reloads its list, given the new code.
        My.Forms.記錄管理_股票代碼維護作業.LoadStockIdData(Trim(股票代號.Text))


        股票代號.Text = ""
        股票名稱.Text = ""
        股票代號.Focus()
    End Sub

    Private Sub 記錄管理_股票代碼修改視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter becomes Tab. KeyPreview lets the form see the key first, and focus moves in
        ' TabIndex order: code, name, save, close.
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub 記錄管理_股票代碼修改視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        Dim CmstockRec As OleDbCommand
        Dim SrstockRec As OleDbDataReader
        '檢查主key 之值是否修改
        If Trim(股票代號.Text) <> Trim(股票代號記錄.Text) Then
            SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
            CmstockRec = New OleDbCommand(SQL, DataDB)
            CmstockRec.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
            SrstockRec = CmstockRec.ExecuteReader
            If SrstockRec.Read = True Then
                SrstockRec.Close()
                MsgBox("股票代號 " & Trim(股票代號.Text) & " 於股票記錄檔中已存在，您不可以建立相同的股票代號資料!", MsgBoxStyle.Information)
                Exit Sub
            Else
                SrstockRec.Close()
            End If
        End If


        SQL = "UPDATE STOCK_ID_DATA SET STOCK_ID = ?,STOCK_NOTE = ? WHERE STOCK_ID = ?"
        CmstockRec = New OleDbCommand(SQL, DataDB)
        CmstockRec.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        CmstockRec.Parameters.AddWithValue("@STOCK_NOTE", Trim(股票名稱.Text))
        ' The third parameter is the original code, so WHERE matches the row as it was loaded even
        ' after STOCK_ID is changed.
        CmstockRec.Parameters.AddWithValue("@OLD_STOCK_ID", Trim(股票代號記錄.Text))
        CmstockRec.ExecuteNonQuery()
        My.Forms.記錄管理_股票代碼維護作業.LoadStockIdData(Trim(股票代號.Text))
        Me.Close() : Me.Dispose()
    End Sub
End Class
