Option Strict On
Option Explicit On


Partial Public Class ess_Menu
End Class
