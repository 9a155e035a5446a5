' Asks for confirmation, wipes all stock codes and historical trading records, then compacts both
' Access database files and reopens their connections. The delete handler runs two DELETE
' statements through DataDB and one through MyDataDB, then calls 資料庫壓縮. Compaction closes all four
' shared connections, compacts StockData.mdb and then StockData2.mdb, and reopens DataDB and
' DataDB2 on the first file and MyDataDB and MyDataDB2 on the second. After an error it restores
' the file name and reopens the same four connections.
Imports System.Data.OleDb
Imports dao
Public Class 記錄管理_刪除所有股價記錄

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Close() : Dispose()
    End Sub

    Private Sub 資料刪除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料刪除.Click
        Dim msg As MsgBoxStyle = vbYesNo
        msg = MsgBox("您是否確定要刪除所有的股票代碼及歷始交易記錄?", vbYesNo)
        ' Only a Yes answer goes on; No leaves both databases untouched and the form open.
        If msg = vbYes Then
            資料刪除.Enabled = False
            關閉退出.Enabled = False
            ' The shared SQL variable is reused for each statement; these first two run through
            ' DataDB, which 資料庫壓縮 opens on StockData.mdb.
            SQL = "DELETE FROM STOCK_ID_DATA"
            Dim MyCmd1 As New OleDbCommand(SQL, DataDB)
            MyCmd1.ExecuteNonQuery()
            SQL = "DELETE FROM STOCK_RECORD"
            Dim MyCmd2 As New OleDbCommand(SQL, DataDB)
            MyCmd2.ExecuteNonQuery()
            ' STOCK_DATA is deleted through MyDataDB, which is opened on StockData2.mdb.
            SQL = "DELETE FROM STOCK_DATA"
            Dim MyCmd As New OleDbCommand(SQL, MyDataDB)
            MyCmd.ExecuteNonQuery()
            資料庫壓縮()
            資料刪除.Enabled = True
            關閉退出.Enabled = True
            ' This runs even when compaction failed, because ComError reports the error itself and
            ' the sub then returns normally.
            MsgBox("所有的股票代碼及歷始交易記錄已經刪除!")
            Close() : Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes every connection, compacts both files in place, then reopens the connections on the
    ''' same paths.
    ''' </summary>
    Public Sub 資料庫壓縮()
        On Error GoTo ComError
        ' Jet can only compact a closed file into a new path, so all four connections are closed
        ' first and each file is compacted from a renamed copy back to its own name.
        Dim dbe As New DBEngine
        ' Both names are reused for each file pair, so ComError acts on whichever pair was in
        ' progress when the error occurred.
        Dim BACKUP_FILENAME, FILENAME As String
        DataDB.Close()
        DataDB2.Close()
        MyDataDB.Close()
        MyDataDB2.Close()
        Text = "資料庫正再壓縮中請梢後......"
        AppPath = Trim(Application.StartupPath)
        ' The branch only decides whether a separator is added: "C:\App" gives
        ' "C:\App\StockData.mdb", while "D:\" gives "D:\StockData.mdb".
        If StrRight(AppPath, 1) = "\" Then
            BACKUP_FILENAME = AppPath + "BStockData.mdb"
            FILENAME = AppPath + "StockData.mdb"
            Rename(FILENAME, BACKUP_FILENAME)
            dbe.CompactDatabase(BACKUP_FILENAME, FILENAME)
            ' The pre-compaction copy is deleted only after compaction succeeds; on an error
            ' ComError puts it back under its own name.
            Kill(BACKUP_FILENAME)
            ' StockData2.mdb follows the same rename, compact and delete steps.
            BACKUP_FILENAME = AppPath + "BStockData2.mdb"
            FILENAME = AppPath + "StockData2.mdb"
            Rename(FILENAME, BACKUP_FILENAME)
            dbe.CompactDatabase(BACKUP_FILENAME, FILENAME)
            Kill(BACKUP_FILENAME)
        Else
            BACKUP_FILENAME = AppPath + "\BStockData.mdb"
            FILENAME = AppPath + "\StockData.mdb"
            Rename(FILENAME, BACKUP_FILENAME)
            dbe.CompactDatabase(BACKUP_FILENAME, FILENAME)
            Kill(BACKUP_FILENAME)
            BACKUP_FILENAME = AppPath + "\BStockData2.mdb"
            FILENAME = AppPath + "\StockData2.mdb"
            Rename(FILENAME, BACKUP_FILENAME)
            dbe.CompactDatabase(BACKUP_FILENAME, FILENAME)
            Kill(BACKUP_FILENAME)
        End If
        If StrRight(AppPath, 1) = "\" Then
            ' Both connections to a file are built from the same connection string.
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData.mdb"
        End If
        DataDB = New OleDbConnection(conn)
        DataDB.Open()
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        If StrRight(AppPath, 1) = "\" Then
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData2.mdb"
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData2.mdb"
        End If
        MyDataDB = New OleDbConnection(conn)
        MyDataDB.Open()
        MyDataDB2 = New OleDbConnection(conn)
        MyDataDB2.Open()
        Exit Sub
ComError:
        MsgBox(Err.Description)
        ' A file that a failed compaction left under its B name goes back to its own name.
        If Dir(FILENAME) = "" And Dir(BACKUP_FILENAME) <> "" Then Rename(BACKUP_FILENAME, FILENAME)
        ' These reopen steps are the same as in the success path.
        If StrRight(AppPath, 1) = "\" Then
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData.mdb"
        End If
        DataDB = New OleDbConnection(conn)
        DataDB.Open()
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()
        If StrRight(AppPath, 1) = "\" Then
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData2.mdb"
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "\StockData2.mdb"
        End If
        MyDataDB = New OleDbConnection(conn)
        MyDataDB.Open()
        MyDataDB2 = New OleDbConnection(conn)
        MyDataDB2.Open()
    End Sub
End Class
