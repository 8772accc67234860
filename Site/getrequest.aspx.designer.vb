Option Strict On
Option Explicit On

Partial Public Class getrequest
End Class
