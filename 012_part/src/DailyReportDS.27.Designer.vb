Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PeriodReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime31' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime30' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime29' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime28' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime27' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime25() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime25' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime24() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime24' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime23() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime23' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime22() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime22' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime21() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime21' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime20() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime20' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime19() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime19' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime18() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime18' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime17() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime17' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime16() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime16' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime15() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime15' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime14() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime14' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime13() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime13' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime12() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime12' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime11() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime11' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime10() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime10' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime9() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime9' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime8() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime8' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime7() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime7' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime6() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime6' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime5() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime5' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime4() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime4' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime3' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime2' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3InTime1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3InTime1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3InTime1' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3InTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime31' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime30' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime29' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime28' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime27' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P3OutTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P3OutTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P3OutTime26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P3OutTime26Column) = value
            End Set
        End Property
        
    End Class
    
End Class
