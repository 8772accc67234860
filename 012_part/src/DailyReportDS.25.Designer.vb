Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PeriodReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime13() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime13' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime12() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime12' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime11() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime11' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime10() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime10' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime9() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime9' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime8() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime8' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime7() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime7' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime6() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime6' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime5() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime5' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime4() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime4' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime3' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime2' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime1' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration31() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration31' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration30() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration30' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration29() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration29' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration28() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration28' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration27() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration27' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration25() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration25' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration24() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration24' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration23() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration23' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration22() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration22' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration21() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration21' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration20() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration20' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration19() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration19' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration18() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration18' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration17() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration17' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration16() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration16' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration15() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration15' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration14() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration14' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration13() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration13' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration12() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration12' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration11() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration11' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration10() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration10' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration9() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration9' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Duration8() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Duration8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Duration8' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Duration8Column) = value
            End Set
        End Property
        
    End Class
    
End Class
