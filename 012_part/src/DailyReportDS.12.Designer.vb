Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet

    Partial Public Class DailyReportRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetLeaveTypeCodeNull()
            Me(Me.tableDailyReport.LeaveTypeCodeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsOutDutyNull() As Boolean
            Return Me.IsNull(Me.tableDailyReport.OutDutyColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetOutDutyNull()
            Me(Me.tableDailyReport.OutDutyColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function IsCompOffNull() As Boolean
            Return Me.IsNull(Me.tableDailyReport.CompOffColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub SetCompOffNull()
            Me(Me.tableDailyReport.CompOffColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MonthlyReportRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMonthlyReport = CType(Me.Table, MonthlyReportDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property EmployeeCode() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.EmployeeCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeCode' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.EmployeeCodeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property EmployeeName() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.EmployeeNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeName' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.EmployeeNameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Department() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.DepartmentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.DepartmentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Designation() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.DesignationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.DesignationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Present() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.PresentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Present' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.PresentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Absent() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.AbsentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Absent' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.AbsentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Leave() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.LeaveColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Leave' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.LeaveColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property WeeklyOff() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.WeeklyOffColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WeeklyOff' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.WeeklyOffColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Holiday() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.HolidayColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Holiday' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.HolidayColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property CompOff() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.CompOffColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CompOff' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.CompOffColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property WeeklyOffPresent() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.WeeklyOffPresentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WeeklyOffPresent' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.WeeklyOffPresentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property HolidayPresent() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.HolidayPresentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HolidayPresent' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.HolidayPresentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property LateBy() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.LateByColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LateBy' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.LateByColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property EarlyBy() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.EarlyByColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EarlyBy' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.EarlyByColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Duration() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.DurationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.DurationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Overime() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.OverimeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overime' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.OverimeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Summary() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.SummaryColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Summary' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.SummaryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status31() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status31Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status31' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status31Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status30() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status30Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status30' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status30Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status29() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status29Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status29' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status29Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status28() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status28Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status28' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status28Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status27() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status27Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status27' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status27Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status26() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status26Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status26' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status26Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status25() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status25Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status25' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status25Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status24() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status24Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status24' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status24Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status23() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status23Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status23' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status23Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status22() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status22Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status22' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status22Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status21() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status21Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status21' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status21Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status20() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status20Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status20' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status20Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status19() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status19Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status19' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status19Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status18() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status18Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status18' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status18Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status17() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status17Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status17' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status17Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status16() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status16Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status16' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status16Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status15() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status15Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status15' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status15Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Status14() As String
            Get
                Try
                    Return CType(Me(Me.tableMonthlyReport.Status14Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status14' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMonthlyReport.Status14Column) = value
            End Set
        End Property

    End Class

End Class
