''' <summary>
''' Lets the user pick which portfolio columns are shown. On load, twelve stored flags are read into
''' the checkboxes. On save, each checkbox is written back as "1" or "0", the main screen reapplies
''' column visibility, and the form closes.
''' </summary>
Public Class 系統設定_投資組合顯示欄位設定

    ''' <summary>
    ''' A flag with no stored value defaults to "1", so it starts checked. Val turns the stored text
    ''' into a number and any nonzero result checks the box: "0" or non-numeric text unchecks it,
    ''' while "1" or "2" checks it.
    ''' </summary>
    Private Sub 系統設定_投資組合顯示欄位設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        股票名稱.Checked = Not (Val(GetSystemSet("股票名稱顯示", "1")) = 0)
        目前股價.Checked = Not (Val(GetSystemSet("目前股價顯示", "1")) = 0)
        滿足點.Checked = Not (Val(GetSystemSet("滿足點顯示", "1")) = 0)
        停損點.Checked = Not (Val(GetSystemSet("停損點顯示", "1")) = 0)
        前日收盤.Checked = Not (Val(GetSystemSet("前日收盤顯示", "1")) = 0)
        漲跌金額.Checked = Not (Val(GetSystemSet("漲跌金額顯示", "1")) = 0)
        漲跌比率.Checked = Not (Val(GetSystemSet("漲跌比率顯示", "1")) = 0)
        成交量.Checked = Not (Val(GetSystemSet("成交量顯示", "1")) = 0)
        買進單價.Checked = Not (Val(GetSystemSet("買進單價顯示", "1")) = 0)
        買進股數.Checked = Not (Val(GetSystemSet("買進股數顯示", "1")) = 0)
        投資損益.Checked = Not (Val(GetSystemSet("投資損益顯示", "1")) = 0)
        摘要說明.Checked = Not (Val(GetSystemSet("摘要說明顯示", "1")) = 0)

    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Closes without writing anything, so the stored flags keep their earlier values.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        ' Each key here must match the one read in Load, or a saved choice would not come back on
        ' the next open.
        If 股票名稱.Checked Then WriteSystemSet("股票名稱顯示", "1") Else WriteSystemSet("股票名稱顯示", "0")
        If 目前股價.Checked Then WriteSystemSet("目前股價顯示", "1") Else WriteSystemSet("目前股價顯示", "0")
        If 滿足點.Checked Then WriteSystemSet("滿足點顯示", "1") Else WriteSystemSet("滿足點顯示", "0")
        If 停損點.Checked Then WriteSystemSet("停損點顯示", "1") Else WriteSystemSet("停損點顯示", "0")
        If 前日收盤.Checked Then WriteSystemSet("前日收盤顯示", "1") Else WriteSystemSet("前日收盤顯示", "0")
        If 漲跌金額.Checked Then WriteSystemSet("漲跌金額顯示", "1") Else WriteSystemSet("漲跌金額顯示", "0")
        If 漲跌比率.Checked Then WriteSystemSet("漲跌比率顯示", "1") Else WriteSystemSet("漲跌比率顯示", "0")
        If 成交量.Checked Then WriteSystemSet("成交量顯示", "1") Else WriteSystemSet("成交量顯示", "0")
        If 買進單價.Checked Then WriteSystemSet("買進單價顯示", "1") Else WriteSystemSet("買進單價顯示", "0")
        If 買進股數.Checked Then WriteSystemSet("買進股數顯示", "1") Else WriteSystemSet("買進股數顯示", "0")
        If 投資損益.Checked Then WriteSystemSet("投資損益顯示", "1") Else WriteSystemSet("投資損益顯示", "0")
        If 摘要說明.Checked Then WriteSystemSet("摘要說明顯示", "1") Else WriteSystemSet("摘要說明顯示", "0")
        主畫面_股票通.顯示隱藏欄位()
        ' By this point all twelve flags are written and the main screen has already reapplied its
        ' column visibility.
        MsgBox("資料設定完成!", MsgBoxStyle.Information)
        Me.Close() : Me.Dispose()

    End Sub
End Class
