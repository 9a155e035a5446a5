' Exports stock price records from the STOCK_RECORD table through the DataDB connection to a CSV
' file. The user picks the output path with the file dialog, enters a date range and, optionally,
' a stock ID. The export button runs a COUNT query to size the progress bar. It then runs a
' matching SELECT with the same filters and writes each row as one quoted, comma-separated line.
' The input controls stay disabled until the reader and the file are closed.
Imports System.Data.OleDb
Public Class 記錄管理_歷始股價資料匯出

    Private Sub 檔案倒三角_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 檔案倒三角.Click
        '設定欲儲存的檔案類型為 CSV 文字檔
        檔案對話盒.Filter = ".CSV文字檔|*.csv"
        檔案對話盒.FileName = "*.csv"

        '執行檔案對話盒, 如果按下『確定』鈕則傳回選擇之資料檔檔名
        '將選擇欲匯出的資料檔檔名傳至文字匣中顯示
        If 檔案對話盒.ShowDialog() = DialogResult.OK Then 匯出檔案名稱.Text = 檔案對話盒.FileName

        '將游標定位於股票代號處
        股票代號.Focus()

        '將原本的文字全部圈選
        股票代號.SelectAll()

    End Sub

    '起始日期與終止日期欄位進入輸入時會圈選所有的文字, SelectAll() 的功能
    Private Sub 起始日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始日期.GotFocus
        起始日期.SelectAll()
    End Sub
    Private Sub 起始日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 起始日期.MaskInputRejected

    End Sub
    Private Sub 終止日期_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終止日期.GotFocus
        終止日期.SelectAll()
    End Sub
    Private Sub 終止日期_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 終止日期.MaskInputRejected

    End Sub

    '使用 Enter 即可更換焦點到下一個輸入欄位
    Private Sub 記錄管理_歷始股價資料匯出_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see keys before the focused control does.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Pressing Enter sends a Tab, so focus moves to the next control in tab order.
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub 記錄管理_歷始股價資料匯出_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    '關閉退出，關閉本視窗
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        '關閉本視窗
        Me.Close() : Me.Dispose()
    End Sub

    '資料匯出，將股票資料庫中的資料匯出成 CSV 檔案
    Private Sub 資料匯出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 資料匯出.Click
        ' Slots are used from index 1; only 1 to 8 are filled per row, and index 0 is never used.
        Dim Output(20) As String
        Dim OutFullPath, OutPrint As String
        Dim MyData As OleDbDataReader
        ' Tnd counts the rows written so far, and MyTmn holds the row count from the COUNT query.
        Dim Tnd As Double, MyTmn As Double
        Dim I As Integer

        '檢查股價記錄檔名是否已經輸入
        If Trim(匯出檔案名稱.Text) = "" Then
            ' An empty or whitespace-only path stops the export before any control is disabled.
            MsgBox("您尚未選擇欲匯出的資料檔!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            OutFullPath = Trim(匯出檔案名稱.Text)
        End If

        '將檔案倒三角、起始日期、終止日期、資料匯出及關閉退出等按鈕關掉, 以避免在匯出過程中被使用
        檔案倒三角.Enabled = False
        起始日期.Enabled = False
        終止日期.Enabled = False
        資料匯出.Enabled = False
        關閉退出.Enabled = False

        '檢查股票代號是否有輸入
        If Trim(股票代號.Text) = "" Then
            ' The COUNT query uses the same filters as the export query, so the progress bar
            ' maximum equals the number of rows the loop will read.
            SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ?"
        Else
            SQL = "SELECT COUNT(*) AS ACOUNT FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ? AND STOCK_ID = ?"
        End If
        '執行 SQL 資料庫命令
        Dim InCommand As New OleDbCommand(SQL, DataDB)
        ' OleDb binds ? placeholders by position, not by name, so parameters must be added in the
        ' order start date, end date, stock ID.
        InCommand.Parameters.AddWithValue("@起始日期", Trim(起始日期.Text))
        InCommand.Parameters.AddWithValue("@終止日期", Trim(終止日期.Text))
        If Trim(股票代號.Text) <> "" Then
            InCommand.Parameters.AddWithValue("@股票代號", Trim(股票代號.Text))
        End If
        MyData = InCommand.ExecuteReader()

        ' If no row comes back, the total falls back to 0.
        If MyData.Read = True Then
            MyTmn = MyData("ACOUNT")
        Else
            MyTmn = 0
        End If
        ' The count reader is closed before the next command runs on the same connection.
        MyData.Close()

        '檢查股票代號是否有輸入
        If Trim(股票代號.Text) = "" Then
            ' Rows come out sorted by date, then by stock ID within each date.
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ? ORDER BY STOCK_DATE,STOCK_ID"
        Else
            SQL = "SELECT * FROM STOCK_RECORD WHERE STOCK_DATE BETWEEN ? AND ? AND STOCK_ID = ? ORDER BY STOCK_DATE,STOCK_ID"
        End If
        '執行 SQL 資料庫命令
        InCommand = New OleDbCommand(SQL, DataDB)
        InCommand.Parameters.AddWithValue("@起始日期", Trim(起始日期.Text))
        InCommand.Parameters.AddWithValue("@終止日期", Trim(終止日期.Text))
        If Trim(股票代號.Text) <> "" Then
            InCommand.Parameters.AddWithValue("@股票代號", Trim(股票代號.Text))
        End If
        MyData = InCommand.ExecuteReader()

        ' The reader and file number 1 are closed and the buttons enabled again even when the file
        ' cannot be opened or a row fails.
        Try
            '將匯出檔案開啟
            FileOpen(1, OutFullPath, OpenMode.Output)

            '先定義所有資料陣列均為空白資料内容
            For I = 1 To 20
                Output(I) = ""
            Next

            Tnd = 0
            進度條.Minimum = 0
            進度條.Maximum = CInt(MyTmn)
            '開始匯出歷史股價資料到指定的檔案中
            While MyData.Read = True
                Tnd = Tnd + 1
                進度條.Value = CInt(Tnd)
                Output(1) = Trim(MyData("STOCK_DATE"))
                Output(2) = Trim(MyData("STOCK_ID"))
                ' Str writes numbers with a period as the decimal point and a leading space for
                ' non-negative values, which Trim removes; for example, 12.5 becomes " 12.5" and
                ' then "12.5".
                Output(3) = Trim(Str(MyData("OPEN_PRICE")))
                Output(4) = Trim(Str(MyData("UP_PRICE")))
                Output(5) = Trim(Str(MyData("DN_RPICE")))
                Output(6) = Trim(Str(MyData("END_PRICE")))
                Output(7) = Trim(Str(MyData("STOCK_QUANTY")))
                Output(8) = Trim(Str(MyData("AVG_PRICE")))
                OutPrint = ""
                For I = 1 To 7
                    ' Each of the first seven fields is wrapped in double quotes (Chr(34)) and
                    ' followed by a comma. The eighth is appended without a trailing comma, giving
                    ' "a","b",…,"h".
                    OutPrint = OutPrint + Chr(34) + Output(I) + Chr(34) + ","
                Next
                OutPrint = OutPrint + Chr(34) + Output(8) + Chr(34)

                ' Print adds no line break of its own, so each record ends with a single LF rather
                ' than CR LF.
                Print(1, OutPrint + vbLf)
            End While
        Finally
            MyData.Close()
            ' Closing file number 1 flushes the written lines and frees that number for the next
            ' export.
            FileClose(1)

            '將檔案倒三角、起始日期、終止日期、資料匯出及關閉退出等按鈕重新打開
            檔案倒三角.Enabled = True
            起始日期.Enabled = True
            終止日期.Enabled = True
            資料匯出.Enabled = True
            關閉退出.Enabled = True
        End Try

        ' This message appears only when the Try block finishes without an exception.
        MsgBox("歷史股價資料匯出完成!", MsgBoxStyle.Information)
    End Sub

    '股票代號欄位進入輸入時會圈選所有的文字, SelectAll() 的功能
    Private Sub 股票代號_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票代號.Enter
        股票代號.SelectAll()
    End Sub

    Private Sub 股票代號_ImeModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.ImeModeChanged

    End Sub

    Private Sub 股票代號_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 股票代號.TextChanged

    End Sub
End Class
