' Reorders and moves rows of the portfolio grid 投資組合顯示 and fills the 資劵進出 grid with one day's
' institutional trading and margin figures. Portfolio rows live in STOCK_POTRFOLIO on DataDB,
' where DATA_NO picks the portfolio (the current one is read from 投資組合代號.Text) and MAKE_NO gives
' each row's place. The trading table comes from STOCK_DATA on MyDataDB, with stock names looked
' up row by row in STOCK_ID_DATA on DataDB. All queries go through the shared SQL field. Each data
' reader is closed before the next command is built on the same variable. After a load or a click,
' the chosen stock code goes into 股票代號 and either LoadStockPriceData or 網頁連接處理 runs, depending on
' the selected tab.
Imports System.Data.OleDb
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected stock one place down. It gives the row a MAKE_NO halfway past the next
    ''' row's number and then renumbers the whole portfolio. Example: places 1, 2, 3 with place 1
    ''' selected; the next row is 2, so the selected row gets 2.5. The order becomes 2, 2.5, 3 and
    ''' is renumbered 1, 2, 3, with the selected stock now second.
    ''' </summary>
    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim NewIDNo As Double
        Dim StockID As String
        Dim IDNo1 As Integer
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        ' A zero place number ends the handler before any database change.
        If IDNo = 0 Then Exit Sub
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        ' Only rows after the selected one, in the same portfolio, are read, nearest first, so the
        ' first row read is its lower neighbour.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE MAKE_NO > " & Format(IDNo, "##0") & " AND DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO"
        CLList = New OleDbCommand(SQL, DataDB)
        LockData = CLList.ExecuteReader()
        NewIDNo = 0
        ' With no row after it the stock is already last, so the handler stops without changing
        ' anything.
        If LockData.Read() Then
            ' Adding 0.5 puts the row after its neighbour but before the row following that, so it
            ' can't pass more than one place.
            NewIDNo = LockData("MAKE_NO") + 0.5
        Else
            LockData.Close()
            Exit Sub
        End If
        LockData.Close()
        ' Str always writes a period as the decimal mark, so 2.5 reaches the SQL text as 2.5
        ' whatever the regional settings. The WHERE clause pins the stock code, old place and
        ' portfolio, so only the selected row moves.
        SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(NewIDNo) & " WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        CLList.ExecuteNonQuery()
        ' The row count only decides whether renumbering happens; a count of zero ends the handler
        ' here.
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            If Not IsDBNull(LockData("ACOUNT")) Then
                IDNo = LockData("ACOUNT")
            Else
                IDNo = 0
            End If
        Else
            IDNo = 0
        End If
        If IDNo = 0 Then Exit Sub
        ' Renumbering restarts from 1, so places stay consecutive whole numbers after the half
        ' step.
        IDNo = 1
        LockData.Close()
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = " & 投資組合代號.Text & " ORDER BY MAKE_NO"
        CLList = New OleDbCommand(SQL, DataDB)
        LockData = CLList.ExecuteReader()
        Do While LockData.Read
            ' Rows are renumbered 1, 2, 3 in ascending order. Each update matches the code as well
            ' as the number, so it changes only the row just read, even where a stock moved in
            ' from another portfolio shares its number. Example: 1, 3, 3.5 becomes 1, 2, 3.
            SQL = "UPDATE STOCK_POTRFOLIO SET MAKE_NO = " & Str(IDNo) & " WHERE MAKE_NO = " & Str(LockData("MAKE_NO")) & " AND DATA_NO = " & 投資組合代號.Text & " AND STOCK_ID = ?"
            CLList = New OleDbCommand(SQL, DataDB)
            CLList.Parameters.AddWithValue("@STOCK_ID", LockData("STOCK_ID"))
            CLList.ExecuteNonQuery()
            IDNo = IDNo + 1
        Loop
        LockData.Close()
        ' The grid is reloaded for the current portfolio. The row index of the moved stock has
        ' changed, so the loop below finds it by code and makes it current again.
        LoadStockList(CInt(CVal(投資組合代號.Text)), 0)
        For IDNo1 = 0 To 投資組合顯示.RowCount - 1
            ' Codes are trimmed on both sides because stored codes may carry padding.
            If Trim(投資組合顯示.Rows(IDNo1).Cells("股票代號").Value) = Trim(StockID) Then
                投資組合顯示.CurrentCell = 投資組合顯示.Rows(IDNo1).Cells("股票代號")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the selected stock into portfolio 1 by changing its DATA_NO and keeps its MAKE_NO. The
    ''' move is refused when portfolio 1 already holds the same code. If the grid already shows
    ''' portfolio 1, the check finds the row itself, so the message appears and nothing moves.
    ''' </summary>
    Private Sub 移動到投資組合1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合1.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        ' Duplicate check: a portfolio may not list the same stock code twice.
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 1 AND STOCK_ID = ?"
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            LockData.Close()
            ' Tab page 0 carries portfolio 1's name for the message. Each of the handlers below
            ' uses the tab index one less than its portfolio number.
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(0).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", MsgBoxStyle.Information)
            Exit Sub
        End If
        LockData.Close()
        ' The code, place and current portfolio together select just the one row, so the same code
        ' held in other portfolios is untouched.
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 1 WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        ' The row is removed from the grid directly, without reloading, because it no longer
        ' belongs to the shown portfolio.
        CLList.ExecuteNonQuery()
        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Same steps as the move to portfolio 1, with DATA_NO 2 and tab page 1 for the name.
    ''' </summary>
    Private Sub 移動到投資組合2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合2.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 2 AND STOCK_ID = ?"
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            LockData.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(1).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", MsgBoxStyle.Information)
            Exit Sub
        End If
        LockData.Close()
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 2 WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        CLList.ExecuteNonQuery()
        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Same steps as the move to portfolio 1, with DATA_NO 3 and tab page 2 for the name.
    ''' </summary>
    Private Sub 移動到投資組合3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合3.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 3 AND STOCK_ID = ?"
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            LockData.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(2).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", MsgBoxStyle.Information)
            Exit Sub
        End If
        LockData.Close()
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 3 WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        CLList.ExecuteNonQuery()
        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Same steps as the move to portfolio 1, with DATA_NO 4 and tab page 3 for the name.
    ''' </summary>
    Private Sub 移動到投資組合4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合4.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 4 AND STOCK_ID = ?"
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            LockData.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(3).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", MsgBoxStyle.Information)
            Exit Sub
        End If
        LockData.Close()
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 4 WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        CLList.ExecuteNonQuery()
        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
    End Sub

    ''' <summary>
    ''' Same steps as the move to portfolio 1, with DATA_NO 5 and tab page 4 for the name.
    ''' </summary>
    Private Sub 移動到投資組合5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 移動到投資組合5.Click
        Dim IDNo As Double
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        IDNo = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("MAKE_NO").Value()
        StockID = 投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value
        SQL = "SELECT * FROM STOCK_POTRFOLIO WHERE DATA_NO = 5 AND STOCK_ID = ?"
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        LockData = CLList.ExecuteReader()
        If LockData.Read() Then
            LockData.Close()
            MsgBox("投資組合名稱 [" & Trim(投資組合框.TabPages(4).Text) & "] 中已有 股票代號 " & Trim(StockID) & " 此筆股票代號資料，您不可以在同一個投資組合中建立相同的股票代號！", MsgBoxStyle.Information)
            Exit Sub
        End If
        LockData.Close()
        SQL = "UPDATE STOCK_POTRFOLIO SET DATA_NO = 5 WHERE STOCK_ID = ?" & " AND MAKE_NO = " & Str(IDNo) & " AND DATA_NO = " & 投資組合代號.Text
        CLList = New OleDbCommand(SQL, DataDB)
        CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
        CLList.ExecuteNonQuery()
        投資組合顯示.Rows.RemoveAt(投資組合顯示.CurrentCell.RowIndex)
    End Sub

    Private Sub 條件選股_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 條件選股.Click
        投資組合_條件選股視窗.ShowDialog()
    End Sub

    Private Sub 批次加入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批次加入.Click
        投資組合_批次加入股票.ShowDialog()
    End Sub

    Private Sub 我的股票管理_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 我的股票管理.Click
        股票管理_股票買賣管理.ShowDialog()
    End Sub

    Private Sub 註冊本軟體_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 註冊本軟體.Click
        系統設定_註冊軟體.ShowDialog()
    End Sub

    Private Sub 資劵進出查詢_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資劵進出查詢.Click
    End Sub

    Public Sub OpenButton()
        ' Shows the portfolio grid and its command buttons and raises them above the tab control.
        Me.新增股票.Visible() = True
        Me.修改股票.Visible() = True
        Me.刪除股票.Visible() = True
        Me.刪除全部.Visible() = True
        Me.更新股價.Visible() = True
        Me.批次加入.Visible() = True
        Me.關閉退出.Visible() = True
        Me.投資組合顯示.Visible = True
        ' Under Mono the tab control 投資組合框 can end up stacked over the grid and buttons, so
        ' they are brought back in front of it, the search panel last as the designer has it.
        For Each 功能鈕 As Control In {新增股票, 修改股票, 刪除股票, 刪除全部, 更新股價, 批次加入, 關閉退出, 投資組合顯示, 個股查詢框, 個股查詢框1} : 功能鈕.BringToFront() : Next
    End Sub
    ''' <summary>
    ''' Hides the same buttons and grid that OpenButton shows; the two search panels keep their
    ''' state.
    ''' </summary>
    Public Sub CloseButton()
        Me.新增股票.Visible() = False
        Me.修改股票.Visible() = False
        Me.刪除股票.Visible() = False
        Me.刪除全部.Visible() = False
        Me.更新股價.Visible() = False
        Me.批次加入.Visible() = False
        Me.關閉退出.Visible() = False
        Me.投資組合顯示.Visible = False
    End Sub
    ''' <summary>
    ''' Selecting the whole date on focus lets a new date be typed over the old one.
    ''' </summary>
    Private Sub 查詢日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查詢日期.GotFocus
        查詢日期.SelectAll()
    End Sub

    Private Sub 查詢日期_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles 查詢日期.KeyPress
        ' Enter runs the query for the typed date.
        If e.KeyChar = vbCr Then
            讀取資劵進出資料()
        End If
    End Sub

    Private Sub 查詢日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 查詢日期.MaskInputRejected

    End Sub

    Private Sub 依股票代號_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依股票代號.CheckedChanged

    End Sub

    Private Sub 依外資買超_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依外資買超.CheckedChanged

    End Sub

    Private Sub 依投信買超_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依投信買超.CheckedChanged

    End Sub

    Private Sub 依自營商買超_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依自營商買超.CheckedChanged

    End Sub

    ''' <summary>
    ''' Each sort option reloads the table on Click. The chosen order is read from the option states
    ''' inside 讀取資劵進出資料.
    ''' </summary>
    Private Sub 依股票代號_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依股票代號.Click
        讀取資劵進出資料()
    End Sub

    Private Sub 依外資買超_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依外資買超.Click
        讀取資劵進出資料()
    End Sub

    Private Sub 依投信買超_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依投信買超.Click
        讀取資劵進出資料()
    End Sub

    Private Sub 依自營商買超_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 依自營商買超.Click
        讀取資劵進出資料()
    End Sub

    ''' <summary>
    ''' Clicking a row makes its stock current. With the 股價記錄 tab selected, history loads only when
    ''' the 立即讀取歷史股價 setting is "是"; any other tab calls 網頁連接處理.
    ''' </summary>
    Private Sub 資劵進出_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資劵進出.CellClick
        Dim StockID As String
        ' A click while the grid has no current cell does nothing.
        If 資劵進出.CurrentCell Is Nothing Then Exit Sub
        StockID = Trim(資劵進出.Rows(資劵進出.CurrentCell.RowIndex).Cells("股票代號").Value)
        股票代號.Text = Trim(StockID)
        If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
            If Trim(立即讀取歷史股價) = "是" Then LoadStockPriceData(StockID)
        Else
            網頁連接處理()
        End If
    End Sub

    Private Sub 資劵進出_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles 資劵進出.CellContentClick

    End Sub
    ''' <summary>
    ''' Loads every STOCK_DATA row for the date in 查詢日期 into 資劵進出, sorted by the chosen option.
    ''' Share counts become lots and net buys are coloured. The first query only sizes the progress
    ''' bar. The second streams the rows and looks up each stock's short name on the other
    ''' connection, so the main reader stays open during the lookups.
    ''' </summary>
    Public Sub 讀取資劵進出資料()
        Dim IDX As Integer
        Dim CLList As OleDb.OleDbCommand
        Dim LockData As OleDb.OleDbDataReader
        Dim StockID As String
        Dim StockSname As String
        ' STOCK_ID is the default order when no sort option is checked. When several are checked,
        ' the last test below wins, so the dealer option outranks the others.
        Dim SortNote As String = " STOCK_ID"
        Dim TRList As OleDb.OleDbDataReader
        Dim LoopStep As Integer
        Dim ACount As Integer
        If 依股票代號.Checked Then SortNote = " STOCK_ID"
        If 依外資買超.Checked Then SortNote = " D1_INOUT DESC"
        If 依投信買超.Checked Then SortNote = " D2_INOUT DESC"
        If 依自營商買超.Checked Then SortNote = " D3_INOUT DESC"
        資劵進出讀取進度條.Minimum = 0
        SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_DATA WHERE STOCK_DATE = ?"
        CLList = New OleDbCommand(SQL, MyDataDB)
        ' The date is passed as a parameter, so its text is compared as typed after trimming.
        CLList.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期.Text))
        LockData = CLList.ExecuteReader
        ACount = 0
        If LockData.Read Then
            ACount = LockData("ACOUNT")
        Else
            ACount = 0
        End If
        ' A zero count leaves the bar's previous maximum in place; no rows follow in that case, so
        ' the bar is not advanced.
        If ACount > 0 Then 資劵進出讀取進度條.Maximum = ACount
        LockData.Close()
        ' The net buy columns sort from the largest net buy down, and STOCK_ID sorts ascending.
        SQL = "SELECT * FROM STOCK_DATA WHERE STOCK_DATE = ?" & " ORDER BY " & Trim(SortNote)
        CLList = New OleDbCommand(SQL, MyDataDB)
        CLList.Parameters.AddWithValue("@STOCK_DATE", Trim(查詢日期.Text))
        LockData = CLList.ExecuteReader
        資劵進出.Rows.Clear()
        歷史股價.Rows.Clear()
        資劵進出顯示.Rows.Clear()
        ' LoopStep counts rows read and drives the progress bar, which is capped by the count
        ' taken above.
        LoopStep = 0
        Do While LockData.Read()
            LoopStep = LoopStep + 1
            資劵進出讀取進度條.Value = LoopStep
            資劵進出.Rows.Add()
            IDX = 資劵進出.Rows.Count() - 1
            StockID = Trim(LockData("STOCK_ID"))
            SQL = "SELECT * FROM STOCK_ID_DATA WHERE STOCK_ID = ?"
            CLList = New OleDbCommand(SQL, DataDB)
            CLList.Parameters.AddWithValue("@STOCK_ID", Trim(StockID))
            TRList = CLList.ExecuteReader()
            ' A stock missing from STOCK_ID_DATA gets an empty name rather than stopping the load.
            If TRList.Read() Then
                StockSname = Trim(TRList("STOCK_NOTE"))
            Else
                StockSname = ""
            End If
            TRList.Close()
            資劵進出.Rows(IDX).Cells("日期").Value() = Trim(LockData("STOCK_DATE"))
            資劵進出.Rows(IDX).Cells("股票代號").Value() = Trim(LockData("STOCK_ID"))
            資劵進出.Rows(IDX).Cells("股票名稱").Value() = Trim(StockSname)
            資劵進出.Rows(IDX).Cells("外資買入張數").Value() = Format((LockData("D1_IN") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("外資賣出張數").Value() = Format((LockData("D1_OUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("外資買賣張數").Value() = Format((LockData("D1_INOUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("外資持股庫存").Value() = Format((LockData("D1_END_QUANTY") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("投信買入張數").Value() = Format((LockData("D2_IN") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("投信賣出張數").Value() = Format((LockData("D2_OUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("投信買賣張數").Value() = Format((LockData("D2_INOUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("自營商買入張數").Value() = Format((LockData("D3_IN") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("自營商賣出張數").Value() = Format((LockData("D3_OUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("自營商買賣張數").Value() = Format((LockData("D3_INOUT") / 1000), "#,##0")
            資劵進出.Rows(IDX).Cells("融資餘額").Value() = Format((LockData("D4_END_QUANTY")), "#,##0")
            資劵進出.Rows(IDX).Cells("融券餘額").Value() = Format((LockData("D5_END_QUANTY")), "#,##0")
            ' The sign tests read the formatted lot text in the cell, not the raw share count.
            ' Positive net buys are red and negative ones blue; other values keep the default
            ' colour.
            If CVal(資劵進出.Rows(IDX).Cells("外資買賣張數").Value()) > 0 Then 資劵進出.Rows(IDX).Cells("外資買賣張數").Style.ForeColor = Color.Red
            If CVal(資劵進出.Rows(IDX).Cells("外資買賣張數").Value()) < 0 Then 資劵進出.Rows(IDX).Cells("外資買賣張數").Style.ForeColor = Color.Blue
            If CVal(資劵進出.Rows(IDX).Cells("投信買賣張數").Value()) > 0 Then 資劵進出.Rows(IDX).Cells("投信買賣張數").Style.ForeColor = Color.Red
            If CVal(資劵進出.Rows(IDX).Cells("投信買賣張數").Value()) < 0 Then 資劵進出.Rows(IDX).Cells("投信買賣張數").Style.ForeColor = Color.Blue
            If CVal(資劵進出.Rows(IDX).Cells("自營商買賣張數").Value()) > 0 Then 資劵進出.Rows(IDX).Cells("自營商買賣張數").Style.ForeColor = Color.Red
            If CVal(資劵進出.Rows(IDX).Cells("自營商買賣張數").Value()) < 0 Then 資劵進出.Rows(IDX).Cells("自營商買賣張數").Style.ForeColor = Color.Blue
        Loop
        LockData.Close()
        ' After a non-empty load, the current row's stock is handled by the same branch as a row
        ' click.
        If 資劵進出.RowCount > 0 Then
            StockID = Trim(資劵進出.Rows(資劵進出.CurrentCell.RowIndex).Cells("股票代號").Value)
            股票代號.Text = Trim(StockID)
            If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                If Trim(立即讀取歷史股價) = "是" Then LoadStockPriceData(StockID)
            Else
                網頁連接處理()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the history export dialog modally.
    ''' </summary>
    Private Sub 歷始股價資料匯出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 歷始股價資料匯出.Click
        記錄管理_歷始股價資料匯出.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the history import dialog modally.
    ''' </summary>
    Private Sub 歷始股價資料匯入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 歷始股價資料匯入.Click
        記錄管理_歷始股價資料匯入.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click

    End Sub

    ''' <summary>
    ''' Selects the start date on focus so typing replaces it.
    ''' </summary>
    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub

    Private Sub 起始日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected

    End Sub

    Private Sub 起始日期_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.MouseCaptureChanged

    End Sub

    ''' <summary>
    ''' Selects the end date on focus so typing replaces it.
    ''' </summary>
    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub

    Private Sub 終止日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 終止日期.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Saves the start and end dates through WriteSystemSet, then loads data for the portfolio
    ''' grid's current stock. Unlike a row click, it calls LoadStockPriceData on the 股價記錄 tab
    ''' whatever 立即讀取歷史股價 holds.
    ''' </summary>
    Private Sub 讀取_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 讀取.Click
        Dim StockID As String
        WriteSystemSet("讀取股價日期起", Trim(起始日期.Text))
        WriteSystemSet("讀取股價日期止", Trim(終止日期.Text))
        ' An empty portfolio grid means only the date range is saved.
        If 投資組合顯示.Rows.Count > 0 Then
            StockID = Trim(投資組合顯示.Rows(投資組合顯示.CurrentCell.RowIndex).Cells("股票代號").Value)
            股票代號.Text = Trim(StockID)
            If Trim(功能頁簽.SelectedTab.Name) = "股價記錄" Then
                LoadStockPriceData(StockID)
            Else
                網頁連接處理()
            End If
        End If
    End Sub

    Private Sub 討論區連結_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub


End Class
