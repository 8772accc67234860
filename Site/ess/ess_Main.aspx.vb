''' <summary>
''' Loads the user control named by the Page query string into PlaceHolder1 once a session employee
''' name exists, and redirects to Default.aspx whenever a check fails. ResolveSectionPath turns the
''' name into an .ascx path and rejects any path outside this page's folder.
''' </summary>
Public Class ess_Main
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("EmployeeName") Is Nothing Then
            Response.Redirect("Default.aspx")
        End If
        Dim PageName As String = "Dashboard"
        If Not (Request.QueryString("Page") Is Nothing) Then
            PageName = Request.QueryString("Page")
        Else
            Response.Redirect("Default.aspx")
        End If

        Dim ControlPath As String = ResolveSectionPath(PageName)
        If ControlPath Is Nothing Then
            Response.Redirect("Default.aspx")
        End If

        Dim PageControl As System.Web.UI.UserControl = Me.Page.LoadControl(ControlPath)

        PlaceHolder1.Controls.Add(PageControl)
    End Sub

    Private Function ResolveSectionPath(ByVal sectionName As String) As String
        Dim baseDir As String = System.Web.VirtualPathUtility.ToAppRelative(Me.AppRelativeTemplateSourceDirectory)
        Dim resolved As String
        Try
            ' Backslashes become slashes before Combine; with the page in ~/ess/, Leave/Apply
            ' gives ~/ess/Leave/Apply.ascx, while ../Admin gives ~/Admin.ascx.
            resolved = System.Web.VirtualPathUtility.ToAppRelative(System.Web.VirtualPathUtility.Combine(baseDir, sectionName.Replace("\", "/") & ".ascx"))
        Catch ex As System.Web.HttpException
            Return Nothing
        Catch ex As ArgumentException
            Return Nothing
        End Try
        ' Drops paths that left the page's folder, such as ~/Admin.ascx above.
        If Not resolved.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        Return resolved
    End Function

End Class
