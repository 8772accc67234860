Imports System.Web.Services
Imports System.Web.UI
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage

''' <summary>
''' Serves the visitor-desk screen only when a VisitorDeskName session value exists, loading into
''' PlaceHolder1 the user control named by the Page query string. ResolveModulePath keeps that
''' control inside this page's own folder, and any failed check redirects to Default.aspx.
''' SearchEmployees is the lookup web method, scoped to the desk's session location.
''' </summary>
Public Class vms_Main
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("VisitorDeskName") Is Nothing Then
            ' Redirect ends the response by default, so the lines after it run only with a valid
            ' session.
            Response.Redirect("Default.aspx")
        End If
        Dim Page As String = "Dashboard"
        If Request.QueryString("Page") IsNot Nothing Then
            Page = Request.QueryString("Page")
        Else
            Response.Redirect("Default.aspx")
        End If
        Dim controlPath As String = ResolveModulePath(Page)
        If controlPath Is Nothing Then
            Response.Redirect("Default.aspx")
        End If
        Dim uc As UserControl = DirectCast(Me.Page.LoadControl(controlPath), UserControl)
        Me.PlaceHolder1.Controls.Add(uc)
    End Sub

    Private Function ResolveModulePath(ByVal name As String) As String
        Dim baseDir As String = System.Web.VirtualPathUtility.GetDirectory(Request.AppRelativeCurrentExecutionFilePath)
        Dim path As String
        Try
            path = System.Web.VirtualPathUtility.ToAppRelative(System.Web.VirtualPathUtility.Combine(baseDir, name.Replace("\"c, "/"c) & ".ascx"))
        Catch ex As System.Web.HttpException
            Return Nothing
        Catch ex As ArgumentException
            Return Nothing
        End Try
        If Not path.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
            Return Nothing
        End If
        Return path
    End Function

    <WebMethod()>
    Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)
        If System.Web.HttpContext.Current.Session Is Nothing OrElse System.Web.HttpContext.Current.Session("VisitorDeskName") Is Nothing Then
            Return New List(Of String)()
        End If
        Dim ErrorDetails As New ErrorObj
        Dim dt As New DataTable
        Call EmployeeManagement.SearchEmployee(dt, prefixText, count, CStr(System.Web.HttpContext.Current.Session("VisitorDeskLocationId")), "", "", ErrorDetails)
        Dim emps As List(Of String) = New List(Of String)()
        ' Each row becomes "EmployeeCode:EmployeeName", e.g. "E01:Ann".
        For Each r As Object In dt.Rows
            emps.Add(r("EmployeeCode").ToString & ":" & r("EmployeeName").ToString)
        Next
        Return emps
    End Function
End Class
