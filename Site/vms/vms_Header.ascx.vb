''' <summary>
''' Sets the header title from the Page query value on each load, ignoring case and treating a
''' missing value as empty. For the add/edit page, the presence of an Id query value chooses between
''' Edit and Add. Any other page leaves ltlHeader's text unchanged.
''' </summary>
Public Class vms_Header
    Inherits System.Web.UI.UserControl

    Protected WithEvents ltlHeader As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents ltlName As Global.System.Web.UI.WebControls.Literal

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim currentPage As String = If(Request.QueryString("Page"), String.Empty).ToLower()
        If currentPage = "dashboard" Then
            ltlHeader.Text = "Dashboard"
        ElseIf currentPage = "addeditlog" Then
            If Request.QueryString("Id") Is Nothing Then
                ltlHeader.Text = "Add Visitor Log"
            Else
                ltlHeader.Text = "Edit Visitor Log"
            End If
        ElseIf currentPage = "changepassword" Then
            ltlHeader.Text = "Change Password"
        End If
    End Sub
End Class
