' Compacts the two Jet databases StockData.mdb and StockData2.mdb in the application's startup
' folder, then reopens the shared connections to them. Each file is first renamed to a B-prefixed
' name and then compacted back into its own name, and the B copy is deleted. The connections are
' closed beforehand and reopened afterwards. On any error, the handler restores a file left under
' its B name, reopens the connections and re-enables the buttons. Unlike a successful run, which
' closes the form, an error leaves the form open.
Imports System.Data.OleDb
Public Class 資料庫_資料庫壓縮作業

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 資料庫_資料庫壓縮作業_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub 開始壓縮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開始壓縮.Click
        Dim db1, db2 As String
        Dim dbe As New dao.DBEngine
        On Error GoTo ErrorHandler
        ' The connections are closed first because a database file held open cannot be renamed or
        ' compacted.
        DataDB.Close()
        DataDB2.Close()
        MyDataDB.Close()
        MyDataDB2.Close()
        開始壓縮.Enabled = False
        關閉退出.Enabled = False
        Me.Text = "資料庫正在壓縮中請梢後......"
        AppPath = Trim(Application.StartupPath)
        ' The startup path may or may not end in a backslash, so the separator is added only when
        ' it is missing; for example, C:\App becomes C:\App\StockData.mdb.
        If StrRight(AppPath, 1) = "\" Then
            db1 = AppPath & "BStockData.mdb"
            db2 = AppPath & "StockData.mdb"
            ' Renaming frees the original name, so CompactDatabase can write the compacted copy
            ' there.
            Rename(db2, db1)
            dbe.CompactDatabase(db1, db2)
            ' The uncompacted copy is deleted only after compaction returned, since an error jumps
            ' to the handler before reaching this line.
            Kill(db1)
        Else
            db1 = AppPath & "\BStockData.mdb"
            db2 = AppPath & "\StockData.mdb"
            Rename(db2, db1)
            dbe.CompactDatabase(db1, db2)
            Kill(db1)
        End If
        If StrRight(AppPath, 1) = "\" Then
            db1 = AppPath & "BStockData2.mdb"
            db2 = AppPath & "StockData2.mdb"
            Rename(db2, db1)
            dbe.CompactDatabase(db1, db2)
            Kill(db1)
        Else
            db1 = AppPath & "\BStockData2.mdb"
            db2 = AppPath & "\StockData2.mdb"
            Rename(db2, db1)
            dbe.CompactDatabase(db1, db2)
            Kill(db1)
        End If
        If StrRight(AppPath, 1) = "\" Then
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
            DataDB = New OleDb.OleDbConnection(conn)
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData.mdb"
            DataDB = New OleDb.OleDbConnection(conn)
        End If
        DataDB.Open()

        If StrRight(AppPath, 1) = "\" Then
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData2.mdb"
            MyDataDB = New OleDb.OleDbConnection(conn)
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData2.mdb"
            MyDataDB = New OleDb.OleDbConnection(conn)
        End If
        MyDataDB.Open()
        ' conn still holds the StockData2.mdb string built just above.
        MyDataDB2 = New OleDb.OleDbConnection(conn)
        MyDataDB2.Open()
        MsgBox("資料庫壓縮作業已完成!", MsgBoxStyle.Information)
        開始壓縮.Enabled = True
        關閉退出.Enabled = True
        Me.Close() : Me.Dispose()
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description)
        ' A file that a failed compaction left under its B name goes back to its own name.
        If Dir(db2) = "" And Dir(db1) <> "" Then Rename(db1, db2)
        ' The inline If inserts the backslash only when the path lacks one.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & If(StrRight(AppPath, 1) = "\", "", "\") & "StockData.mdb"
        DataDB = New OleDb.OleDbConnection(conn)
        DataDB.Open()

        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & If(StrRight(AppPath, 1) = "\", "", "\") & "StockData2.mdb"
        MyDataDB = New OleDb.OleDbConnection(conn)
        MyDataDB.Open()

        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & If(StrRight(AppPath, 1) = "\", "", "\") & "StockData2.mdb"
        MyDataDB2 = New OleDb.OleDbConnection(conn)
        MyDataDB2.Open()
        開始壓縮.Enabled = True
        關閉退出.Enabled = True
        Me.Text = "資料庫壓縮作業"
    End Sub
End Class
