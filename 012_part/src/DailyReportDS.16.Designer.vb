Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonthlyReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration23() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration23' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration22() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration22' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration21() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration21' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration20() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration20' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration19() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration19' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration18() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration18' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration17() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration17' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration16() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration16' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration15() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration15' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration14() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration14' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration13() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration13' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration12() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration12' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration11() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration11' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration10() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration10' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration9() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration9' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration8() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration8' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration7() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration7' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration6() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration6' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration5() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration5' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration4() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration4' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration3() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration3' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration2' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration1' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime31() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime31' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime30() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime30' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime29() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime29' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime28() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime28' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime27() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime27' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime26() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime26' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime25() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime25' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime24() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime24' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime23() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime23' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime22() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime22' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime21() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime21' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime20() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime20' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime19() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime19' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime18() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime18' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Overtime17() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Overtime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Overtime17' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Overtime17Column) = value
            End Set
        End Property
        
    End Class
    
End Class
