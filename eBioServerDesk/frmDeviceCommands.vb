''' <summary>
''' Form class declared here with an empty body and no members.
''' </summary>
Public Class frmDeviceCommands

End Class
