Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonthlyReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonthlyReportRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnEmployeeCode = New Global.System.Data.DataColumn("EmployeeCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployeeCode)
            Me.columnEmployeeName = New Global.System.Data.DataColumn("EmployeeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployeeName)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnPresent = New Global.System.Data.DataColumn("Present", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPresent)
            Me.columnAbsent = New Global.System.Data.DataColumn("Absent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbsent)
            Me.columnLeave = New Global.System.Data.DataColumn("Leave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeave)
            Me.columnWeeklyOff = New Global.System.Data.DataColumn("WeeklyOff", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeeklyOff)
            Me.columnHoliday = New Global.System.Data.DataColumn("Holiday", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHoliday)
            Me.columnCompOff = New Global.System.Data.DataColumn("CompOff", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompOff)
            Me.columnWeeklyOffPresent = New Global.System.Data.DataColumn("WeeklyOffPresent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeeklyOffPresent)
            Me.columnHolidayPresent = New Global.System.Data.DataColumn("HolidayPresent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHolidayPresent)
            Me.columnLateBy = New Global.System.Data.DataColumn("LateBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy)
            Me.columnEarlyBy = New Global.System.Data.DataColumn("EarlyBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy)
            Me.columnDuration = New Global.System.Data.DataColumn("Duration", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration)
            Me.columnOverime = New Global.System.Data.DataColumn("Overime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOverime)
            Me.columnSummary = New Global.System.Data.DataColumn("Summary", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummary)
            Me.columnStatus31 = New Global.System.Data.DataColumn("Status31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus31)
            Me.columnStatus30 = New Global.System.Data.DataColumn("Status30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus30)
            Me.columnStatus29 = New Global.System.Data.DataColumn("Status29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus29)
            Me.columnStatus28 = New Global.System.Data.DataColumn("Status28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus28)
            Me.columnStatus27 = New Global.System.Data.DataColumn("Status27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus27)
            Me.columnStatus26 = New Global.System.Data.DataColumn("Status26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus26)
            Me.columnStatus25 = New Global.System.Data.DataColumn("Status25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus25)
            Me.columnStatus24 = New Global.System.Data.DataColumn("Status24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus24)
            Me.columnStatus23 = New Global.System.Data.DataColumn("Status23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus23)
            Me.columnStatus22 = New Global.System.Data.DataColumn("Status22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus22)
            Me.columnStatus21 = New Global.System.Data.DataColumn("Status21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus21)
            Me.columnStatus20 = New Global.System.Data.DataColumn("Status20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus20)
            Me.columnStatus19 = New Global.System.Data.DataColumn("Status19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus19)
            Me.columnStatus18 = New Global.System.Data.DataColumn("Status18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus18)
            Me.columnStatus17 = New Global.System.Data.DataColumn("Status17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus17)
            Me.columnStatus16 = New Global.System.Data.DataColumn("Status16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus16)
            Me.columnStatus15 = New Global.System.Data.DataColumn("Status15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus15)
            Me.columnStatus14 = New Global.System.Data.DataColumn("Status14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus14)
            Me.columnStatus13 = New Global.System.Data.DataColumn("Status13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus13)
            Me.columnStatus12 = New Global.System.Data.DataColumn("Status12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus12)
            Me.columnStatus11 = New Global.System.Data.DataColumn("Status11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus11)
            Me.columnStatus10 = New Global.System.Data.DataColumn("Status10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus10)
            Me.columnStatus9 = New Global.System.Data.DataColumn("Status9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus9)
            Me.columnStatus8 = New Global.System.Data.DataColumn("Status8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus8)
            Me.columnStatus7 = New Global.System.Data.DataColumn("Status7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus7)
            Me.columnStatus6 = New Global.System.Data.DataColumn("Status6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus6)
            Me.columnStatus5 = New Global.System.Data.DataColumn("Status5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus5)
            Me.columnStatus4 = New Global.System.Data.DataColumn("Status4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus4)
            Me.columnStatus3 = New Global.System.Data.DataColumn("Status3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus3)
            Me.columnStatus2 = New Global.System.Data.DataColumn("Status2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus2)
            Me.columnStatus1 = New Global.System.Data.DataColumn("Status1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus1)
            Me.columnShift31 = New Global.System.Data.DataColumn("Shift31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift31)
            Me.columnShift30 = New Global.System.Data.DataColumn("Shift30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift30)
            Me.columnShift29 = New Global.System.Data.DataColumn("Shift29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift29)
            Me.columnShift28 = New Global.System.Data.DataColumn("Shift28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift28)
            Me.columnShift27 = New Global.System.Data.DataColumn("Shift27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift27)
            Me.columnShift26 = New Global.System.Data.DataColumn("Shift26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift26)
            Me.columnShift25 = New Global.System.Data.DataColumn("Shift25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift25)
            Me.columnShift24 = New Global.System.Data.DataColumn("Shift24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift24)
            Me.columnShift23 = New Global.System.Data.DataColumn("Shift23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift23)
            Me.columnShift22 = New Global.System.Data.DataColumn("Shift22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift22)
            Me.columnShift21 = New Global.System.Data.DataColumn("Shift21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift21)
            Me.columnShift20 = New Global.System.Data.DataColumn("Shift20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift20)
            Me.columnShift19 = New Global.System.Data.DataColumn("Shift19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift19)
            Me.columnShift18 = New Global.System.Data.DataColumn("Shift18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift18)
            Me.columnShift17 = New Global.System.Data.DataColumn("Shift17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift17)
            Me.columnShift16 = New Global.System.Data.DataColumn("Shift16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift16)
            Me.columnShift15 = New Global.System.Data.DataColumn("Shift15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift15)
            Me.columnShift14 = New Global.System.Data.DataColumn("Shift14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift14)
            Me.columnShift13 = New Global.System.Data.DataColumn("Shift13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift13)
            Me.columnShift12 = New Global.System.Data.DataColumn("Shift12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift12)
            Me.columnShift11 = New Global.System.Data.DataColumn("Shift11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift11)
            Me.columnShift10 = New Global.System.Data.DataColumn("Shift10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift10)
            Me.columnShift9 = New Global.System.Data.DataColumn("Shift9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift9)
            Me.columnShift8 = New Global.System.Data.DataColumn("Shift8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift8)
            Me.columnShift7 = New Global.System.Data.DataColumn("Shift7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift7)
            Me.columnShift6 = New Global.System.Data.DataColumn("Shift6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift6)
            Me.columnShift5 = New Global.System.Data.DataColumn("Shift5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift5)
            Me.columnShift4 = New Global.System.Data.DataColumn("Shift4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift4)
            Me.columnShift3 = New Global.System.Data.DataColumn("Shift3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift3)
            Me.columnShift2 = New Global.System.Data.DataColumn("Shift2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift2)
            Me.columnShift1 = New Global.System.Data.DataColumn("Shift1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift1)
            Me.columnInTime31 = New Global.System.Data.DataColumn("InTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime31)
            Me.columnInTime30 = New Global.System.Data.DataColumn("InTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime30)
            Me.columnInTime29 = New Global.System.Data.DataColumn("InTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime29)
            Me.columnInTime28 = New Global.System.Data.DataColumn("InTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime28)
            Me.columnInTime27 = New Global.System.Data.DataColumn("InTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime27)
            Me.columnInTime26 = New Global.System.Data.DataColumn("InTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime26)
            Me.columnInTime25 = New Global.System.Data.DataColumn("InTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime25)
            Me.columnInTime24 = New Global.System.Data.DataColumn("InTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime24)
            Me.columnInTime23 = New Global.System.Data.DataColumn("InTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime23)
            Me.columnInTime22 = New Global.System.Data.DataColumn("InTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime22)
            Me.columnInTime21 = New Global.System.Data.DataColumn("InTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime21)
            Me.columnInTime20 = New Global.System.Data.DataColumn("InTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime20)
            Me.columnInTime19 = New Global.System.Data.DataColumn("InTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime19)
            Me.columnInTime18 = New Global.System.Data.DataColumn("InTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime18)
            Me.columnInTime17 = New Global.System.Data.DataColumn("InTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime17)
            Me.columnInTime16 = New Global.System.Data.DataColumn("InTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime16)
            Me.columnInTime15 = New Global.System.Data.DataColumn("InTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime15)
            Me.columnInTime14 = New Global.System.Data.DataColumn("InTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime14)
            Me.columnInTime13 = New Global.System.Data.DataColumn("InTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime13)
            Me.columnInTime12 = New Global.System.Data.DataColumn("InTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime12)
            Me.columnInTime11 = New Global.System.Data.DataColumn("InTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime11)
            Me.columnInTime10 = New Global.System.Data.DataColumn("InTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime10)
            Me.columnInTime9 = New Global.System.Data.DataColumn("InTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime9)
            Me.columnInTime8 = New Global.System.Data.DataColumn("InTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime8)
            Me.columnInTime7 = New Global.System.Data.DataColumn("InTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime7)
            Me.columnInTime6 = New Global.System.Data.DataColumn("InTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime6)
            Me.columnInTime5 = New Global.System.Data.DataColumn("InTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime5)
            Me.columnInTime4 = New Global.System.Data.DataColumn("InTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime4)
            Me.columnInTime3 = New Global.System.Data.DataColumn("InTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime3)
            Me.columnInTime2 = New Global.System.Data.DataColumn("InTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime2)
            Me.columnInTime1 = New Global.System.Data.DataColumn("InTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInTime1)
            Me.columnOutTime31 = New Global.System.Data.DataColumn("OutTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime31)
            Me.columnOutTime30 = New Global.System.Data.DataColumn("OutTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime30)
            Me.columnOutTime29 = New Global.System.Data.DataColumn("OutTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime29)
            Me.columnOutTime28 = New Global.System.Data.DataColumn("OutTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime28)
            Me.columnOutTime27 = New Global.System.Data.DataColumn("OutTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime27)
            Me.columnOutTime26 = New Global.System.Data.DataColumn("OutTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime26)
            Me.columnOutTime25 = New Global.System.Data.DataColumn("OutTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime25)
            Me.columnOutTime24 = New Global.System.Data.DataColumn("OutTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime24)
            Me.columnOutTime23 = New Global.System.Data.DataColumn("OutTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime23)
            Me.columnOutTime22 = New Global.System.Data.DataColumn("OutTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime22)
            Me.columnOutTime21 = New Global.System.Data.DataColumn("OutTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime21)
            Me.columnOutTime20 = New Global.System.Data.DataColumn("OutTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime20)
            Me.columnOutTime19 = New Global.System.Data.DataColumn("OutTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime19)
            Me.columnOutTime18 = New Global.System.Data.DataColumn("OutTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime18)
            Me.columnOutTime17 = New Global.System.Data.DataColumn("OutTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime17)
            Me.columnOutTime16 = New Global.System.Data.DataColumn("OutTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime16)
            Me.columnOutTime15 = New Global.System.Data.DataColumn("OutTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime15)
            Me.columnOutTime14 = New Global.System.Data.DataColumn("OutTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime14)
            Me.columnOutTime13 = New Global.System.Data.DataColumn("OutTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime13)
            Me.columnOutTime12 = New Global.System.Data.DataColumn("OutTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime12)
            Me.columnOutTime11 = New Global.System.Data.DataColumn("OutTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime11)
            Me.columnOutTime10 = New Global.System.Data.DataColumn("OutTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime10)
            Me.columnOutTime9 = New Global.System.Data.DataColumn("OutTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime9)
            Me.columnOutTime8 = New Global.System.Data.DataColumn("OutTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime8)
            Me.columnOutTime7 = New Global.System.Data.DataColumn("OutTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime7)
            Me.columnOutTime6 = New Global.System.Data.DataColumn("OutTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime6)
            Me.columnOutTime5 = New Global.System.Data.DataColumn("OutTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime5)
            Me.columnOutTime4 = New Global.System.Data.DataColumn("OutTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime4)
            Me.columnOutTime3 = New Global.System.Data.DataColumn("OutTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime3)
            Me.columnOutTime2 = New Global.System.Data.DataColumn("OutTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime2)
            Me.columnOutTime1 = New Global.System.Data.DataColumn("OutTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutTime1)
            Me.columnDuration31 = New Global.System.Data.DataColumn("Duration31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration31)
            Me.columnDuration30 = New Global.System.Data.DataColumn("Duration30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration30)
            Me.columnDuration29 = New Global.System.Data.DataColumn("Duration29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration29)
            Me.columnDuration28 = New Global.System.Data.DataColumn("Duration28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration28)
            Me.columnDuration27 = New Global.System.Data.DataColumn("Duration27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration27)
            Me.columnDuration26 = New Global.System.Data.DataColumn("Duration26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration26)
            Me.columnDuration25 = New Global.System.Data.DataColumn("Duration25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration25)
            Me.columnDuration24 = New Global.System.Data.DataColumn("Duration24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration24)
            Me.columnDuration23 = New Global.System.Data.DataColumn("Duration23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration23)
            Me.columnDuration22 = New Global.System.Data.DataColumn("Duration22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration22)
            Me.columnDuration21 = New Global.System.Data.DataColumn("Duration21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration21)
            Me.columnDuration20 = New Global.System.Data.DataColumn("Duration20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration20)
            Me.columnDuration19 = New Global.System.Data.DataColumn("Duration19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration19)
            Me.columnDuration18 = New Global.System.Data.DataColumn("Duration18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration18)
            Me.columnDuration17 = New Global.System.Data.DataColumn("Duration17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration17)
            Me.columnDuration16 = New Global.System.Data.DataColumn("Duration16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration16)
            Me.columnDuration15 = New Global.System.Data.DataColumn("Duration15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration15)
            Me.columnDuration14 = New Global.System.Data.DataColumn("Duration14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration14)
            Me.columnDuration13 = New Global.System.Data.DataColumn("Duration13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration13)
            Me.columnDuration12 = New Global.System.Data.DataColumn("Duration12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration12)
            Me.columnDuration11 = New Global.System.Data.DataColumn("Duration11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration11)
            Me.columnDuration10 = New Global.System.Data.DataColumn("Duration10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration10)
            Me.columnDuration9 = New Global.System.Data.DataColumn("Duration9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration9)
            Me.columnDuration8 = New Global.System.Data.DataColumn("Duration8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration8)
            Me.columnDuration7 = New Global.System.Data.DataColumn("Duration7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration7)
            Me.columnDuration6 = New Global.System.Data.DataColumn("Duration6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration6)
            Me.columnDuration5 = New Global.System.Data.DataColumn("Duration5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration5)
            Me.columnDuration4 = New Global.System.Data.DataColumn("Duration4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration4)
            Me.columnDuration3 = New Global.System.Data.DataColumn("Duration3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration3)
            Me.columnDuration2 = New Global.System.Data.DataColumn("Duration2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration2)
            Me.columnDuration1 = New Global.System.Data.DataColumn("Duration1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDuration1)
            Me.columnOvertime31 = New Global.System.Data.DataColumn("Overtime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime31)
            Me.columnOvertime30 = New Global.System.Data.DataColumn("Overtime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime30)
            Me.columnOvertime29 = New Global.System.Data.DataColumn("Overtime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime29)
            Me.columnOvertime28 = New Global.System.Data.DataColumn("Overtime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime28)
            Me.columnOvertime27 = New Global.System.Data.DataColumn("Overtime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime27)
            Me.columnOvertime26 = New Global.System.Data.DataColumn("Overtime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime26)
            Me.columnOvertime25 = New Global.System.Data.DataColumn("Overtime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime25)
            Me.columnOvertime24 = New Global.System.Data.DataColumn("Overtime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime24)
            Me.columnOvertime23 = New Global.System.Data.DataColumn("Overtime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime23)
            Me.columnOvertime22 = New Global.System.Data.DataColumn("Overtime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime22)
            Me.columnOvertime21 = New Global.System.Data.DataColumn("Overtime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime21)
            Me.columnOvertime20 = New Global.System.Data.DataColumn("Overtime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime20)
            Me.columnOvertime19 = New Global.System.Data.DataColumn("Overtime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime19)
            Me.columnOvertime18 = New Global.System.Data.DataColumn("Overtime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime18)
            Me.columnOvertime17 = New Global.System.Data.DataColumn("Overtime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime17)
            Me.columnOvertime16 = New Global.System.Data.DataColumn("Overtime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime16)
            Me.columnOvertime15 = New Global.System.Data.DataColumn("Overtime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime15)
            Me.columnOvertime14 = New Global.System.Data.DataColumn("Overtime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime14)
            Me.columnOvertime13 = New Global.System.Data.DataColumn("Overtime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime13)
            Me.columnOvertime12 = New Global.System.Data.DataColumn("Overtime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime12)
            Me.columnOvertime11 = New Global.System.Data.DataColumn("Overtime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime11)
            Me.columnOvertime10 = New Global.System.Data.DataColumn("Overtime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime10)
            Me.columnOvertime9 = New Global.System.Data.DataColumn("Overtime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime9)
            Me.columnOvertime8 = New Global.System.Data.DataColumn("Overtime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime8)
            Me.columnOvertime7 = New Global.System.Data.DataColumn("Overtime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime7)
            Me.columnOvertime6 = New Global.System.Data.DataColumn("Overtime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime6)
            Me.columnOvertime5 = New Global.System.Data.DataColumn("Overtime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime5)
            Me.columnOvertime4 = New Global.System.Data.DataColumn("Overtime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime4)
            Me.columnOvertime3 = New Global.System.Data.DataColumn("Overtime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime3)
            Me.columnOvertime2 = New Global.System.Data.DataColumn("Overtime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime2)
            Me.columnOvertime1 = New Global.System.Data.DataColumn("Overtime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOvertime1)
            Me.columnLateBy31 = New Global.System.Data.DataColumn("LateBy31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy31)
            Me.columnLateBy30 = New Global.System.Data.DataColumn("LateBy30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy30)
            Me.columnLateBy29 = New Global.System.Data.DataColumn("LateBy29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy29)
            Me.columnLateBy28 = New Global.System.Data.DataColumn("LateBy28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy28)
            Me.columnLateBy27 = New Global.System.Data.DataColumn("LateBy27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy27)
            Me.columnLateBy26 = New Global.System.Data.DataColumn("LateBy26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy26)
            Me.columnLateBy25 = New Global.System.Data.DataColumn("LateBy25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy25)
            Me.columnLateBy24 = New Global.System.Data.DataColumn("LateBy24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy24)
            Me.columnLateBy23 = New Global.System.Data.DataColumn("LateBy23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy23)
            Me.columnLateBy22 = New Global.System.Data.DataColumn("LateBy22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy22)
            Me.columnLateBy21 = New Global.System.Data.DataColumn("LateBy21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy21)
            Me.columnLateBy20 = New Global.System.Data.DataColumn("LateBy20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy20)
            Me.columnLateBy19 = New Global.System.Data.DataColumn("LateBy19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy19)
            Me.columnLateBy18 = New Global.System.Data.DataColumn("LateBy18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy18)
            Me.columnLateBy17 = New Global.System.Data.DataColumn("LateBy17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy17)
            Me.columnLateBy16 = New Global.System.Data.DataColumn("LateBy16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy16)
            Me.columnLateBy15 = New Global.System.Data.DataColumn("LateBy15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy15)
            Me.columnLateBy14 = New Global.System.Data.DataColumn("LateBy14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy14)
            Me.columnLateBy13 = New Global.System.Data.DataColumn("LateBy13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy13)
            Me.columnLateBy12 = New Global.System.Data.DataColumn("LateBy12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy12)
            Me.columnLateBy11 = New Global.System.Data.DataColumn("LateBy11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy11)
            Me.columnLateBy10 = New Global.System.Data.DataColumn("LateBy10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy10)
            Me.columnLateBy9 = New Global.System.Data.DataColumn("LateBy9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy9)
            Me.columnLateBy8 = New Global.System.Data.DataColumn("LateBy8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy8)
            Me.columnLateBy7 = New Global.System.Data.DataColumn("LateBy7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy7)
            Me.columnLateBy6 = New Global.System.Data.DataColumn("LateBy6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy6)
            Me.columnLateBy5 = New Global.System.Data.DataColumn("LateBy5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy5)
            Me.columnLateBy4 = New Global.System.Data.DataColumn("LateBy4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy4)
            Me.columnLateBy3 = New Global.System.Data.DataColumn("LateBy3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy3)
            Me.columnLateBy2 = New Global.System.Data.DataColumn("LateBy2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy2)
            Me.columnLateBy1 = New Global.System.Data.DataColumn("LateBy1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLateBy1)
            Me.columnEarlyBy31 = New Global.System.Data.DataColumn("EarlyBy31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy31)
            Me.columnEarlyBy30 = New Global.System.Data.DataColumn("EarlyBy30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy30)
            Me.columnEarlyBy29 = New Global.System.Data.DataColumn("EarlyBy29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy29)
            Me.columnEarlyBy28 = New Global.System.Data.DataColumn("EarlyBy28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy28)
            Me.columnEarlyBy27 = New Global.System.Data.DataColumn("EarlyBy27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy27)
            Me.columnEarlyBy26 = New Global.System.Data.DataColumn("EarlyBy26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy26)
            Me.columnEarlyBy25 = New Global.System.Data.DataColumn("EarlyBy25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy25)
            Me.columnEarlyBy24 = New Global.System.Data.DataColumn("EarlyBy24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy24)
            Me.columnEarlyBy23 = New Global.System.Data.DataColumn("EarlyBy23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy23)
            Me.columnEarlyBy22 = New Global.System.Data.DataColumn("EarlyBy22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy22)
            Me.columnEarlyBy21 = New Global.System.Data.DataColumn("EarlyBy21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy21)
            Me.columnEarlyBy20 = New Global.System.Data.DataColumn("EarlyBy20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy20)
            Me.columnEarlyBy19 = New Global.System.Data.DataColumn("EarlyBy19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy19)
            Me.columnEarlyBy18 = New Global.System.Data.DataColumn("EarlyBy18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy18)
            Me.columnEarlyBy17 = New Global.System.Data.DataColumn("EarlyBy17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy17)
            Me.columnEarlyBy16 = New Global.System.Data.DataColumn("EarlyBy16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy16)
            Me.columnEarlyBy15 = New Global.System.Data.DataColumn("EarlyBy15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy15)
            Me.columnEarlyBy14 = New Global.System.Data.DataColumn("EarlyBy14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy14)
            Me.columnEarlyBy13 = New Global.System.Data.DataColumn("EarlyBy13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy13)
            Me.columnEarlyBy12 = New Global.System.Data.DataColumn("EarlyBy12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy12)
            Me.columnEarlyBy11 = New Global.System.Data.DataColumn("EarlyBy11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy11)
            Me.columnEarlyBy10 = New Global.System.Data.DataColumn("EarlyBy10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy10)
            Me.columnEarlyBy9 = New Global.System.Data.DataColumn("EarlyBy9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy9)
            Me.columnEarlyBy8 = New Global.System.Data.DataColumn("EarlyBy8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy8)
            Me.columnEarlyBy7 = New Global.System.Data.DataColumn("EarlyBy7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy7)
            Me.columnEarlyBy6 = New Global.System.Data.DataColumn("EarlyBy6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy6)
            Me.columnEarlyBy5 = New Global.System.Data.DataColumn("EarlyBy5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy5)
            Me.columnEarlyBy4 = New Global.System.Data.DataColumn("EarlyBy4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy4)
            Me.columnEarlyBy3 = New Global.System.Data.DataColumn("EarlyBy3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy3)
            Me.columnEarlyBy2 = New Global.System.Data.DataColumn("EarlyBy2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy2)
            Me.columnEarlyBy1 = New Global.System.Data.DataColumn("EarlyBy1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarlyBy1)
            Me.columnStatus31.Caption = "Status"
            Me.columnStatus30.Caption = "Status"
            Me.columnStatus29.Caption = "Status"
            Me.columnStatus28.Caption = "Status"
            Me.columnStatus27.Caption = "Status"
            Me.columnStatus26.Caption = "Status"
            Me.columnStatus25.Caption = "Status"
            Me.columnStatus24.Caption = "Status"
            Me.columnStatus23.Caption = "Status"
            Me.columnStatus22.Caption = "Status"
            Me.columnStatus21.Caption = "Status"
            Me.columnStatus20.Caption = "Status"
            Me.columnStatus19.Caption = "Status"
            Me.columnStatus18.Caption = "Status"
            Me.columnStatus17.Caption = "Status"
            Me.columnStatus16.Caption = "Status"
            Me.columnStatus15.Caption = "Status"
            Me.columnStatus14.Caption = "Status"
            Me.columnStatus13.Caption = "Status"
            Me.columnStatus12.Caption = "Status"
            Me.columnStatus11.Caption = "Status"
            Me.columnStatus10.Caption = "Status"
            Me.columnStatus9.Caption = "Status"
            Me.columnStatus8.Caption = "Status"
            Me.columnStatus7.Caption = "Status"
            Me.columnStatus6.Caption = "Status"
            Me.columnStatus5.Caption = "Status"
            Me.columnStatus4.Caption = "Status"
            Me.columnStatus3.Caption = "Status"
            Me.columnStatus2.Caption = "Status"
            Me.columnStatus1.Caption = "Status"
            Me.columnShift31.Caption = "Shift"
            Me.columnShift30.Caption = "Shift"
            Me.columnShift29.Caption = "Shift"
            Me.columnShift28.Caption = "Shift"
            Me.columnShift27.Caption = "Shift"
            Me.columnShift26.Caption = "Shift"
            Me.columnShift25.Caption = "Shift"
            Me.columnShift24.Caption = "Shift"
            Me.columnShift23.Caption = "Shift"
            Me.columnShift22.Caption = "Shift"
            Me.columnShift21.Caption = "Shift"
            Me.columnShift20.Caption = "Shift"
            Me.columnShift19.Caption = "Shift"
            Me.columnShift18.Caption = "Shift"
            Me.columnShift17.Caption = "Shift"
            Me.columnShift16.Caption = "Shift"
            Me.columnShift15.Caption = "Shift"
            Me.columnShift14.Caption = "Shift"
            Me.columnShift13.Caption = "Shift"
            Me.columnShift12.Caption = "Shift"
            Me.columnShift11.Caption = "Shift"
            Me.columnShift10.Caption = "Shift"
            Me.columnShift9.Caption = "Shift"
            Me.columnShift8.Caption = "Shift"
            Me.columnShift7.Caption = "Shift"
            Me.columnShift6.Caption = "Shift"
            Me.columnShift5.Caption = "Shift"
            Me.columnShift4.Caption = "Shift"
            Me.columnShift3.Caption = "Shift"
            Me.columnShift2.Caption = "Shift"
            Me.columnShift1.Caption = "Shift"
            Me.columnInTime31.Caption = "InTime"
            Me.columnInTime30.Caption = "InTime"
            Me.columnInTime29.Caption = "InTime"
            Me.columnInTime28.Caption = "InTime"
            Me.columnInTime27.Caption = "InTime"
            Me.columnInTime26.Caption = "InTime"
            Me.columnInTime25.Caption = "InTime"
            Me.columnInTime24.Caption = "InTime"
            Me.columnInTime23.Caption = "InTime"
            Me.columnInTime22.Caption = "InTime"
            Me.columnInTime21.Caption = "InTime"
            Me.columnInTime20.Caption = "InTime"
            Me.columnInTime19.Caption = "InTime"
            Me.columnInTime18.Caption = "InTime"
            Me.columnInTime17.Caption = "InTime"
            Me.columnInTime16.Caption = "InTime"
            Me.columnInTime15.Caption = "InTime"
            Me.columnInTime14.Caption = "InTime"
            Me.columnInTime13.Caption = "InTime"
            Me.columnInTime12.Caption = "InTime"
            Me.columnInTime11.Caption = "InTime"
            Me.columnInTime10.Caption = "InTime"
            Me.columnInTime9.Caption = "InTime"
            Me.columnInTime8.Caption = "InTime"
            Me.columnInTime7.Caption = "InTime"
            Me.columnInTime6.Caption = "InTime"
            Me.columnInTime5.Caption = "InTime"
            Me.columnInTime4.Caption = "InTime"
            Me.columnInTime3.Caption = "InTime"
            Me.columnInTime2.Caption = "InTime"
            Me.columnInTime1.Caption = "InTime"
            Me.columnOutTime31.Caption = "OutTime"
            Me.columnOutTime30.Caption = "OutTime"
            Me.columnOutTime29.Caption = "OutTime"
            Me.columnOutTime28.Caption = "OutTime"
            Me.columnOutTime27.Caption = "OutTime"
            Me.columnOutTime26.Caption = "OutTime"
            Me.columnOutTime25.Caption = "OutTime"
            Me.columnOutTime24.Caption = "OutTime"
            Me.columnOutTime23.Caption = "OutTime"
            Me.columnOutTime22.Caption = "OutTime"
            Me.columnOutTime21.Caption = "OutTime"
            Me.columnOutTime20.Caption = "OutTime"
            Me.columnOutTime19.Caption = "OutTime"
            Me.columnOutTime18.Caption = "OutTime"
            Me.columnOutTime17.Caption = "OutTime"
            Me.columnOutTime16.Caption = "OutTime"
            Me.columnOutTime15.Caption = "OutTime"
            Me.columnOutTime14.Caption = "OutTime"
            Me.columnOutTime13.Caption = "OutTime"
            Me.columnOutTime12.Caption = "OutTime"
            Me.columnOutTime11.Caption = "OutTime"
            Me.columnOutTime10.Caption = "OutTime"
            Me.columnOutTime9.Caption = "OutTime"
            Me.columnOutTime8.Caption = "OutTime"
            Me.columnOutTime7.Caption = "OutTime"
            Me.columnOutTime6.Caption = "OutTime"
            Me.columnOutTime5.Caption = "OutTime"
            Me.columnOutTime4.Caption = "OutTime"
            Me.columnOutTime3.Caption = "OutTime"
            Me.columnOutTime2.Caption = "OutTime"
            Me.columnOutTime1.Caption = "OutTime"
            Me.columnDuration31.Caption = "Duration"
            Me.columnDuration30.Caption = "Duration"
            Me.columnDuration29.Caption = "Duration"
            Me.columnDuration28.Caption = "Duration"
            Me.columnDuration27.Caption = "Duration"
            Me.columnDuration26.Caption = "Duration"
            Me.columnDuration25.Caption = "Duration"
            Me.columnDuration24.Caption = "Duration"
            Me.columnDuration23.Caption = "Duration"
            Me.columnDuration22.Caption = "Duration"
            Me.columnDuration21.Caption = "Duration"
            Me.columnDuration20.Caption = "Duration"
            Me.columnDuration19.Caption = "Duration"
            Me.columnDuration18.Caption = "Duration"
            Me.columnDuration17.Caption = "Duration"
            Me.columnDuration16.Caption = "Duration"
            Me.columnDuration15.Caption = "Duration"
            Me.columnDuration14.Caption = "Duration"
            Me.columnDuration13.Caption = "Duration"
            Me.columnDuration12.Caption = "Duration"
            Me.columnDuration11.Caption = "Duration"
            Me.columnDuration10.Caption = "Duration"
            Me.columnDuration9.Caption = "Duration"
            Me.columnDuration8.Caption = "Duration"
            Me.columnDuration7.Caption = "Duration"
            Me.columnDuration6.Caption = "Duration"
            Me.columnDuration5.Caption = "Duration"
            Me.columnDuration4.Caption = "Duration"
            Me.columnDuration3.Caption = "Duration"
            Me.columnDuration2.Caption = "Duration"
            Me.columnDuration1.Caption = "Duration"
            Me.columnOvertime31.Caption = "Overtime"
            Me.columnOvertime30.Caption = "Overtime"
            Me.columnOvertime29.Caption = "Overtime"
            Me.columnOvertime28.Caption = "Overtime"
            Me.columnOvertime27.Caption = "Overtime"
            Me.columnOvertime26.Caption = "Overtime"
            Me.columnOvertime25.Caption = "Overtime"
            Me.columnOvertime24.Caption = "Overtime"
            Me.columnOvertime23.Caption = "Overtime"
            Me.columnOvertime22.Caption = "Overtime"
            Me.columnOvertime21.Caption = "Overtime"
            Me.columnOvertime20.Caption = "Overtime"
            Me.columnOvertime19.Caption = "Overtime"
            Me.columnOvertime18.Caption = "Overtime"
            Me.columnOvertime17.Caption = "Overtime"
            Me.columnOvertime16.Caption = "Overtime"
            Me.columnOvertime15.Caption = "Overtime"
            Me.columnOvertime14.Caption = "Overtime"
            Me.columnOvertime13.Caption = "Overtime"
            Me.columnOvertime12.Caption = "Overtime"
            Me.columnOvertime11.Caption = "Overtime"
            Me.columnOvertime10.Caption = "Overtime"
            Me.columnOvertime9.Caption = "Overtime"
            Me.columnOvertime8.Caption = "Overtime"
            Me.columnOvertime7.Caption = "Overtime"
            Me.columnOvertime6.Caption = "Overtime"
            Me.columnOvertime5.Caption = "Overtime"
            Me.columnOvertime4.Caption = "Overtime"
            Me.columnOvertime3.Caption = "Overtime"
            Me.columnOvertime2.Caption = "Overtime"
            Me.columnOvertime1.Caption = "Overtime"
            Me.columnLateBy31.Caption = "LateBy"
            Me.columnLateBy30.Caption = "LateBy"
            Me.columnLateBy29.Caption = "LateBy"
            Me.columnLateBy28.Caption = "LateBy"
            Me.columnLateBy27.Caption = "LateBy"
            Me.columnLateBy26.Caption = "LateBy"
            Me.columnLateBy25.Caption = "LateBy"
            Me.columnLateBy24.Caption = "LateBy"
            Me.columnLateBy23.Caption = "LateBy"
            Me.columnLateBy22.Caption = "LateBy"
            Me.columnLateBy21.Caption = "LateBy"
            Me.columnLateBy20.Caption = "LateBy"
            Me.columnLateBy19.Caption = "LateBy"
            Me.columnLateBy18.Caption = "LateBy"
            Me.columnLateBy17.Caption = "LateBy"
            Me.columnLateBy16.Caption = "LateBy"
            Me.columnLateBy15.Caption = "LateBy"
            Me.columnLateBy14.Caption = "LateBy"
            Me.columnLateBy13.Caption = "LateBy"
            Me.columnLateBy12.Caption = "LateBy"
            Me.columnLateBy11.Caption = "LateBy"
            Me.columnLateBy10.Caption = "LateBy"
            Me.columnLateBy9.Caption = "LateBy"
            Me.columnLateBy8.Caption = "LateBy"
            Me.columnLateBy7.Caption = "LateBy"
            Me.columnLateBy6.Caption = "LateBy"
            Me.columnLateBy5.Caption = "LateBy"
            Me.columnLateBy4.Caption = "LateBy"
            Me.columnLateBy3.Caption = "LateBy"
            Me.columnLateBy2.Caption = "LateBy"
            Me.columnLateBy1.Caption = "LateBy"
            Me.columnEarlyBy31.Caption = "EarlyBy"
            Me.columnEarlyBy30.Caption = "EarlyBy"
            Me.columnEarlyBy29.Caption = "EarlyBy"
            Me.columnEarlyBy28.Caption = "EarlyBy"
            Me.columnEarlyBy27.Caption = "EarlyBy"
            Me.columnEarlyBy26.Caption = "EarlyBy"
            Me.columnEarlyBy25.Caption = "EarlyBy"
            Me.columnEarlyBy24.Caption = "EarlyBy"
            Me.columnEarlyBy23.Caption = "EarlyBy"
            Me.columnEarlyBy22.Caption = "EarlyBy"
            Me.columnEarlyBy21.Caption = "EarlyBy"
            Me.columnEarlyBy20.Caption = "EarlyBy"
            Me.columnEarlyBy19.Caption = "EarlyBy"
            Me.columnEarlyBy18.Caption = "EarlyBy"
            Me.columnEarlyBy17.Caption = "EarlyBy"
            Me.columnEarlyBy16.Caption = "EarlyBy"
            Me.columnEarlyBy15.Caption = "EarlyBy"
            Me.columnEarlyBy14.Caption = "EarlyBy"
            Me.columnEarlyBy13.Caption = "EarlyBy"
            Me.columnEarlyBy12.Caption = "EarlyBy"
            Me.columnEarlyBy11.Caption = "EarlyBy"
            Me.columnEarlyBy10.Caption = "EarlyBy"
            Me.columnEarlyBy9.Caption = "EarlyBy"
            Me.columnEarlyBy8.Caption = "EarlyBy"
            Me.columnEarlyBy7.Caption = "EarlyBy"
            Me.columnEarlyBy6.Caption = "EarlyBy"
            Me.columnEarlyBy5.Caption = "EarlyBy"
            Me.columnEarlyBy4.Caption = "EarlyBy"
            Me.columnEarlyBy3.Caption = "EarlyBy"
            Me.columnEarlyBy2.Caption = "EarlyBy"
            Me.columnEarlyBy1.Caption = "EarlyBy"
        End Sub
        
    End Class
    
End Class
