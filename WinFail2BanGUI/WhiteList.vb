Partial Public Class WhiteList
End Class
