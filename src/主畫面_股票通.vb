' Declares form-level state for this partial class, plus a constructor that only calls
' InitializeComponent.
Imports System.Net.Mail

Partial Public Class 主畫面_股票通
    Dim SQL As String
    ''' <summary>
    ''' Created along with the form, so dv_Master starts as an empty view rather than Nothing.
    ''' </summary>
    Dim dv_Master As New DataView
    Private 分隔線位置記錄 As Integer
    Private MouseReSezeForm As Boolean
    ''' <summary>
    ''' 自動更新股價提示
    ''' </summary>
    Private 自動更新股價提示 As String
    ''' <summary>
    ''' 股價更新股票代號
    ''' </summary>
    Private 股價更新股票代號 As String

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
