''' <summary>
''' Tests mail notification: the mail settings window, and the stop-loss and target mails sent when
''' the main window loads a portfolio. 郵件全域 names the globals the tests change; each test copies
''' their values first and writes them back in its Finally. The second test starts a local SMTP
''' debugging sink and switches portfolio pages so the program mails it. It then reads the subjects
''' back from what the sink prints, through 主旨 and 解碼.
''' </summary>
Public Class 郵件通知測試

    Private ReadOnly 郵件全域 As String() = {"滿足停損郵件通知", "寄件者名稱", "寄件者伺服器", "收件者信箱1", "收件者信箱2"}

    ''' <summary>
    ''' Calls the protected CheckBox.OnClick through reflection, which toggles the box and raises
    ''' Click as a mouse click would.
    ''' </summary>
    Private Sub 按下郵件通知(ByVal 設定 As Form)
        開始(Sub() GetType(CheckBox).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(控制項(設定, "郵件通知"), {EventArgs.Empty}))
    End Sub

    Private Function 設定值(ByVal 名稱 As String) As String
        ' Returns Nothing when SYSTEM_SET has no row of that name.
        Return 查詢("StockData.mdb", "SELECT SET_VALUE FROM SYSTEM_SET WHERE SET_NAME = ?", 名稱).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).FirstOrDefault()
    End Function

    <Fact>
    Public Sub 郵件寄送設定_未註冊拒絕郵件通知且註冊後存入寄件設定()
        啟動()
        Dim 快照 = 設定快照()
        Dim 原值 = 郵件全域.Select(Function(名稱) 全域(名稱)).ToArray()
        執行("StockData.mdb", "INSERT OR REPLACE INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES ('寄件者伺服器', '127.0.0.1')")
        Try
            開始(Sub() 控制項(主畫面, "郵件寄送設定").PerformClick())
            Dim 設定 = 視窗(Of 股票通.系統設定_郵件寄送設定)()
            按下郵件通知(設定)
            Assert.Equal("未註冊版本無法使用此功能!", 回答訊息())
            ' While unregistered, the click is refused and the stored 郵件通知 setting is written as
            ' "0".
            Assert.True(等待(Function() 設定值("郵件通知") = "0"))
            Assert.False(UI(Function() 控制項(設定, "郵件通知").Checked))
            全域("已註冊") = True
            按下郵件通知(設定)
            Assert.True(等待(Function() 控制項(設定, "郵件通知").Checked))
            ' Checking the box sets both the 滿足停損郵件通知 global and the stored setting to "1".
            Assert.Equal({"1", "1"}, {CStr(全域("滿足停損郵件通知")), 設定值("郵件通知")})
            開始(Sub()
                   控制項(設定, "寄件者名稱設定").Text = "股價通知"
                   控制項(設定, "收件者信箱2設定").Text = " you@example.com "
                   控制項(設定, "存入離開").PerformClick()
               End Sub)
            Assert.Equal("資料設定完成!", 回答訊息())
            ' The spaces around the second address are trimmed and the first address stays empty.
            ' The server comes from the SYSTEM_SET row inserted before the window opened.
            Assert.Equal({"1", "股價通知", "127.0.0.1", "", "you@example.com"}, 郵件全域.Select(Function(名稱) CStr(全域(名稱))).ToArray())
            Assert.Equal("you@example.com", 設定值("收件者信箱2"))
        Finally
            全域("已註冊") = False
            關閉對話框()
            還原設定(快照)
            For i = 0 To 原值.Length - 1
                全域(郵件全域(i)) = 原值(i)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' The mail sink the program sends to (寄件者伺服器 127.0.0.1, port 25): Python's smtpd debugging
    ''' server, which prints each message it receives.
    ''' </summary>
    Private Function 啟動郵件伺服器(ByVal 輸出 As Text.StringBuilder) As Process
        ' -u keeps Python's output unbuffered, so each printed line arrives while the test is
        ' still waiting.
        Dim 伺服器 As New Process With {.StartInfo = New ProcessStartInfo("python3", "-u -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:25") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        ' Output lines arrive on another thread, so the buffer is locked both here and when 主旨
        ' reads it.
        AddHandler 伺服器.OutputDataReceived, Sub(s, e)
                                               SyncLock 輸出
                                                   輸出.AppendLine(e.Data)
                                               End SyncLock
                                           End Sub
        伺服器.Start()
        伺服器.BeginOutputReadLine()
        Thread.Sleep(1500)
        Assert.False(伺服器.HasExited, "127.0.0.1:25 is in use")
        Return 伺服器
    End Function

    ''' <summary>
    ''' The subjects of the messages the sink printed (as lines b'...'), their encoded words
    ''' (=?charset?B?...?= or =?charset?Q?...?=) decoded.
    ''' </summary>
    Private Function 主旨(ByVal 輸出 As Text.StringBuilder) As String()
        Dim 內容 As String
        SyncLock 輸出
            內容 = 輸出.ToString()
        End SyncLock
        ' The capture stops before an optional closing quote at line end. Each encoded word is
        ' replaced by its text, and the \s* after a word also drops the space between adjacent
        ' encoded words.
        Return Text.RegularExpressions.Regex.Matches(內容, "Subject: (.*?)'?\r?$", Text.RegularExpressions.RegexOptions.Multiline).Cast(Of Text.RegularExpressions.Match).Select(Function(m) Text.RegularExpressions.Regex.Replace(m.Groups(1).Value, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=\s*", AddressOf 解碼)).ToArray()
    End Function

    Private Function 解碼(ByVal 字 As Text.RegularExpressions.Match) As String
        Dim 內容 = 字.Groups(3).Value
        ' For B the text is Base64. For Q, underscores become spaces and each =XX becomes one
        ' byte, e.g. =41 gives 0x41, kept as a byte by ISO-8859-1; the named charset then decodes
        ' the bytes.
        Dim 位元組 = If(UCase(字.Groups(2).Value) = "B", Convert.FromBase64String(內容), Text.Encoding.GetEncoding("iso-8859-1").GetBytes(Text.RegularExpressions.Regex.Replace(內容.Replace("_", " "), "=([0-9A-Fa-f]{2})", Function(h) ChrW(Convert.ToInt32(h.Groups(1).Value, 16)))))
        Return Text.Encoding.GetEncoding(字.Groups(1).Value).GetString(位元組)
    End Function

    <Fact>
    Public Sub 停損與滿足郵件通知_載入投資組合時寄出一次並記錄日期()
        啟動()
        清空資料()
        執行("StockData.mdb", "INSERT INTO STOCK_POTRFOLIO (DATA_NO, MAKE_NO, STOCK_ID, STOCK_NOTE, NOW_PRICE, DN_PRICE, UP_PRICE) VALUES (2, 1, '2330', '台積電', 480, 500, 700), (2, 2, '2317', '鴻海', 120, 90, 120), (2, 3, '2454', '聯發科', 800, 700, 900), (1, 1, '1101', '台泥', 30, 35, 50)")
        Dim 輸出 As New Text.StringBuilder
        Dim 伺服器 As Process = Nothing
        Dim 原值 = 郵件全域.Select(Function(名稱) 全域(名稱)).ToArray()
        全域("滿足停損郵件通知") = 1
        全域("寄件者伺服器") = "127.0.0.1"
        全域("收件者信箱1") = "me@example.com"
        Try
            伺服器 = 啟動郵件伺服器(輸出)
            ' Pages 1, 0, 1 load a portfolio twice; the second load must not mail again, which the
            ' 2 s wait and the exact three subjects check.
            For Each 頁 In {1, 0, 1}
                UI(Sub() 控制項(主畫面, "投資組合框").SelectedIndex = 頁)
            Next
            ' 投資組合1's 1101 shares MAKE_NO 1 with 2330, and still gets its own mail.
            Assert.True(等待(Function() 主旨(輸出).Length >= 3))
            Thread.Sleep(2000)
            Assert.Equal({"股票代號 1101 (台泥) 目前股價已達 停損 點通知", "股票代號 2317 (鴻海) 目前股價已達 滿足 點通知", "股票代號 2330 (台積電) 目前股價已達 停損 點通知"}, 主旨(輸出).OrderBy(Function(s) s).ToArray())
            Dim 今天 = Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            ' Sorted by DATA_NO and MAKE_NO the rows are 1101, 2330, 2317 and 2454: the three that
            ' were mailed get today's date, and 2454 stays empty.
            Assert.Equal({今天, 今天, 今天, ""}, 查詢("StockData.mdb", "SELECT IFNULL(SENT_MAIL_DATE, '') FROM STOCK_POTRFOLIO ORDER BY DATA_NO, MAKE_NO").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Finally
            ' The sink is killed and waited for, so port 25 is free for the next run.
            If 伺服器 IsNot Nothing AndAlso Not 伺服器.HasExited Then 伺服器.Kill() : 伺服器.WaitForExit()
            For i = 0 To 原值.Length - 1
                全域(郵件全域(i)) = 原值(i)
            Next
            ' Page 0 is selected again, as the finishing step of the test.
            UI(Sub() 控制項(主畫面, "投資組合框").SelectedIndex = 0)
        End Try
    End Sub
End Class
