Option Strict On
Option Explicit On

Partial Public Class cdata
End Class
