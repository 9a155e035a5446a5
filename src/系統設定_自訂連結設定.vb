''' <summary>
''' Lets the user edit ten custom links, each a title and a URL, stored through GetSystemSet and
''' WriteSystemSet under keys such as 自訂連結3標題 and 自訂連結3連結. Load fills the twenty text boxes from the
''' stored values. The save button trims and writes them all back, then renames tab pages 1 to 10 of
''' the main window's 功能頁簽 so the new titles show at once. Both exit paths close and dispose the
''' form, but only the save button writes anything.
''' </summary>
Public Class 系統設定_自訂連結設定
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Dim iReturn As MsgBoxStyle
        iReturn = MsgBoxStyle.YesNo
        ' MsgBox blocks until Yes or No is chosen and returns that button's MsgBoxResult, which
        ' replaces the value assigned just above.
        iReturn = MsgBox("您是否確定要離開自定連結設定功能?", MsgBoxStyle.YesNo)
        ' Only Yes closes the form; No leaves it open.
        If iReturn = MsgBoxResult.Yes Then
            ' Leaving this way drops every edit made in the text boxes, since nothing is written
            ' before closing.
            Me.Close() : Me.Dispose()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Enter arrives as character 13, which equals the value of Keys.Enter, so only that key
    ''' becomes a Tab press. Other keys pass through unchanged.
    ''' </summary>
    Private Sub 系統設定_自訂連結設定_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is set on the form, so this runs before the focused
        ' text box and Enter moves focus like Tab.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' e.Handled is left False, so the key press itself is not suppressed here.
            My.Computer.Keyboard.SendKeys("{TAB}") '先按下enter接著會執行Tab
        End If
    End Sub

    ''' <summary>
    ''' Keys never saved fall back to the titles and URLs the main window shows and opens for them.
    ''' </summary>
    Private Sub 系統設定_自訂連結設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        自訂連結1標題.Text = GetSystemSet("自訂連結1標題", "當日行情")
        自訂連結1連結.Text = GetSystemSet("自訂連結1連結", "http://tw.stock.yahoo.com/q/q?s=股票代號")
        自訂連結2標題.Text = GetSystemSet("自訂連結2標題", "大盤走勢")
        自訂連結2連結.Text = GetSystemSet("自訂連結2連結", "http://tw.stock.yahoo.com/")
        自訂連結3標題.Text = GetSystemSet("自訂連結3標題", "法人進出")
        自訂連結3連結.Text = GetSystemSet("自訂連結3連結", "http://www.netstock.net/pf/n2/legal.phtml?Broker=&User=&Key=&sno=股票代號&submit=%ACd%B8%DF")
        自訂連結4標題.Text = GetSystemSet("自訂連結4標題", "營收盈餘")
        自訂連結4連結.Text = GetSystemSet("自訂連結4連結", "http://www.fortunengine.com.tw/stock/company/income.cfm?scode=股票代號")
        自訂連結5標題.Text = GetSystemSet("自訂連結5標題", "財務報告")
        自訂連結5連結.Text = GetSystemSet("自訂連結5連結", "http://tw.stock.yahoo.com/d/s/company_股票代號.html")
        自訂連結6標題.Text = GetSystemSet("自訂連結6標題", "盤後資訊")
        自訂連結6連結.Text = GetSystemSet("自訂連結6連結", "http://demand.polaris.com.tw/Z/ZC/ZCA/ZCA_股票代號.ASP.HTM")
        自訂連結7標題.Text = GetSystemSet("自訂連結7標題", "個股月營收")
        自訂連結7連結.Text = GetSystemSet("自訂連結7連結", "http://stockchannel.sinotrade.com.tw/z/zc/zch/zch_股票代號.djhtm")
        自訂連結8標題.Text = GetSystemSet("自訂連結8標題", "投資組合")
        自訂連結8連結.Text = GetSystemSet("自訂連結8連結", "http://tw.stock.yahoo.com/pf/mypf")
        自訂連結9標題.Text = GetSystemSet("自訂連結9標題", "支撐與壓力")
        自訂連結9連結.Text = GetSystemSet("自訂連結9連結", "http://www.fortunengine.com.tw/stock/company/sup_res.cfm?scode=股票代號")
        自訂連結10標題.Text = GetSystemSet("自訂連結10標題", "美股ADR")
        自訂連結10連結.Text = GetSystemSet("自訂連結10連結", "http://www10.masterlink.com.tw/z/ze/zer/zer_EC000020.asp.htm")
    End Sub

    ''' <summary>
    ''' Each value is trimmed before it is saved, so " 大盤走勢 " is stored as "大盤走勢". A blank box
    ''' stores an empty string, and its tab then reads as four spaces. Link n renames
    ''' TabPages.Item(n), so tab index 0 is never renamed.
    ''' </summary>
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        WriteSystemSet("自訂連結1標題", Trim(自訂連結1標題.Text))
        WriteSystemSet("自訂連結1連結", Trim(自訂連結1連結.Text))
        WriteSystemSet("自訂連結2標題", Trim(自訂連結2標題.Text))
        WriteSystemSet("自訂連結2連結", Trim(自訂連結2連結.Text))
        WriteSystemSet("自訂連結3標題", Trim(自訂連結3標題.Text))
        WriteSystemSet("自訂連結3連結", Trim(自訂連結3連結.Text))
        WriteSystemSet("自訂連結4標題", Trim(自訂連結4標題.Text))
        WriteSystemSet("自訂連結4連結", Trim(自訂連結4連結.Text))
        WriteSystemSet("自訂連結5標題", Trim(自訂連結5標題.Text))
        WriteSystemSet("自訂連結5連結", Trim(自訂連結5連結.Text))
        WriteSystemSet("自訂連結6標題", Trim(自訂連結6標題.Text))
        WriteSystemSet("自訂連結6連結", Trim(自訂連結6連結.Text))
        WriteSystemSet("自訂連結7標題", Trim(自訂連結7標題.Text))
        WriteSystemSet("自訂連結7連結", Trim(自訂連結7連結.Text))
        WriteSystemSet("自訂連結8標題", Trim(自訂連結8標題.Text))
        WriteSystemSet("自訂連結8連結", Trim(自訂連結8連結.Text))
        WriteSystemSet("自訂連結9標題", Trim(自訂連結9標題.Text))
        WriteSystemSet("自訂連結9連結", Trim(自訂連結9連結.Text))
        WriteSystemSet("自訂連結10標題", Trim(自訂連結10標題.Text))
        WriteSystemSet("自訂連結10連結", Trim(自訂連結10連結.Text))

        '再重新叫出主視窗中的各選項頁名子
        主畫面_股票通.功能頁簽.TabPages.Item(1).Text = "  " & Trim(自訂連結1標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(2).Text = "  " & Trim(自訂連結2標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(3).Text = "  " & Trim(自訂連結3標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(4).Text = "  " & Trim(自訂連結4標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(5).Text = "  " & Trim(自訂連結5標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(6).Text = "  " & Trim(自訂連結6標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(7).Text = "  " & Trim(自訂連結7標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(8).Text = "  " & Trim(自訂連結8標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(9).Text = "  " & Trim(自訂連結9標題.Text) & "  "
        主畫面_股票通.功能頁簽.TabPages.Item(10).Text = "  " & Trim(自訂連結10標題.Text) & "  "
        ' Closing comes after all twenty writes and the tab renames, so the settings are already
        ' stored when the form goes away.
        Me.Close() : Me.Dispose()
    End Sub
End Class
