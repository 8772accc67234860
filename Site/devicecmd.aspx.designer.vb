Option Strict On
Option Explicit On

Partial Public Class devicecmd
End Class
