Partial Public Class fdata
End Class
