Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PeriodReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime19() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime19' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime18() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime18' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime17() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime17' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime16() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime16' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime15() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime15' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime14() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime14' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime13() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime13' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime12() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime12' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime11() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime11' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime10() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime10' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime9() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime9' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime8() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime8' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime7() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime7' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime6() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime6' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime5() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime5' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime4() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime4' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime3' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime2' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime1' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime31' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime30' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime29' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime28' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime27' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime25() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime25' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime24() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime24' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime23() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime23' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime22() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime22' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime21() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime21' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime20() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime20' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime19() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime19' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime18() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime18' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime17() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime17' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime16() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime16' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime15() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime15' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2OutTime14() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2OutTime14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2OutTime14' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2OutTime14Column) = value
            End Set
        End Property
        
    End Class
    
End Class
