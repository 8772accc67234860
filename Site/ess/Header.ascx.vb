Partial Class ess_Header
    Inherits System.Web.UI.UserControl

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Convert.ToString turns a missing session value into an empty string, so the name renders
        ' blank instead of failing, and HtmlEncode keeps any markup in the name as plain text.
        ltlName.Text = Server.HtmlEncode(Convert.ToString(Session("EmployeeName")))
        Dim empId As String = Session("EmployeeId")
        Dim objErr As New eBioServerLibrary.Data.Common.ErrorObj
        Dim totalLeaves, totalCompOffs, totalOutDuties As Integer
        ' The three counts start at 0 and are filled for the current calendar year, so any count
        ' the call leaves unset shows as 0.
        eBioServerLibrary.Manage.DashboardManagement.GetManagerPendingApprovals(Now.Year(), empId, totalLeaves, totalOutDuties, totalCompOffs, objErr)
        ltlLeaves.Text = totalLeaves
        ltlOutDuties.Text = totalOutDuties
        ltlCompOffs.Text = totalCompOffs
        ' The integers are added before being turned into text, so counts of 2, 1 and 3 show "6"
        ' and not "213"; ltlTotal1 shows the same figure.
        ltlTotal.Text = totalCompOffs + totalLeaves + totalOutDuties
        ltlTotal1.Text = ltlTotal.Text

    End Sub

End Class
