Public Class PrintShow

    ' One thing drawn on a page: 種類 "P" is text at (X1, Y1), "L" a Line from (X1, Y1) to
    ' (X2, Y2) in 顏色 with 樣式 "" (line), "B" (box) or one with "F" (filled box). Coordinates
    ' are twips.
    Friend Class 列印項目
        Friend 種類 As String
        Friend X1, Y1, X2, Y2 As Double
        Friend 文字 As String
        Friend 字型 As Font
        Friend 顏色 As Color
        Friend 樣式 As String
    End Class

    ' A4 paper in twips.
    Private Const 紙張短邊 As Integer = 11906
    Private Const 紙張長邊 As Integer = 16838

    Friend 頁面 As New List(Of List(Of 列印項目))
    Private 目前字型 As Font
    Private 目前頁 As Integer
    Private 列印頁 As Integer

    Public Sub InitPage()
        頁面 = New List(Of List(Of 列印項目))
        頁面.Add(New List(Of 列印項目))
        目前字型 = Me.Font
        目前頁 = 1
    End Sub

    Public Sub NewPageP()
        頁面.Add(New List(Of 列印項目))
    End Sub

    Public Sub SetFont(ByVal 字型名稱 As String, ByVal 字型大小 As Single)
        目前字型 = New Font(字型名稱, 字型大小)
    End Sub

    Public Sub PrintP(ByVal X As Double, ByVal Y As Double, ByVal 文字 As String)
        Dim 項目 As New 列印項目
        項目.種類 = "P"
        項目.X1 = X
        項目.Y1 = Y
        項目.文字 = 文字
        項目.字型 = 目前字型
        頁面(頁面.Count - 1).Add(項目)
    End Sub

    ' 顏色 is a VB6 RGB number: red in the low byte, blue in the high one.
    Public Sub LineP(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal 顏色 As Double, ByVal 樣式 As String)
        Dim 項目 As New 列印項目
        項目.種類 = "L"
        項目.X1 = X1
        項目.Y1 = Y1
        項目.X2 = X2
        項目.Y2 = Y2
        項目.顏色 = ColorTranslator.FromOle(CInt(顏色))
        項目.樣式 = UCase(樣式)
        頁面(頁面.Count - 1).Add(項目)
    End Sub

    ' The page in twips: A4, turned sideways for PaperType "2".
    Private Function 紙張大小() As Size
        If PaperType.Text = "2" Then
            Return New Size(紙張長邊, 紙張短邊)
        End If
        Return New Size(紙張短邊, 紙張長邊)
    End Function

    Public Sub RefDocument(ByVal 頁 As Integer)
        Dim 比率 As Double = Val(換算率.Text)
        Dim 紙張 As Size = 紙張大小()
        目前頁 = 頁
        預覽頁面.Size = New Size(CInt(紙張.Width / 比率), CInt(紙張.Height / 比率))
        頁數.Text = "第 " & 頁 & " 頁 / 共 " & 頁面.Count & " 頁"
        預覽頁面.Invalidate()
    End Sub

    ' Draws page 頁 (from 1) with one unit of g = 除數 twips. Lines are as wide as one unit of
    ' the preview, 換算率 twips. Text is drawn with its font sized in these units too (a point is
    ' 20 twips): Mono prints a font sized in points a third too large.
    Private Sub 繪製頁面(ByVal g As Graphics, ByVal 頁 As Integer, ByVal 除數 As Double)
        Dim 線寬 As Single = CSng(Val(換算率.Text) / 除數)
        Dim 左, 上, 寬, 高 As Single
        For Each 項目 As 列印項目 In 頁面(頁 - 1)
            If 項目.種類 = "P" Then
                Using 字型 As New Font(項目.字型.FontFamily, CSng(項目.字型.SizeInPoints * 20 / 除數), 項目.字型.Style, GraphicsUnit.World)
                    g.DrawString(項目.文字, 字型, Brushes.Black, CSng(項目.X1 / 除數), CSng(項目.Y1 / 除數))
                End Using
            Else
                左 = CSng(Math.Min(項目.X1, 項目.X2) / 除數)
                上 = CSng(Math.Min(項目.Y1, 項目.Y2) / 除數)
                寬 = CSng(Math.Abs(項目.X2 - 項目.X1) / 除數)
                高 = CSng(Math.Abs(項目.Y2 - 項目.Y1) / 除數)
                If InStr(項目.樣式, "F") > 0 Then
                    Using 筆刷 As New SolidBrush(項目.顏色)
                        g.FillRectangle(筆刷, 左, 上, 寬, 高)
                    End Using
                Else
                    Using 畫筆 As New Pen(項目.顏色, 線寬)
                        If InStr(項目.樣式, "B") > 0 Then
                            g.DrawRectangle(畫筆, 左, 上, 寬, 高)
                        Else
                            g.DrawLine(畫筆, CSng(項目.X1 / 除數), CSng(項目.Y1 / 除數), CSng(項目.X2 / 除數), CSng(項目.Y2 / 除數))
                        End If
                    End Using
                End If
            End If
        Next
    End Sub

    Private Sub 預覽頁面_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles 預覽頁面.Paint
        If 目前頁 >= 1 AndAlso 目前頁 <= 頁面.Count Then
            繪製頁面(e.Graphics, 目前頁, Val(換算率.Text))
        End If
    End Sub

    Private Sub 上一頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上一頁.Click
        If 目前頁 > 1 Then
            RefDocument(目前頁 - 1)
        End If
    End Sub

    Private Sub 下一頁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下一頁.Click
        If 目前頁 < 頁面.Count Then
            RefDocument(目前頁 + 1)
        End If
    End Sub

    Private Sub 列印_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列印.Click
        Dim 紙張 As Size = 紙張大小()
        ' The paper is given in hundredths of an inch, already turned, rather than flagged
        ' Landscape: with that flag Mono's CUPS printing turns every page after the first.
        列印文件.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("A4", CInt(紙張.Width / 14.4), CInt(紙張.Height / 14.4))
        列印文件.Print()
    End Sub

    Private Sub 列印文件_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles 列印文件.BeginPrint
        列印頁 = 1
    End Sub

    ' On paper one unit is a point, 20 twips, so the page prints at its true size. Mono places
    ' text in points whatever the page unit, so the unit must be Point.
    Private Sub 列印文件_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles 列印文件.PrintPage
        e.Graphics.PageUnit = GraphicsUnit.Point
        繪製頁面(e.Graphics, 列印頁, 20)
        列印頁 = 列印頁 + 1
        e.HasMorePages = (列印頁 <= 頁面.Count)
    End Sub

    Private Sub 關閉退出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 關閉退出.Click
        Me.Close() : Me.Dispose()
    End Sub

End Class
