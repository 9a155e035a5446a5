Partial Public Class 主畫面_股票通
    Inherits System.Windows.Forms.Form

End Class
