Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MonthlyReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonthlyReportRow)
        
        Private columnEmployeeCode As Global.System.Data.DataColumn
        
        Private columnEmployeeName As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnPresent As Global.System.Data.DataColumn
        
        Private columnAbsent As Global.System.Data.DataColumn
        
        Private columnLeave As Global.System.Data.DataColumn
        
        Private columnWeeklyOff As Global.System.Data.DataColumn
        
        Private columnHoliday As Global.System.Data.DataColumn
        
        Private columnCompOff As Global.System.Data.DataColumn
        
        Private columnWeeklyOffPresent As Global.System.Data.DataColumn
        
        Private columnHolidayPresent As Global.System.Data.DataColumn
        
        Private columnLateBy As Global.System.Data.DataColumn
        
        Private columnEarlyBy As Global.System.Data.DataColumn
        
        Private columnDuration As Global.System.Data.DataColumn
        
        Private columnOverime As Global.System.Data.DataColumn
        
        Private columnSummary As Global.System.Data.DataColumn

        Private columnStatus31 As Global.System.Data.DataColumn

        Private columnStatus30 As Global.System.Data.DataColumn

        Private columnStatus29 As Global.System.Data.DataColumn

        Private columnStatus28 As Global.System.Data.DataColumn

        Private columnStatus27 As Global.System.Data.DataColumn

        Private columnStatus26 As Global.System.Data.DataColumn

        Private columnStatus25 As Global.System.Data.DataColumn

        Private columnStatus24 As Global.System.Data.DataColumn

        Private columnStatus23 As Global.System.Data.DataColumn

        Private columnStatus22 As Global.System.Data.DataColumn

        Private columnStatus21 As Global.System.Data.DataColumn

        Private columnStatus20 As Global.System.Data.DataColumn

        Private columnStatus19 As Global.System.Data.DataColumn

        Private columnStatus18 As Global.System.Data.DataColumn

        Private columnStatus17 As Global.System.Data.DataColumn

        Private columnStatus16 As Global.System.Data.DataColumn

        Private columnStatus15 As Global.System.Data.DataColumn

        Private columnStatus14 As Global.System.Data.DataColumn

        Private columnStatus13 As Global.System.Data.DataColumn

        Private columnStatus12 As Global.System.Data.DataColumn

        Private columnStatus11 As Global.System.Data.DataColumn

        Private columnStatus10 As Global.System.Data.DataColumn

        Private columnStatus9 As Global.System.Data.DataColumn

        Private columnStatus8 As Global.System.Data.DataColumn

        Private columnStatus7 As Global.System.Data.DataColumn

        Private columnStatus6 As Global.System.Data.DataColumn

        Private columnStatus5 As Global.System.Data.DataColumn

        Private columnStatus4 As Global.System.Data.DataColumn

        Private columnStatus3 As Global.System.Data.DataColumn

        Private columnStatus2 As Global.System.Data.DataColumn

        Private columnStatus1 As Global.System.Data.DataColumn

        Private columnShift31 As Global.System.Data.DataColumn

        Private columnShift30 As Global.System.Data.DataColumn

        Private columnShift29 As Global.System.Data.DataColumn

        Private columnShift28 As Global.System.Data.DataColumn

        Private columnShift27 As Global.System.Data.DataColumn

        Private columnShift26 As Global.System.Data.DataColumn

        Private columnShift25 As Global.System.Data.DataColumn

        Private columnShift24 As Global.System.Data.DataColumn

        Private columnShift23 As Global.System.Data.DataColumn

        Private columnShift22 As Global.System.Data.DataColumn

        Private columnShift21 As Global.System.Data.DataColumn

        Private columnShift20 As Global.System.Data.DataColumn

        Private columnShift19 As Global.System.Data.DataColumn

        Private columnShift18 As Global.System.Data.DataColumn

        Private columnShift17 As Global.System.Data.DataColumn

        Private columnShift16 As Global.System.Data.DataColumn

        Private columnShift15 As Global.System.Data.DataColumn

        Private columnShift14 As Global.System.Data.DataColumn

        Private columnShift13 As Global.System.Data.DataColumn

        Private columnShift12 As Global.System.Data.DataColumn

        Private columnShift11 As Global.System.Data.DataColumn

        Private columnShift10 As Global.System.Data.DataColumn

        Private columnShift9 As Global.System.Data.DataColumn

        Private columnShift8 As Global.System.Data.DataColumn

        Private columnShift7 As Global.System.Data.DataColumn

        Private columnShift6 As Global.System.Data.DataColumn

        Private columnShift5 As Global.System.Data.DataColumn

        Private columnShift4 As Global.System.Data.DataColumn

        Private columnShift3 As Global.System.Data.DataColumn

        Private columnShift2 As Global.System.Data.DataColumn

        Private columnShift1 As Global.System.Data.DataColumn

        Private columnInTime31 As Global.System.Data.DataColumn

        Private columnInTime30 As Global.System.Data.DataColumn

        Private columnInTime29 As Global.System.Data.DataColumn

        Private columnInTime28 As Global.System.Data.DataColumn

        Private columnInTime27 As Global.System.Data.DataColumn

        Private columnInTime26 As Global.System.Data.DataColumn

        Private columnInTime25 As Global.System.Data.DataColumn

        Private columnInTime24 As Global.System.Data.DataColumn

        Private columnInTime23 As Global.System.Data.DataColumn

        Private columnInTime22 As Global.System.Data.DataColumn

        Private columnInTime21 As Global.System.Data.DataColumn

        Private columnInTime20 As Global.System.Data.DataColumn

        Private columnInTime19 As Global.System.Data.DataColumn

        Private columnInTime18 As Global.System.Data.DataColumn

        Private columnInTime17 As Global.System.Data.DataColumn

        Private columnInTime16 As Global.System.Data.DataColumn

        Private columnInTime15 As Global.System.Data.DataColumn

        Private columnInTime14 As Global.System.Data.DataColumn

        Private columnInTime13 As Global.System.Data.DataColumn

        Private columnInTime12 As Global.System.Data.DataColumn

        Private columnInTime11 As Global.System.Data.DataColumn

        Private columnInTime10 As Global.System.Data.DataColumn

        Private columnInTime9 As Global.System.Data.DataColumn

        Private columnInTime8 As Global.System.Data.DataColumn

        Private columnInTime7 As Global.System.Data.DataColumn

        Private columnInTime6 As Global.System.Data.DataColumn

        Private columnInTime5 As Global.System.Data.DataColumn

        Private columnInTime4 As Global.System.Data.DataColumn

        Private columnInTime3 As Global.System.Data.DataColumn

        Private columnInTime2 As Global.System.Data.DataColumn

        Private columnInTime1 As Global.System.Data.DataColumn

        Private columnOutTime31 As Global.System.Data.DataColumn

        Private columnOutTime30 As Global.System.Data.DataColumn

        Private columnOutTime29 As Global.System.Data.DataColumn

        Private columnOutTime28 As Global.System.Data.DataColumn

        Private columnOutTime27 As Global.System.Data.DataColumn

        Private columnOutTime26 As Global.System.Data.DataColumn

        Private columnOutTime25 As Global.System.Data.DataColumn

        Private columnOutTime24 As Global.System.Data.DataColumn

        Private columnOutTime23 As Global.System.Data.DataColumn

        Private columnOutTime22 As Global.System.Data.DataColumn

        Private columnOutTime21 As Global.System.Data.DataColumn

        Private columnOutTime20 As Global.System.Data.DataColumn

        Private columnOutTime19 As Global.System.Data.DataColumn

        Private columnOutTime18 As Global.System.Data.DataColumn

        Private columnOutTime17 As Global.System.Data.DataColumn

        Private columnOutTime16 As Global.System.Data.DataColumn

        Private columnOutTime15 As Global.System.Data.DataColumn

        Private columnOutTime14 As Global.System.Data.DataColumn

        Private columnOutTime13 As Global.System.Data.DataColumn

        Private columnOutTime12 As Global.System.Data.DataColumn

        Private columnOutTime11 As Global.System.Data.DataColumn

        Private columnOutTime10 As Global.System.Data.DataColumn

        Private columnOutTime9 As Global.System.Data.DataColumn

        Private columnOutTime8 As Global.System.Data.DataColumn

        Private columnOutTime7 As Global.System.Data.DataColumn

        Private columnOutTime6 As Global.System.Data.DataColumn

        Private columnOutTime5 As Global.System.Data.DataColumn

        Private columnOutTime4 As Global.System.Data.DataColumn

        Private columnOutTime3 As Global.System.Data.DataColumn

        Private columnOutTime2 As Global.System.Data.DataColumn

        Private columnOutTime1 As Global.System.Data.DataColumn


        Private columnDuration31 As Global.System.Data.DataColumn

        Private columnDuration30 As Global.System.Data.DataColumn

        Private columnDuration29 As Global.System.Data.DataColumn

        Private columnDuration28 As Global.System.Data.DataColumn

        Private columnDuration27 As Global.System.Data.DataColumn

        Private columnDuration26 As Global.System.Data.DataColumn

        Private columnDuration25 As Global.System.Data.DataColumn

        Private columnDuration24 As Global.System.Data.DataColumn

        Private columnDuration23 As Global.System.Data.DataColumn

        Private columnDuration22 As Global.System.Data.DataColumn

        Private columnDuration21 As Global.System.Data.DataColumn

        Private columnDuration20 As Global.System.Data.DataColumn

        Private columnDuration19 As Global.System.Data.DataColumn

        Private columnDuration18 As Global.System.Data.DataColumn

        Private columnDuration17 As Global.System.Data.DataColumn

        Private columnDuration16 As Global.System.Data.DataColumn

        Private columnDuration15 As Global.System.Data.DataColumn

        Private columnDuration14 As Global.System.Data.DataColumn

        Private columnDuration13 As Global.System.Data.DataColumn

        Private columnDuration12 As Global.System.Data.DataColumn

        Private columnDuration11 As Global.System.Data.DataColumn

        Private columnDuration10 As Global.System.Data.DataColumn

        Private columnDuration9 As Global.System.Data.DataColumn

        Private columnDuration8 As Global.System.Data.DataColumn

        Private columnDuration7 As Global.System.Data.DataColumn

        Private columnDuration6 As Global.System.Data.DataColumn

        Private columnDuration5 As Global.System.Data.DataColumn

        Private columnDuration4 As Global.System.Data.DataColumn

        Private columnDuration3 As Global.System.Data.DataColumn

        Private columnDuration2 As Global.System.Data.DataColumn

        Private columnDuration1 As Global.System.Data.DataColumn


        Private columnOvertime31 As Global.System.Data.DataColumn

        Private columnOvertime30 As Global.System.Data.DataColumn

        Private columnOvertime29 As Global.System.Data.DataColumn

        Private columnOvertime28 As Global.System.Data.DataColumn

        Private columnOvertime27 As Global.System.Data.DataColumn

        Private columnOvertime26 As Global.System.Data.DataColumn

        Private columnOvertime25 As Global.System.Data.DataColumn

        Private columnOvertime24 As Global.System.Data.DataColumn

        Private columnOvertime23 As Global.System.Data.DataColumn

        Private columnOvertime22 As Global.System.Data.DataColumn

        Private columnOvertime21 As Global.System.Data.DataColumn

        Private columnOvertime20 As Global.System.Data.DataColumn

        Private columnOvertime19 As Global.System.Data.DataColumn

        Private columnOvertime18 As Global.System.Data.DataColumn

        Private columnOvertime17 As Global.System.Data.DataColumn

        Private columnOvertime16 As Global.System.Data.DataColumn

        Private columnOvertime15 As Global.System.Data.DataColumn

        Private columnOvertime14 As Global.System.Data.DataColumn

        Private columnOvertime13 As Global.System.Data.DataColumn

        Private columnOvertime12 As Global.System.Data.DataColumn

        Private columnOvertime11 As Global.System.Data.DataColumn

        Private columnOvertime10 As Global.System.Data.DataColumn

        Private columnOvertime9 As Global.System.Data.DataColumn

        Private columnOvertime8 As Global.System.Data.DataColumn

        Private columnOvertime7 As Global.System.Data.DataColumn

        Private columnOvertime6 As Global.System.Data.DataColumn

        Private columnOvertime5 As Global.System.Data.DataColumn

        Private columnOvertime4 As Global.System.Data.DataColumn

        Private columnOvertime3 As Global.System.Data.DataColumn

        Private columnOvertime2 As Global.System.Data.DataColumn

        Private columnOvertime1 As Global.System.Data.DataColumn

        Private columnLateBy31 As Global.System.Data.DataColumn

        Private columnLateBy30 As Global.System.Data.DataColumn

        Private columnLateBy29 As Global.System.Data.DataColumn

        Private columnLateBy28 As Global.System.Data.DataColumn

        Private columnLateBy27 As Global.System.Data.DataColumn

        Private columnLateBy26 As Global.System.Data.DataColumn

        Private columnLateBy25 As Global.System.Data.DataColumn

        Private columnLateBy24 As Global.System.Data.DataColumn

        Private columnLateBy23 As Global.System.Data.DataColumn

        Private columnLateBy22 As Global.System.Data.DataColumn

        Private columnLateBy21 As Global.System.Data.DataColumn

        Private columnLateBy20 As Global.System.Data.DataColumn

        Private columnLateBy19 As Global.System.Data.DataColumn

        Private columnLateBy18 As Global.System.Data.DataColumn

        Private columnLateBy17 As Global.System.Data.DataColumn

        Private columnLateBy16 As Global.System.Data.DataColumn

        Private columnLateBy15 As Global.System.Data.DataColumn

        Private columnLateBy14 As Global.System.Data.DataColumn

        Private columnLateBy13 As Global.System.Data.DataColumn

        Private columnLateBy12 As Global.System.Data.DataColumn

        Private columnLateBy11 As Global.System.Data.DataColumn

        Private columnLateBy10 As Global.System.Data.DataColumn

        Private columnLateBy9 As Global.System.Data.DataColumn

        Private columnLateBy8 As Global.System.Data.DataColumn

        Private columnLateBy7 As Global.System.Data.DataColumn

        Private columnLateBy6 As Global.System.Data.DataColumn

        Private columnLateBy5 As Global.System.Data.DataColumn

        Private columnLateBy4 As Global.System.Data.DataColumn

        Private columnLateBy3 As Global.System.Data.DataColumn

        Private columnLateBy2 As Global.System.Data.DataColumn

        Private columnLateBy1 As Global.System.Data.DataColumn


        Private columnEarlyBy31 As Global.System.Data.DataColumn

        Private columnEarlyBy30 As Global.System.Data.DataColumn

        Private columnEarlyBy29 As Global.System.Data.DataColumn

        Private columnEarlyBy28 As Global.System.Data.DataColumn

        Private columnEarlyBy27 As Global.System.Data.DataColumn

        Private columnEarlyBy26 As Global.System.Data.DataColumn

        Private columnEarlyBy25 As Global.System.Data.DataColumn

        Private columnEarlyBy24 As Global.System.Data.DataColumn

        Private columnEarlyBy23 As Global.System.Data.DataColumn

        Private columnEarlyBy22 As Global.System.Data.DataColumn

        Private columnEarlyBy21 As Global.System.Data.DataColumn

        Private columnEarlyBy20 As Global.System.Data.DataColumn

        Private columnEarlyBy19 As Global.System.Data.DataColumn

        Private columnEarlyBy18 As Global.System.Data.DataColumn

        Private columnEarlyBy17 As Global.System.Data.DataColumn

        Private columnEarlyBy16 As Global.System.Data.DataColumn

        Private columnEarlyBy15 As Global.System.Data.DataColumn

        Private columnEarlyBy14 As Global.System.Data.DataColumn

        Private columnEarlyBy13 As Global.System.Data.DataColumn

        Private columnEarlyBy12 As Global.System.Data.DataColumn

        Private columnEarlyBy11 As Global.System.Data.DataColumn

        Private columnEarlyBy10 As Global.System.Data.DataColumn

        Private columnEarlyBy9 As Global.System.Data.DataColumn

        Private columnEarlyBy8 As Global.System.Data.DataColumn

        Private columnEarlyBy7 As Global.System.Data.DataColumn

        Private columnEarlyBy6 As Global.System.Data.DataColumn

        Private columnEarlyBy5 As Global.System.Data.DataColumn

        Private columnEarlyBy4 As Global.System.Data.DataColumn

        Private columnEarlyBy3 As Global.System.Data.DataColumn

        Private columnEarlyBy2 As Global.System.Data.DataColumn

        Private columnEarlyBy1 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MonthlyReport"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EmployeeCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeeCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EmployeeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DepartmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepartment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DesignationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesignation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PresentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPresent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AbsentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbsent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LeaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WeeklyOffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeeklyOff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HolidayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoliday
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CompOffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompOff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property WeeklyOffPresentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeeklyOffPresent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HolidayPresentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHolidayPresent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LateByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLateBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EarlyByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarlyBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DurationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDuration
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OverimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOverime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SummaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSummary
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Status1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Shift31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnShift31
            End Get
        End Property


        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonthlyReportRowChanging As MonthlyReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonthlyReportRowChanged As MonthlyReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonthlyReportRowDeleting As MonthlyReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonthlyReportRowDeleted As MonthlyReportRowChangeEventHandler
        
    End Class
    
End Class
