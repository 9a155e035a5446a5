''' <summary>
''' A stock lookup dialog that loads stock IDs and names from STOCK_ID_DATA into a grid and narrows
''' the rows as the user types. The pick is handed back through Module1's 股票代號傳回 and 股票名稱傳回 rather
''' than a return value. ReturnData fills both and closes the form. Cancel and Escape blank both
''' before closing.
''' </summary>
Public Class 視窗管理_股票代碼視窗

    ''' <summary>
    ''' Shared by Load, which binds it to the grid, and the KeyUp handler, which filters it in
    ''' place.
    ''' </summary>
    Dim dv As New DataView

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter is taken here, before the focused control sees it, and returning True consumes the
        ' key.
        Select Case (keyData)
            Case Keys.Enter
                Call ReturnData()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub 視窗管理_股票代碼視窗_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        資料顯示.Focus()

    End Sub

    Private Sub 視窗管理_股票代碼視窗_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then  '若輸入 【ENTER】鍵
            Call ReturnData()

        End If
        ' Escape blanks both return values, so the caller sees "" as "nothing chosen".
        If Asc(e.KeyChar) = Keys.Escape Then  '若輸入 【ESC】鍵
            Module1.股票代號傳回 = ""
            Module1.股票名稱傳回 = ""
            Me.Close()
        End If
    End Sub

    Private Sub 視窗管理_股票代碼視窗_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DaT As OleDb.OleDbDataAdapter
        Dim DS As New DataSet
        Dim count As Integer

        ' OleDb placeholders are positional, so the same pattern is added twice, in order, for
        ' both ? marks.
        SQL = "SELECT STOCK_ID,STOCK_NOTE FROM STOCK_ID_DATA WHERE " & "STOCK_ID LIKE ? OR STOCK_NOTE LIKE ? ORDER BY STOCK_ID"  '# 用LIKE比對查詢字串
        DaT = New Data.OleDb.OleDbDataAdapter(SQL, DataDB)
        DaT.SelectCommand.Parameters.AddWithValue("?", "%" & Trim(查詢條件.Text) & "%")
        DaT.SelectCommand.Parameters.AddWithValue("?", "%" & Trim(查詢條件.Text) & "%")
        DaT.Fill(DS, "STOCK_ID_DATA")
        dv = DS.Tables("STOCK_ID_DATA").DefaultView

        資料顯示.DataSource = dv
        資料顯示.Columns.Item(0).HeaderText = "股票代號"
        資料顯示.Columns.Item(1).HeaderText = "股票名稱"
        資料顯示.Columns.Item(0).Width = 80
        資料顯示.Columns.Item(1).Width = 209

        ' Turning off column sorting keeps the query's ORDER BY STOCK_ID order in the grid.
        For count = 0 To 資料顯示.Columns.Count - 1
            資料顯示.Columns.Item(count).SortMode = DataGridViewColumnSortMode.NotSortable
        Next count
        DaT.Dispose()
        DS.Dispose()

    End Sub


    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消.Click
        Module1.股票代號傳回 = ""
        Module1.股票名稱傳回 = ""

        dv.Dispose()
        Me.Close()

    End Sub

    Private Sub 確定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 確定.Click
        Call ReturnData()

    End Sub

    Public Sub ReturnData()
        ' With no current row, such as when a filter leaves the grid empty, nothing is returned
        ' and the form stays open.
        If 資料顯示.CurrentRow Is Nothing Then Exit Sub

        股票代號傳回 = Trim(資料顯示.CurrentRow.Cells(0).Value)
        股票名稱傳回 = Trim(資料顯示.CurrentRow.Cells(1).Value)

        Me.Close()

    End Sub

    Private Sub 股票代號查詢_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號查詢.GotFocus
        ' Any error from setting the IME mode is ignored.
        On Error Resume Next
        股票代號查詢.ImeMode = ImeMode.OnHalf
    End Sub

    Private Sub 股票代號查詢_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles 股票代號查詢.KeyUp


        ' The ID matches as a prefix and the name anywhere, so typing 23 gives STOCK_ID LIKE '23%'
        ' OR STOCK_NOTE LIKE '%23%'. Single quotes are doubled to keep the filter expression
        ' valid.
        dv.RowFilter = "(STOCK_ID LIKE '" & Replace(Trim(股票代號查詢.Text), "'", "''") & "%' OR STOCK_NOTE LIKE '%" & Replace(Trim(股票代號查詢.Text), "'", "''") & "%')"

    End Sub

    Private Sub 股票代號查詢_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號查詢.TextChanged

    End Sub

    Private Sub 資料顯示_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資料顯示.CellContentClick

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub 查詢條件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查詢條件.Click

    End Sub
End Class
