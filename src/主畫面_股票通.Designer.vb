<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 投資組合框 As System.Windows.Forms.TabControl
    Friend WithEvents 股票代號記錄 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents S股價 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 更新投資組合股價 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 功能頁簽 As System.Windows.Forms.TabControl
    Friend WithEvents 股價記錄 As System.Windows.Forms.TabPage
    Friend WithEvents 歷史股價 As System.Windows.Forms.DataGridView
    Friend WithEvents 資劵進出顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 資劵進出資料標題 As System.Windows.Forms.Label
    Friend WithEvents 網頁連結1 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結2 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結3 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結4 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結5 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結6 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結7 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結8 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結9 As System.Windows.Forms.TabPage
    Friend WithEvents 網頁連結10 As System.Windows.Forms.TabPage
    Friend WithEvents 股票代號 As System.Windows.Forms.Label
    Friend WithEvents 瀏覽器 As System.Windows.Forms.WebBrowser
    Friend WithEvents 新增股票 As System.Windows.Forms.Button
    Friend WithEvents 修改股票 As System.Windows.Forms.Button
    Friend WithEvents 刪除股票 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 投資組合代號 As System.Windows.Forms.Label
    Friend WithEvents 刪除全部 As System.Windows.Forms.Button
    Friend WithEvents 更新股價 As System.Windows.Forms.Button
    Friend WithEvents R記錄 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents O其它 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自訂連結設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 投資組合1 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合2 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合3 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合4 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合5 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 投資組合名稱設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 資料庫壓縮作業 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系統設定作業 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 投資組合顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 投資組合顯示欄位設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 股票代碼維護作業 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 我的股票管理 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 資劵進出資料批次刪除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 股價記錄資料批次刪除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 下載最新股票代碼 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 更新股票歷史價格資料 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 更新資劵歷史進出資料 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 只顯示買賣餘額資料 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 刪除所有股價記錄 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 開啟 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents 結束 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自動更新股價計時器 As System.Windows.Forms.Timer
    Friend WithEvents 右鍵功能表 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 上移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下移 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分隔線 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 移動到投資組合1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 條件選股 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批次加入 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 註冊本軟體 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 資劵進出查詢 As System.Windows.Forms.TabPage
    Friend WithEvents 資劵進出 As System.Windows.Forms.DataGridView
    Friend WithEvents 查詢日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 依自營商買超 As System.Windows.Forms.RadioButton
    Friend WithEvents 依投信買超 As System.Windows.Forms.RadioButton
    Friend WithEvents 依外資買超 As System.Windows.Forms.RadioButton
    Friend WithEvents 依股票代號 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 資劵進出讀取進度條 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 歷始股價資料匯出 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 歷始股價資料匯入 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 歷史股價讀取標題 As System.Windows.Forms.Label
    Friend WithEvents 起始日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 日期範圍標題 As System.Windows.Forms.Label
    Friend WithEvents 終止日期 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents 讀取 As System.Windows.Forms.Button
    Friend WithEvents 移到第一筆 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移到最後筆 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中間分隔線 As System.Windows.Forms.GroupBox
    Friend WithEvents 歷史股價右鍵 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 投資組合回復欄位預設寬度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 歷史股價回復欄位預設寬度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 個股查詢框 As System.Windows.Forms.Label
    Friend WithEvents 個股查詢框1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 查詢個股代號 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 查詢股票名稱 As System.Windows.Forms.Label
    Friend WithEvents P報表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 股票交易明細表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 條件選股1 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 複製到剪貼簿 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前往線上討論區 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 暫時停止更新股價 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 郵件寄送設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 投資組合6 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合7 As System.Windows.Forms.TabPage
    Friend WithEvents 投資組合8 As System.Windows.Forms.TabPage
    Friend WithEvents 移動到投資組合6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移動到投資組合8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 背景更新投資組合股價資料_KIMO As System.ComponentModel.BackgroundWorker
    Friend WithEvents 背景更新投資組合股價資料_HINET As System.ComponentModel.BackgroundWorker
    Friend WithEvents 密碼 As System.Windows.Forms.Label
End Class
