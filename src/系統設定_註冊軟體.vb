' Checks the entered serial with CheckSerial; a valid one is saved to the current user's registry
' and marks the program registered, while an invalid one is selected for re-entry.
Imports Microsoft.Win32

Public Class 系統設定_註冊軟體

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub 註冊軟體_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 註冊軟體.Click
        Dim MK1 As RegistryKey
        If CheckSerial(Trim(註冊序號.Text)) = True Then
            On Error Resume Next
            MK1 = Registry.CurrentUser
            ' CreateSubKey opens the key if it already exists, so a new serial replaces any
            ' earlier StockSerial value.
            With MK1.CreateSubKey("Software\StockManager")
                 .SetValue("StockSerial", Trim(註冊序號.Text))
            End With
            主畫面_股票通.Text = "股票通-股價資料管理系統 2.8"
            已註冊 = True
            MsgBox("您的註冊序號已正確的登入，感謝您的註冊！", MsgBoxStyle.OkOnly)
            Me.Close() : Me.Dispose()
        Else
            ' The rejected text is focused and selected so typing replaces it.
            MsgBox("不是正確的軟體序號請重新輸入！", MsgBoxStyle.Information)
            註冊序號.Focus()
            註冊序號.SelectAll()
        End If
    End Sub

End Class
