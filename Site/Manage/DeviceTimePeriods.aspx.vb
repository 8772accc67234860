Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Utilities

Partial Class Manage_DeviceTimePeriods
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. It checks in order: the session and cookie auth
    ''' tokens match, a user is logged in, and that user holds the "DeviceTimePeriods" permission.
    ''' Only then is the grid filled.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '****************************
        'To Check If LogOut With In same Browser
        '****************************
        If Session("AuthToken") IsNot Nothing AndAlso Request.Cookies("AuthToken") IsNot Nothing Then
            ' The token must be in both the session and the browser cookie with equal values. Any
            ' other case goes to LogOut, and Response.Redirect ends the response there.
            If Session("AuthToken").ToString.Equals(Request.Cookies("AuthToken").Value) Then
            Else
                Response.Redirect("~/LogOut.aspx")
            End If
        Else
            Response.Redirect("~/LogOut.aspx")
        End If
        '****************************
        'To Check If User is LoggedIn
        '****************************
        If Session("LoginUser") Is Nothing Then Exit Sub

        '****************************
        'To Check If User Has Permission for the Page
        '****************************
        Dim CurrentUser As User = CType(Session("LoginUser"), User)
        ' The permission list must hold the exact string "DeviceTimePeriods". Otherwise the user
        ' is sent to the permissions page.
        If CurrentUser.PermissionList.Contains("DeviceTimePeriods") Then
        Else
            Response.Redirect("~/UserPermissions.aspx")
            Exit Sub
        End If

        ' Binding on every load, not only the first, keeps the grid in step after InsertRecord
        ' saves a row.
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' Reads the encoded "Id" query value, which carries both a session id and the device id. It
    ''' fills the grid with that device's time periods.
    ''' </summary>
    Public Sub PopulateDatagrid()
        ' The session id packed into the link must equal the current Session.SessionID. This ties
        ' the link to the session that produced it.
        If Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "sessionid") <> Session.SessionID Then
            Response.Redirect("~/LogOut.aspx")
        End If
        Dim DeviceId As String = Utilities.URLEncodeDecode.GetQueryString(Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "DeviceId")
        ' Keeps the device id in a hidden field, because InsertRecord reads it from there when a
        ' row is saved.
        Hdn_DeviceId.Value = DeviceId
        Dim ErrObj As New ErrorObj
        Dim DS As New DataSet
        Dim dv As New DataView

        Manage.DeviceManagement.GetDeviceTimePeriods(DS, DeviceId, ErrObj, " asc")
        ' An empty ErrObj.Message means the load worked. On any error the grid is left unbound.
        If ErrObj.Message = "" Then
            dv = DS.Tables(0).DefaultView
            Dg_TimePeriods.DataSource = dv
            Dg_TimePeriods.DataBind()
        End If


    End Sub

    ''' <summary>
    ''' Grid save handler for both new and edited rows. It checks the inputs in a fixed order and
    ''' stops at the first failure. The result, success or error, is written into the record's
    ''' "Error" field.
    ''' </summary>
    Sub InsertRecord(ByVal sender As Object, ByVal e As Obout.Grid.GridRecordEventArgs)
        Dim ErrObj As New ErrorObj
        Dim TimePeriod As DeviceTimePeriod = New DeviceTimePeriod()
        Dim MessaheHead As String = ""
        Dim TimePeriodId As Integer = 0
        Try
            ' Single quotes are stripped before parsing. Text that cannot become an Integer throws
            ' and lands in the Catch, so non-numeric input gets the same range message as
            ' out-of-range input.
            TimePeriodId = Trim(txt_TimePeriodId.Text).Replace("'", "")
            If TimePeriodId < 1 Or TimePeriodId > 50 Then
                e.Record.Item("Error") = "Error: TimePeriodId shall be in 1-50 range"
                Exit Sub
            End If
        Catch ex As Exception
            e.Record.Item("Error") = "Error: TimePeriodId shall be in 1-50 range"
            Exit Sub
        End Try


        ' The limit counts the name after trimming and quote removal, so 49 characters pass and 50
        ' fail.
        If Trim(txt_Name.Text).Replace("'", "").Length > 49 Then
            e.Record.Item("Error") = "Error: Name shall be less than 50 chars"
            Exit Sub
        End If


        Dim ErrorText As String = "Error: Invalid Time Period Format for "
        Dim IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtSunday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Sunday"
            Exit Sub
        End If


        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtSunday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Sunday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtMonday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Monday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtTuesday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Tuesday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtWednesday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Wednesday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtThursday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Thursday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtFriday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Friday"
            Exit Sub
        End If

        IsTimePeriodCorrect = IsRightTimePeriodFormat(Trim(txtSaturday.Text).Replace("'", ""))
        If Not IsTimePeriodCorrect Then
            e.Record.Item("Error") = ErrorText & "Saturday"
            Exit Sub
        End If


        ' A zero Id from the hidden field is read as a new row, and any other value as an existing
        ' row. This choice also picks "Added" or "Updated" below.
        TimePeriod.Id = CInt(Hdn_Id.Value)
        TimePeriod.DeviceId = CInt(Hdn_DeviceId.Value)

        TimePeriod.TimePeriodId = CInt(Trim(txt_TimePeriodId.Text).Replace("'", ""))
        TimePeriod.Name = Trim(txt_Name.Text).Replace("'", "")
        ' Each day is saved in the same trimmed, quote-free form that passed
        ' IsRightTimePeriodFormat.
        TimePeriod.Sunday = Trim(txtSunday.Text).Replace("'", "")
        TimePeriod.Monday = Trim(txtMonday.Text).Replace("'", "")
        TimePeriod.Tuesday = Trim(txtTuesday.Text).Replace("'", "")
        TimePeriod.Wednesday = Trim(txtWednesday.Text).Replace("'", "")
        TimePeriod.Thursday = Trim(txtThursday.Text).Replace("'", "")
        TimePeriod.Friday = Trim(txtFriday.Text).Replace("'", "")
        TimePeriod.Saturday = Trim(txtSaturday.Text).Replace("'", "")

        If TimePeriod.Id <> 0 Then
            MessaheHead = "Updated"
        Else
            MessaheHead = "Added"
        End If

        eBioServerLibrary.Manage.DeviceManagement.AddUpdateDeviceTimePeriod(TimePeriod, ErrObj)


        If ErrObj.Message = "" Then
            ' On success the message reads, for example, "Time Period Added Successfully". On
            ' failure the library's own message is shown instead.
            e.Record.Item("Error") = "Time Period " & MessaheHead & " Successfully"
        Else
            e.Record.Item("Error") = ErrObj.Message
        End If

    End Sub

    ''' <summary>
    ''' Refills the grid from the query string, the same way Page_Load does.
    ''' </summary>
    Sub RebindGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        PopulateDatagrid()
    End Sub

    ''' <summary>
    ''' A period must be exactly 11 characters and contain a dash. Both halves, prefixed with a
    ''' fixed date, must parse with CDate.
    ''' </summary>
    Function IsRightTimePeriodFormat(TimePeriod As String) As Boolean
        If Not TimePeriod.Contains("-") Then
            Return False
        End If
        If Not TimePeriod.Length = "11" Then
            Return False
        End If

        Dim Time1 As DateTime
        Dim Time2 As DateTime
        Try
            Time1 = CDate("2000-01-01 " & TimePeriod.Split("-")(0))
            Time2 = CDate("2000-01-01 " & TimePeriod.Split("-")(1))
            ' The end may equal the start but not come before it. For example, "08:00-17:30"
            ' passes, while "18:00-09:00" fails because 09:00 is earlier than 18:00.
            If Time2 < Time1 Then
                Return False
            End If
        Catch ex As Exception
            ' A half that CDate cannot parse makes the period invalid instead of throwing.
            Return False
        End Try
        Return True
    End Function

End Class
