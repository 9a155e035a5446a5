''' <summary>
''' Lists the stock codes and names from STOCK_ID_DATA in a grid, filters them as the user types,
''' and deletes, adds or edits entries. On load, LoadStockIdData fills a DataSet and binds the grid
''' to that table's default view, held in dv. The key-up filter and the delete handler both act on
''' that same view, so it must be loaded before either runs. Adding and editing are handed to two
''' other forms shown modally. Before the edit form opens, the selected row's code and name are
''' copied into its text boxes.
''' </summary>
Public Class 記錄管理_股票代碼維護作業

    ''' <summary>
    ''' Replaced on every LoadStockIdData call; the filter and delete handlers always act on
    ''' whichever view is current.
    ''' </summary>
    Dim dv As New DataView                                                                              '宣告dv為DataView類型
    Private Sub 記錄管理_股票代碼維護作業_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty code is passed, so Find returns -1 and no row is preselected unless some
        ' STOCK_ID is itself empty.
        LoadStockIdData("")          '載入StockIdData
    End Sub

    Private Sub 資料顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資料顯示.CellContentClick
    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Close() : Dispose()                                                                                       '釋放記錄管理_股票代碼維護作業.vb所佔資源
    End Sub

    Private Sub 股票代號查詢_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 股票代號查詢.KeyUp
        ' A row shows if its code starts with the typed text or its name contains it anywhere.
        ' Single quotes are doubled so the filter literal stays valid. Typing 23 matches code 2330
        ' by prefix, and code 1230 only if its name contains 23.
        dv.RowFilter = "(STOCK_ID LIKE '" & Replace(Trim(股票代號查詢.Text), "'", "''") & "%' OR STOCK_NOTE LIKE '%" & Replace(Trim(股票代號查詢.Text), "'", "''") & "%')"                  '查詢語法
    End Sub

    Private Sub 股票代號查詢_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號查詢.TextChanged
    End Sub

    Sub LoadStockIdData(ByVal STOCK_ID As String)                  '載入記錄管理_股票代碼維護作業資料
        Dim ds As New DataSet                                                                           '宣告ds為DataSet型態
        Dim da As OleDb.OleDbDataAdapter
        Dim Row As Integer
        SQL = "SELECT STOCK_ID,STOCK_NOTE FROM STOCK_ID_DATA ORDER BY STOCK_ID"                         '讀取資料庫部份資料指令
        da = New OleDb.OleDbDataAdapter(SQL, DataDB)                                                    '使用SQL字串的SELECT資料設定OleDb資料庫存取
        da.Fill(ds, "STOCK_ID_DATA")                                                                    '使用da資料庫名STOCK_ID_DATA,填滿讀取的資料到資料集"STOCK_ID_DATA"內.
        ' Binding the view rather than the table lets RowFilter, Sort and Delete here change what
        ' the grid shows without re-querying.
        dv = ds.Tables("STOCK_ID_DATA").DefaultView
        資料顯示.DataSource = dv

        資料顯示.Columns(0).HeaderText = "股票代號"                  '更改第一欄為股票代號
        資料顯示.Columns(1).HeaderText = "股票名稱"                  '更改第二欄為股票名稱
        資料顯示.Columns(0).Width = 80                               '更改第一欄為80px
        資料顯示.Columns(1).Width = 209                              '更改第二欄為209px
        For Row = 0 To 資料顯示.Columns.Count - 1
            資料顯示.Columns(Row).SortMode = DataGridViewColumnSortMode.NotSortable              '所有欄位都不能按欄進行排序
        Next
        ' Find needs the view sorted on the searched column. Because this fresh view has no filter
        ' and keeps the SQL order, the index it returns equals the grid row. With codes 1101, 1216
        ' and 2330, searching 2330 gives 2, so grid row 2 is selected and scrolled to the top.
        dv.Sort = "STOCK_ID"
        Row = dv.Find(Trim(STOCK_ID))                                   '依股票代號尋找所選的資料
        If Row >= 0 Then                                                '若有找到所選的代號
            資料顯示.Rows(Row).Cells(0).Selected = True                 '對所有資料顯示的第Row筆第0個內容，設定為選取此選項
            資料顯示.FirstDisplayedScrollingRowIndex = Row              '資料顯示直接顯示所選擇的第Row筆資料
        End If
        da.Dispose()                                                                                    '釋放資料庫連運線路與其他資源
        ds.Dispose()                                                                                    '釋放記錄管理之資料集
    End Sub

    ''' <summary>
    ''' The grid is not reloaded here after the dialog closes.
    ''' </summary>
    Private Sub 新增股票_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新增股票.Click
        記錄管理_股票代碼新增視窗.ShowDialog()                                                          '呼叫顯示股票代碼新增的表單
    End Sub

    Private Sub 刪除股票_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刪除股票.Click
        Dim STOCK_ID As String
        Dim buttonsystem As MsgBoxStyle = vbYesNo
        Dim cm As OleDb.OleDbCommand
        If 資料顯示.CurrentCell Is Nothing Then Exit Sub                                                '沒有選取的資料時不刪除
        STOCK_ID = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("STOCK_ID").Value)
        buttonsystem = MsgBox("您確定要將股票代號：" & Trim(STOCK_ID) & " 此筆股票代碼資料刪除嗎?", vbYesNo) '顯示是否要刪除資料畫面
        If buttonsystem = vbYes Then                                                                    '當按下確定時則執行
            ' The code goes in as a positional OleDb parameter, so unlike the filter it needs no
            ' quote doubling.
            SQL = "DELETE FROM STOCK_ID_DATA WHERE STOCK_ID = ?"                                        '刪除資料庫部份資料指令
            cm = New OleDb.OleDbCommand(SQL, DataDB)                                                    '使用SQL字串DELETE資料設定OleDb資料庫存取
            cm.Parameters.AddWithValue("?", Trim(STOCK_ID))
            cm.ExecuteNonQuery()                                                                        '進行資料庫刪除指定資料
            ' Grid row indexes match dv positions because the grid is bound directly to dv, even
            ' while a filter is active. The row is removed locally without reloading from the
            ' database.
            dv.Delete(資料顯示.CurrentCell.RowIndex)                                                    '於資料顯示刪除所選資料
        End If                                                                                          '結束是否要刪除資料畫面指令
    End Sub

    Private Sub 修改股票_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改股票.Click
        Dim strSTOCK_ID As String
        Dim strSTOCK_NOTE As String
        If 資料顯示.CurrentCell Is Nothing Then Exit Sub                                                '沒有選取的資料時不修改
        ' Cells are read by column name, so the columns may be reordered without breaking this.
        strSTOCK_ID = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("STOCK_ID").Value)       '抓資料庫之STOCK_ID資料欄，傳送至記錄管理_股票代碼修改視窗.vb之輸出
        strSTOCK_NOTE = Trim(資料顯示.Rows(資料顯示.CurrentCell.RowIndex).Cells("STOCK_NOTE").Value)   '抓資料庫之STOCK_NOTE資料欄，傳送至記錄管理_股票代碼修改視窗.vb之輸出
        記錄管理_股票代碼修改視窗.股票代號.Text = Trim(strSTOCK_ID)                                    '設定記錄管理_股票代碼修改視窗.vb的股票代號等於strSTOCK_ID
        記錄管理_股票代碼修改視窗.股票代號記錄.Text = Trim(strSTOCK_ID)                                '設定記錄管理_股票代碼修改視窗.vb的股票代號記錄等於strSTOCK_ID
        記錄管理_股票代碼修改視窗.股票名稱.Text = Trim(strSTOCK_NOTE)                                  '設定記錄管理_股票代碼修改視窗.vb的股票名稱等於strSTOCK_NOTE
        記錄管理_股票代碼修改視窗.ShowDialog()                                                                '呼叫顯示記錄管理_股票代碼修改視窗.vb的表單
    End Sub
End Class
