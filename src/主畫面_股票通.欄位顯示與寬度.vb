' Shows or hides portfolio columns and sizes the columns of the portfolio, historical price and
' margin/institutional trading grids. 顯示隱藏欄位 reads one setting per portfolio column and sets that
' column's visibility. ResizeWindow sets each column's width from its grid's font size or from a
' saved setting. It then places the historical and margin grids side by side inside the tab area
' and finishes with FormResize. Each named column is assumed to exist in 投資組合顯示, 歷史股價, 資劵進出顯示 and
' 資劵進出 when these routines run.
Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    '------------------------------------------顯示隱藏欄位-----------------------------------------------------------------------
    Sub 顯示隱藏欄位()
        ' Reused for every setting below; each check overwrites it, so no result carries over from
        ' one column to the next.
        Dim 欄位顯示 As Boolean

        欄位顯示 = (Val(GetSystemSet("股票名稱顯示", "1")) = 1)
        ' Val reads the leading number of the stored text, so "1" or "1.0" shows the column, while
        ' "0", "2" or non-numeric text (which Val turns into 0) hides it; "1" is supplied as the
        ' fallback argument.
        If 欄位顯示 = True Then '顯示投資組合股票名稱
            投資組合顯示.Columns("股票名稱").Visible = True
        Else
            投資組合顯示.Columns("股票名稱").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("目前股價顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合目前股價
            投資組合顯示.Columns("目前股價").Visible = True
        Else
            投資組合顯示.Columns("目前股價").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("滿足點顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合滿足點
            投資組合顯示.Columns("滿足點").Visible = True
        Else
            投資組合顯示.Columns("滿足點").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("停損點顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合停損點
            投資組合顯示.Columns("停損點").Visible = True
        Else
            投資組合顯示.Columns("停損點").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("前日收盤顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合前日收盤
            投資組合顯示.Columns("前日收盤").Visible = True
        Else
            投資組合顯示.Columns("前日收盤").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("前日收盤顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合前日收盤
            投資組合顯示.Columns("前日收盤").Visible = True
        Else
            投資組合顯示.Columns("前日收盤").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("漲跌金額顯示", "1")) = 1)
        ' The setting key and the column name differ here: 漲跌金額顯示 controls the 漲跌 column.
        If 欄位顯示 = True Then '顯示投資組合當日漲跌金額
            投資組合顯示.Columns("漲跌").Visible = True
        Else
            投資組合顯示.Columns("漲跌").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("漲跌比率顯示", "1")) = 1)
        ' The ratio column has its own setting, independent of the 漲跌 amount column above.
        If 欄位顯示 = True Then '顯示投資組合當日漲跌比率
            投資組合顯示.Columns("漲跌比率").Visible = True
        Else
            投資組合顯示.Columns("漲跌比率").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("成交量顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合當日成交量
            投資組合顯示.Columns("成交量").Visible = True
        Else
            投資組合顯示.Columns("成交量").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("買進單價顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合買進單價
            投資組合顯示.Columns("買進單價").Visible = True
        Else
            投資組合顯示.Columns("買進單價").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("買進股數顯示", "1")) = 1)
        If 欄位顯示 = True Then '顯示投資組合買進股數
            投資組合顯示.Columns("買進股數").Visible = True
        Else
            投資組合顯示.Columns("買進股數").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("投資損益顯示", "1")) = 1)
        ' One setting toggles both the profit/loss amount and its ratio column, so this routine
        ' always shows or hides them together.
        If 欄位顯示 = True Then '顯示投資組合投資損益
            投資組合顯示.Columns("投資損益").Visible = True
            投資組合顯示.Columns("投資損益比率").Visible = True
        Else
            投資組合顯示.Columns("投資損益").Visible = False
            投資組合顯示.Columns("投資損益比率").Visible = False
        End If

        欄位顯示 = (Val(GetSystemSet("摘要說明顯示", "1")) = 1)
        ' The summary column is the last portfolio column handled; any column not named in this
        ' routine keeps whatever visibility it already had.
        If 欄位顯示 = True Then '顯示投資組合摘要說明
            投資組合顯示.Columns("摘要說明").Visible = True
        Else
            投資組合顯示.Columns("摘要說明").Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Each width is the grid's font size times a per-column factor; with a 9-point font, 股票代號 gets
    ''' 7 × 9 = 63 and 摘要說明 gets 33.3 × 9 = 299.7, stored as 300 in the integer Width. The portfolio
    ''' columns are then assigned again from GetSystemSet, with those same products as second
    ''' arguments, and 歷史股價 follows that pattern. The 資劵進出 grids use fixed factors only. With size
    ''' 9, 歷史股價 becomes 522 wide and 資劵進出顯示 starts 3 past it with width 功能頁簽.Width − 547.
    ''' </summary>
    Sub ResizeWindow()
        '調整視窗各欄位寬度

        '投資組合
        投資組合顯示.Columns("股票代號").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("股票名稱").Width = 7 * 投資組合顯示.Font.Size

        投資組合顯示.Columns("目前股價").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("滿足點").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("停損點").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("前日收盤").Width = 7 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("漲跌").Width = 6 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("漲跌比率").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("成交量").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("買進單價").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("買進股數").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("投資損益").Width = 8 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("投資損益比率").Width = 9 * 投資組合顯示.Font.Size
        投資組合顯示.Columns("摘要說明").Width = 33.3 * 投資組合顯示.Font.Size


        投資組合顯示.Columns("股票代號").Width = GetSystemSet("投資組合股票代號寬度", 7 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("股票名稱").Width = GetSystemSet("投資組合股票名稱寬度", 7 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("目前股價").Width = GetSystemSet("投資組合目前股價寬度", 7 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("滿足點").Width = GetSystemSet("投資組合滿足點寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("停損點").Width = GetSystemSet("投資組合停損點寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("前日收盤").Width = GetSystemSet("投資組合前日收盤寬度", 7 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("漲跌").Width = GetSystemSet("投資組合漲跌寬度", 6 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("漲跌比率").Width = GetSystemSet("投資組合漲跌比率寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("成交量").Width = GetSystemSet("投資組合成交量寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("買進單價").Width = GetSystemSet("投資組合買進單價寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("買進股數").Width = GetSystemSet("投資組合買進股數寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("投資損益").Width = GetSystemSet("投資組合投資損益寬度", 8 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("投資損益比率").Width = GetSystemSet("投資組合投資損益比率寬度", 9 * 投資組合顯示.Font.Size)
        投資組合顯示.Columns("摘要說明").Width = GetSystemSet("投資組合摘要說明寬度", 33.3 * 投資組合顯示.Font.Size)

        '歷史股價
        歷史股價.Columns("日期").Width = GetSystemSet("歷史股價日期寬度", 11 * 歷史股價.Font.Size)
        歷史股價.Columns("開盤").Width = GetSystemSet("歷史股價開盤寬度", 6 * 歷史股價.Font.Size)
        歷史股價.Columns("最高").Width = GetSystemSet("歷史股價最高寬度", 6 * 歷史股價.Font.Size)
        歷史股價.Columns("最低").Width = GetSystemSet("歷史股價最低寬度", 6 * 歷史股價.Font.Size)
        歷史股價.Columns("收盤").Width = GetSystemSet("歷史股價收盤寬度", 6 * 歷史股價.Font.Size)
        歷史股價.Columns("成交量").Width = GetSystemSet("歷史股價成交量寬度", 7 * 歷史股價.Font.Size)
        歷史股價.Columns("漲跌").Width = GetSystemSet("歷史股價漲跌寬度", 6 * 歷史股價.Font.Size)

        '資劵進出
        資劵進出顯示.Columns("日期").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("外資買入張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("外資賣出張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("外資買賣張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("外資持股庫存").Width = 10 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("投信買入張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("投信賣出張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("投信買賣張數").Width = 11 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("自營商買入張數").Width = 12 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("自營商賣出張數").Width = 12 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("自營商買賣張數").Width = 12 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("融資餘額").Width = 12 * 資劵進出顯示.Font.Size
        資劵進出顯示.Columns("融券餘額").Width = 12 * 資劵進出顯示.Font.Size

        資劵進出.Columns("日期").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("股票代號").Width = 8 * 資劵進出.Font.Size
        資劵進出.Columns("股票名稱").Width = 8 * 資劵進出.Font.Size
        資劵進出.Columns("外資買入張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("外資賣出張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("外資買賣張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("外資持股庫存").Width = 10 * 資劵進出.Font.Size
        資劵進出.Columns("投信買入張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("投信賣出張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("投信買賣張數").Width = 11 * 資劵進出.Font.Size
        資劵進出.Columns("自營商買入張數").Width = 12 * 資劵進出.Font.Size
        資劵進出.Columns("自營商賣出張數").Width = 12 * 資劵進出.Font.Size
        資劵進出.Columns("自營商買賣張數").Width = 12 * 資劵進出.Font.Size
        資劵進出.Columns("融資餘額").Width = 12 * 資劵進出.Font.Size
        資劵進出.Columns("融券餘額").Width = 12 * 資劵進出.Font.Size

        歷史股價.Width = 58 * 歷史股價.Font.Size
        資劵進出顯示.Left = 歷史股價.Left + 歷史股價.Width + 3
        資劵進出顯示.Width = 功能頁簽.Width - 歷史股價.Width - 25
        資劵進出資料標題.Left = 資劵進出顯示.Left
        只顯示買賣餘額資料.Left = 資劵進出顯示.Left + 120

        ' Called last, so the form-wide resize works with the grid widths and positions set above.
        FormResize()
    End Sub


    Private Sub 投資組合1_Click(sender As Object, e As EventArgs)

    End Sub

End Class
