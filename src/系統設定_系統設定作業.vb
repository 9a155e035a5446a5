''' <summary>
''' A settings dialog for the stock program. On load it fills its choice lists and shows each stored
''' option read through GetSystemSet, each read paired with a default string. On save it writes
''' every field back with WriteSystemSet, then copies the values into shared variables and restyles
''' the main form 主畫面_股票通. That means fonts, control positions, column widths and a header caption.
''' Last, it reloads the main form's stock list and resizes its window before closing itself.
''' </summary>
Public Class 系統設定_系統設定作業
    Private Sub 系統設定_系統設定作業_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc of the carriage-return character is 13, the same value as Keys.Enter. So pressing
        ' Enter sends Tab and moves focus to the next field.
        If Asc(e.KeyChar) = Keys.Enter Then
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    Private Sub 系統設定_系統設定作業_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim StrupdateTime As String
        Dim Strfontsize As String
        Dim i As Integer

        即時股價更新位置.Items.Add("HINET 理財網")
        即時股價更新位置.Items.Add("Yahoo 股市")
        即時股價更新位置.SelectedIndex = 0

        ' These two values are held in locals and only assigned to their combo boxes after those
        ' boxes' item lists are cleared and rebuilt below.
        StrupdateTime = Trim(GetSystemSet("股價更新時間", "1"))
        Strfontsize = Trim(GetSystemSet("顯示字體大小", "大"))
        即時股價更新位置.Text = Trim(GetSystemSet("即時股價更新位置", "HINET 理財網"))

        不自動更新股價時間.Text = Trim(GetSystemSet("不自動更新股價時間", "13:40"))

        更新時間.Items.Clear()
        ' Gives 31 interval choices, 0 through 30. The chosen number is later multiplied by 60 on
        ' save, so choosing 5 sets 自動更新股價時間 to 300.
        For i = 0 To 30
            更新時間.Items.Add(i)
        Next

        字體大小.Items.Clear()
        字體大小.Items.Add("大")
        字體大小.Items.Add("小")

        更新時間.Text = StrupdateTime
        字體大小.Text = Strfontsize

        '從資料庫撈出數值來
        股票買進手續費比率設定.Text = Format(CVal(GetSystemSet("股票買進手續費比率", "0.001425")), "#,##0.000000")
        股票賣出手續費比率設定.Text = Format(CVal(GetSystemSet("股票賣出手續費比率", "0.001425")), "#,##0.000000")
        股票賣出交易稅比率設定.Text = Format(CVal(GetSystemSet("股票賣出交易稅比率", "0.003")), "#,##0.000000")

        讀取歷史股價.Items.Clear()
        讀取歷史股價.Items.Add("是")
        讀取歷史股價.Items.Add("否")

        自動更新股價提示.Items.Clear()
        自動更新股價提示.Items.Add("否")
        自動更新股價提示.Items.Add("是")

        讀取歷史股價.Text = GetSystemSet("讀取歷史股價", "是")
        自動更新股價提示.Text = GetSystemSet("自動更新股價提示", "否")

    End Sub

    ''' <summary>
    ''' Closes without writing anything, so edits made in the dialog are discarded.
    ''' </summary>
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        ' The ratio fields are written as their displayed text, including any thousands
        ' separators. They are parsed back with CVal when read again.
        WriteSystemSet("股價更新時間", Trim(更新時間.Text))
        WriteSystemSet("顯示字體大小", Trim(字體大小.Text))
        WriteSystemSet("股票買進手續費比率", 股票買進手續費比率設定.Text)
        WriteSystemSet("股票賣出手續費比率", 股票賣出手續費比率設定.Text)
        WriteSystemSet("股票賣出交易稅比率", 股票賣出交易稅比率設定.Text)

        WriteSystemSet("即時股價更新位置", 即時股價更新位置.Text)

        ' Stored and also copied into the shared variable, so the new cutoff time takes effect
        ' without re-reading settings.
        WriteSystemSet("不自動更新股價時間", Trim(不自動更新股價時間.Text))
        不自動更新股價設定時間 = Trim(不自動更新股價時間.Text)
        ' There are two separate checks rather than an Else. If the text is neither 大 nor 小,
        ' neither branch runs and 顯示字體大小 keeps its previous value, which the following blocks then
        ' use.
        If 字體大小.Text = "大" Then
            主畫面_股票通.投資組合顯示.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.歷史股價.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.資劵進出顯示.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.功能頁簽.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.投資組合框.Font = New System.Drawing.Font("細明體", 12.0)
            顯示字體大小 = "大"

        End If
        If 字體大小.Text = "小" Then
            主畫面_股票通.投資組合顯示.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.歷史股價.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.資劵進出顯示.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.功能頁簽.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.投資組合框.Font = New System.Drawing.Font("細明體", 9.0)
            顯示字體大小 = "小"
        End If
        ' The larger font needs wider horizontal offsets on the main form. For example, 起始日期 moves
        ' to 143 instead of 108, and the 讀取 button moves to 399 instead of 359.
        If Trim(顯示字體大小) = "大" Then
            主畫面_股票通.歷史股價讀取標題.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.起始日期.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.日期範圍標題.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.終止日期.Font = New System.Drawing.Font("細明體", 12.0)

            主畫面_股票通.讀取.Font = New System.Drawing.Font("細明體", 12.0)
            主畫面_股票通.歷史股價讀取標題.Left = 6
            主畫面_股票通.歷史股價讀取標題.Top = 11
            主畫面_股票通.起始日期.Left = 143
            主畫面_股票通.終止日期.Left = 286
            主畫面_股票通.日期範圍標題.Left = 256

            主畫面_股票通.讀取.Top = 5
            主畫面_股票通.讀取.Left = 399
        Else
            主畫面_股票通.歷史股價讀取標題.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.起始日期.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.日期範圍標題.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.終止日期.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.讀取.Font = New System.Drawing.Font("細明體", 9.0)
            主畫面_股票通.歷史股價讀取標題.Left = 6
            主畫面_股票通.歷史股價讀取標題.Top = 11
            主畫面_股票通.起始日期.Left = 108

            主畫面_股票通.日期範圍標題.Left = 222
            主畫面_股票通.終止日期.Left = 245
            主畫面_股票通.讀取.Top = 3
            主畫面_股票通.讀取.Left = 359
        End If

        ' The five 低 columns get width 80 at the large size and 60 at the small size.
        If Trim(顯示字體大小) = "大" Then
            主畫面_股票通.投資組合顯示.Columns("低a點").Width = 80
            主畫面_股票通.投資組合顯示.Columns("低b點").Width = 80
            主畫面_股票通.投資組合顯示.Columns("低c點").Width = 80
            主畫面_股票通.投資組合顯示.Columns("低d點").Width = 80
            主畫面_股票通.投資組合顯示.Columns("低e點").Width = 80
        Else
            主畫面_股票通.投資組合顯示.Columns("低a點").Width = 60
            主畫面_股票通.投資組合顯示.Columns("低b點").Width = 60
            主畫面_股票通.投資組合顯示.Columns("低c點").Width = 60
            主畫面_股票通.投資組合顯示.Columns("低d點").Width = 60
            主畫面_股票通.投資組合顯示.Columns("低e點").Width = 60
        End If

        股票買進手續費比率 = CVal(GetSystemSet("股票買進手續費比率", "0.001425"))
        股票賣出手續費比率 = CVal(GetSystemSet("股票賣出手續費比率", "0.001425"))
        股票賣出交易稅比率 = CVal(GetSystemSet("股票賣出交易稅比率", "0.003000"))
        自動更新股價時間 = CVal(GetSystemSet("股價更新時間", "1")) * 60 '股價更新時間 (分為單位)

        ' 立即讀取歷史股價 takes the raw trimmed choice, 是 or 否, just as it was saved.
        WriteSystemSet("讀取歷史股價", Trim(讀取歷史股價.Text))
        WriteSystemSet("自動更新股價提示", Trim(自動更新股價提示.Text))
        立即讀取歷史股價 = Trim(讀取歷史股價.Text)

        ' Reads back the source that was just saved. The first source relabels the 成交量 column
        ' header as 單量, and any other value restores 成交量.
        If Trim(GetSystemSet("即時股價更新位置", "HINET 理財網")) = "HINET 理財網" Then
            主畫面_股票通.投資組合顯示.Columns("成交量").HeaderText = "單量"
        Else
            主畫面_股票通.投資組合顯示.Columns("成交量").HeaderText = "成交量"
        End If
        主畫面_股票通.LoadStockList(CVal(主畫面_股票通.投資組合代號.Text), 0)
        主畫面_股票通.ResizeWindow()
        ' Runs only after the main form has been reloaded and resized.
        Close() : Dispose()
    End Sub


    ''' <summary>
    ''' Re-displays the typed ratio with six decimals and thousands grouping. For example, typing
    ''' .0015 shows 0.001500, and 0.003 shows 0.003000.
    ''' </summary>
    Private Sub 股票買進手續費比率_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票買進手續費比率設定.LostFocus
        股票買進手續費比率設定.Text = Format(CVal(股票買進手續費比率設定.Text), "#,##0.000000")
    End Sub

    Private Sub 股票買進手續費比率_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票買進手續費比率設定.TextChanged

    End Sub

    ''' <summary>
    ''' Same six-decimal reformatting as the buying-fee field.
    ''' </summary>
    Private Sub 股票賣出手續費比率_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票賣出手續費比率設定.LostFocus
        股票賣出手續費比率設定.Text = Format(CVal(股票賣出手續費比率設定.Text), "#,##0.000000")
    End Sub

    Private Sub 股票賣出手續費比率_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票賣出手續費比率設定.TextChanged


    End Sub

    ''' <summary>
    ''' Same six-decimal reformatting for the selling-tax field.
    ''' </summary>
    Private Sub 股票賣出交易稅比率_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票賣出交易稅比率設定.LostFocus
        股票賣出交易稅比率設定.Text = Format(CVal(股票賣出交易稅比率設定.Text), "#,##0.000000")
    End Sub

    Private Sub 股票賣出交易稅比率_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 股票賣出交易稅比率設定.TextChanged
    End Sub

    ''' <summary>
    ''' Selecting all text on entry means typing replaces the whole time instead of inserting into
    ''' the mask.
    ''' </summary>
    Private Sub 不自動更新股價時間_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 不自動更新股價時間.GotFocus
        不自動更新股價時間.SelectAll()
    End Sub

    Private Sub 不自動更新股價時間_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles 不自動更新股價時間.MaskInputRejected

    End Sub
End Class
