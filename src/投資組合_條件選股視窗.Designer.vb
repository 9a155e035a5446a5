<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents 條件設定框 As System.Windows.Forms.GroupBox
    Friend WithEvents 連跌天數 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 查尋連跌 As System.Windows.Forms.CheckBox
    Friend WithEvents 連漲天數 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 查尋連漲 As System.Windows.Forms.CheckBox
    Friend WithEvents 查尋已漲比 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 查尋已漲比率 As System.Windows.Forms.CheckBox
    Friend WithEvents 查尋已跌比 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 查尋已跌比率 As System.Windows.Forms.CheckBox
    Friend WithEvents 連續天數 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 連續成交張數 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 成交張數 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 資料顯示 As System.Windows.Forms.DataGridView
    Friend WithEvents 最後上漲 As System.Windows.Forms.CheckBox
    Friend WithEvents 高低價天數 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 讀取高低均價 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 最後下跌比率 As System.Windows.Forms.TextBox
    Friend WithEvents 最後下跌 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 投信買超天數 As System.Windows.Forms.ComboBox
    Friend WithEvents 投信買超 As System.Windows.Forms.CheckBox
    Friend WithEvents 外資買超張數 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 外資買超天數 As System.Windows.Forms.ComboBox
    Friend WithEvents 外資買超 As System.Windows.Forms.CheckBox
    Friend WithEvents 加到投資組合 As System.Windows.Forms.Button
    Friend WithEvents 關閉退出 As System.Windows.Forms.Button
    Friend WithEvents 資料查詢 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 最後收盤單價大於 As System.Windows.Forms.TextBox
    Friend WithEvents 最後收盤價大於 As System.Windows.Forms.CheckBox
    Friend WithEvents 投資組合 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 查詢範圍 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents 最後收盤單價小於 As System.Windows.Forms.TextBox
    Friend WithEvents 最後收盤價小於 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 創新高日 As System.Windows.Forms.TextBox
    Friend WithEvents 創新高 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents 創新低日 As System.Windows.Forms.TextBox
    Friend WithEvents 創新低 As System.Windows.Forms.CheckBox
    Friend WithEvents 投信買超張數 As System.Windows.Forms.TextBox
    Friend WithEvents 投信賣超張數 As System.Windows.Forms.TextBox
    Friend WithEvents 外資賣超張數 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents 外資賣超天數 As System.Windows.Forms.ComboBox
    Friend WithEvents 外資賣超 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents 投信賣超天數 As System.Windows.Forms.ComboBox
    Friend WithEvents 投信賣超 As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents 查詢條件一 As System.Windows.Forms.TabPage
    Friend WithEvents 查詢條件二 As System.Windows.Forms.TabPage
    Friend WithEvents 最後上漲比率 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents 投信反手賣超 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents 投信買轉賣 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents 投信連續買超 As System.Windows.Forms.ComboBox
    Friend WithEvents 外資反手賣超 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents 外資買轉賣 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents 外資連續買超 As System.Windows.Forms.ComboBox
    Friend WithEvents 投信反手買超 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents 投信賣轉買 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents 投信連續賣超 As System.Windows.Forms.ComboBox
    Friend WithEvents 外資反手買超 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents 外資賣轉買 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents 外資連續賣超 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents 收盤均價1 As System.Windows.Forms.TextBox
    Friend WithEvents 查詢收盤均價 As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents 收盤均價2 As System.Windows.Forms.TextBox
    Friend WithEvents 平均收盤價大小於 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents 收盤均量2 As System.Windows.Forms.TextBox
    Friend WithEvents 平均收盤量大小於 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents 收盤均量1 As System.Windows.Forms.TextBox
    Friend WithEvents 查詢收盤均量 As System.Windows.Forms.CheckBox
End Class
