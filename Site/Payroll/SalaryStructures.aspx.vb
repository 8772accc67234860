Imports System
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Linq
Imports System.Data
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Data.Utility
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports System.Web.Script.Serialization
Imports System.Web.Services

Partial Class Payroll_SalaryStructures
    Inherits System.Web.UI.Page
#Region "Global"
#End Region

#Region "Page events"
    ''' <summary>
    ''' Shows a permission-filtered grid of salary structures for a chosen location and year, and
    ''' handles grid add, update and delete callbacks plus an employee autocomplete lookup.
    ''' Page_Load checks the auth token and permissions, fills the location and year dropdowns on
    ''' first load, and then rebinds the grid on every request through PopulateDatagrid.
    ''' AddOrUpdateSalaryStructureDetails and DeleteRecord read the record Id from Hdn_Id and report
    ''' results through e.Record("Error"). Employee codes come back from SearchEmployees as
    ''' "code:name", and the save path keeps only the part before the colon. The reset button
    ''' reloads the page with the current filters in the query string, and Page_Load restores them
    ''' from there.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session token must exist and match the AuthToken cookie exactly; if either is
        ' missing or they differ, the user is sent to the logout page.
        If ((Not (Session("AuthToken")) Is Nothing) AndAlso (Not (Request.Cookies("AuthToken")) Is Nothing)) Then
            If Not (Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value)) Then
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        ' This runs before any data loads, so a user without view permission is redirected before
        ' the grid is filled.
        CheckPermission()
        Try
            ' If the hidden source field was posted with a value, the request ends here and the
            ' grid is not rebound; any error while reading the form is ignored.
            If Request.Form(hidSourceID.UniqueID) <> "" Then Exit Sub
        Catch ex As Exception
        End Try
        If Not IsPostBack Then
            Dim objEmpErrObj As ErrorObj = New ErrorObj
            Dim objLoc As DataTable = New DataTable
            LocationManagement.GetLocationsByUserId(objLoc, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objEmpErrObj, " asc")
            '---Insert Default Item ---
            Dim rw As DataRow
            ' The "All Locations" row has Id "0" and is added after the locations are loaded, so
            ' it appears last in the list; it is only bound when no error came back.
            rw = objLoc.NewRow
            rw("Id") = "0"
            rw("Code") = "-- All Locations --"
            objLoc.Rows.Add(rw)
            If objEmpErrObj.Message <> "" Then
                lblError.Text = objEmpErrObj.Message
            Else
                drpLocation.DataTextField = "Code"
                drpLocation.DataValueField = "Id"
                drpLocation.DataSource = objLoc
                drpLocation.DataBind()
            End If
            ' A Location value in the query string is used only if it matches a listed location;
            ' otherwise the selection falls back to "0".
            If (Not (Request.QueryString("Location")) Is Nothing) AndAlso drpLocation.Items.FindByValue(Request.QueryString("Location")) IsNot Nothing Then
                drpLocation.SelectedValue = Request.QueryString("Location")
            Else
                drpLocation.SelectedValue = "0"
            End If
            Dim year As Integer = Now.Year
            Dim month As String = Now.Month
            ' Month and day are padded to two digits, so 3 becomes "03" in the hidden fields.
            If Now.Month < 10 Then
                month = "0" & month
            End If
            Dim day As String = Now.Day
            If Now.Day < 10 Then
                day = "0" & day
            End If

            ' Both year lists run from three years back to two years ahead of the current year,
            ' six entries in all.
            ddlYears.Items.Add(New ListItem(year - 3, year - 3))
            ddlYears.Items.Add(New ListItem(year - 2, year - 2))
            ddlYears.Items.Add(New ListItem(year - 1, year - 1))
            ddlYears.Items.Add(New ListItem(year, year))
            ddlYears.Items.Add(New ListItem(year + 1, year + 1))
            ddlYears.Items.Add(New ListItem(year + 2, year + 2))


            drpEYear.Items.Add(New ListItem(year - 3, year - 3))
            drpEYear.Items.Add(New ListItem(year - 2, year - 2))
            drpEYear.Items.Add(New ListItem(year - 1, year - 1))
            drpEYear.Items.Add(New ListItem(year, year))
            drpEYear.Items.Add(New ListItem(year + 1, year + 1))
            drpEYear.Items.Add(New ListItem(year + 2, year + 2))

            ' A Year value in the query string replaces the default selection, so it must be one
            ' of the six listed years. Hdn_Year below still holds the current year.
            If (Not (Request.QueryString("Year")) Is Nothing) Then
                year = Request.QueryString("Year")
            End If

            drpEYear.SelectedValue = year
            ddlYears.SelectedValue = year
            Hdn_Day.Value = day
            Hdn_Month.Value = month
            Hdn_Year.Value = Now.Year
        End If
        ' The grid is rebound on every load, postbacks included, so it always reflects the current
        ' location and year selections.
        PopulateDatagrid()
    End Sub
#End Region

