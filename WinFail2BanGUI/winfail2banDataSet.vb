Partial Public Class winfail2banDataSet
End Class
