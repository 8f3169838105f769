Partial Public Class dsLabel
End Class
