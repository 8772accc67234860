Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonthlyReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime30' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime29' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime28' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime27' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime26' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime25() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime25' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime24() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime24' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime23() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime23' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime22() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime22' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime21() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime21' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime20() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime20' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime19() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime19' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime18() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime18' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime17() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime17' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime16() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime16' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime15() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime15' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime14() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime14' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime13() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime13' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime12() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime12' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime11() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime11' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime10() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime10' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime9() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime9' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime8() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime8' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime7() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime7' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime6() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime6' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime5() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime5' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime4() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime4' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime3() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime3' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime2' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime1' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration31() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration31' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration30() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration30' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration29() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration29' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration28() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration28' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration27() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration27' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration26() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration26' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration25() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration25' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Duration24() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Duration24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Duration24' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Duration24Column) = value
            End Set
        End Property
        
    End Class
    
End Class
