Partial Class 投資組合_條件選股視窗
    Inherits System.Windows.Forms.Form

End Class
