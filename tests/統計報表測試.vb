''' <summary>
''' Tests the stock transaction detail report. 交易資料 writes four trades, 查詢明細 opens the report and
''' queries a range, 明細 reads the grid back as pipe-joined rows, and 頁面文字 reads the print preview's
''' recorded page items. The tests check the batch, sale, subtotal and total rows with their sums,
''' the first printed page and a PDF printout, and the page break and the refusal when there is no
''' data.
''' </summary>
Public Class 統計報表測試

    ''' <summary>
    ''' Opens 報表 → 股票交易明細表 and queries the date range.
    ''' </summary>
    Private Function 查詢明細(ByVal 日期起 As String, ByVal 日期止 As String) As 股票通.統計報表_股票交易明細表
        開始(Sub() 控制項(主畫面, "股票交易明細表").PerformClick())
        Dim 表 = 視窗(Of 股票通.統計報表_股票交易明細表)()
        UI(Sub()
               控制項(表, "日期起").Text = 日期起
               控制項(表, "日期止").Text = 日期止
               控制項(表, "資料查詢").PerformClick()
           End Sub)
        Return 表
    End Function

    Private Function 明細(ByVal 表 As Object) As String()
        ' Skip(1) drops each row's first cell; the remaining values are joined with "|", and empty
        ' cells give empty fields.
        Return UI(Function() CType(控制項(表, "資料顯示"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) CStr(c.Value)))).ToArray())
    End Function

    ''' <summary>
    ''' The texts on one page of the print preview, from its recorded items.
    ''' </summary>
    Private Function 頁面文字(ByVal 預覽 As 股票通.PrintShow, ByVal 頁 As Integer, Optional ByVal 種類 As String = "P") As List(Of String)
        ' 頁面 is read by reflection: it holds one list per page of item objects, whose fields 種類,
        ' 文字, X1 to Y2 and 樣式 are read by name.
        Dim 旗標 = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim 頁面 As IList = GetType(股票通.PrintShow).GetField("頁面", 旗標).GetValue(預覽)
        Dim 值 = Function(項 As Object, 名 As String) 項.GetType().GetField(名, 旗標).GetValue(項)
        ' Pages are numbered from 1. Items of kind "P" give their text; any other kind gives
        ' "X1,Y1,X2,Y2 樣式", as in "350,1350,15600,10900 B".
        Return CType(頁面(頁 - 1), IEnumerable).Cast(Of Object).Where(Function(項) 值(項, "種類") = 種類).Select(Function(項) If(種類 = "P", CStr(值(項, "文字")), String.Join(",", {"X1", "Y1", "X2", "Y2"}.Select(Function(n) CStr(值(項, n)))) & " " & CStr(值(項, "樣式")))).ToList()
    End Function

    ''' <summary>
    ''' Three trades fall in the queried month, while C1 falls in the month before, so every query
    ''' below leaves it out; S1 sells 500 shares from batch A1.
    ''' </summary>
    Private Sub 交易資料()
        清空資料()
        股票管理測試.交易("A1", "2026/12/01", "買進", "2330", "台積電", 100, 2000, 285, 0, 110)
        股票管理測試.交易("S1", "2026/12/03", "賣出", "2330", "台積電", 120, 500, 86, 180, 0, "A1")
        股票管理測試.交易("B1", "2026/12/02", "買進", "2317", "鴻海", 200, 1000, 285, 0, 210)
        股票管理測試.交易("C1", "2026/11/05", "買進", "1101", "台泥", 24, 1000, 20, 0, 24)
    End Sub

    <Fact>
    Public Sub 資料查詢_依日期區間列出各批次與賣出及小計總計()
        啟動()
        交易資料()
        Dim 表 = 查詢明細("2026/12/01", "2026/12/31")
        Try
            ' Rows come sorted by code, and each buy batch is followed by its sales and a 投資損益合計
            ' row. For 2317, 200 × 1,000 = 200,000 plus the 285 fee gives 200,285; valuing the
            ' 1,000 shares at 210 gives 210,000 less a 299 fee and 630 tax, which is 209,071, a
            ' gain of 8,786. For 2330, the sale gives 60,000 − 86 − 180 = 59,734, and the 1,500
            ' remaining shares at 110 give 165,000 − 235 − 495 = 164,270, so 224,004 − 200,285 =
            ' 23,719. The total is 8,786 + 23,719 = 32,505.
            Assert.Equal({
                "2317|鴻海|2026/12/02|買進|1,000||200.00|200,000|285|0|200,285|1,000|8,786|4.85 %",
                "||||||||||投資損益合計||8,786|",
                "2330|台積電|2026/12/01|買進|2,000||100.00|200,000|285|0|200,285|1,500|23,719|-17.62 %",
                "||2026/12/03|賣出||500|120.00|60,000|86|180|59,734|||",
                "||||||||||投資損益合計||23,719|",
                "||||||||||投資損益總計||32,505|"}, 明細(表))
        Finally
            股票管理測試.關閉(表)
        End Try
    End Sub

    <Fact>
    Public Sub 資料列印_預覽第1頁並印成PDF()
        啟動()
        交易資料()
        Dim 表 = 查詢明細("2026/12/01", "2026/12/31")
        Try
            開始(Sub() 控制項(表, "資料列印").PerformClick())
            Dim 預覽 = 視窗(Of 股票通.PrintShow)()
            Dim 文字 = 頁面文字(預覽, 1)
            ' The first five texts are the title, the queried range, the page number and the first
            ' column headings.
            Assert.Equal({"股票交易明細表", "查詢日期：2026/12/01 ～ 2026/12/31", "頁數：1", "股票代號-名稱", "交易日期"}, 文字.Take(5))
            Assert.Contains("350,1350,15600,10900 B", 頁面文字(預覽, 1, "L"))
            ' Printed rows join code and name with "-" and round the percentage to a whole number,
            ' so -17.62 % becomes -18 %.
            Assert.Equal({"2330-台積電", "2026/12/01", "買進", "2,000", "100.00", "200,000", "285", "0", "200,285", "1,500", "23,719", "-18 %"}, 文字.SkipWhile(Function(t) t <> "2330-台積電").Take(12).Select(Function(t) Trim(t)))
            Assert.Equal({"投資損益總計", "32,505"}, 文字.Skip(文字.Count - 2).Select(Function(t) Trim(t)))

            Dim 目錄 = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
            ' Two seconds of slack let a PDF written just as printing starts still count.
            Dim 開印 = Now.AddSeconds(-2)
            UI(Sub() 控制項(預覽, "列印").PerformClick())
            Dim 內容 As String = Nothing
            ' Polls up to 120 times at 500 ms, about a minute, for a PDF in the user's PDF folder
            ' written after printing began.
            For 次 = 1 To 120
                For Each 檔 In If(IO.Directory.Exists(目錄), IO.Directory.GetFiles(目錄, "*.pdf"), {})
                    If IO.File.GetLastWriteTime(檔) < 開印 Then Continue For
                    ' pdftotext with -layout writes the text to standard output, which is read as
                    ' UTF-8; the file that matches the report's range and total is kept as the
                    ' result and then deleted.
                    Dim 轉換 = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & 檔 & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
                    Dim 頁 = 轉換.StandardOutput.ReadToEnd()
                    轉換.WaitForExit()
                    If 頁.Contains("查詢日期：2026/12/01 ～ 2026/12/31") AndAlso 頁.Contains("投資損益總計") Then 內容 = 頁 : IO.File.Delete(檔)
                Next
                If 內容 IsNot Nothing Then Exit For
                Thread.Sleep(500)
            Next
            Assert.NotNull(內容)
            ' pdftotext may put a space between a half-width and a full-width glyph ("2317- 鴻海").
            For Each 字 In {"股票交易明細表", "頁數：1", "股票代號-名稱", "報酬率", "2317-鴻海", "2330-台積電", "59,734", "32,505"}
                ' Spaces are removed from the extracted text before matching, so none of the
                ' checked strings may contain a space.
                Assert.Contains(字, Replace(內容, " ", ""))
            Next
        Finally
            股票管理測試.關閉(表)
        End Try
    End Sub

    <Fact>
    Public Sub 資料列印_超過23列時分頁且無資料時拒絕()
        啟動()
        清空資料()
        ' Writes 24 single-batch trades, so the report needs more than 23 rows and runs onto page
        ' 2.
        For i = 10 To 33
            股票管理測試.交易("A" & i, "2026/12/01", "買進", "2330", "台積電", 100, 1000, 143, 0, 0)
        Next
        Dim 表 = 查詢明細("2026/12/01", "2026/12/31")
        Try
            開始(Sub() 控制項(表, "資料列印").PerformClick())
            Dim 預覽 = 視窗(Of 股票通.PrintShow)()
            ' The third text on page 2 is its page number.
            Assert.Equal("頁數：2", 頁面文字(預覽, 2)(2))
            ' After the first text on page 2 that starts with 投資損益, exactly one subtotal and then
            ' the grand total follow.
            Assert.Equal({"投資損益合計", "投資損益總計"}, 頁面文字(預覽, 2).Where(Function(t) t.StartsWith("投資損益")).Skip(1))
            股票管理測試.按下關閉(預覽, "關閉退出")
            UI(Sub()
                   控制項(表, "日期起").Text = "2025/01/01"
                   控制項(表, "日期止").Text = "2025/12/31"
                   控制項(表, "資料查詢").PerformClick()
               End Sub)
            開始(Sub() 控制項(表, "資料列印").PerformClick())
            ' A range with no trades has been queried, so printing is refused with this message.
            Assert.Equal("無資料可供列印!", 回答訊息())
        Finally
            股票管理測試.關閉(表)
        End Try
    End Sub
End Class
