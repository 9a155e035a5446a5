' Starts the program once, as My.Application starts it, on a UI thread of its own, and lets the
' tests drive its windows as a user would: press buttons and menus, answer message boxes and
' dialogs, and read the databases beside the program.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module 程式
    Public ReadOnly 程式組件 As Assembly = GetType(股票通.主畫面_股票通).Assembly
    Public ReadOnly 程式目錄 As String = AppDomain.CurrentDomain.BaseDirectory
    Public 主畫面 As 股票通.主畫面_股票通
    ''' <summary>
    ''' A free port on this machine for the market-data stand-in, which the program reaches as its
    ''' HTTP proxy.
    ''' </summary>
    Public ReadOnly 行情伺服器埠 As Integer = 空閒埠()
    Private 行情伺服器 As Process

    ''' <summary>
    ''' The program over new empty databases, started once for the whole run.
    ''' </summary>
    Public Sub 啟動()
        If 主畫面 IsNot Nothing Then Exit Sub
        For Each 檔名 In {"StockData", "StockData2"}
            For Each 舊檔 In IO.Directory.GetFiles(程式目錄, 檔名 & ".mdb*")
                IO.File.Delete(舊檔)
            Next
            Using cn As New SqliteConnection("Data Source=" & 程式目錄 & 檔名 & ".mdb;Version=3")
                cn.Open()
                Using cm As New SqliteCommand(IO.File.ReadAllText(程式目錄 & 檔名 & ".sql"), cn)
                    cm.ExecuteNonQuery()
                End Using
            End Using
        Next
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & 行情伺服器埠)
        Dim 執行緒 As New Thread(Sub() 程式組件.GetType("股票通.My.MyApplication").GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {New String() {}}))
        執行緒.SetApartmentState(ApartmentState.STA)
        執行緒.IsBackground = True
        執行緒.Start()
        Dim 期限 = Now.AddSeconds(60)
        Do While 主畫面 Is Nothing
            If Now > 期限 Then Throw New TimeoutException("主畫面_股票通 did not open")
            Thread.Sleep(200)
            For Each f In 開啟的視窗()
                If TypeOf f Is 股票通.主畫面_股票通 AndAlso f.IsHandleCreated AndAlso f.Visible Then 主畫面 = f
            Next
        Loop
        UI(Sub() Application.DoEvents())
    End Sub

    Private Function 空閒埠() As Integer
        Dim 監聽 As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        監聽.Start()
        空閒埠 = CType(監聽.LocalEndpoint, Net.IPEndPoint).Port
        監聽.Stop()
    End Function

    Private Function 開啟的視窗() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form).ToList()
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>
    ''' Runs on the program's UI thread and waits for the result.
    ''' </summary>
    Public Function UI(Of T)(ByVal 動作 As Func(Of T)) As T
        Return 主畫面.Invoke(動作)
    End Function

    Public Sub UI(ByVal 動作 As Action)
        主畫面.Invoke(動作)
    End Sub

    Public Function 等待(ByVal 條件 As Func(Of Boolean), Optional ByVal 秒 As Integer = 30) As Boolean
        Dim 期限 = Now.AddSeconds(秒)
        Do Until UI(條件)
            If Now > 期限 Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' The open window of type T, once it shows.
    ''' </summary>
    Public Function 視窗(Of T As Form)(Optional ByVal 秒 As Integer = 30) As T
        Dim 找到 As T = Nothing
        If Not 等待(Function()
                      找到 = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                      Return 找到 IsNot Nothing
                  End Function, 秒) Then Throw New TimeoutException(GetType(T).Name & " did not open")
        Return 找到
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it, and returns its text.
    ''' </summary>
    Public Function 回答訊息(Optional ByVal 回答 As DialogResult = DialogResult.OK, Optional ByVal 秒 As Integer = 30) As String
        Dim 訊息框 As Form = Nothing
        If Not 等待(Function()
                      訊息框 = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
                      Return 訊息框 IsNot Nothing
                  End Function, 秒) Then Throw New TimeoutException("no message box")
        Return UI(Function()
                      Dim 內容 = CStr(訊息框.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(訊息框))
                      訊息框.DialogResult = 回答
                      Return 內容
                  End Function)
    End Function

    ''' <summary>
    ''' A control, menu item or other member of a form by its name in the designer.
    ''' </summary>
    Public Function 控制項(ByVal 表單 As Object, ByVal 名稱 As String) As Object
        Return 表單.GetType().GetProperty(名稱, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(表單)
    End Function

    ''' <summary>
    ''' A value of the program's Module1.
    ''' </summary>
    Public Property 全域(ByVal 名稱 As String) As Object
        Get
            Return 程式組件.GetType("股票通.Module1").GetField(名稱).GetValue(Nothing)
        End Get
        Set(ByVal value As Object)
            程式組件.GetType("股票通.Module1").GetField(名稱).SetValue(Nothing, value)
        End Set
    End Property

    Public Function 查詢(ByVal 資料庫 As String, ByVal SQL As String, ByVal ParamArray 參數() As Object) As DataTable
        Dim 結果 As New DataTable
        Using cn As New SqliteConnection("Data Source=" & 程式目錄 & 資料庫 & ";Version=3;Journal Mode=Wal"), cm As New SqliteCommand(SQL, cn)
            cn.Open()
            For Each 值 In 參數
                cm.Parameters.Add(New SqliteParameter With {.Value = 值})
            Next
            Using dr = cm.ExecuteReader()
                結果.Load(dr)
            End Using
        End Using
        Return 結果
    End Function

    Public Sub 執行(ByVal 資料庫 As String, ByVal SQL As String, ByVal ParamArray 參數() As Object)
        Using cn As New SqliteConnection("Data Source=" & 程式目錄 & 資料庫 & ";Version=3;Journal Mode=Wal"), cm As New SqliteCommand(SQL, cn)
            cn.Open()
            For Each 值 In 參數
                cm.Parameters.Add(New SqliteParameter With {.Value = 值})
            Next
            cm.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Empties every table but the settings, for a test that starts from nothing.
    ''' </summary>
    Public Sub 清空資料()
        For Each 資料表 In {"STOCK_POTRFOLIO", "STOCK_RECORD", "STOCK_ID_DATA", "STOCK_DATA"}
            執行("StockData.mdb", "DELETE FROM " & 資料表)
        Next
        執行("StockData2.mdb", "DELETE FROM STOCK_DATA")
    End Sub

    Public ReadOnly Property 專案目錄 As String
        Get
            Dim 目錄 = New IO.DirectoryInfo(程式目錄)
            Do Until IO.Directory.Exists(IO.Path.Combine(目錄.FullName, "stubs"))
                目錄 = 目錄.Parent
            Loop
            Return 目錄.FullName
        End Get
    End Property

    ''' <summary>
    ''' The market-data stand-in of stubs/, serving the given data file (a file in tests/data).
    ''' </summary>
    Public Sub 啟動行情伺服器(ByVal 資料檔 As String)
        If 行情伺服器 IsNot Nothing AndAlso Not 行情伺服器.HasExited Then 行情伺服器.Kill() : 行情伺服器.WaitForExit()
        If 行情伺服器 Is Nothing Then AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Not 行情伺服器.HasExited Then 行情伺服器.Kill()
        行情伺服器 = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(專案目錄, "stubs/MarketData/bin/Debug/net48/MarketData.exe") & """ " & 行情伺服器埠 & " """ & IO.Path.Combine(程式目錄, "data", 資料檔) & """") With {.UseShellExecute = False})
        Dim 期限 = Now.AddSeconds(20)
        Do
            Try
                Using 連線 As New Net.Sockets.TcpClient("127.0.0.1", 行情伺服器埠)
                    Exit Do
                End Using
            Catch ex As Net.Sockets.SocketException
                If Now > 期限 Then Throw
                Thread.Sleep(200)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' The settings table as it is now, for 還原設定 to put back after a test that changes settings.
    ''' </summary>
    Public Function 設定快照() As DataTable
        Return 查詢("StockData.mdb", "SELECT SET_NAME, SET_VALUE FROM SYSTEM_SET")
    End Function

    Public Sub 還原設定(ByVal 快照 As DataTable)
        執行("StockData.mdb", "DELETE FROM SYSTEM_SET")
        For Each 列 As DataRow In 快照.Rows
            執行("StockData.mdb", "INSERT INTO SYSTEM_SET (SET_NAME, SET_VALUE) VALUES (?, ?)", 列(0), 列(1))
        Next
    End Sub

    ''' <summary>
    ''' Closes every open window but the main one, topmost first, and waits until they are gone: the
    ''' dialogs and message boxes a failed test left open.
    ''' </summary>
    Public Sub 關閉對話框()
        UI(Sub()
               For Each f In 開啟的視窗().AsEnumerable().Reverse()
                   If f IsNot 主畫面 AndAlso f.Visible Then f.Close()
               Next
           End Sub)
        等待(Function() Not 開啟的視窗().Any(Function(f) f IsNot 主畫面 AndAlso f.Visible))
    End Sub

    ''' <summary>
    ''' Starts something that opens or closes a modal window, and returns at once. The action runs
    ''' from a timer tick that the message loop of the window on top dispatches, as a click is. A
    ''' dialog that closes and disposes itself in an action run by Invoke can leave Mono's modal loop
    ''' waiting on the destroyed window: ShowDialog does not return, and the next drop-down the
    ''' program creates fails.
    ''' </summary>
    Public Sub 開始(ByVal 動作 As Action)
        UI(Sub()
               Dim 計時器 As New System.Windows.Forms.Timer With {.Interval = 1}
               AddHandler 計時器.Tick, Sub()
                                         計時器.Dispose()
                                         動作()
                                     End Sub
               計時器.Start()
           End Sub)
    End Sub
End Module
