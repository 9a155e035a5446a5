''' <summary>
''' Edits the mail-notification settings: sender name, sender address, mail server, five recipient
''' addresses and an on/off notification flag. Load reads each value through GetSystemSet, using the
''' built-in default when none is stored. The save button writes the text fields back through
''' WriteSystemSet and copies them into the program's shared variables. The notification flag does
''' not wait for the save button; it is stored as soon as the box is clicked. While 已註冊 is False,
''' the flag is kept off both on load and on click.
''' </summary>
Public Class 系統設定_郵件寄送設定
    Private Sub 系統設定_郵件寄送設定_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves focus to the next control like Tab. This only works because KeyPreview
        ' is True, which lets the form see the key before the text box does.
        If Asc(e.KeyChar) = Keys.Enter Then My.Computer.Keyboard.SendKeys("{TAB}")
    End Sub
    ''' <summary>
    ''' The stored flag defaults to 0, which is CheckState.Unchecked. It is passed through CVal and
    ''' assigned directly as the check state, so a stored 1 shows as Checked.
    ''' </summary>
    Private Sub 系統設定_郵件寄送設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        郵件通知.CheckState = CVal(GetSystemSet("郵件通知", 0))
        寄件者名稱設定.Text = Trim(GetSystemSet("寄件者名稱", "股票通"))
        寄件者信箱設定.Text = Trim(GetSystemSet("寄件者信箱", "notify@mail.example"))
        寄件者伺服器設定.Text = Trim(GetSystemSet("寄件者伺服器", "msa.hinet.net"))
        收件者信箱1設定.Text = Trim(GetSystemSet("收件者信箱1", ""))
        收件者信箱2設定.Text = Trim(GetSystemSet("收件者信箱2", ""))
        收件者信箱3設定.Text = Trim(GetSystemSet("收件者信箱3", ""))
        收件者信箱4設定.Text = Trim(GetSystemSet("收件者信箱4", ""))
        收件者信箱5設定.Text = Trim(GetSystemSet("收件者信箱5", ""))
        ' Setting Checked from code does not raise Click, so this override changes only what is
        ' shown and leaves the stored flag as it was.
        If 已註冊 = False Then
            郵件通知.Checked = False
        End If
    End Sub
    Private Sub 郵件通知_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 郵件通知.CheckedChanged

    End Sub
    ''' <summary>
    ''' Text edits are discarded here, but any change to the notification box has already been saved
    ''' by its Click handler.
    ''' </summary>
    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each value is trimmed before it is stored. The same trimmed values then replace the
    ''' in-memory copies, so the rest of the program uses them without reloading settings. The
    ''' notification flag is not written here.
    ''' </summary>
    Private Sub 存入離開_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存入離開.Click
        WriteSystemSet("寄件者名稱", Trim(寄件者名稱設定.Text))
        WriteSystemSet("寄件者信箱", Trim(寄件者信箱設定.Text))
        WriteSystemSet("寄件者伺服器", Trim(寄件者伺服器設定.Text))
        WriteSystemSet("收件者信箱1", Trim(收件者信箱1設定.Text))
        WriteSystemSet("收件者信箱2", Trim(收件者信箱2設定.Text))
        WriteSystemSet("收件者信箱3", Trim(收件者信箱3設定.Text))
        WriteSystemSet("收件者信箱4", Trim(收件者信箱4設定.Text))
        WriteSystemSet("收件者信箱5", Trim(收件者信箱5設定.Text))
        寄件者名稱 = Trim(寄件者名稱設定.Text)
        寄件者信箱 = Trim(寄件者信箱設定.Text)
        寄件者伺服器 = Trim(寄件者伺服器設定.Text)
        收件者信箱1 = Trim(收件者信箱1設定.Text)
        收件者信箱2 = Trim(收件者信箱2設定.Text)
        收件者信箱3 = Trim(收件者信箱3設定.Text)
        收件者信箱4 = Trim(收件者信箱4設定.Text)
        收件者信箱5 = Trim(收件者信箱5設定.Text)
        MsgBox("資料設定完成!", vbInformation)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Selecting everything on entry lets typing replace the whole old value instead of inserting
    ''' into it.
    ''' </summary>
    Private Sub 寄件者名稱設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 寄件者名稱設定.Enter
        寄件者名稱設定.SelectAll()
    End Sub
    ''' <summary>
    ''' Any error from changing the input mode is ignored so focus handling still completes. OnHalf
    ''' turns the IME on in half-width mode.
    ''' </summary>
    Private Sub 寄件者名稱_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 寄件者名稱設定.GotFocus
        On Error Resume Next
        寄件者名稱設定.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub
    Private Sub 寄件者名稱_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 寄件者名稱設定.TextChanged

    End Sub
    Private Sub 寄件者信箱_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 寄件者信箱設定.GotFocus
        On Error Resume Next
        寄件者信箱設定.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub
    Private Sub 寄件者信箱_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 寄件者信箱設定.TextChanged

    End Sub
    Private Sub 寄件者伺服器_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 寄件者伺服器設定.GotFocus
        On Error Resume Next
        寄件者伺服器設定.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub
    Private Sub 寄件者伺服器_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 寄件者伺服器設定.TextChanged

    End Sub
    Private Sub 收件者信箱1設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱1設定.Enter
        收件者信箱1設定.SelectAll()
    End Sub
    Private Sub 收件者信箱_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱1設定.GotFocus
        On Error Resume Next
        收件者信箱1設定.ImeMode = Windows.Forms.ImeMode.OnHalf
    End Sub
    Private Sub 收件者信箱_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收件者信箱1設定.TextChanged

    End Sub
    Private Sub 收件者信箱2設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱2設定.Enter
        收件者信箱2設定.SelectAll()
    End Sub
    Private Sub 收件者信箱2設定_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收件者信箱2設定.TextChanged

    End Sub
    Private Sub 收件者信箱3設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱3設定.Enter
        收件者信箱3設定.SelectAll()
    End Sub
    Private Sub 收件者信箱3設定_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收件者信箱3設定.TextChanged

    End Sub
    Private Sub 收件者信箱4設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱4設定.Enter
        收件者信箱4設定.SelectAll()
    End Sub
    Private Sub 收件者信箱4設定_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收件者信箱4設定.TextChanged

    End Sub
    Private Sub 收件者信箱5設定_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 收件者信箱5設定.Enter
        收件者信箱5設定.SelectAll()
    End Sub
    Private Sub 收件者信箱5設定_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 收件者信箱5設定.TextChanged

    End Sub
    ''' <summary>
    ''' For an unregistered copy, the box is first forced off and a notice is shown. The write below
    ''' then still runs, so the stored flag becomes Unchecked (0) whatever it was before.
    ''' </summary>
    Private Sub 郵件通知_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 郵件通知.Click
        If 已註冊 = False Then
            郵件通知.Checked = False
            MsgBox("未註冊版本無法使用此功能!", vbInformation)
        End If
        ' The flag is saved right away, even if the form is later closed with 關閉退出. 滿足停損郵件通知 gets
        ' the same value so it takes effect without a restart.
        WriteSystemSet("郵件通知", 郵件通知.CheckState)
        滿足停損郵件通知 = 郵件通知.CheckState
    End Sub
End Class
