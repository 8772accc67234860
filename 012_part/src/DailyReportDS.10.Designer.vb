Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PeriodReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of PeriodReportRow)
        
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
            Me.columnP1Status31 = New Global.System.Data.DataColumn("P1Status31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status31)
            Me.columnP1Status30 = New Global.System.Data.DataColumn("P1Status30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status30)
            Me.columnP1Status29 = New Global.System.Data.DataColumn("P1Status29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status29)
            Me.columnP1Status28 = New Global.System.Data.DataColumn("P1Status28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status28)
            Me.columnP1Status27 = New Global.System.Data.DataColumn("P1Status27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status27)
            Me.columnP1Status26 = New Global.System.Data.DataColumn("P1Status26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status26)
            Me.columnP1Status25 = New Global.System.Data.DataColumn("P1Status25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status25)
            Me.columnP1Status24 = New Global.System.Data.DataColumn("P1Status24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status24)
            Me.columnP1Status23 = New Global.System.Data.DataColumn("P1Status23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status23)
            Me.columnP1Status22 = New Global.System.Data.DataColumn("P1Status22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status22)
            Me.columnP1Status21 = New Global.System.Data.DataColumn("P1Status21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status21)
            Me.columnP1Status20 = New Global.System.Data.DataColumn("P1Status20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status20)
            Me.columnP1Status19 = New Global.System.Data.DataColumn("P1Status19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status19)
            Me.columnP1Status18 = New Global.System.Data.DataColumn("P1Status18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status18)
            Me.columnP1Status17 = New Global.System.Data.DataColumn("P1Status17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status17)
            Me.columnP1Status16 = New Global.System.Data.DataColumn("P1Status16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status16)
            Me.columnP1Status15 = New Global.System.Data.DataColumn("P1Status15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status15)
            Me.columnP1Status14 = New Global.System.Data.DataColumn("P1Status14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status14)
            Me.columnP1Status13 = New Global.System.Data.DataColumn("P1Status13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status13)
            Me.columnP1Status12 = New Global.System.Data.DataColumn("P1Status12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status12)
            Me.columnP1Status11 = New Global.System.Data.DataColumn("P1Status11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status11)
            Me.columnP1Status10 = New Global.System.Data.DataColumn("P1Status10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status10)
            Me.columnP1Status9 = New Global.System.Data.DataColumn("P1Status9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status9)
            Me.columnP1Status8 = New Global.System.Data.DataColumn("P1Status8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status8)
            Me.columnP1Status7 = New Global.System.Data.DataColumn("P1Status7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status7)
            Me.columnP1Status6 = New Global.System.Data.DataColumn("P1Status6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status6)
            Me.columnP1Status5 = New Global.System.Data.DataColumn("P1Status5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status5)
            Me.columnP1Status4 = New Global.System.Data.DataColumn("P1Status4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status4)
            Me.columnP1Status3 = New Global.System.Data.DataColumn("P1Status3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status3)
            Me.columnP1Status2 = New Global.System.Data.DataColumn("P1Status2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status2)
            Me.columnP1Status1 = New Global.System.Data.DataColumn("P1Status1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Status1)
            Me.columnP1InTime31 = New Global.System.Data.DataColumn("P1InTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime31)
            Me.columnP1InTime30 = New Global.System.Data.DataColumn("P1InTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime30)
            Me.columnP1InTime29 = New Global.System.Data.DataColumn("P1InTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime29)
            Me.columnP1InTime28 = New Global.System.Data.DataColumn("P1InTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime28)
            Me.columnP1InTime27 = New Global.System.Data.DataColumn("P1InTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime27)
            Me.columnP1InTime26 = New Global.System.Data.DataColumn("P1InTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime26)
            Me.columnP1InTime25 = New Global.System.Data.DataColumn("P1InTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime25)
            Me.columnP1InTime24 = New Global.System.Data.DataColumn("P1InTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime24)
            Me.columnP1InTime23 = New Global.System.Data.DataColumn("P1InTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime23)
            Me.columnP1InTime22 = New Global.System.Data.DataColumn("P1InTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime22)
            Me.columnP1InTime21 = New Global.System.Data.DataColumn("P1InTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime21)
            Me.columnP1InTime20 = New Global.System.Data.DataColumn("P1InTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime20)
            Me.columnP1InTime19 = New Global.System.Data.DataColumn("P1InTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime19)
            Me.columnP1InTime18 = New Global.System.Data.DataColumn("P1InTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime18)
            Me.columnP1InTime17 = New Global.System.Data.DataColumn("P1InTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime17)
            Me.columnP1InTime16 = New Global.System.Data.DataColumn("P1InTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime16)
            Me.columnP1InTime15 = New Global.System.Data.DataColumn("P1InTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime15)
            Me.columnP1InTime14 = New Global.System.Data.DataColumn("P1InTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime14)
            Me.columnP1InTime13 = New Global.System.Data.DataColumn("P1InTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime13)
            Me.columnP1InTime12 = New Global.System.Data.DataColumn("P1InTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime12)
            Me.columnP1InTime11 = New Global.System.Data.DataColumn("P1InTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime11)
            Me.columnP1InTime10 = New Global.System.Data.DataColumn("P1InTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime10)
            Me.columnP1InTime9 = New Global.System.Data.DataColumn("P1InTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime9)
            Me.columnP1InTime8 = New Global.System.Data.DataColumn("P1InTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime8)
            Me.columnP1InTime7 = New Global.System.Data.DataColumn("P1InTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime7)
            Me.columnP1InTime6 = New Global.System.Data.DataColumn("P1InTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime6)
            Me.columnP1InTime5 = New Global.System.Data.DataColumn("P1InTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime5)
            Me.columnP1InTime4 = New Global.System.Data.DataColumn("P1InTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime4)
            Me.columnP1InTime3 = New Global.System.Data.DataColumn("P1InTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime3)
            Me.columnP1InTime2 = New Global.System.Data.DataColumn("P1InTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime2)
            Me.columnP1InTime1 = New Global.System.Data.DataColumn("P1InTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1InTime1)
            Me.columnP1OutTime31 = New Global.System.Data.DataColumn("P1OutTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime31)
            Me.columnP1OutTime30 = New Global.System.Data.DataColumn("P1OutTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime30)
            Me.columnP1OutTime29 = New Global.System.Data.DataColumn("P1OutTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime29)
            Me.columnP1OutTime28 = New Global.System.Data.DataColumn("P1OutTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime28)
            Me.columnP1OutTime27 = New Global.System.Data.DataColumn("P1OutTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime27)
            Me.columnP1OutTime26 = New Global.System.Data.DataColumn("P1OutTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime26)
            Me.columnP1OutTime25 = New Global.System.Data.DataColumn("P1OutTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime25)
            Me.columnP1OutTime24 = New Global.System.Data.DataColumn("P1OutTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime24)
            Me.columnP1OutTime23 = New Global.System.Data.DataColumn("P1OutTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime23)
            Me.columnP1OutTime22 = New Global.System.Data.DataColumn("P1OutTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime22)
            Me.columnP1OutTime21 = New Global.System.Data.DataColumn("P1OutTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime21)
            Me.columnP1OutTime20 = New Global.System.Data.DataColumn("P1OutTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime20)
            Me.columnP1OutTime19 = New Global.System.Data.DataColumn("P1OutTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime19)
            Me.columnP1OutTime18 = New Global.System.Data.DataColumn("P1OutTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime18)
            Me.columnP1OutTime17 = New Global.System.Data.DataColumn("P1OutTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime17)
            Me.columnP1OutTime16 = New Global.System.Data.DataColumn("P1OutTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime16)
            Me.columnP1OutTime15 = New Global.System.Data.DataColumn("P1OutTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime15)
            Me.columnP1OutTime14 = New Global.System.Data.DataColumn("P1OutTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime14)
            Me.columnP1OutTime13 = New Global.System.Data.DataColumn("P1OutTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime13)
            Me.columnP1OutTime12 = New Global.System.Data.DataColumn("P1OutTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime12)
            Me.columnP1OutTime11 = New Global.System.Data.DataColumn("P1OutTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime11)
            Me.columnP1OutTime10 = New Global.System.Data.DataColumn("P1OutTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime10)
            Me.columnP1OutTime9 = New Global.System.Data.DataColumn("P1OutTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime9)
            Me.columnP1OutTime8 = New Global.System.Data.DataColumn("P1OutTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime8)
            Me.columnP1OutTime7 = New Global.System.Data.DataColumn("P1OutTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime7)
            Me.columnP1OutTime6 = New Global.System.Data.DataColumn("P1OutTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime6)
            Me.columnP1OutTime5 = New Global.System.Data.DataColumn("P1OutTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime5)
            Me.columnP1OutTime4 = New Global.System.Data.DataColumn("P1OutTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime4)
            Me.columnP1OutTime3 = New Global.System.Data.DataColumn("P1OutTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime3)
            Me.columnP1OutTime2 = New Global.System.Data.DataColumn("P1OutTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime2)
            Me.columnP1OutTime1 = New Global.System.Data.DataColumn("P1OutTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1OutTime1)
            Me.columnP1Duration31 = New Global.System.Data.DataColumn("P1Duration31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration31)
            Me.columnP1Duration30 = New Global.System.Data.DataColumn("P1Duration30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration30)
            Me.columnP1Duration29 = New Global.System.Data.DataColumn("P1Duration29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration29)
            Me.columnP1Duration28 = New Global.System.Data.DataColumn("P1Duration28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration28)
            Me.columnP1Duration27 = New Global.System.Data.DataColumn("P1Duration27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration27)
            Me.columnP1Duration26 = New Global.System.Data.DataColumn("P1Duration26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration26)
            Me.columnP1Duration25 = New Global.System.Data.DataColumn("P1Duration25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration25)
            Me.columnP1Duration24 = New Global.System.Data.DataColumn("P1Duration24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration24)
            Me.columnP1Duration23 = New Global.System.Data.DataColumn("P1Duration23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration23)
            Me.columnP1Duration22 = New Global.System.Data.DataColumn("P1Duration22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration22)
            Me.columnP1Duration21 = New Global.System.Data.DataColumn("P1Duration21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration21)
            Me.columnP1Duration20 = New Global.System.Data.DataColumn("P1Duration20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration20)
            Me.columnP1Duration19 = New Global.System.Data.DataColumn("P1Duration19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration19)
            Me.columnP1Duration18 = New Global.System.Data.DataColumn("P1Duration18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration18)
            Me.columnP1Duration17 = New Global.System.Data.DataColumn("P1Duration17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration17)
            Me.columnP1Duration16 = New Global.System.Data.DataColumn("P1Duration16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration16)
            Me.columnP1Duration15 = New Global.System.Data.DataColumn("P1Duration15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration15)
            Me.columnP1Duration14 = New Global.System.Data.DataColumn("P1Duration14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration14)
            Me.columnP1Duration13 = New Global.System.Data.DataColumn("P1Duration13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration13)
            Me.columnP1Duration12 = New Global.System.Data.DataColumn("P1Duration12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration12)
            Me.columnP1Duration11 = New Global.System.Data.DataColumn("P1Duration11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration11)
            Me.columnP1Duration10 = New Global.System.Data.DataColumn("P1Duration10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration10)
            Me.columnP1Duration9 = New Global.System.Data.DataColumn("P1Duration9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration9)
            Me.columnP1Duration8 = New Global.System.Data.DataColumn("P1Duration8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration8)
            Me.columnP1Duration7 = New Global.System.Data.DataColumn("P1Duration7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration7)
            Me.columnP1Duration6 = New Global.System.Data.DataColumn("P1Duration6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration6)
            Me.columnP1Duration5 = New Global.System.Data.DataColumn("P1Duration5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration5)
            Me.columnP1Duration4 = New Global.System.Data.DataColumn("P1Duration4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration4)
            Me.columnP1Duration3 = New Global.System.Data.DataColumn("P1Duration3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration3)
            Me.columnP1Duration2 = New Global.System.Data.DataColumn("P1Duration2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration2)
            Me.columnP1Duration1 = New Global.System.Data.DataColumn("P1Duration1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP1Duration1)
            Me.columnP2Status31 = New Global.System.Data.DataColumn("P2Status31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status31)
            Me.columnP2Status30 = New Global.System.Data.DataColumn("P2Status30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status30)
            Me.columnP2Status29 = New Global.System.Data.DataColumn("P2Status29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status29)
            Me.columnP2Status28 = New Global.System.Data.DataColumn("P2Status28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status28)
            Me.columnP2Status27 = New Global.System.Data.DataColumn("P2Status27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status27)
            Me.columnP2Status26 = New Global.System.Data.DataColumn("P2Status26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status26)
            Me.columnP2Status25 = New Global.System.Data.DataColumn("P2Status25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status25)
            Me.columnP2Status24 = New Global.System.Data.DataColumn("P2Status24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status24)
            Me.columnP2Status23 = New Global.System.Data.DataColumn("P2Status23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status23)
            Me.columnP2Status22 = New Global.System.Data.DataColumn("P2Status22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status22)
            Me.columnP2Status21 = New Global.System.Data.DataColumn("P2Status21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status21)
            Me.columnP2Status20 = New Global.System.Data.DataColumn("P2Status20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status20)
            Me.columnP2Status19 = New Global.System.Data.DataColumn("P2Status19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status19)
            Me.columnP2Status18 = New Global.System.Data.DataColumn("P2Status18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status18)
            Me.columnP2Status17 = New Global.System.Data.DataColumn("P2Status17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status17)
            Me.columnP2Status16 = New Global.System.Data.DataColumn("P2Status16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status16)
            Me.columnP2Status15 = New Global.System.Data.DataColumn("P2Status15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status15)
            Me.columnP2Status14 = New Global.System.Data.DataColumn("P2Status14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status14)
            Me.columnP2Status13 = New Global.System.Data.DataColumn("P2Status13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status13)
            Me.columnP2Status12 = New Global.System.Data.DataColumn("P2Status12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status12)
            Me.columnP2Status11 = New Global.System.Data.DataColumn("P2Status11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status11)
            Me.columnP2Status10 = New Global.System.Data.DataColumn("P2Status10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status10)
            Me.columnP2Status9 = New Global.System.Data.DataColumn("P2Status9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status9)
            Me.columnP2Status8 = New Global.System.Data.DataColumn("P2Status8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status8)
            Me.columnP2Status7 = New Global.System.Data.DataColumn("P2Status7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status7)
            Me.columnP2Status6 = New Global.System.Data.DataColumn("P2Status6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status6)
            Me.columnP2Status5 = New Global.System.Data.DataColumn("P2Status5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status5)
            Me.columnP2Status4 = New Global.System.Data.DataColumn("P2Status4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status4)
            Me.columnP2Status3 = New Global.System.Data.DataColumn("P2Status3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status3)
            Me.columnP2Status2 = New Global.System.Data.DataColumn("P2Status2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status2)
            Me.columnP2Status1 = New Global.System.Data.DataColumn("P2Status1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Status1)
            Me.columnP2InTime31 = New Global.System.Data.DataColumn("P2InTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime31)
            Me.columnP2InTime30 = New Global.System.Data.DataColumn("P2InTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime30)
            Me.columnP2InTime29 = New Global.System.Data.DataColumn("P2InTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime29)
            Me.columnP2InTime28 = New Global.System.Data.DataColumn("P2InTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime28)
            Me.columnP2InTime27 = New Global.System.Data.DataColumn("P2InTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime27)
            Me.columnP2InTime26 = New Global.System.Data.DataColumn("P2InTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime26)
            Me.columnP2InTime25 = New Global.System.Data.DataColumn("P2InTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime25)
            Me.columnP2InTime24 = New Global.System.Data.DataColumn("P2InTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime24)
            Me.columnP2InTime23 = New Global.System.Data.DataColumn("P2InTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime23)
            Me.columnP2InTime22 = New Global.System.Data.DataColumn("P2InTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime22)
            Me.columnP2InTime21 = New Global.System.Data.DataColumn("P2InTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime21)
            Me.columnP2InTime20 = New Global.System.Data.DataColumn("P2InTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime20)
            Me.columnP2InTime19 = New Global.System.Data.DataColumn("P2InTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime19)
            Me.columnP2InTime18 = New Global.System.Data.DataColumn("P2InTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime18)
            Me.columnP2InTime17 = New Global.System.Data.DataColumn("P2InTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime17)
            Me.columnP2InTime16 = New Global.System.Data.DataColumn("P2InTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime16)
            Me.columnP2InTime15 = New Global.System.Data.DataColumn("P2InTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime15)
            Me.columnP2InTime14 = New Global.System.Data.DataColumn("P2InTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime14)
            Me.columnP2InTime13 = New Global.System.Data.DataColumn("P2InTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime13)
            Me.columnP2InTime12 = New Global.System.Data.DataColumn("P2InTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime12)
            Me.columnP2InTime11 = New Global.System.Data.DataColumn("P2InTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime11)
            Me.columnP2InTime10 = New Global.System.Data.DataColumn("P2InTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime10)
            Me.columnP2InTime9 = New Global.System.Data.DataColumn("P2InTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime9)
            Me.columnP2InTime8 = New Global.System.Data.DataColumn("P2InTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime8)
            Me.columnP2InTime7 = New Global.System.Data.DataColumn("P2InTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime7)
            Me.columnP2InTime6 = New Global.System.Data.DataColumn("P2InTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime6)
            Me.columnP2InTime5 = New Global.System.Data.DataColumn("P2InTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime5)
            Me.columnP2InTime4 = New Global.System.Data.DataColumn("P2InTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime4)
            Me.columnP2InTime3 = New Global.System.Data.DataColumn("P2InTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime3)
            Me.columnP2InTime2 = New Global.System.Data.DataColumn("P2InTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime2)
            Me.columnP2InTime1 = New Global.System.Data.DataColumn("P2InTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2InTime1)
            Me.columnP2OutTime31 = New Global.System.Data.DataColumn("P2OutTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime31)
            Me.columnP2OutTime30 = New Global.System.Data.DataColumn("P2OutTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime30)
            Me.columnP2OutTime29 = New Global.System.Data.DataColumn("P2OutTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime29)
            Me.columnP2OutTime28 = New Global.System.Data.DataColumn("P2OutTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime28)
            Me.columnP2OutTime27 = New Global.System.Data.DataColumn("P2OutTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime27)
            Me.columnP2OutTime26 = New Global.System.Data.DataColumn("P2OutTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime26)
            Me.columnP2OutTime25 = New Global.System.Data.DataColumn("P2OutTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime25)
            Me.columnP2OutTime24 = New Global.System.Data.DataColumn("P2OutTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime24)
            Me.columnP2OutTime23 = New Global.System.Data.DataColumn("P2OutTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime23)
            Me.columnP2OutTime22 = New Global.System.Data.DataColumn("P2OutTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime22)
            Me.columnP2OutTime21 = New Global.System.Data.DataColumn("P2OutTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime21)
            Me.columnP2OutTime20 = New Global.System.Data.DataColumn("P2OutTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime20)
            Me.columnP2OutTime19 = New Global.System.Data.DataColumn("P2OutTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime19)
            Me.columnP2OutTime18 = New Global.System.Data.DataColumn("P2OutTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime18)
            Me.columnP2OutTime17 = New Global.System.Data.DataColumn("P2OutTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime17)
            Me.columnP2OutTime16 = New Global.System.Data.DataColumn("P2OutTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime16)
            Me.columnP2OutTime15 = New Global.System.Data.DataColumn("P2OutTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime15)
            Me.columnP2OutTime14 = New Global.System.Data.DataColumn("P2OutTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime14)
            Me.columnP2OutTime13 = New Global.System.Data.DataColumn("P2OutTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime13)
            Me.columnP2OutTime12 = New Global.System.Data.DataColumn("P2OutTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime12)
            Me.columnP2OutTime11 = New Global.System.Data.DataColumn("P2OutTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime11)
            Me.columnP2OutTime10 = New Global.System.Data.DataColumn("P2OutTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime10)
            Me.columnP2OutTime9 = New Global.System.Data.DataColumn("P2OutTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime9)
            Me.columnP2OutTime8 = New Global.System.Data.DataColumn("P2OutTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime8)
            Me.columnP2OutTime7 = New Global.System.Data.DataColumn("P2OutTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime7)
            Me.columnP2OutTime6 = New Global.System.Data.DataColumn("P2OutTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime6)
            Me.columnP2OutTime5 = New Global.System.Data.DataColumn("P2OutTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime5)
            Me.columnP2OutTime4 = New Global.System.Data.DataColumn("P2OutTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime4)
            Me.columnP2OutTime3 = New Global.System.Data.DataColumn("P2OutTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime3)
            Me.columnP2OutTime2 = New Global.System.Data.DataColumn("P2OutTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime2)
            Me.columnP2OutTime1 = New Global.System.Data.DataColumn("P2OutTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2OutTime1)
            Me.columnP2Duration31 = New Global.System.Data.DataColumn("P2Duration31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration31)
            Me.columnP2Duration30 = New Global.System.Data.DataColumn("P2Duration30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration30)
            Me.columnP2Duration29 = New Global.System.Data.DataColumn("P2Duration29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration29)
            Me.columnP2Duration28 = New Global.System.Data.DataColumn("P2Duration28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration28)
            Me.columnP2Duration27 = New Global.System.Data.DataColumn("P2Duration27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration27)
            Me.columnP2Duration26 = New Global.System.Data.DataColumn("P2Duration26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration26)
            Me.columnP2Duration25 = New Global.System.Data.DataColumn("P2Duration25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration25)
            Me.columnP2Duration24 = New Global.System.Data.DataColumn("P2Duration24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration24)
            Me.columnP2Duration23 = New Global.System.Data.DataColumn("P2Duration23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration23)
            Me.columnP2Duration22 = New Global.System.Data.DataColumn("P2Duration22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration22)
            Me.columnP2Duration21 = New Global.System.Data.DataColumn("P2Duration21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration21)
            Me.columnP2Duration20 = New Global.System.Data.DataColumn("P2Duration20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration20)
            Me.columnP2Duration19 = New Global.System.Data.DataColumn("P2Duration19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration19)
            Me.columnP2Duration18 = New Global.System.Data.DataColumn("P2Duration18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration18)
            Me.columnP2Duration17 = New Global.System.Data.DataColumn("P2Duration17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration17)
            Me.columnP2Duration16 = New Global.System.Data.DataColumn("P2Duration16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration16)
            Me.columnP2Duration15 = New Global.System.Data.DataColumn("P2Duration15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration15)
            Me.columnP2Duration14 = New Global.System.Data.DataColumn("P2Duration14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration14)
            Me.columnP2Duration13 = New Global.System.Data.DataColumn("P2Duration13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration13)
            Me.columnP2Duration12 = New Global.System.Data.DataColumn("P2Duration12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration12)
            Me.columnP2Duration11 = New Global.System.Data.DataColumn("P2Duration11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration11)
            Me.columnP2Duration10 = New Global.System.Data.DataColumn("P2Duration10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration10)
            Me.columnP2Duration9 = New Global.System.Data.DataColumn("P2Duration9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration9)
            Me.columnP2Duration8 = New Global.System.Data.DataColumn("P2Duration8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration8)
            Me.columnP2Duration7 = New Global.System.Data.DataColumn("P2Duration7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration7)
            Me.columnP2Duration6 = New Global.System.Data.DataColumn("P2Duration6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration6)
            Me.columnP2Duration5 = New Global.System.Data.DataColumn("P2Duration5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration5)
            Me.columnP2Duration4 = New Global.System.Data.DataColumn("P2Duration4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration4)
            Me.columnP2Duration3 = New Global.System.Data.DataColumn("P2Duration3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration3)
            Me.columnP2Duration2 = New Global.System.Data.DataColumn("P2Duration2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration2)
            Me.columnP2Duration1 = New Global.System.Data.DataColumn("P2Duration1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP2Duration1)
            Me.columnP3Status31 = New Global.System.Data.DataColumn("P3Status31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status31)
            Me.columnP3Status30 = New Global.System.Data.DataColumn("P3Status30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status30)
            Me.columnP3Status29 = New Global.System.Data.DataColumn("P3Status29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status29)
            Me.columnP3Status28 = New Global.System.Data.DataColumn("P3Status28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status28)
            Me.columnP3Status27 = New Global.System.Data.DataColumn("P3Status27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status27)
            Me.columnP3Status26 = New Global.System.Data.DataColumn("P3Status26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status26)
            Me.columnP3Status25 = New Global.System.Data.DataColumn("P3Status25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status25)
            Me.columnP3Status24 = New Global.System.Data.DataColumn("P3Status24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status24)
            Me.columnP3Status23 = New Global.System.Data.DataColumn("P3Status23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status23)
            Me.columnP3Status22 = New Global.System.Data.DataColumn("P3Status22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status22)
            Me.columnP3Status21 = New Global.System.Data.DataColumn("P3Status21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status21)
            Me.columnP3Status20 = New Global.System.Data.DataColumn("P3Status20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status20)
            Me.columnP3Status19 = New Global.System.Data.DataColumn("P3Status19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status19)
            Me.columnP3Status18 = New Global.System.Data.DataColumn("P3Status18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status18)
            Me.columnP3Status17 = New Global.System.Data.DataColumn("P3Status17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status17)
            Me.columnP3Status16 = New Global.System.Data.DataColumn("P3Status16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status16)
            Me.columnP3Status15 = New Global.System.Data.DataColumn("P3Status15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status15)
            Me.columnP3Status14 = New Global.System.Data.DataColumn("P3Status14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status14)
            Me.columnP3Status13 = New Global.System.Data.DataColumn("P3Status13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status13)
            Me.columnP3Status12 = New Global.System.Data.DataColumn("P3Status12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status12)
            Me.columnP3Status11 = New Global.System.Data.DataColumn("P3Status11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status11)
            Me.columnP3Status10 = New Global.System.Data.DataColumn("P3Status10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status10)
            Me.columnP3Status9 = New Global.System.Data.DataColumn("P3Status9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status9)
            Me.columnP3Status8 = New Global.System.Data.DataColumn("P3Status8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status8)
            Me.columnP3Status7 = New Global.System.Data.DataColumn("P3Status7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status7)
            Me.columnP3Status6 = New Global.System.Data.DataColumn("P3Status6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status6)
            Me.columnP3Status5 = New Global.System.Data.DataColumn("P3Status5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status5)
            Me.columnP3Status4 = New Global.System.Data.DataColumn("P3Status4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status4)
            Me.columnP3Status3 = New Global.System.Data.DataColumn("P3Status3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status3)
            Me.columnP3Status2 = New Global.System.Data.DataColumn("P3Status2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status2)
            Me.columnP3Status1 = New Global.System.Data.DataColumn("P3Status1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Status1)
            Me.columnP3InTime31 = New Global.System.Data.DataColumn("P3InTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime31)
            Me.columnP3InTime30 = New Global.System.Data.DataColumn("P3InTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime30)
            Me.columnP3InTime29 = New Global.System.Data.DataColumn("P3InTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime29)
            Me.columnP3InTime28 = New Global.System.Data.DataColumn("P3InTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime28)
            Me.columnP3InTime27 = New Global.System.Data.DataColumn("P3InTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime27)
            Me.columnP3InTime26 = New Global.System.Data.DataColumn("P3InTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime26)
            Me.columnP3InTime25 = New Global.System.Data.DataColumn("P3InTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime25)
            Me.columnP3InTime24 = New Global.System.Data.DataColumn("P3InTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime24)
            Me.columnP3InTime23 = New Global.System.Data.DataColumn("P3InTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime23)
            Me.columnP3InTime22 = New Global.System.Data.DataColumn("P3InTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime22)
            Me.columnP3InTime21 = New Global.System.Data.DataColumn("P3InTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime21)
            Me.columnP3InTime20 = New Global.System.Data.DataColumn("P3InTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime20)
            Me.columnP3InTime19 = New Global.System.Data.DataColumn("P3InTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime19)
            Me.columnP3InTime18 = New Global.System.Data.DataColumn("P3InTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime18)
            Me.columnP3InTime17 = New Global.System.Data.DataColumn("P3InTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime17)
            Me.columnP3InTime16 = New Global.System.Data.DataColumn("P3InTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime16)
            Me.columnP3InTime15 = New Global.System.Data.DataColumn("P3InTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime15)
            Me.columnP3InTime14 = New Global.System.Data.DataColumn("P3InTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime14)
            Me.columnP3InTime13 = New Global.System.Data.DataColumn("P3InTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime13)
            Me.columnP3InTime12 = New Global.System.Data.DataColumn("P3InTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime12)
            Me.columnP3InTime11 = New Global.System.Data.DataColumn("P3InTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime11)
            Me.columnP3InTime10 = New Global.System.Data.DataColumn("P3InTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime10)
            Me.columnP3InTime9 = New Global.System.Data.DataColumn("P3InTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime9)
            Me.columnP3InTime8 = New Global.System.Data.DataColumn("P3InTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime8)
            Me.columnP3InTime7 = New Global.System.Data.DataColumn("P3InTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime7)
            Me.columnP3InTime6 = New Global.System.Data.DataColumn("P3InTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime6)
            Me.columnP3InTime5 = New Global.System.Data.DataColumn("P3InTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime5)
            Me.columnP3InTime4 = New Global.System.Data.DataColumn("P3InTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime4)
            Me.columnP3InTime3 = New Global.System.Data.DataColumn("P3InTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime3)
            Me.columnP3InTime2 = New Global.System.Data.DataColumn("P3InTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime2)
            Me.columnP3InTime1 = New Global.System.Data.DataColumn("P3InTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3InTime1)
            Me.columnP3OutTime31 = New Global.System.Data.DataColumn("P3OutTime31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime31)
            Me.columnP3OutTime30 = New Global.System.Data.DataColumn("P3OutTime30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime30)
            Me.columnP3OutTime29 = New Global.System.Data.DataColumn("P3OutTime29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime29)
            Me.columnP3OutTime28 = New Global.System.Data.DataColumn("P3OutTime28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime28)
            Me.columnP3OutTime27 = New Global.System.Data.DataColumn("P3OutTime27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime27)
            Me.columnP3OutTime26 = New Global.System.Data.DataColumn("P3OutTime26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime26)
            Me.columnP3OutTime25 = New Global.System.Data.DataColumn("P3OutTime25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime25)
            Me.columnP3OutTime24 = New Global.System.Data.DataColumn("P3OutTime24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime24)
            Me.columnP3OutTime23 = New Global.System.Data.DataColumn("P3OutTime23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime23)
            Me.columnP3OutTime22 = New Global.System.Data.DataColumn("P3OutTime22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime22)
            Me.columnP3OutTime21 = New Global.System.Data.DataColumn("P3OutTime21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime21)
            Me.columnP3OutTime20 = New Global.System.Data.DataColumn("P3OutTime20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime20)
            Me.columnP3OutTime19 = New Global.System.Data.DataColumn("P3OutTime19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime19)
            Me.columnP3OutTime18 = New Global.System.Data.DataColumn("P3OutTime18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime18)
            Me.columnP3OutTime17 = New Global.System.Data.DataColumn("P3OutTime17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime17)
            Me.columnP3OutTime16 = New Global.System.Data.DataColumn("P3OutTime16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime16)
            Me.columnP3OutTime15 = New Global.System.Data.DataColumn("P3OutTime15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime15)
            Me.columnP3OutTime14 = New Global.System.Data.DataColumn("P3OutTime14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime14)
            Me.columnP3OutTime13 = New Global.System.Data.DataColumn("P3OutTime13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime13)
            Me.columnP3OutTime12 = New Global.System.Data.DataColumn("P3OutTime12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime12)
            Me.columnP3OutTime11 = New Global.System.Data.DataColumn("P3OutTime11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime11)
            Me.columnP3OutTime10 = New Global.System.Data.DataColumn("P3OutTime10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime10)
            Me.columnP3OutTime9 = New Global.System.Data.DataColumn("P3OutTime9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime9)
            Me.columnP3OutTime8 = New Global.System.Data.DataColumn("P3OutTime8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime8)
            Me.columnP3OutTime7 = New Global.System.Data.DataColumn("P3OutTime7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime7)
            Me.columnP3OutTime6 = New Global.System.Data.DataColumn("P3OutTime6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime6)
            Me.columnP3OutTime5 = New Global.System.Data.DataColumn("P3OutTime5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime5)
            Me.columnP3OutTime4 = New Global.System.Data.DataColumn("P3OutTime4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime4)
            Me.columnP3OutTime3 = New Global.System.Data.DataColumn("P3OutTime3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime3)
            Me.columnP3OutTime2 = New Global.System.Data.DataColumn("P3OutTime2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime2)
            Me.columnP3OutTime1 = New Global.System.Data.DataColumn("P3OutTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3OutTime1)
            Me.columnP3Duration31 = New Global.System.Data.DataColumn("P3Duration31", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration31)
            Me.columnP3Duration30 = New Global.System.Data.DataColumn("P3Duration30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration30)
            Me.columnP3Duration29 = New Global.System.Data.DataColumn("P3Duration29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration29)
            Me.columnP3Duration28 = New Global.System.Data.DataColumn("P3Duration28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration28)
            Me.columnP3Duration27 = New Global.System.Data.DataColumn("P3Duration27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration27)
            Me.columnP3Duration26 = New Global.System.Data.DataColumn("P3Duration26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration26)
            Me.columnP3Duration25 = New Global.System.Data.DataColumn("P3Duration25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration25)
            Me.columnP3Duration24 = New Global.System.Data.DataColumn("P3Duration24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration24)
            Me.columnP3Duration23 = New Global.System.Data.DataColumn("P3Duration23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration23)
            Me.columnP3Duration22 = New Global.System.Data.DataColumn("P3Duration22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration22)
            Me.columnP3Duration21 = New Global.System.Data.DataColumn("P3Duration21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration21)
            Me.columnP3Duration20 = New Global.System.Data.DataColumn("P3Duration20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration20)
            Me.columnP3Duration19 = New Global.System.Data.DataColumn("P3Duration19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration19)
            Me.columnP3Duration18 = New Global.System.Data.DataColumn("P3Duration18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration18)
            Me.columnP3Duration17 = New Global.System.Data.DataColumn("P3Duration17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration17)
            Me.columnP3Duration16 = New Global.System.Data.DataColumn("P3Duration16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration16)
            Me.columnP3Duration15 = New Global.System.Data.DataColumn("P3Duration15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration15)
            Me.columnP3Duration14 = New Global.System.Data.DataColumn("P3Duration14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration14)
            Me.columnP3Duration13 = New Global.System.Data.DataColumn("P3Duration13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration13)
            Me.columnP3Duration12 = New Global.System.Data.DataColumn("P3Duration12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration12)
            Me.columnP3Duration11 = New Global.System.Data.DataColumn("P3Duration11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration11)
            Me.columnP3Duration10 = New Global.System.Data.DataColumn("P3Duration10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration10)
            Me.columnP3Duration9 = New Global.System.Data.DataColumn("P3Duration9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration9)
            Me.columnP3Duration8 = New Global.System.Data.DataColumn("P3Duration8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration8)
            Me.columnP3Duration7 = New Global.System.Data.DataColumn("P3Duration7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration7)
            Me.columnP3Duration6 = New Global.System.Data.DataColumn("P3Duration6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration6)
            Me.columnP3Duration5 = New Global.System.Data.DataColumn("P3Duration5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration5)
            Me.columnP3Duration4 = New Global.System.Data.DataColumn("P3Duration4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration4)
            Me.columnP3Duration3 = New Global.System.Data.DataColumn("P3Duration3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration3)
            Me.columnP3Duration2 = New Global.System.Data.DataColumn("P3Duration2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration2)
            Me.columnP3Duration1 = New Global.System.Data.DataColumn("P3Duration1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP3Duration1)
            Me.columnSummary = New Global.System.Data.DataColumn("Summary", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSummary)
            Me.columnP1Status31.Caption = "P1Status"
            Me.columnP1Status30.Caption = "P1Status"
            Me.columnP1Status29.Caption = "P1Status"
            Me.columnP1Status28.Caption = "P1Status"
            Me.columnP1Status27.Caption = "P1Status"
            Me.columnP1Status26.Caption = "P1Status"
            Me.columnP1Status25.Caption = "P1Status"
            Me.columnP1Status24.Caption = "P1Status"
            Me.columnP1Status23.Caption = "P1Status"
            Me.columnP1Status22.Caption = "P1Status"
            Me.columnP1Status21.Caption = "P1Status"
            Me.columnP1Status20.Caption = "P1Status"
            Me.columnP1Status19.Caption = "P1Status"
            Me.columnP1Status18.Caption = "P1Status"
            Me.columnP1Status17.Caption = "P1Status"
            Me.columnP1Status16.Caption = "P1Status"
            Me.columnP1Status15.Caption = "P1Status"
            Me.columnP1Status14.Caption = "P1Status"
            Me.columnP1Status13.Caption = "P1Status"
            Me.columnP1Status12.Caption = "P1Status"
            Me.columnP1Status11.Caption = "P1Status"
            Me.columnP1Status10.Caption = "P1Status"
            Me.columnP1Status9.Caption = "P1Status"
            Me.columnP1Status8.Caption = "P1Status"
            Me.columnP1Status7.Caption = "P1Status"
            Me.columnP1Status6.Caption = "P1Status"
            Me.columnP1Status5.Caption = "P1Status"
            Me.columnP1Status4.Caption = "P1Status"
            Me.columnP1Status3.Caption = "P1Status"
            Me.columnP1Status2.Caption = "P1Status"
            Me.columnP1Status1.Caption = "P1Status"
            Me.columnP1InTime31.Caption = "P1InTime"
            Me.columnP1InTime30.Caption = "P1InTime"
            Me.columnP1InTime29.Caption = "P1InTime"
            Me.columnP1InTime28.Caption = "P1InTime"
            Me.columnP1InTime27.Caption = "P1InTime"
            Me.columnP1InTime26.Caption = "P1InTime"
            Me.columnP1InTime25.Caption = "P1InTime"
            Me.columnP1InTime24.Caption = "P1InTime"
            Me.columnP1InTime23.Caption = "P1InTime"
            Me.columnP1InTime22.Caption = "P1InTime"
            Me.columnP1InTime21.Caption = "P1InTime"
            Me.columnP1InTime20.Caption = "P1InTime"
            Me.columnP1InTime19.Caption = "P1InTime"
            Me.columnP1InTime18.Caption = "P1InTime"
            Me.columnP1InTime17.Caption = "P1InTime"
            Me.columnP1InTime16.Caption = "P1InTime"
            Me.columnP1InTime15.Caption = "P1InTime"
            Me.columnP1InTime14.Caption = "P1InTime"
            Me.columnP1InTime13.Caption = "P1InTime"
            Me.columnP1InTime12.Caption = "P1InTime"
            Me.columnP1InTime11.Caption = "P1InTime"
            Me.columnP1InTime10.Caption = "P1InTime"
            Me.columnP1InTime9.Caption = "P1InTime"
            Me.columnP1InTime8.Caption = "P1InTime"
            Me.columnP1InTime7.Caption = "P1InTime"
            Me.columnP1InTime6.Caption = "P1InTime"
            Me.columnP1InTime5.Caption = "P1InTime"
            Me.columnP1InTime4.Caption = "P1InTime"
            Me.columnP1InTime3.Caption = "P1InTime"
            Me.columnP1InTime2.Caption = "P1InTime"
            Me.columnP1InTime1.Caption = "P1InTime"
            Me.columnP1OutTime31.Caption = "P1OutTime"
            Me.columnP1OutTime30.Caption = "P1OutTime"
            Me.columnP1OutTime29.Caption = "P1OutTime"
            Me.columnP1OutTime28.Caption = "P1OutTime"
            Me.columnP1OutTime27.Caption = "P1OutTime"
            Me.columnP1OutTime26.Caption = "P1OutTime"
            Me.columnP1OutTime25.Caption = "P1OutTime"
            Me.columnP1OutTime24.Caption = "P1OutTime"
            Me.columnP1OutTime23.Caption = "P1OutTime"
            Me.columnP1OutTime22.Caption = "P1OutTime"
            Me.columnP1OutTime21.Caption = "P1OutTime"
            Me.columnP1OutTime20.Caption = "P1OutTime"
            Me.columnP1OutTime19.Caption = "P1OutTime"
            Me.columnP1OutTime18.Caption = "P1OutTime"
            Me.columnP1OutTime17.Caption = "P1OutTime"
            Me.columnP1OutTime16.Caption = "P1OutTime"
            Me.columnP1OutTime15.Caption = "P1OutTime"
            Me.columnP1OutTime14.Caption = "P1OutTime"
            Me.columnP1OutTime13.Caption = "P1OutTime"
            Me.columnP1OutTime12.Caption = "P1OutTime"
            Me.columnP1OutTime11.Caption = "P1OutTime"
            Me.columnP1OutTime10.Caption = "P1OutTime"
            Me.columnP1OutTime9.Caption = "P1OutTime"
            Me.columnP1OutTime8.Caption = "P1OutTime"
            Me.columnP1OutTime7.Caption = "P1OutTime"
            Me.columnP1OutTime6.Caption = "P1OutTime"
            Me.columnP1OutTime5.Caption = "P1OutTime"
            Me.columnP1OutTime4.Caption = "P1OutTime"
            Me.columnP1OutTime3.Caption = "P1OutTime"
            Me.columnP1OutTime2.Caption = "P1OutTime"
            Me.columnP1OutTime1.Caption = "P1OutTime"
            Me.columnP1Duration31.Caption = "P1Duration"
            Me.columnP1Duration30.Caption = "P1Duration"
            Me.columnP1Duration29.Caption = "P1Duration"
            Me.columnP1Duration28.Caption = "P1Duration"
            Me.columnP1Duration27.Caption = "P1Duration"
            Me.columnP1Duration26.Caption = "P1Duration"
            Me.columnP1Duration25.Caption = "P1Duration"
            Me.columnP1Duration24.Caption = "P1Duration"
            Me.columnP1Duration23.Caption = "P1Duration"
            Me.columnP1Duration22.Caption = "P1Duration"
            Me.columnP1Duration21.Caption = "P1Duration"
            Me.columnP1Duration20.Caption = "P1Duration"
            Me.columnP1Duration19.Caption = "P1Duration"
            Me.columnP1Duration18.Caption = "P1Duration"
            Me.columnP1Duration17.Caption = "P1Duration"
            Me.columnP1Duration16.Caption = "P1Duration"
            Me.columnP1Duration15.Caption = "P1Duration"
            Me.columnP1Duration14.Caption = "P1Duration"
            Me.columnP1Duration13.Caption = "P1Duration"
            Me.columnP1Duration12.Caption = "P1Duration"
            Me.columnP1Duration11.Caption = "P1Duration"
            Me.columnP1Duration10.Caption = "P1Duration"
            Me.columnP1Duration9.Caption = "P1Duration"
            Me.columnP1Duration8.Caption = "P1Duration"
            Me.columnP1Duration7.Caption = "P1Duration"
            Me.columnP1Duration6.Caption = "P1Duration"
            Me.columnP1Duration5.Caption = "P1Duration"
            Me.columnP1Duration4.Caption = "P1Duration"
            Me.columnP1Duration3.Caption = "P1Duration"
            Me.columnP1Duration2.Caption = "P1Duration"
            Me.columnP1Duration1.Caption = "P1Duration"
            Me.columnP2Status31.Caption = "P2Status"
            Me.columnP2Status30.Caption = "P2Status"
            Me.columnP2Status29.Caption = "P2Status"
            Me.columnP2Status28.Caption = "P2Status"
            Me.columnP2Status27.Caption = "P2Status"
            Me.columnP2Status26.Caption = "P2Status"
            Me.columnP2Status25.Caption = "P2Status"
            Me.columnP2Status24.Caption = "P2Status"
            Me.columnP2Status23.Caption = "P2Status"
            Me.columnP2Status22.Caption = "P2Status"
            Me.columnP2Status21.Caption = "P2Status"
            Me.columnP2Status20.Caption = "P2Status"
            Me.columnP2Status19.Caption = "P2Status"
            Me.columnP2Status18.Caption = "P2Status"
            Me.columnP2Status17.Caption = "P2Status"
            Me.columnP2Status16.Caption = "P2Status"
            Me.columnP2Status15.Caption = "P2Status"
            Me.columnP2Status14.Caption = "P2Status"
            Me.columnP2Status13.Caption = "P2Status"
            Me.columnP2Status12.Caption = "P2Status"
            Me.columnP2Status11.Caption = "P2Status"
            Me.columnP2Status10.Caption = "P2Status"
            Me.columnP2Status9.Caption = "P2Status"
            Me.columnP2Status8.Caption = "P2Status"
            Me.columnP2Status7.Caption = "P2Status"
            Me.columnP2Status6.Caption = "P2Status"
            Me.columnP2Status5.Caption = "P2Status"
            Me.columnP2Status4.Caption = "P2Status"
            Me.columnP2Status3.Caption = "P2Status"
            Me.columnP2Status2.Caption = "P2Status"
            Me.columnP2Status1.Caption = "P2Status"
            Me.columnP2InTime31.Caption = "P2InTime"
            Me.columnP2InTime30.Caption = "P2InTime"
            Me.columnP2InTime29.Caption = "P2InTime"
            Me.columnP2InTime28.Caption = "P2InTime"
            Me.columnP2InTime27.Caption = "P2InTime"
            Me.columnP2InTime26.Caption = "P2InTime"
            Me.columnP2InTime25.Caption = "P2InTime"
            Me.columnP2InTime24.Caption = "P2InTime"
            Me.columnP2InTime23.Caption = "P2InTime"
            Me.columnP2InTime22.Caption = "P2InTime"
            Me.columnP2InTime21.Caption = "P2InTime"
            Me.columnP2InTime20.Caption = "P2InTime"
            Me.columnP2InTime19.Caption = "P2InTime"
            Me.columnP2InTime18.Caption = "P2InTime"
            Me.columnP2InTime17.Caption = "P2InTime"
            Me.columnP2InTime16.Caption = "P2InTime"
            Me.columnP2InTime15.Caption = "P2InTime"
            Me.columnP2InTime14.Caption = "P2InTime"
            Me.columnP2InTime13.Caption = "P2InTime"
            Me.columnP2InTime12.Caption = "P2InTime"
            Me.columnP2InTime11.Caption = "P2InTime"
            Me.columnP2InTime10.Caption = "P2InTime"
            Me.columnP2InTime9.Caption = "P2InTime"
            Me.columnP2InTime8.Caption = "P2InTime"
            Me.columnP2InTime7.Caption = "P2InTime"
            Me.columnP2InTime6.Caption = "P2InTime"
            Me.columnP2InTime5.Caption = "P2InTime"
            Me.columnP2InTime4.Caption = "P2InTime"
            Me.columnP2InTime3.Caption = "P2InTime"
            Me.columnP2InTime2.Caption = "P2InTime"
            Me.columnP2InTime1.Caption = "P2InTime"
            Me.columnP2OutTime31.Caption = "P2OutTime"
            Me.columnP2OutTime30.Caption = "P2OutTime"
            Me.columnP2OutTime29.Caption = "P2OutTime"
            Me.columnP2OutTime28.Caption = "P2OutTime"
            Me.columnP2OutTime27.Caption = "P2OutTime"
            Me.columnP2OutTime26.Caption = "P2OutTime"
            Me.columnP2OutTime25.Caption = "P2OutTime"
            Me.columnP2OutTime24.Caption = "P2OutTime"
            Me.columnP2OutTime23.Caption = "P2OutTime"
            Me.columnP2OutTime22.Caption = "P2OutTime"
            Me.columnP2OutTime21.Caption = "P2OutTime"
            Me.columnP2OutTime20.Caption = "P2OutTime"
            Me.columnP2OutTime19.Caption = "P2OutTime"
            Me.columnP2OutTime18.Caption = "P2OutTime"
            Me.columnP2OutTime17.Caption = "P2OutTime"
            Me.columnP2OutTime16.Caption = "P2OutTime"
            Me.columnP2OutTime15.Caption = "P2OutTime"
            Me.columnP2OutTime14.Caption = "P2OutTime"
            Me.columnP2OutTime13.Caption = "P2OutTime"
            Me.columnP2OutTime12.Caption = "P2OutTime"
            Me.columnP2OutTime11.Caption = "P2OutTime"
            Me.columnP2OutTime10.Caption = "P2OutTime"
            Me.columnP2OutTime9.Caption = "P2OutTime"
            Me.columnP2OutTime8.Caption = "P2OutTime"
            Me.columnP2OutTime7.Caption = "P2OutTime"
            Me.columnP2OutTime6.Caption = "P2OutTime"
            Me.columnP2OutTime5.Caption = "P2OutTime"
            Me.columnP2OutTime4.Caption = "P2OutTime"
            Me.columnP2OutTime3.Caption = "P2OutTime"
            Me.columnP2OutTime2.Caption = "P2OutTime"
            Me.columnP2OutTime1.Caption = "P2OutTime"
            Me.columnP2Duration31.Caption = "P2Duration"
            Me.columnP2Duration30.Caption = "P2Duration"
            Me.columnP2Duration29.Caption = "P2Duration"
            Me.columnP2Duration28.Caption = "P2Duration"
            Me.columnP2Duration27.Caption = "P2Duration"
            Me.columnP2Duration26.Caption = "P2Duration"
            Me.columnP2Duration25.Caption = "P2Duration"
            Me.columnP2Duration24.Caption = "P2Duration"
            Me.columnP2Duration23.Caption = "P2Duration"
            Me.columnP2Duration22.Caption = "P2Duration"
            Me.columnP2Duration21.Caption = "P2Duration"
            Me.columnP2Duration20.Caption = "P2Duration"
            Me.columnP2Duration19.Caption = "P2Duration"
            Me.columnP2Duration18.Caption = "P2Duration"
            Me.columnP2Duration17.Caption = "P2Duration"
            Me.columnP2Duration16.Caption = "P2Duration"
            Me.columnP2Duration15.Caption = "P2Duration"
            Me.columnP2Duration14.Caption = "P2Duration"
            Me.columnP2Duration13.Caption = "P2Duration"
            Me.columnP2Duration12.Caption = "P2Duration"
            Me.columnP2Duration11.Caption = "P2Duration"
            Me.columnP2Duration10.Caption = "P2Duration"
            Me.columnP2Duration9.Caption = "P2Duration"
            Me.columnP2Duration8.Caption = "P2Duration"
            Me.columnP2Duration7.Caption = "P2Duration"
            Me.columnP2Duration6.Caption = "P2Duration"
            Me.columnP2Duration5.Caption = "P2Duration"
            Me.columnP2Duration4.Caption = "P2Duration"
            Me.columnP2Duration3.Caption = "P2Duration"
            Me.columnP2Duration2.Caption = "P2Duration"
            Me.columnP2Duration1.Caption = "P2Duration"
            Me.columnP3Status31.Caption = "P3Status"
            Me.columnP3Status30.Caption = "P3Status"
            Me.columnP3Status29.Caption = "P3Status"
            Me.columnP3Status28.Caption = "P3Status"
            Me.columnP3Status27.Caption = "P3Status"
            Me.columnP3Status26.Caption = "P3Status"
            Me.columnP3Status25.Caption = "P3Status"
            Me.columnP3Status24.Caption = "P3Status"
            Me.columnP3Status23.Caption = "P3Status"
            Me.columnP3Status22.Caption = "P3Status"
            Me.columnP3Status21.Caption = "P3Status"
            Me.columnP3Status20.Caption = "P3Status"
            Me.columnP3Status19.Caption = "P3Status"
            Me.columnP3Status18.Caption = "P3Status"
            Me.columnP3Status17.Caption = "P3Status"
            Me.columnP3Status16.Caption = "P3Status"
            Me.columnP3Status15.Caption = "P3Status"
            Me.columnP3Status14.Caption = "P3Status"
            Me.columnP3Status13.Caption = "P3Status"
            Me.columnP3Status12.Caption = "P3Status"
            Me.columnP3Status11.Caption = "P3Status"
            Me.columnP3Status10.Caption = "P3Status"
            Me.columnP3Status9.Caption = "P3Status"
            Me.columnP3Status8.Caption = "P3Status"
            Me.columnP3Status7.Caption = "P3Status"
            Me.columnP3Status6.Caption = "P3Status"
            Me.columnP3Status5.Caption = "P3Status"
            Me.columnP3Status4.Caption = "P3Status"
            Me.columnP3Status3.Caption = "P3Status"
            Me.columnP3Status2.Caption = "P3Status"
            Me.columnP3Status1.Caption = "P3Status"
            Me.columnP3InTime31.Caption = "P3InTime"
            Me.columnP3InTime30.Caption = "P3InTime"
            Me.columnP3InTime29.Caption = "P3InTime"
            Me.columnP3InTime28.Caption = "P3InTime"
            Me.columnP3InTime27.Caption = "P3InTime"
            Me.columnP3InTime26.Caption = "P3InTime"
            Me.columnP3InTime25.Caption = "P3InTime"
            Me.columnP3InTime24.Caption = "P3InTime"
            Me.columnP3InTime23.Caption = "P3InTime"
            Me.columnP3InTime22.Caption = "P3InTime"
            Me.columnP3InTime21.Caption = "P3InTime"
            Me.columnP3InTime20.Caption = "P3InTime"
            Me.columnP3InTime19.Caption = "P3InTime"
            Me.columnP3InTime18.Caption = "P3InTime"
            Me.columnP3InTime17.Caption = "P3InTime"
            Me.columnP3InTime16.Caption = "P3InTime"
            Me.columnP3InTime15.Caption = "P3InTime"
            Me.columnP3InTime14.Caption = "P3InTime"
            Me.columnP3InTime13.Caption = "P3InTime"
            Me.columnP3InTime12.Caption = "P3InTime"
            Me.columnP3InTime11.Caption = "P3InTime"
            Me.columnP3InTime10.Caption = "P3InTime"
            Me.columnP3InTime9.Caption = "P3InTime"
            Me.columnP3InTime8.Caption = "P3InTime"
            Me.columnP3InTime7.Caption = "P3InTime"
            Me.columnP3InTime6.Caption = "P3InTime"
            Me.columnP3InTime5.Caption = "P3InTime"
            Me.columnP3InTime4.Caption = "P3InTime"
            Me.columnP3InTime3.Caption = "P3InTime"
            Me.columnP3InTime2.Caption = "P3InTime"
            Me.columnP3InTime1.Caption = "P3InTime"
            Me.columnP3OutTime31.Caption = "P3OutTime"
            Me.columnP3OutTime30.Caption = "P3OutTime"
            Me.columnP3OutTime29.Caption = "P3OutTime"
            Me.columnP3OutTime28.Caption = "P3OutTime"
            Me.columnP3OutTime27.Caption = "P3OutTime"
            Me.columnP3OutTime26.Caption = "P3OutTime"
            Me.columnP3OutTime25.Caption = "P3OutTime"
            Me.columnP3OutTime24.Caption = "P3OutTime"
            Me.columnP3OutTime23.Caption = "P3OutTime"
            Me.columnP3OutTime22.Caption = "P3OutTime"
            Me.columnP3OutTime21.Caption = "P3OutTime"
            Me.columnP3OutTime20.Caption = "P3OutTime"
            Me.columnP3OutTime19.Caption = "P3OutTime"
            Me.columnP3OutTime18.Caption = "P3OutTime"
            Me.columnP3OutTime17.Caption = "P3OutTime"
            Me.columnP3OutTime16.Caption = "P3OutTime"
            Me.columnP3OutTime15.Caption = "P3OutTime"
            Me.columnP3OutTime14.Caption = "P3OutTime"
            Me.columnP3OutTime13.Caption = "P3OutTime"
            Me.columnP3OutTime12.Caption = "P3OutTime"
            Me.columnP3OutTime11.Caption = "P3OutTime"
            Me.columnP3OutTime10.Caption = "P3OutTime"
            Me.columnP3OutTime9.Caption = "P3OutTime"
            Me.columnP3OutTime8.Caption = "P3OutTime"
            Me.columnP3OutTime7.Caption = "P3OutTime"
            Me.columnP3OutTime6.Caption = "P3OutTime"
            Me.columnP3OutTime5.Caption = "P3OutTime"
            Me.columnP3OutTime4.Caption = "P3OutTime"
            Me.columnP3OutTime3.Caption = "P3OutTime"
            Me.columnP3OutTime2.Caption = "P3OutTime"
            Me.columnP3OutTime1.Caption = "P3OutTime"
            Me.columnP3Duration31.Caption = "P3Duration"
            Me.columnP3Duration30.Caption = "P3Duration"
            Me.columnP3Duration29.Caption = "P3Duration"
            Me.columnP3Duration28.Caption = "P3Duration"
            Me.columnP3Duration27.Caption = "P3Duration"
            Me.columnP3Duration26.Caption = "P3Duration"
            Me.columnP3Duration25.Caption = "P3Duration"
            Me.columnP3Duration24.Caption = "P3Duration"
            Me.columnP3Duration23.Caption = "P3Duration"
            Me.columnP3Duration22.Caption = "P3Duration"
            Me.columnP3Duration21.Caption = "P3Duration"
            Me.columnP3Duration20.Caption = "P3Duration"
            Me.columnP3Duration19.Caption = "P3Duration"
            Me.columnP3Duration18.Caption = "P3Duration"
            Me.columnP3Duration17.Caption = "P3Duration"
            Me.columnP3Duration16.Caption = "P3Duration"
            Me.columnP3Duration15.Caption = "P3Duration"
            Me.columnP3Duration14.Caption = "P3Duration"
            Me.columnP3Duration13.Caption = "P3Duration"
            Me.columnP3Duration12.Caption = "P3Duration"
            Me.columnP3Duration11.Caption = "P3Duration"
            Me.columnP3Duration10.Caption = "P3Duration"
            Me.columnP3Duration9.Caption = "P3Duration"
            Me.columnP3Duration8.Caption = "P3Duration"
            Me.columnP3Duration7.Caption = "P3Duration"
            Me.columnP3Duration6.Caption = "P3Duration"
            Me.columnP3Duration5.Caption = "P3Duration"
            Me.columnP3Duration4.Caption = "P3Duration"
            Me.columnP3Duration3.Caption = "P3Duration"
            Me.columnP3Duration2.Caption = "P3Duration"
            Me.columnP3Duration1.Caption = "P3Duration"
            Me.columnSummary.Caption = "P1Summarry"
        End Sub
        
    End Class
    
End Class
