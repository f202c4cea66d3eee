Partial Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

End Class
