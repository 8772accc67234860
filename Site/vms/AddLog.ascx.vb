' Drives a visitor-log form that either adds a new log or edits one named by an encoded Id query
' value. Page_Load fills the date and time dropdowns on the first request. It then loads the
' visitor cards and, when Id is present, the stored record, so the items already exist when
' LoadVisitorLog selects values. btnAdd_Click reads the same controls back, shrinks the photo
' through ResizeImage, and calls update or add based on that same Id value. Library error objects
' signal failure through a non-empty Message.
Imports eBioServerLibrary.Config
Imports System.IO
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Globalization

Partial Class vms_AddLog
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Filling happens only on the first request; on postback the handlers read the user's
        ' choices, which refilling here would overwrite.
        If Not IsPostBack Then

            Dim yearNow As Integer = Now.Year
            Dim monthNow As String = Now.Month
            Dim dayNow As String = Now.Day
            Dim hourNow As String = Now.Hour
            Dim minNow As String = Now.Minute

            ' Padding makes single digits match two-digit item values, e.g. month 3 becomes "03";
            ' SelectedValue can throw when no item has the value.
            If Now.Month < 10 Then
                monthNow = "0" & monthNow
            End If
            If Now.Day < 10 Then
                dayNow = "0" & dayNow
            End If
            If Now.Hour < 10 Then
                hourNow = "0" & hourNow
            End If
            If Now.Minute < 10 Then
                minNow = "0" & minNow
            End If

            ' Year lists offer only the previous, current and next year; LoadVisitorLog adds a
            ' stored year outside this range.
            ddlFromYears.Items.Add(New ListItem(yearNow - 1, yearNow - 1))
            ddlFromYears.Items.Add(New ListItem(yearNow, yearNow))
            ddlFromYears.Items.Add(New ListItem(yearNow + 1, yearNow + 1))
            ddlFromYears.SelectedValue = yearNow
            ddlFromMonths.SelectedValue = monthNow
            ddlFromDays.SelectedValue = dayNow

            ddlToYears.Items.Add(New ListItem(yearNow - 1, yearNow - 1))
            ddlToYears.Items.Add(New ListItem(yearNow, yearNow))
            ddlToYears.Items.Add(New ListItem(yearNow + 1, yearNow + 1))
            ddlToYears.SelectedValue = yearNow
            ddlToMonths.SelectedValue = monthNow
            ddlToDays.SelectedValue = dayNow


            ' Hour items 00 to 23 and minute items 00 to 59 use the same padded text as hourNow
            ' and minNow, so those values select them.
            For i As Integer = 0 To 23
                If i < 10 Then
                    ddlInHour.Items.Add(New ListItem("0" & i, "0" & i))
                    ddlOutHour.Items.Add(New ListItem("0" & i, "0" & i))
                Else
                    ddlInHour.Items.Add(New ListItem(i, i))
                    ddlOutHour.Items.Add(New ListItem(i, i))
                End If

            Next

            For i As Integer = 0 To 59
                If i < 10 Then
                    ddlInMinute.Items.Add(New ListItem("0" & i, "0" & i))
                    ddlOutMinute.Items.Add(New ListItem("0" & i, "0" & i))
                Else
                    ddlInMinute.Items.Add(New ListItem(i, i))
                    ddlOutMinute.Items.Add(New ListItem(i, i))
                End If
            Next

            ddlInHour.SelectedValue = hourNow
            ddlOutHour.SelectedValue = hourNow

            ddlInMinute.SelectedValue = minNow
            ddlOutMinute.SelectedValue = minNow

            ' Cards must be bound before LoadVisitorLog selects the record's VisitorCardId.
            LoadVisitorCards()

            btnApply.Text = "Add"

            ' Presence of Id alone selects edit mode; btnAdd_Click tests the same condition to
            ' choose update over add.
            If Request.QueryString("Id") IsNot Nothing Then
                btnApply.Text = "Update"

                LoadVisitorLog()
            End If
        End If
    End Sub

    Sub LoadVisitorLog()

        Dim VisitorLogId As String = ""
        ' The Id value is decoded and then parsed as a query string whose "id" key holds the
        ' record key.
        VisitorLogId = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
        Dim tb As New DataTable
        eBioServerLibrary.Manage.VisitorLogsManagement.GetVisitorLogDetails(VisitorLogId, tb)
        ' With zero rows the form keeps its Page_Load defaults and shows an error.
        If tb.Rows.Count = 0 Then
            lblError.Text = "Visitor Log not found."
            Exit Sub
        End If

        txtCompany.Text = tb.Rows(0)("Company")
        txtContactNumber.Text = tb.Rows(0)("ContactNumber")
        txtDesignation.Text = tb.Rows(0)("Designation")
        txtEmail.Text = tb.Rows(0)("Email")
        txtName.Text = tb.Rows(0)("Name")

        ' Photo feeds both the preview and the hidden field that btnAdd_Click passes to
        ' ResizeImage on save.
        imgCapture.Src = tb.Rows(0)("Photo")
        txtPhoto.Value = tb.Rows(0)("Photo")
        txtPurpose.Text = tb.Rows(0)("Purpose")
        txt_Remarks.Text = tb.Rows(0)("Remarks")
        ddlStatus.SelectedValue = tb.Rows(0)("Status")
        ddlVisitorCard.SelectedValue = tb.Rows(0)("VisitorCardId")

        ' Invariant-culture formats give two-digit month, day, 24-hour hour and minute strings
        ' matching the dropdown items.
        ddlFromMonths.SelectedValue = CDate(tb.Rows(0)("InDate")).ToString("MM", CultureInfo.InvariantCulture)
        Dim inYear As String = CDate(tb.Rows(0)("InDate")).ToString("yyyy", CultureInfo.InvariantCulture)
        ' A stored year outside the three-year window gets its own item so selecting it does not
        ' fail.
        If ddlFromYears.Items.FindByValue(inYear) Is Nothing Then ddlFromYears.Items.Add(New ListItem(inYear, inYear))
        ddlFromYears.SelectedValue = inYear
        ddlFromDays.SelectedValue = CDate(tb.Rows(0)("InDate")).ToString("dd", CultureInfo.InvariantCulture)
        ddlInHour.SelectedValue = CDate(tb.Rows(0)("InDate")).ToString("HH", CultureInfo.InvariantCulture)
        ddlInMinute.SelectedValue = CDate(tb.Rows(0)("InDate")).ToString("mm", CultureInfo.InvariantCulture)

        ddlToMonths.SelectedValue = CDate(tb.Rows(0)("OutDate")).ToString("MM", CultureInfo.InvariantCulture)
        Dim outYear As String = CDate(tb.Rows(0)("OutDate")).ToString("yyyy", CultureInfo.InvariantCulture)
        If ddlToYears.Items.FindByValue(outYear) Is Nothing Then ddlToYears.Items.Add(New ListItem(outYear, outYear))
        ddlToYears.SelectedValue = outYear
        ddlToDays.SelectedValue = CDate(tb.Rows(0)("OutDate")).ToString("dd", CultureInfo.InvariantCulture)
        ddlOutHour.SelectedValue = CDate(tb.Rows(0)("OutDate")).ToString("HH", CultureInfo.InvariantCulture)
        ddlOutMinute.SelectedValue = CDate(tb.Rows(0)("OutDate")).ToString("mm", CultureInfo.InvariantCulture)

        ' The "code:name" form matches btnAdd_Click, which keeps only the text before the first
        ' colon as ToMeetCode.
        If Not IsDBNull(tb.Rows(0)("EmployeeCode")) Then
            txtToMeet.Text = tb.Rows(0)("EmployeeCode") & ":" & tb.Rows(0)("EmployeeName")
        End If

    End Sub

    Private Sub LoadVisitorCards()
        Dim objErr As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dv As New DataView
        eBioServerLibrary.Manage.VisitorCardManagement.GetVisitorCards(dv, Session("VisitorDeskLocationId"), "", "", objErr)
        If dv.Table IsNot Nothing Then

            ' A placeholder row with Id "0" is appended to the fetched table so the list can start
            ' with no card chosen.
            Dim dr As DataRow = dv.Table.NewRow()
            dr("Id") = "0"
            dr("Name") = "-- Select Card --"
            dv.Table.Rows.Add(dr)

            ddlVisitorCard.DataTextField = "Name"
            ddlVisitorCard.DataValueField = "Id"

            ' Binding happens only when the library reported no error; otherwise the list stays
            ' unbound.
            If objErr.Message = "" Then
                ddlVisitorCard.DataSource = dv.ToTable()
                ddlVisitorCard.DataBind()

                ddlVisitorCard.SelectedValue = "0"
            End If

        End If
    End Sub

    Protected Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Dim _Dir As String = ""
        ' Dir is forwarded only when present; Day, Month and Year are always appended, as empty
        ' values when missing.
        If Request.QueryString("Dir") IsNot Nothing Then
            _Dir = "Dir=" & Request.QueryString("Dir") & "&"
        End If


        Response.Redirect("Main.aspx?Page=Dashboard&" & _Dir & "Day=" & Request.QueryString("Day") & "&Month=" & Request.QueryString("Month") & "&Year=" & Request.QueryString("Year"))

    End Sub

    Protected Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
    End Sub

    ''' <summary>
    ''' Expects a data URL and decodes the base64 part after the first comma. Images wider than 150
    ''' or taller than 200 are scaled by the smaller ratio to keep proportions: 640x480 gives
    ''' min(0.234375, 0.4167) = 0.234375, so 150 by 112.5, which converts to 112 (round half to
    ''' even).
    ''' </summary>
    Function ResizeImage(ByVal srcImage As String) As String
        Try
            Dim bmp As System.Drawing.Image
            Dim bytes As Byte()
            bytes = Convert.FromBase64String(srcImage.Split(",")(1))
            Using srcStream As New MemoryStream(bytes)
            bmp = System.Drawing.Image.FromStream(srcStream)

            If bmp.Width > 150 Or bmp.Height > 200 Then
                Dim ratio As Double = Math.Min((150) / bmp.Width, (200) / bmp.Height)
                Dim width As Integer = bmp.Width * ratio
                Dim height As Integer = bmp.Height * ratio
                Dim resized As System.Drawing.Image = New System.Drawing.Bitmap(bmp, New System.Drawing.Size(width, height))
                bmp.Dispose()
                bmp = resized
            End If


            Using ms As New System.IO.MemoryStream()
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                bytes = ms.ToArray
            End Using
            bmp.Dispose()
            End Using

            Return "data:image/jpeg;base64," & Convert.ToBase64String(bytes)

        Catch ex As Exception
            Return srcImage
        End Try

    End Function


    Protected Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        lblError.Text = ""
        lblSuccess.Text = ""

        Dim VisitorLog As New eBioServerLibrary.Data.Master.VisitorLog
        VisitorLog.LocationId = Session("VisitorDeskLocationId")
        ' Single quotes are stripped from each free-text field before it reaches the library.
        VisitorLog.Company = txtCompany.Text.Replace("'", "")
        VisitorLog.ContactNumber = txtContactNumber.Text.Replace("'", "")
        VisitorLog.Designation = txtDesignation.Text.Replace("'", "")
        VisitorLog.Email = txtEmail.Text.Replace("'", "")
        VisitorLog.Name = txtName.Text.Replace("'", "")

        VisitorLog.Photo = ResizeImage(txtPhoto.Value)

        VisitorLog.Purpose = txtPurpose.Text.Replace("'", "")
        VisitorLog.Remarks = txt_Remarks.Text.Replace("'", "")

        VisitorLog.Status = ddlStatus.SelectedValue
        Try

            ' Keeps the text before the first colon; with no colon the whole text is used.
            VisitorLog.ToMeetCode = txtToMeet.Text.Replace("'", "").Split(":")(0)
        Catch ex As Exception

        End Try

        VisitorLog.VisitorCardId = ddlVisitorCard.SelectedValue
        VisitorLog.VisitorDeskId = Session("VisitorDeskId")


        ' Dates go out as "yyyy-MM-dd HH:mm" strings assembled from the padded dropdown values.
        VisitorLog.InDate = ddlFromYears.SelectedValue & "-" & ddlFromMonths.SelectedValue & "-" & ddlFromDays.SelectedValue & " " & ddlInHour.SelectedValue & ":" & ddlInMinute.SelectedValue
        VisitorLog.OutDate = ddlToYears.SelectedValue & "-" & ddlToMonths.SelectedValue & "-" & ddlToDays.SelectedValue & " " & ddlOutHour.SelectedValue & ":" & ddlOutMinute.SelectedValue

        Dim errObj As New eBioServerLibrary.Data.Common.ErrorObj
        Dim _ID As String = ""
        Dim _Status As String = ""
        If Request.QueryString("Id") IsNot Nothing Then
            ' The record key is decoded the same way as in LoadVisitorLog.
            VisitorLog.Id = eBioServerLibrary.Utilities.URLEncodeDecode.GetQueryString(eBioServerLibrary.Utilities.URLEncodeDecode.Decode(Request.QueryString("Id")), "id")
            eBioServerLibrary.Manage.VisitorLogsManagement.UpdateVisitorLogById(VisitorLog, errObj)
            _Status = "Updated"
        Else
            eBioServerLibrary.Manage.VisitorLogsManagement.AddVisitorLog(VisitorLog, errObj)
            _Status = "Added"
        End If

        ' On success the preview shows the resized photo and btnApply is hidden.
        If errObj.Message <> "" Then
            lblError.Text = "Error: " & errObj.Message
        Else
            imgCapture.Src = VisitorLog.Photo
            lblSuccess.Text = "Visitor Log " & _Status & " Successfully"
            btnApply.Visible = False
        End If

    End Sub

End Class
