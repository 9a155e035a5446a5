' Lists the stock lots that still have unsold shares, so the user can pick one. It reads every
' '買進' or '除權' record for the stock in 股票代號, leaving out the slip in 不列入計算單號, in INOUT_DATE order.
' For each record it sums the '賣出' and '除息' quantities whose OUT_SLIPNO points back to that slip.
' It then fills 資料顯示 with the lots that have a positive balance. The confirm button or the Enter
' key returns the chosen slip and its balance through 買進單號傳回 and 庫存結餘數量傳回; cancel clears both.
Imports System.Data.OleDb
Public Class 股票管理_股票結餘庫存視窗
    Private Sub 股票管理_股票結餘庫存視窗_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        資料顯示.Focus()

    End Sub
    Private Sub 股票管理_股票結餘庫存視窗_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The database file is read from the application folder given by AppPath. DataDB2 carries
        ' the per-lot sum queries, so the outer reader does not have to share its connection with
        ' them.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(AppPath) & "StockData.mdb"
        DataDB2 = New OleDbConnection(conn)
        DataDB2.Open()

        資料顯示.Rows.Clear()
        資料顯示.Columns.Clear()
        資料顯示.Columns.Add("買進單號", "買進單號")
        資料顯示.Columns.Add("買進日期", "買進日期")
        資料顯示.Columns.Add("買進單價", "買進單價")
        資料顯示.Columns.Add("買進數量", "買進數量")
        資料顯示.Columns.Add("已賣出數量", "已賣出數量")
        資料顯示.Columns.Add("庫存結餘數量", "庫存結餘數量")

        資料顯示.Columns("買進單號").Width = 120
        資料顯示.Columns("買進單價").Width = 100
        資料顯示.Columns("買進日期").Width = 100
        資料顯示.Columns("買進數量").Width = 100
        資料顯示.Columns("已賣出數量").Width = 100
        資料顯示.Columns("庫存結餘數量").Width = 110

        資料顯示.Columns("買進單價").DefaultCellStyle.Format = "#,##0"
        資料顯示.Columns("買進數量").DefaultCellStyle.Format = "#,##0"
        資料顯示.Columns("已賣出數量").DefaultCellStyle.Format = "#,##0"
        資料顯示.Columns("庫存結餘數量").DefaultCellStyle.Format = "#,##0"

        資料顯示.Columns("買進單價").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("買進數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("已賣出數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        資料顯示.Columns("庫存結餘數量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim I As Integer = 0

        ' Sorting is turned off so that the rows keep the INOUT_DATE order returned by the query.
        For I = 0 To 資料顯示.Columns.Count - 1
            資料顯示.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls must
        ' follow the order of the placeholders.
        SQL = "SELECT * FROM STOCK_DATA WHERE (STOCK_CLASS = '買進' OR STOCK_CLASS = '除權') AND STOCK_ID = ? AND INOUT_SLIPNO <> ? ORDER BY INOUT_DATE"
        Dim DataCmd = New OleDbCommand(SQL, DataDB)
        DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
        DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(不列入計算單號.Text))
        Dim DataRead, DataRead2 As OleDbDataReader
        DataRead = DataCmd.ExecuteReader()
        Dim 進貨數量, 賣出數量, IRow As Double
        Dim 買進日期 As String
        While DataRead.Read()
            進貨數量 = DataRead("IN_QUANTY")
            買進日期 = Trim(DataRead("INOUT_DATE"))
            ' The same stock ID and excluded slip are applied again, and OUT_SLIPNO ties each sale
            ' to the lot being read.
            SQL = "SELECT SUM(OUT_QUANTY) AS AOUT_QUANTY FROM STOCK_DATA WHERE (STOCK_CLASS = '賣出' OR STOCK_CLASS = '除息') AND STOCK_ID = ? AND INOUT_SLIPNO <> ? AND OUT_SLIPNO = ?"
            DataCmd = New OleDbCommand(SQL, DataDB2)
            DataCmd.Parameters.AddWithValue("@STOCK_ID", Trim(股票代號.Text))
            DataCmd.Parameters.AddWithValue("@INOUT_SLIPNO", Trim(不列入計算單號.Text))
            DataCmd.Parameters.AddWithValue("@OUT_SLIPNO", Trim(DataRead("INOUT_SLIPNO")))
            DataRead2 = DataCmd.ExecuteReader()
            If DataRead2.Read() Then
                ' SUM yields NULL when no sale matches the lot, so the sold quantity is set to
                ' zero in that case.
                If Not IsDBNull(DataRead2("AOUT_QUANTY")) Then
                    賣出數量 = DataRead2("AOUT_QUANTY")
                Else
                    賣出數量 = 0.0
                End If

                ' A lot is kept only while shares remain. For example, IN_QUANTY 1000 with 400
                ' sold shows a balance of 600, while 1000 with 1000 sold adds no row.
                If 進貨數量 > 賣出數量 Then
                    資料顯示.Rows.Add()
                    ' The row just added is the last one, so its index is Count - 1.
                    IRow = 資料顯示.Rows.Count - 1
                    資料顯示.Rows.Item(IRow).Cells("買進單號").Value = Trim(DataRead("INOUT_SLIPNO"))
                    資料顯示.Rows.Item(IRow).Cells("買進日期").Value = Trim(DataRead("INOUT_DATE"))
                    資料顯示.Rows.Item(IRow).Cells("買進單價").Value = Trim(DataRead("INOUT_PRICE"))
                    資料顯示.Rows.Item(IRow).Cells("買進數量").Value = Format(進貨數量, "#,##0")
                    資料顯示.Rows.Item(IRow).Cells("已賣出數量").Value = Format(賣出數量, "#,##0")
                    資料顯示.Rows.Item(IRow).Cells("庫存結餘數量").Value = Format(進貨數量 - 賣出數量, "#,##0")
                End If
            Else
                資料顯示.Rows.Add()
                IRow = 資料顯示.Rows.Count - 1
                資料顯示.Rows.Item(IRow).Cells("買進單號").Value = Trim(DataRead("INPUT_SLIPNO"))
                資料顯示.Rows.Item(IRow).Cells("買進日期").Value = Trim(DataRead("INOUT_DATE"))
                資料顯示.Rows.Item(IRow).Cells("買進單價").Value = Trim(DataRead("INOUT_PRICE"))
                資料顯示.Rows.Item(IRow).Cells("總買進數量").Value = Format(進貨數量, "#,##0")
                資料顯示.Rows.Item(IRow).Cells("已賣出數量").Value = Format(0, "#,##0")
                資料顯示.Rows.Item(IRow).Cells("庫存結餘數量").Value = Format(進貨數量, "#,##0")
            End If
            ' The inner reader is closed on each pass, before the next lot runs its own query.
            DataRead2.Close()
        End While
        DataRead.Close()
        ' When no lot has a balance, the user is told and both return values are cleared before
        ' the window closes.
        If 資料顯示.Rows.Count = 0 Then
            MsgBox("沒有任何有庫存的股票可供賣出!", MsgBoxStyle.Information)
            買進單號傳回 = ""
            庫存結餘數量傳回 = 0.0
            Close() : Dispose()
        End If
        DataDB2.Close()
    End Sub

    ''' <summary>
    ''' Cancelling clears the return values, so the caller sees an empty slip and a zero balance.
    ''' </summary>
    Private Sub 取消_Click(sender As Object, e As EventArgs) Handles 取消.Click
        買進單號傳回 = ""
        庫存結餘數量傳回 = 0.0
        Close() : Dispose()
    End Sub

    Private Sub 確定_Click(sender As Object, e As EventArgs) Handles 確定.Click
        ' The row that holds the current cell is the selection. With no rows, the return values
        ' are left unchanged.
        If 資料顯示.Rows.Count > 0 Then
            買進單號傳回 = Trim(資料顯示.Rows.Item(資料顯示.CurrentCell.RowIndex).Cells("買進單號").Value)
            庫存結餘數量傳回 = CVal(資料顯示.Rows.Item(資料顯示.CurrentCell.RowIndex).Cells("庫存結餘數量").Value)
        End If
        Close() : Dispose()
    End Sub

    Private Sub 資料顯示_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles 資料顯示.CellContentClick

    End Sub

    Private Sub 資料顯示_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 資料顯示.KeyPress
        ' Pressing Enter in the grid does the same as the confirm button: it returns the current
        ' row, or leaves the values unchanged when there are no rows, and then closes.
        If e.KeyChar = Chr(Keys.Enter) Then
            If 資料顯示.Rows.Count > 0 Then
                買進單號傳回 = Trim(資料顯示.Rows.Item(資料顯示.CurrentCell.RowIndex).Cells("買進單號").Value)
                庫存結餘數量傳回 = CVal(資料顯示.Rows.Item(資料顯示.CurrentCell.RowIndex).Cells("庫存結餘數量").Value)
            End If
            Close() : Dispose()
        End If

    End Sub
End Class
