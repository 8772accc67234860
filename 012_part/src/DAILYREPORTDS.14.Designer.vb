Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonthlyReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableMonthlyReport As MonthlyReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift6() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift6' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift5() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift5' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift4() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift4' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift3() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift3' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift2' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Shift1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.Shift1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift1' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.Shift1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime31' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime30' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime29' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime28' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime27' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime26' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime25() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime25' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime24() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime24' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime23() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime23' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime22() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime22' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime21() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime21' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime20() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime20' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime19() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime19' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime18() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime18' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime17() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime17' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime16() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime16' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime15() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime15' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime14() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime14' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime13() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime13' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime12() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime12' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime11() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime11' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime10() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime10' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime9() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime9' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime8() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime8' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime7() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime7' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime6() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime6' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime5() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime5' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime4() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime4' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime3() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime3' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime2' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InTime1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.InTime1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InTime1' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.InTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthlyReport.OutTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutTime31' in table 'MonthlyReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthlyReport.OutTime31Column) = value
            End Set
        End Property
        
    End Class
    
End Class
