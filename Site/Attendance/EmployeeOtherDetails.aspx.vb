Partial Class Attendance_EmployeeOtherDetails
    Inherits System.Web.UI.Page

End Class
