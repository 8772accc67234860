''' <summary>
''' Runs the main MDI window of the desktop app: loading it first demands a login, then opens a
''' maximized devices child. Menu items open employees, devices and punch-log views as new MDI
''' children on each click, and show the password and locations forms as modal dialogs owned by this
''' window. Other menu items rearrange or close the children. Log off ends the process.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frmBase As New frmLogin
        frmBase.Owner = Me
        ' ShowDialog blocks Load until the login dialog closes, so the devices window opens only
        ' after a successful login. A login dialog closed any other way ends the program, as its
        ' Close button does.
        If frmBase.ShowDialog() <> DialogResult.OK Then End

        ' A devices child opens immediately so the main window is not empty after login.
        Dim Child As New frmDevices
        Child.MdiParent = Me
        Child.Show()
        ' Setting Normal first makes the Maximized assignment an actual state change even if the
        ' form opened maximized.
        Child.WindowState = FormWindowState.Normal
        Child.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        Dim ChildForm As Form

        ' MdiChildren returns an array, so closing forms inside the loop does not change what is
        ' being iterated.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next ChildForm
    End Sub

    ''' <summary>
    ''' Each click creates another devices window, so several copies can be open at once.
    ''' </summary>
    Private Sub DevicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevicesToolStripMenuItem.Click
        Dim Child As New frmDevices
        Child.MdiParent = Me
        Child.Show()
        Child.WindowState = FormWindowState.Normal
        Child.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' End stops the process at once instead of returning to the login dialog. Open forms get no
    ''' FormClosing or FormClosed events.
    ''' </summary>
    Private Sub LogOffToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem1.Click
        End
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim Child As New frmPassword
        Child.Owner = Me
        ' A form shown with ShowDialog is not disposed when it closes, hence the explicit Dispose
        ' afterwards.
        Child.ShowDialog()
        Child.Dispose()
    End Sub

    Private Sub LocationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationsToolStripMenuItem.Click
        Dim Child As New frmLocations
        Child.Owner = Me
        Child.ShowDialog()
        Child.Dispose()
    End Sub

    Private Sub EmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesToolStripMenuItem.Click
        ' Like devices, employees and punch logs open a new maximized MDI child on every click.
        Dim Child As New frmEmployees
        Child.MdiParent = Me
        Child.Show()
        Child.WindowState = FormWindowState.Normal
        Child.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub PunchLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchLogsToolStripMenuItem.Click
        Dim Child As New frmPunchLogs
        Child.MdiParent = Me
        Child.Show()
        Child.WindowState = FormWindowState.Normal
        Child.WindowState = FormWindowState.Maximized

    End Sub
End Class
