''' <summary>
''' Lets the user rename the eight investment portfolios. On load, each of the eight text boxes is
''' filled from the stored setting "投資組合N標題" and trimmed. Saving writes the trimmed text of each box
''' back under the same key, then relabels the main form's eight portfolio tabs and eight "移動到"
''' items, then closes. Enter acts as Tab, and entering a box selects its text, so the user can step
''' through the boxes and overtype each name.
''' </summary>
Public Class 系統設定_投資組合名稱設定

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        ' Leaves without writing anything, so any edits are discarded and the main form keeps its
        ' current labels.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 系統設定_投資組合名稱設定_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc of the Enter character is 13, the same value as Keys.Enter, so only Enter is turned
        ' into a Tab.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Focus moves to the next control in tab order, where that box's Enter handler selects
            ' its text.
            My.Computer.Keyboard.SendKeys("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Box N always reads key N, with "投資組合N" passed as the second argument.
    ''' </summary>
    Private Sub 系統設定_投資組合名稱設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        投資組合名稱1.Text = Trim(GetSystemSet("投資組合1標題", "投資組合1"))
        投資組合名稱2.Text = Trim(GetSystemSet("投資組合2標題", "投資組合2"))
        投資組合名稱3.Text = Trim(GetSystemSet("投資組合3標題", "投資組合3"))
        投資組合名稱4.Text = Trim(GetSystemSet("投資組合4標題", "投資組合4"))
        投資組合名稱5.Text = Trim(GetSystemSet("投資組合5標題", "投資組合5"))
        投資組合名稱6.Text = Trim(GetSystemSet("投資組合6標題", "投資組合6"))
        投資組合名稱7.Text = Trim(GetSystemSet("投資組合7標題", "投資組合7"))
        投資組合名稱8.Text = Trim(GetSystemSet("投資組合8標題", "投資組合8"))
    End Sub

    ''' <summary>
    ''' All eight settings are written first, and then the same trimmed text is pushed into the main
    ''' form. Tab page index N-1 takes name N padded with two spaces on each side, and move item N
    ''' takes it in brackets. For example, " 高股息 " is stored as "高股息" and shows as the tab "  高股息  "
    ''' and as "移動到 [高股息]". The main form's tab control must hold at least eight pages.
    ''' </summary>
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        ' This writes to the same key that Load reads, so a saved name reappears the next time the
        ' form opens.
        Call WriteSystemSet("投資組合1標題", Trim(投資組合名稱1.Text))
        Call WriteSystemSet("投資組合2標題", Trim(投資組合名稱2.Text))
        Call WriteSystemSet("投資組合3標題", Trim(投資組合名稱3.Text))
        Call WriteSystemSet("投資組合4標題", Trim(投資組合名稱4.Text))
        Call WriteSystemSet("投資組合5標題", Trim(投資組合名稱5.Text))
        Call WriteSystemSet("投資組合6標題", Trim(投資組合名稱6.Text))
        Call WriteSystemSet("投資組合7標題", Trim(投資組合名稱7.Text))
        Call WriteSystemSet("投資組合8標題", Trim(投資組合名稱8.Text))

        主畫面_股票通.投資組合框.TabPages.Item(0).Text = "  " & Trim(投資組合名稱1.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(1).Text = "  " & Trim(投資組合名稱2.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(2).Text = "  " & Trim(投資組合名稱3.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(3).Text = "  " & Trim(投資組合名稱4.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(4).Text = "  " & Trim(投資組合名稱5.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(5).Text = "  " & Trim(投資組合名稱6.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(6).Text = "  " & Trim(投資組合名稱7.Text) & "  "
        主畫面_股票通.投資組合框.TabPages.Item(7).Text = "  " & Trim(投資組合名稱8.Text) & "  "

        主畫面_股票通.移動到投資組合1.Text = "移動到 [" & Trim(投資組合名稱1.Text) & "]"
        主畫面_股票通.移動到投資組合2.Text = "移動到 [" & Trim(投資組合名稱2.Text) & "]"
        主畫面_股票通.移動到投資組合3.Text = "移動到 [" & Trim(投資組合名稱3.Text) & "]"
        主畫面_股票通.移動到投資組合4.Text = "移動到 [" & Trim(投資組合名稱4.Text) & "]"
        主畫面_股票通.移動到投資組合5.Text = "移動到 [" & Trim(投資組合名稱5.Text) & "]"
        主畫面_股票通.移動到投資組合6.Text = "移動到 [" & Trim(投資組合名稱6.Text) & "]"
        主畫面_股票通.移動到投資組合7.Text = "移動到 [" & Trim(投資組合名稱7.Text) & "]"
        主畫面_股票通.移動到投資組合8.Text = "移動到 [" & Trim(投資組合名稱8.Text) & "]"

        ' The form closes only after every setting is written and the main form is relabelled.
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Selecting everything on entry means typing replaces the old name instead of adding to it.
    ''' </summary>
    Private Sub 投資組合名稱4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱4.Enter
        投資組合名稱4.SelectAll()
    End Sub

    Private Sub 投資組合名稱4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱4.TextChanged

    End Sub

    Private Sub 投資組合名稱5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱5.Enter
        投資組合名稱5.SelectAll()
    End Sub

    Private Sub 投資組合名稱5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱5.TextChanged

    End Sub

    Private Sub 投資組合名稱1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱1.Enter
        投資組合名稱1.SelectAll()
    End Sub

    Private Sub 投資組合名稱1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱1.TextChanged

    End Sub

    Private Sub 投資組合名稱2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱2.Enter
        投資組合名稱2.SelectAll()
    End Sub

    Private Sub 投資組合名稱2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱2.TextChanged

    End Sub

    Private Sub 投資組合名稱3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱3.Enter
        投資組合名稱3.SelectAll()
    End Sub

    Private Sub 投資組合名稱3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱3.TextChanged

    End Sub

    Private Sub 投資組合名稱6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱6.Enter
        投資組合名稱6.SelectAll()
    End Sub

    Private Sub 投資組合名稱6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱6.TextChanged

    End Sub

    Private Sub 投資組合名稱7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱7.Enter
        投資組合名稱7.SelectAll()
    End Sub

    Private Sub 投資組合名稱7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱7.TextChanged

    End Sub

    ''' <summary>
    ''' Like the other boxes, this one selects its whole name on entry, so pressing Enter in box 7
    ''' lands here ready to overtype.
    ''' </summary>
    Private Sub 投資組合名稱8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱8.Enter
        投資組合名稱8.SelectAll()
    End Sub

    Private Sub 投資組合名稱8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 投資組合名稱8.MouseLeave

    End Sub

    Private Sub 投資組合名稱8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 投資組合名稱8.TextChanged

    End Sub
End Class
