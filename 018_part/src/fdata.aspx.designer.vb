Partial Class fdata
End Class
