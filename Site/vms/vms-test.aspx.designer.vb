Option Strict On
Option Explicit On


Partial Public Class vms_test
End Class
