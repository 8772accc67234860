Option Strict On
Option Explicit On


Partial Public Class vms_SideMenu
End Class
