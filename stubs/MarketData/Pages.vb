' Market-data stand-in, page side: renders the pages of the web sites this machine cannot reach
' (tw.stock.yahoo.com, money.hinet.net, www.twse.com.tw, www.tse.com.tw, www.otc.org.tw) from one
' data file, in the layouts the program's parsers read. The data file is UTF-8 CSV with one row per
' stock per day: date (yyyy/MM/dd), code, name, market (上市, 上櫃, or 指數 for the listed market
' index), open, high, low, close, volume in shares, then foreign, trust and dealer buys and sells in
' shares. On an 指數 row the volume column holds the market's turnover in NT$. Lines whose first
' field is not such a date (a header, # comments) are skipped. Every page is computed from the rows
' for the code or date its URL asks for; a date or code with no rows gives an empty body.
Module Pages

    Class Row
        Public Day As Date
        Public Code, Name, Market As String
        Public Open, High, Low, Close, Volume As Decimal
        Public Inst(5) As Decimal   ' foreign buy, sell; trust buy, sell; dealer buy, sell
    End Class

    Const Listed = "上市", Otc = "上櫃", Index = "指數"
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ReadOnly Rows As New List(Of Row)

    Sub Load(path As String)
        For Each line In File.ReadAllLines(path, Encoding.UTF8)
            Dim f = line.Split(","c)
            Dim day As Date
            If f.Length < 9 OrElse Not Date.TryParseExact(f(0).Trim(), "yyyy/MM/dd", Inv, DateTimeStyles.None, day) Then Continue For
            Dim r As New Row With {.Day = day, .Code = f(1).Trim(), .Name = f(2).Trim(), .Market = f(3).Trim(),
                .Open = Num(f(4)), .High = Num(f(5)), .Low = Num(f(6)), .Close = Num(f(7)), .Volume = Num(f(8))}
            For i = 0 To 5
                If f.Length > 9 + i Then r.Inst(i) = Num(f(9 + i))
            Next
            Rows.Add(r)
        Next
    End Sub

    Function Num(s As String) As Decimal
        If s.Trim() = "" Then Return 0
        Return Decimal.Parse(s.Trim(), NumberStyles.Number, Inv)
    End Function

    ' Picks the page by host and path. Returns Nothing for an unknown URL (the caller answers 404).
    Function Render(url As Uri, ByRef type As String) As String
        Dim path = url.AbsolutePath, query = url.Query
        Dim m As Match
        type = "text/html; charset=big5"
        Select Case url.Host.ToLowerInvariant()
            Case "tw.stock.yahoo.com"
                If path = "/" Then Return YahooHome()
                If path = "/q/q" Then Return YahooQuote(Param(query, "s"))
            Case "money.hinet.net"
                If path = "/z/zc/zca/zca0.djjs" Then Return HinetQuote(Param(query, "a"))
        End Select
        type = "text/csv; charset=big5"
        Dim day As Date
        Select Case url.Host.ToLowerInvariant()
            Case "www.twse.com.tw"
                m = Regex.Match(query, "A112(\d{8})ALL_1\.php")
                If path = "/ch/trading/exchange/MI_INDEX/MI_INDEX3_print.php" AndAlso m.Success AndAlso
                    Date.TryParseExact(m.Groups(1).Value, "yyyyMMdd", Inv, DateTimeStyles.None, day) Then Return ListedQuotes(day)
            Case "www.tse.com.tw"
                m = Regex.Match(path, "^/ch/trading/fund/(TWT38U|TWT44U|TWT43U)/\1_print\.php$")
                Dim d = Regex.Match(query, "filename=genpage/A(\d{8})\.dat")
                If m.Success AndAlso d.Success AndAlso
                    Date.TryParseExact(d.Groups(1).Value, "yyyyMMdd", Inv, DateTimeStyles.None, day) Then Return Institutional(m.Groups(1).Value, day)
            Case "www.otc.org.tw"
                m = Regex.Match(path, "^/ch/stock/aftertrading/DAILY_CLOSE_quotes/RSTA3104_(\d+)\.CSV$")
                If m.Success AndAlso RocDay(m.Groups(1).Value, day) Then Return OtcQuotes(day)
                m = Regex.Match(path, "^/ch/stock/3insti/DAILY_TradE/BIGD_(\d+)S_Q\.CSV$")
                If m.Success AndAlso RocDay(m.Groups(1).Value, day) Then Return OtcInstitutional(day)
        End Select
        Return Nothing
    End Function

    Function Param(query As String, name As String) As String
        For Each pair In query.TrimStart("?"c).Split("&"c)
            Dim kv = pair.Split({"="c}, 2)
            If kv(0) = name AndAlso kv.Length = 2 Then Return Uri.UnescapeDataString(kv(1))
        Next
        Return ""
    End Function

    ' ROC date as the OTC file names carry it: year - 1911 without padding, then MMdd.
    Function RocDay(text As String, ByRef day As Date) As Boolean
        If text.Length < 5 Then Return False
        Return Date.TryParseExact((CInt(text.Substring(0, text.Length - 4)) + 1911) & text.Substring(text.Length - 4),
            "yyyyMMdd", Inv, DateTimeStyles.None, day)
    End Function

    Function RocTitle(day As Date) As String
        Return String.Format("{0}年{1:00}月{2:00}日", day.Year - 1911, day.Month, day.Day)
    End Function

    Function RowsOn(day As Date, market As String) As List(Of Row)
        Return Rows.Where(Function(r) r.Day = day AndAlso r.Market = market).ToList()
    End Function

    ' The same code's row on the latest earlier date, or Nothing.
    Function Previous(r As Row) As Row
        Return Rows.Where(Function(p) p.Code = r.Code AndAlso p.Market = r.Market AndAlso p.Day < r.Day).
            OrderBy(Function(p) p.Day).LastOrDefault()
    End Function

    ' The code's row on the latest date the file has for it, or Nothing.
    Function Latest(code As String) As Row
        Return Rows.Where(Function(x) x.Code = code AndAlso x.Market <> Index).OrderBy(Function(x) x.Day).LastOrDefault()
    End Function

    Function Lots(shares As Decimal) As String
        Return Decimal.Truncate(shares / 1000).ToString(Inv)
    End Function

    Function Price(x As Decimal) As String
        Return x.ToString("0.##", Inv)
    End Function

    ' Change of the close from the same code's previous day, or Nothing when there is none.
    Function Diff(r As Row) As Decimal?
        Dim p = Previous(r)
        If p Is Nothing Then Return Nothing
        Return r.Close - p.Close
    End Function

    Function Change(r As Row, format As String) As String
        Dim d = Diff(r)
        Return If(d.HasValue, d.Value.ToString(format, Inv), "")
    End Function

    Function PrevClose(r As Row) As String
        Dim p = Previous(r)
        Return If(p Is Nothing, "", Price(p.Close))
    End Function

    Function HtmlHead(title As String) As String
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=big5"">" & vbLf &
            "<title>" & title & "</title></head><body>" & vbLf
    End Function

    ' Yahoo quote: the 2nd "nowrap>" cell is the close, the 6th the volume in lots (1 lot = 1,000
    ' shares), both of the latest day the file has for the code.
    Function YahooQuote(code As String) As String
        Dim r = Latest(code)
        If r Is Nothing Then Return ""
        Dim cells = {r.Day.ToString("yyyy/MM/dd", Inv), Price(r.Close), Price(r.Open), Price(r.High), Price(r.Low),
            Lots(r.Volume), PrevClose(r), Change(r, "+0.##;-0.##;0")}
        Return HtmlHead(r.Code & " " & r.Name & " 個股行情") &
            "<table border=""0"" cellpadding=""1"" width=""750"">" & vbLf &
            "<tr><th>股票代號</th><th>日期</th><th>成交</th><th>開盤</th><th>最高</th><th>最低</th><th>張數</th><th>昨收</th><th>漲跌</th></tr>" & vbLf &
            "<tr><td align=""center""><a href=""/q/bc?s=" & r.Code & """>" & r.Code & r.Name & "</a></td>" & vbLf &
            String.Concat(cells.Select(Function(c) "<td align=""center"" nowrap>" & c & "</td>" & vbLf)) &
            "</tr></table></body></html>" & vbLf
    End Function

    ' HINET quote: the 3rd <td class="t3n0"> is the close, the 6th the volume in lots; the change
    ' cell has class t3n1 and so is not counted.
    Function HinetQuote(code As String) As String
        Dim r = Latest(code)
        If r Is Nothing Then Return ""
        Dim cell = Function(label As String, value As String, cls As String) _
            "<td class=""t4t1"">" & label & "</td><td class=""" & cls & """>" & value & "</td>"
        Return HtmlHead(r.Name & "(" & r.Code & ") 個股報價") &
            "<table class=""t01"">" & vbLf &
            "<tr><td class=""t10"" colspan=""8"">" & r.Name & "(" & r.Code & ")</td></tr>" & vbLf &
            "<tr>" & cell("日期", r.Day.ToString("yyyy/MM/dd", Inv), "t3n0") & cell("開盤價", Price(r.Open), "t3n0") &
            cell("成交價", Price(r.Close), "t3n0") & cell("漲跌", Change(r, "+0.##;-0.##;0"), "t3n1") & "</tr>" & vbLf &
            "<tr>" & cell("最高價", Price(r.High), "t3n0") & cell("最低價", Price(r.Low), "t3n0") &
            cell("成交量", Lots(r.Volume), "t3n0") & cell("昨收價", PrevClose(r), "t3n0") & "</tr>" & vbLf &
            "</table></body></html>" & vbLf
    End Function

    ' Yahoo home page: the listed index of the latest 指數 row after 上市</a></th><td class="dx">,
    ' the size of its change just before </td><td class="vol"><span> with 漲 (rising) or 跌 shortly
    ' before it, and the turnover in 億 (100 million NT$) after it.
    Function YahooHome() As String
        Dim r = Rows.Where(Function(x) x.Market = Index).OrderBy(Function(x) x.Day).LastOrDefault()
        If r Is Nothing Then Return ""
        Dim move = If(Diff(r), 0D)
        Dim word = If(move > 0, "漲", If(move < 0, "跌", "平"))
        Return HtmlHead("股市首頁 " & r.Day.ToString("yyyy/MM/dd", Inv)) &
            "<div id=""hd""><h1>台股行情</h1><p>資料日期：" & r.Day.ToString("yyyy/MM/dd", Inv) & "</p></div>" & vbLf &
            "<div id=""idx""><table><tr><th>市場</th><th>指數</th><th>升降</th><th>成交金額</th></tr>" & vbLf &
            "<tr><th><a href=""/s/tse.php"">上市</a></th><td class=""dx"">" & r.Close.ToString("#,##0.00", Inv) &
            "</td><td class=""chg""><span>" & word & "</span>" & Math.Abs(move).ToString("0.00", Inv) &
            "</td><td class=""vol""><span>" & (r.Volume / 100000000D).ToString("#,##0.00", Inv) & "億</span></td></tr>" & vbLf &
            "</table></div></body></html>" & vbLf
    End Function

    ' Notes placed before the column header of every CSV file. The originals' title, summary and
    ' note lines made a day with data longer than the 1000 or 500 characters the parsers test; these
    ' do the same with a single row. They must not contain the header markers the parsers search for
    ' (證券代號, 代號).
    ReadOnly Notes As String() = {
        "說明：",
        "1.本表於每日收盤後依當日交易資料產生，欄位以逗號分隔，數值欄位以雙引號括住並含千分位逗號。",
        "2.股數單位為股，金額單位為新臺幣元，價格單位為新臺幣元；1張為1,000股。",
        "3.成交股數為當日全部成交之股數合計，以股為單位列示。",
        "4.開盤價為當日第一筆成交價格，最高價及最低價為當日成交價格之最高者與最低者，收盤價為當日最後一筆成交價格。",
        "5.漲跌價差為當日收盤價與前一營業日收盤價之差，無前一營業日資料者不列漲跌。",
        "6.成交金額以成交股數乘以收盤價計算，僅供參考；均價為最高價與最低價之平均。",
        "7.股票之證券編碼為四碼，認購(售)權證之證券編碼為六碼，其最末碼為P者為認售權證。",
        "8.三大法人係指外資及陸資、投資信託事業(投信)及證券自營商。",
        "9.三大法人買賣超股數為買進股數減賣出股數，負數表示賣超；當日無買賣者不列入。",
        "10.外資及陸資買賣股數含外國機構投資人及大陸地區投資人之買賣。",
        "11.自營商買賣股數含自行買賣及避險買賣。",
        "12.漲跌百分比為漲跌點數除以前一營業日收盤指數。",
        "13.非交易日或查無資料之日期不產生報表內容。",
        "14.日期以民國年表示，民國年為西元年減1911。",
        "15.最後揭示買價、賣價及其數量為當日收盤時之最後揭示資料，本表未列示。",
        "16.成交筆數為當日成交之筆數，本表未提供者以空白表示。",
        "17.上市證券之資料與上櫃證券之資料分別列表，同一證券不重複列示。",
        "18.權證之價格變動較大，投資人應審慎評估風險，並詳閱發行人公告之發行條件。",
        "19.除權息交易日之漲跌價差應以除權息參考價計算，本表以前一營業日收盤價計算，兩者或有差異。",
        "20.停止買賣或全日無成交之證券，其開盤價、最高價、最低價及收盤價以0表示。",
        "21.三大法人買賣資料係依申報資料彙總，僅供參考，不代表個別投資人之實際持股變動。",
        "22.大盤成交金額以新臺幣億元表示時，係將成交金額除以一億後四捨五入至小數第二位。",
        "23.指數之漲跌點數為當日收盤指數與前一營業日收盤指數之差，以絕對值列示並另列漲跌符號。",
        "24.欄位內之空白字元不具意義，讀取時可逕予去除。",
        "25.本表資料僅供參考，如有錯誤以正式公告為準；轉載或引用時請註明資料來源。"}

    Function Q(s As String) As String
        Return """" & s & """"
    End Function

    Function N(x As Decimal) As String
        Return x.ToString("#,##0", Inv)
    End Function

    Function P2(x As Decimal) As String
        Return x.ToString("#,##0.00", Inv)
    End Function

    ' Builds a CSV text: title, summary lines, notes, header, then rows; LF line ends, the last row
    ' ended by one.
    Function Csv(title As String, summary As IEnumerable(Of String), header As String, lines As IEnumerable(Of String)) As String
        Return String.Concat({Q(title)}.Concat(summary).Concat(Notes.Select(Function(x) Q(x))).
            Concat({header}).Concat(lines).Select(Function(x) x & vbLf))
    End Function

    ' Trading summary lines: value and shares of stocks (4-character codes), warrants and all.
    Function TradeSummary(list As List(Of Row)) As IEnumerable(Of String)
        Dim sum = Function(label As String, part As IEnumerable(Of Row)) _
            Q(label) & "," & Q(N(part.Sum(Function(r) r.Volume * r.Close))) & "," & Q(N(part.Sum(Function(r) r.Volume)))
        Return {"成交統計,成交金額(元),成交股數(股)",
            sum("1.一般股票", list.Where(Function(r) r.Code.Length <= 4)),
            sum("2.認購(售)權證", list.Where(Function(r) r.Code.Length > 4)),
            sum("3.證券合計", list)}
    End Function

    ' Listed day quotes (MI_INDEX3): fields 0 code, 2 volume in shares, 5 open, 6 high, 7 low,
    ' 8 close; the header starts with 證券代號 and is left unquoted, so the parser skips it.
    Function ListedQuotes(day As Date) As String
        Dim list = RowsOn(day, Listed)
        If list.Count = 0 Then Return ""
        Dim summary As New List(Of String)
        Dim idx = Rows.FirstOrDefault(Function(r) r.Day = day AndAlso r.Market = Index)
        If idx IsNot Nothing Then
            summary.Add("指數,收盤指數,漲跌(+/-),漲跌點數,漲跌百分比(%)")
            summary.Add(String.Join(",", {idx.Name, P2(idx.Close), Sign(idx), Change(idx, "0.00;0.00"),
                If(Diff(idx).HasValue, (Diff(idx).Value / Previous(idx).Close * 100).ToString("0.00;0.00", Inv), "")}.Select(Function(x) Q(x))))
        End If
        summary.AddRange(TradeSummary(list))
        summary.Add(Q(RocTitle(day) & " 每日收盤行情(全部)"))
        Return Csv(RocTitle(day) & " 大盤統計資訊", summary,
            "證券代號,證券名稱,成交股數,成交筆數,成交金額,開盤價,最高價,最低價,收盤價,漲跌(+/-),漲跌價差",
            list.Select(Function(r) String.Join(",", {r.Code, r.Name, N(r.Volume), "", N(r.Volume * r.Close),
                P2(r.Open), P2(r.High), P2(r.Low), P2(r.Close), Sign(r), Change(r, "0.00;0.00")}.Select(Function(x) Q(x)))))
    End Function

    Function Sign(r As Row) As String
        Dim d = If(Diff(r), 0D)
        Return If(d > 0, "+", If(d < 0, "-", ""))
    End Function

    ' OTC day quotes (RSTA3104): fields 0 code, 2 close, 4 open, 5 high, 6 low, 8 volume in shares;
    ' the header starts with 代號 and is left unquoted, so the parser skips it.
    Function OtcQuotes(day As Date) As String
        Dim list = RowsOn(day, Otc)
        If list.Count = 0 Then Return ""
        Return Csv(RocTitle(day) & " 上櫃股票每日收盤行情", TradeSummary(list),
            "代號,名稱,收盤,漲跌,開盤,最高,最低,均價,成交股數,成交金額(元)",
            list.Select(Function(r) String.Join(",", {r.Code, r.Name, P2(r.Close), Change(r, "+0.00;-0.00;0.00"), P2(r.Open), P2(r.High),
                P2(r.Low), P2(Math.Round((r.High + r.Low) / 2, 2)), N(r.Volume), N(r.Volume * r.Close)}.Select(Function(x) Q(x)))))
    End Function

    ReadOnly Groups As String() = {"外資及陸資", "投信", "自營商"}

    ' Buy, sell and net (buy - sell) of one institutional group (0 foreign, 1 trust, 2 dealer) over
    ' the given rows, quoted.
    Function Trades(list As IEnumerable(Of Row), group As Integer) As String
        Dim buy = list.Sum(Function(r) r.Inst(group * 2)), sell = list.Sum(Function(r) r.Inst(group * 2 + 1))
        Return Q(N(buy)) & "," & Q(N(sell)) & "," & Q(N(buy - sell))
    End Function

    Function Traded(r As Row, group As Integer) As Boolean
        Return r.Inst(group * 2) <> 0 OrElse r.Inst(group * 2 + 1) <> 0
    End Function

    ' Summary lines: the day's totals of each group.
    Function Totals(list As List(Of Row), which As Integer()) As IEnumerable(Of String)
        Return {"合計,買進股數,賣出股數,買賣超股數"}.Concat(which.Select(Function(g) Q(Groups(g)) & "," & Trades(list, g)))
    End Function

    ' Listed institutional files, listing the listed stocks the group traded that day. TWT38U
    ' (foreign) and TWT44U (trust): field 0 empty, 1 code, 2 name, 3 buy, 4 sell, 5 net. TWT43U
    ' (dealer): 0 code, 1 name, 2 buy, 3 sell, 4 net. All in shares.
    Function Institutional(file As String, day As Date) As String
        Dim group = If(file = "TWT38U", 0, If(file = "TWT44U", 1, 2))
        Dim lead = If(group = 2, "", ",")
        Dim list = RowsOn(day, Listed).Where(Function(r) Traded(r, group)).ToList()
        If list.Count = 0 Then Return ""
        Return Csv(RocTitle(day) & " " & Groups(group) & "買賣超彙總表", Totals(list, {group}),
            lead & "證券代號,證券名稱,買進股數,賣出股數,買賣超股數",
            list.Select(Function(r) lead & Q(r.Code) & "," & Q(r.Name) & "," & Trades({r}, group)))
    End Function

    ' OTC institutional file (BIGD): 0 code, 1 name, then buy, sell and net of foreign (2-4), trust
    ' (5-7) and dealer (8-10), in shares, for the OTC stocks any group traded that day.
    Function OtcInstitutional(day As Date) As String
        Dim list = RowsOn(day, Otc).Where(Function(r) Traded(r, 0) OrElse Traded(r, 1) OrElse Traded(r, 2)).ToList()
        If list.Count = 0 Then Return ""
        Return Csv(RocTitle(day) & " 上櫃三大法人買賣明細資訊", Totals(list, {0, 1, 2}),
            "代號,名稱,外資及陸資買股數,外資及陸資賣股數,外資及陸資淨買股數,投信買股數,投信賣股數,投信淨買股數,自營商買股數,自營商賣股數,自營商淨買股數",
            list.Select(Function(r) Q(r.Code) & "," & Q(r.Name) & "," & Trades({r}, 0) & "," & Trades({r}, 1) & "," & Trades({r}, 2)))
    End Function

End Module
