Option Strict Off
Option Explicit On

Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PeriodReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status25() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status25' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status24() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status24' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status23() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status23' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status22() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status22' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status21() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status21' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status20() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status20' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status19() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status19' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status18() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status18' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status17() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status17' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status16() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status16' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status15() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status15' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status14() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status14' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status13() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status13' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status12() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status12' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status11() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status11' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status10() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status10' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status9() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status9' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status8() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status8' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status7() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status7' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status6() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status6' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status5() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status5' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status4() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status4' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status3() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status3' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status2() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status2' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2Status1() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2Status1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2Status1' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2Status1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime31() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime31' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime30() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime30' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime29() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime29' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime28() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime28' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime27() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime27' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime26() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime26' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime25() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime25' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime24() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime24' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime23() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime23' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime22() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime22' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime21() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime21' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property P2InTime20() As String
            Get
                Try 
                    Return CType(Me(Me.tablePeriodReport.P2InTime20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P2InTime20' in table 'PeriodReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePeriodReport.P2InTime20Column) = value
            End Set
        End Property
        
    End Class
    
End Class
