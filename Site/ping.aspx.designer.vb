Option Strict On
Option Explicit On

Partial Public Class ping
End Class