#Region "Page Functions"
    ''' <summary>
    ''' View permission is required to stay on the page. Without edit or delete permission, the
    ''' first column with that header text is hidden. Afterwards, all remaining "Edit" and "Delete"
    ''' headers are blanked, so the columns that stay visible show no header text.
    ''' </summary>
    Public Sub CheckPermission()
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("ViewSalaryStructures") Then
            Response.Redirect("~/UserPermissions.aspx")
        Else
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditSalaryStructures") Then
                Dim i As Integer = 0
                While (i < Dg_List.Columns.Count)
                    If (Dg_List.Columns(i).HeaderText = "Edit") Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If
            If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteSalaryStructures") Then
                Dim i As Integer = 0
                While (i < Dg_List.Columns.Count)
                    If (Dg_List.Columns(i).HeaderText = "Delete") Then
                        Dg_List.Columns(i).HeaderText = ""
                        Dg_List.Columns(i).Visible = False
                        Exit While
                    End If
                    i = i + 1
                End While
            End If
            Dim j As Integer = 0
            While (j < Dg_List.Columns.Count)
                If (Dg_List.Columns(j).HeaderText = "Delete") Or (Dg_List.Columns(j).HeaderText = "Edit") Then
                    Dg_List.Columns(j).HeaderText = ""
                End If
                j = j + 1
            End While
        End If
    End Sub
    Private Sub PopulateDatagrid()
        Dim objErrorObj As New ErrorObj
        Dim dvSalaryStructures As New DataView
        ' Apostrophes are removed from the year before it is passed to the query.
        SalaryStructureManagement.GetSalaryStructures(dvSalaryStructures, drpLocation.SelectedValue, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, ddlYears.SelectedValue.Replace("'", ""), objErrorObj, " asc")
        If (Not (dvSalaryStructures.Table Is Nothing)) Then
            ' When an error message comes back, the grid is left unbound and nothing is shown to
            ' the user.
            If objErrorObj.Message <> "" Then
            Else
                Dg_List.DataSource = dvSalaryStructures.ToTable
                Dg_List.DataBind()
            End If
        End If
    End Sub
    Public Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        AddOrUpdateSalaryStructureDetails(e)
    End Sub
    Public Sub AddOrUpdateSalaryStructureDetails(ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim objSalaryStructure As New SalaryStructure
        Dim objErrorObj As New ErrorObj
        Dim msg As String
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("EditSalaryStructures") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' An Id of 0 in Hdn_Id means a new record, and the message below becomes "Added"; any
        ' other Id is treated as an update.
        objSalaryStructure.Id = Hdn_Id.Value
        ' The effective date is built in year-month-day order from the three dropdowns, joined by
        ' hyphens.
        objSalaryStructure.EffectiveDate = drpEYear.SelectedValue & "-" & drpEMonth.SelectedValue & "-" & drpEDay.SelectedValue
        ' The autocomplete text has the form "code:name", so only the part before the first colon
        ' is kept as the employee code.
        objSalaryStructure.EmployeeCode = txt_EmployeeCode.Text.Replace("'", "").Split(":")(0)
        objSalaryStructure.Remarks = txt_Remarks.Text.Replace("'", "")
        msg = "Updated"
        If objSalaryStructure.Id = 0 Then
            msg = "Added"
        End If
        SalaryStructureManagement.AddUpdateSalaryStructure(objSalaryStructure, CType(Session("LoginUser"), User).Location, CType(Session("LoginUser"), User).UserId, objErrorObj)
        If objErrorObj.Message <> "" Then
            e.Record("Error") = objErrorObj.Message
        Else
            ' Success messages are also sent back through the "Error" field; the grid client reads
            ' this single field for every outcome.
            e.Record("Error") = "Salary Structure " & msg & " Successfully."
        End If
    End Sub
    Public Sub DeleteRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim objErrorObj As New ErrorObj
        Dim Id As Integer
        If Not CType(Session("LoginUser"), User).PermissionList.Contains("DeleteSalaryStructures") Then
            e.Record("Error") = "No Permission."
            Exit Sub
        End If
        ' The Id to delete comes from the hidden field, not from the grid record passed in e.
        Id = Hdn_Id.Value
        SalaryStructureManagement.DeleteSalaryStructure(Id, objErrorObj)
        If objErrorObj.Message <> "" Then
            e.Record("Error") = objErrorObj.Message
        Else
            e.Record("Error") = "Salary Structures Deleted Successfully. "
        End If
    End Sub
    Protected Sub btlReset_Click(sender As Object, e As EventArgs) Handles btlReset.Click
        ' Putting the current location and year into the query string lets Page_Load restore them
        ' after the redirect.
        Response.Redirect("SalaryStructures.aspx?Location=" & drpLocation.SelectedValue & "&Year=" & ddlYears.SelectedValue)
    End Sub

    ''' <summary>
    ''' This is the autocomplete source. It returns at most the requested number of matches as
    ''' "code:name" strings, filtered by the logged-in user's location and user Id.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function SearchEmployees(ByVal prefixText As String, ByVal count As Integer) As List(Of String)
        Dim objCommon As New ErrorObj
        Dim dtEmployee As New DataTable
        EmployeeManagement.SearchEmployee(dtEmployee, prefixText, count, "0", CType(HttpContext.Current.Session("LoginUser"), User).Location, CType(HttpContext.Current.Session("LoginUser"), User).UserId, objCommon)

        Dim empNames = New List(Of String)()
        For Each row In dtEmployee.Rows
            empNames.Add(row("EmployeeCode").ToString & ":" & row("EmployeeName").ToString)
        Next
        Return empNames
    End Function

#End Region


End Class
