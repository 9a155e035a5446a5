
''' <summary>
''' The globals and helpers that every form uses.
''' </summary>
Module Module1
    Public SQL As String
    Public conn As String
    ''' <summary>
    ''' The program's folder; it ends in "\" once the main form has loaded.
    ''' </summary>
    Public AppPath As String
    ''' <summary>
    ''' DataDB and DataDB2 open StockData.mdb, MyDataDB and MyDataDB2 open StockData2.mdb.
    ''' </summary>
    Public DataDB As OleDb.OleDbConnection
    Public DataDB2 As OleDb.OleDbConnection
    Public MyDataDB As OleDb.OleDbConnection
    Public MyDataDB2 As OleDb.OleDbConnection

    Public 已註冊 As Boolean
    Public 顯示字體大小 As String
    Public 立即讀取歷史股價 As String
    Public 不自動更新股價設定時間 As String
    ''' <summary>
    ''' Seconds between automatic price updates, and the timer's count towards it.
    ''' </summary>
    Public 自動更新股價時間 As Integer
    Public 自動更新股價時間計時 As Integer
    ''' <summary>
    ''' The number of days the low points a to e are taken over, and the points themselves.
    ''' </summary>
    Public 低abcde As Integer
    Public da, db, dc, dd, de As Double

    Public 股票買進手續費比率 As Double
    Public 股票賣出手續費比率 As Double
    Public 股票賣出交易稅比率 As Double

    Public 寄件者名稱 As String
    Public 寄件者信箱 As String
    Public 寄件者伺服器 As String
    Public 收件者信箱1 As String
    Public 收件者信箱2 As String
    Public 收件者信箱3 As String
    Public 收件者信箱4 As String
    Public 收件者信箱5 As String
    Public 滿足停損郵件通知 As Integer

    '視窗傳回的資料-----
    Public 股票代號傳回 As String
    Public 股票名稱傳回 As String
    Public 買進單號傳回 As String
    Public 庫存結餘數量傳回 As Double

    ''' <summary>
    ''' The number in a text as the grids and web pages show it, such as "1,234.50" or "-0.5 ".
    ''' Empty cells, DBNull and text that is no number give 0.
    ''' </summary>
    Public Function CVal(ByVal Value As Object) As Double
        If Value Is Nothing OrElse IsDBNull(Value) Then Return 0
        If TypeOf Value IsNot String AndAlso IsNumeric(Value) Then Return CDbl(Value)
        Dim Text As String = Trim(Replace(Replace(Replace(CStr(Value), ",", ""), vbCr, ""), vbLf, ""))
        If Not Double.TryParse(Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, CVal) Then CVal = 0
    End Function

    Public Function StrLeft(ByVal Text As String, ByVal Length As Integer) As String
        Return Left(Text, Length)
    End Function

    Public Function StrRight(ByVal Text As String, ByVal Length As Integer) As String
        Return Right(Text, Length)
    End Function

    ''' <summary>
    ''' Today as "yyyy/MM/dd", the form the tables store dates in.
    ''' </summary>
    Public Function GetNowDate() As String
        Return Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function GetNowTime() As String
        Return Now.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The weekday of a "yyyy/MM/dd" date: 日, 一 … 六.
    ''' </summary>
    Public Function GetWeek(ByVal DateText As String) As String
        Return Mid("日一二三四五六", Weekday(CDate(DateText)), 1)
    End Function

    ''' <summary>
    ''' 系統設定值存放在資料庫 StockData.mdb 的 SYSTEM_SET 資料表.
    ''' </summary>
    Public Function GetSystemSet(ByVal SetName As String, ByVal DefaultValue As Object) As String
        Dim cm As New OleDb.OleDbCommand("SELECT SET_VALUE FROM SYSTEM_SET WHERE SET_NAME = ?", DataDB)
        cm.Parameters.AddWithValue("@SET_NAME", SetName)
        Dim dr As OleDb.OleDbDataReader = cm.ExecuteReader()
        GetSystemSet = CStr(DefaultValue)
        If dr.Read() Then GetSystemSet = dr("SET_VALUE").ToString()
        dr.Close()
    End Function

    Public Sub WriteSystemSet(ByVal SetName As String, ByVal SetValue As Object)
        Dim cm As New OleDb.OleDbCommand("UPDATE SYSTEM_SET SET SET_VALUE = ? WHERE SET_NAME = ?", DataDB)
        cm.Parameters.AddWithValue("@SET_VALUE", CStr(SetValue))
        cm.Parameters.AddWithValue("@SET_NAME", SetName)
        If cm.ExecuteNonQuery() > 0 Then Exit Sub
        cm = New OleDb.OleDbCommand("INSERT INTO SYSTEM_SET (SET_NAME,SET_VALUE) VALUES (?,?)", DataDB)
        cm.Parameters.AddWithValue("@SET_NAME", SetName)
        cm.Parameters.AddWithValue("@SET_VALUE", CStr(SetValue))
        cm.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The page at the address, decoded with the charset the server names (Big5 when it names
    ''' none); "" when it cannot be read.
    ''' </summary>
    Public Function GetWebHtml(ByVal Url As String) As String
        Try
            Using Response As HttpWebResponse = WebRequest.Create(Url).GetResponse()
                Dim Charset As String = Response.CharacterSet
                Dim Data As New IO.MemoryStream
                Response.GetResponseStream().CopyTo(Data)
                If Trim(Charset) = "" OrElse InStr(LCase(Response.ContentType), "charset") = 0 Then Charset = "big5"
                Return Text.Encoding.GetEncoding(Charset).GetString(Data.ToArray())
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The text after the n-th StartText (counting from 1) up to the next EndText.
    ''' </summary>
    Public Function GetWebData(ByVal Html As String, ByVal StartText As String, ByVal EndText As String, ByVal n As Integer) As String
        Dim Start As Integer = 0
        For i As Integer = 1 To n
            Start = InStr(Start + 1, Html, StartText)
            If Start = 0 Then Return ""
        Next
        Start = Start + Len(StartText)
        Dim Finish As Integer = InStr(Start, Html, EndText)
        If Finish = 0 Then Return ""
        Return Mid(Html, Start, Finish - Start)
    End Function

    Public Function LineString(ByVal Count As Integer, ByVal Text As String) As String
        LineString = ""
        For i As Integer = 1 To Count
            LineString = LineString & Text
        Next
    End Function

    ''' <summary>
    ''' The value with thousands commas and the given decimals, right-aligned in Width characters.
    ''' </summary>
    Public Function PrintDouble(ByVal Value As Double, ByVal Width As Integer, ByVal Decimals As Integer) As String
        Return Format(Value, "#,##0" & If(Decimals > 0, "." & New String("0"c, Decimals), "")).PadLeft(Width)
    End Function

    ''' <summary>
    ''' The five low points of a wave from its highest to its lowest price: the golden-section
    ''' retracements 0.191, 0.382, 0.5, 0.618 and 0.809 down from the high.
    ''' </summary>
    Public Sub abcde(ByVal MaxPrice As Double, ByVal MinPrice As Double)
        da = MaxPrice - (MaxPrice - MinPrice) * 0.191
        db = MaxPrice - (MaxPrice - MinPrice) * 0.382
        dc = MaxPrice - (MaxPrice - MinPrice) * 0.5
        dd = MaxPrice - (MaxPrice - MinPrice) * 0.618
        de = MaxPrice - (MaxPrice - MinPrice) * 0.809
    End Sub

    ''' <summary>
    ''' The registration check. The program's serial scheme is not part of these sources, so no
    ''' serial passes it and the copy stays unregistered.
    ''' </summary>
    Public Function CheckSerial(ByVal Serial As String) As Boolean
        Return False
    End Function
End Module
