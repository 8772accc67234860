Partial Public Class header
End Class
