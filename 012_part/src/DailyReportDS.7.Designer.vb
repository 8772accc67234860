Partial Public Class DailyReportDS
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PeriodReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of PeriodReportRow)
        
        Private columnEmployeeCode As Global.System.Data.DataColumn
        
        Private columnEmployeeName As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnP1Status31 As Global.System.Data.DataColumn
        
        Private columnP1Status30 As Global.System.Data.DataColumn
        
        Private columnP1Status29 As Global.System.Data.DataColumn
        
        Private columnP1Status28 As Global.System.Data.DataColumn
        
        Private columnP1Status27 As Global.System.Data.DataColumn
        
        Private columnP1Status26 As Global.System.Data.DataColumn
        
        Private columnP1Status25 As Global.System.Data.DataColumn
        
        Private columnP1Status24 As Global.System.Data.DataColumn
        
        Private columnP1Status23 As Global.System.Data.DataColumn
        
        Private columnP1Status22 As Global.System.Data.DataColumn
        
        Private columnP1Status21 As Global.System.Data.DataColumn
        
        Private columnP1Status20 As Global.System.Data.DataColumn
        
        Private columnP1Status19 As Global.System.Data.DataColumn
        
        Private columnP1Status18 As Global.System.Data.DataColumn
        
        Private columnP1Status17 As Global.System.Data.DataColumn
        
        Private columnP1Status16 As Global.System.Data.DataColumn
        
        Private columnP1Status15 As Global.System.Data.DataColumn
        
        Private columnP1Status14 As Global.System.Data.DataColumn
        
        Private columnP1Status13 As Global.System.Data.DataColumn
        
        Private columnP1Status12 As Global.System.Data.DataColumn
        
        Private columnP1Status11 As Global.System.Data.DataColumn
        
        Private columnP1Status10 As Global.System.Data.DataColumn
        
        Private columnP1Status9 As Global.System.Data.DataColumn
        
        Private columnP1Status8 As Global.System.Data.DataColumn
        
        Private columnP1Status7 As Global.System.Data.DataColumn
        
        Private columnP1Status6 As Global.System.Data.DataColumn
        
        Private columnP1Status5 As Global.System.Data.DataColumn
        
        Private columnP1Status4 As Global.System.Data.DataColumn
        
        Private columnP1Status3 As Global.System.Data.DataColumn
        
        Private columnP1Status2 As Global.System.Data.DataColumn
        
        Private columnP1Status1 As Global.System.Data.DataColumn
        
        Private columnP1InTime31 As Global.System.Data.DataColumn
        
        Private columnP1InTime30 As Global.System.Data.DataColumn
        
        Private columnP1InTime29 As Global.System.Data.DataColumn
        
        Private columnP1InTime28 As Global.System.Data.DataColumn
        
        Private columnP1InTime27 As Global.System.Data.DataColumn
        
        Private columnP1InTime26 As Global.System.Data.DataColumn
        
        Private columnP1InTime25 As Global.System.Data.DataColumn
        
        Private columnP1InTime24 As Global.System.Data.DataColumn
        
        Private columnP1InTime23 As Global.System.Data.DataColumn
        
        Private columnP1InTime22 As Global.System.Data.DataColumn
        
        Private columnP1InTime21 As Global.System.Data.DataColumn
        
        Private columnP1InTime20 As Global.System.Data.DataColumn
        
        Private columnP1InTime19 As Global.System.Data.DataColumn
        
        Private columnP1InTime18 As Global.System.Data.DataColumn
        
        Private columnP1InTime17 As Global.System.Data.DataColumn
        
        Private columnP1InTime16 As Global.System.Data.DataColumn
        
        Private columnP1InTime15 As Global.System.Data.DataColumn
        
        Private columnP1InTime14 As Global.System.Data.DataColumn
        
        Private columnP1InTime13 As Global.System.Data.DataColumn
        
        Private columnP1InTime12 As Global.System.Data.DataColumn
        
        Private columnP1InTime11 As Global.System.Data.DataColumn
        
        Private columnP1InTime10 As Global.System.Data.DataColumn
        
        Private columnP1InTime9 As Global.System.Data.DataColumn
        
        Private columnP1InTime8 As Global.System.Data.DataColumn
        
        Private columnP1InTime7 As Global.System.Data.DataColumn
        
        Private columnP1InTime6 As Global.System.Data.DataColumn
        
        Private columnP1InTime5 As Global.System.Data.DataColumn
        
        Private columnP1InTime4 As Global.System.Data.DataColumn
        
        Private columnP1InTime3 As Global.System.Data.DataColumn
        
        Private columnP1InTime2 As Global.System.Data.DataColumn
        
        Private columnP1InTime1 As Global.System.Data.DataColumn
        
        Private columnP1OutTime31 As Global.System.Data.DataColumn
        
        Private columnP1OutTime30 As Global.System.Data.DataColumn
        
        Private columnP1OutTime29 As Global.System.Data.DataColumn
        
        Private columnP1OutTime28 As Global.System.Data.DataColumn
        
        Private columnP1OutTime27 As Global.System.Data.DataColumn
        
        Private columnP1OutTime26 As Global.System.Data.DataColumn
        
        Private columnP1OutTime25 As Global.System.Data.DataColumn
        
        Private columnP1OutTime24 As Global.System.Data.DataColumn
        
        Private columnP1OutTime23 As Global.System.Data.DataColumn
        
        Private columnP1OutTime22 As Global.System.Data.DataColumn
        
        Private columnP1OutTime21 As Global.System.Data.DataColumn
        
        Private columnP1OutTime20 As Global.System.Data.DataColumn
        
        Private columnP1OutTime19 As Global.System.Data.DataColumn
        
        Private columnP1OutTime18 As Global.System.Data.DataColumn
        
        Private columnP1OutTime17 As Global.System.Data.DataColumn
        
        Private columnP1OutTime16 As Global.System.Data.DataColumn
        
        Private columnP1OutTime15 As Global.System.Data.DataColumn
        
        Private columnP1OutTime14 As Global.System.Data.DataColumn
        
        Private columnP1OutTime13 As Global.System.Data.DataColumn
        
        Private columnP1OutTime12 As Global.System.Data.DataColumn
        
        Private columnP1OutTime11 As Global.System.Data.DataColumn
        
        Private columnP1OutTime10 As Global.System.Data.DataColumn
        
        Private columnP1OutTime9 As Global.System.Data.DataColumn
        
        Private columnP1OutTime8 As Global.System.Data.DataColumn
        
        Private columnP1OutTime7 As Global.System.Data.DataColumn
        
        Private columnP1OutTime6 As Global.System.Data.DataColumn
        
        Private columnP1OutTime5 As Global.System.Data.DataColumn
        
        Private columnP1OutTime4 As Global.System.Data.DataColumn
        
        Private columnP1OutTime3 As Global.System.Data.DataColumn
        
        Private columnP1OutTime2 As Global.System.Data.DataColumn
        
        Private columnP1OutTime1 As Global.System.Data.DataColumn
        
        Private columnP1Duration31 As Global.System.Data.DataColumn
        
        Private columnP1Duration30 As Global.System.Data.DataColumn
        
        Private columnP1Duration29 As Global.System.Data.DataColumn
        
        Private columnP1Duration28 As Global.System.Data.DataColumn
        
        Private columnP1Duration27 As Global.System.Data.DataColumn
        
        Private columnP1Duration26 As Global.System.Data.DataColumn
        
        Private columnP1Duration25 As Global.System.Data.DataColumn
        
        Private columnP1Duration24 As Global.System.Data.DataColumn
        
        Private columnP1Duration23 As Global.System.Data.DataColumn
        
        Private columnP1Duration22 As Global.System.Data.DataColumn
        
        Private columnP1Duration21 As Global.System.Data.DataColumn
        
        Private columnP1Duration20 As Global.System.Data.DataColumn
        
        Private columnP1Duration19 As Global.System.Data.DataColumn
        
        Private columnP1Duration18 As Global.System.Data.DataColumn
        
        Private columnP1Duration17 As Global.System.Data.DataColumn
        
        Private columnP1Duration16 As Global.System.Data.DataColumn
        
        Private columnP1Duration15 As Global.System.Data.DataColumn
        
        Private columnP1Duration14 As Global.System.Data.DataColumn
        
        Private columnP1Duration13 As Global.System.Data.DataColumn
        
        Private columnP1Duration12 As Global.System.Data.DataColumn
        
        Private columnP1Duration11 As Global.System.Data.DataColumn
        
        Private columnP1Duration10 As Global.System.Data.DataColumn
        
        Private columnP1Duration9 As Global.System.Data.DataColumn
        
        Private columnP1Duration8 As Global.System.Data.DataColumn
        
        Private columnP1Duration7 As Global.System.Data.DataColumn
        
        Private columnP1Duration6 As Global.System.Data.DataColumn
        
        Private columnP1Duration5 As Global.System.Data.DataColumn
        
        Private columnP1Duration4 As Global.System.Data.DataColumn
        
        Private columnP1Duration3 As Global.System.Data.DataColumn
        
        Private columnP1Duration2 As Global.System.Data.DataColumn
        
        Private columnP1Duration1 As Global.System.Data.DataColumn
        
        Private columnP2Status31 As Global.System.Data.DataColumn
        
        Private columnP2Status30 As Global.System.Data.DataColumn
        
        Private columnP2Status29 As Global.System.Data.DataColumn
        
        Private columnP2Status28 As Global.System.Data.DataColumn
        
        Private columnP2Status27 As Global.System.Data.DataColumn
        
        Private columnP2Status26 As Global.System.Data.DataColumn
        
        Private columnP2Status25 As Global.System.Data.DataColumn
        
        Private columnP2Status24 As Global.System.Data.DataColumn
        
        Private columnP2Status23 As Global.System.Data.DataColumn
        
        Private columnP2Status22 As Global.System.Data.DataColumn
        
        Private columnP2Status21 As Global.System.Data.DataColumn
        
        Private columnP2Status20 As Global.System.Data.DataColumn
        
        Private columnP2Status19 As Global.System.Data.DataColumn
        
        Private columnP2Status18 As Global.System.Data.DataColumn
        
        Private columnP2Status17 As Global.System.Data.DataColumn
        
        Private columnP2Status16 As Global.System.Data.DataColumn
        
        Private columnP2Status15 As Global.System.Data.DataColumn
        
        Private columnP2Status14 As Global.System.Data.DataColumn
        
        Private columnP2Status13 As Global.System.Data.DataColumn
        
        Private columnP2Status12 As Global.System.Data.DataColumn
        
        Private columnP2Status11 As Global.System.Data.DataColumn
        
        Private columnP2Status10 As Global.System.Data.DataColumn
        
        Private columnP2Status9 As Global.System.Data.DataColumn
        
        Private columnP2Status8 As Global.System.Data.DataColumn
        
        Private columnP2Status7 As Global.System.Data.DataColumn
        
        Private columnP2Status6 As Global.System.Data.DataColumn
        
        Private columnP2Status5 As Global.System.Data.DataColumn
        
        Private columnP2Status4 As Global.System.Data.DataColumn
        
        Private columnP2Status3 As Global.System.Data.DataColumn
        
        Private columnP2Status2 As Global.System.Data.DataColumn
        
        Private columnP2Status1 As Global.System.Data.DataColumn
        
        Private columnP2InTime31 As Global.System.Data.DataColumn
        
        Private columnP2InTime30 As Global.System.Data.DataColumn
        
        Private columnP2InTime29 As Global.System.Data.DataColumn
        
        Private columnP2InTime28 As Global.System.Data.DataColumn
        
        Private columnP2InTime27 As Global.System.Data.DataColumn
        
        Private columnP2InTime26 As Global.System.Data.DataColumn
        
        Private columnP2InTime25 As Global.System.Data.DataColumn
        
        Private columnP2InTime24 As Global.System.Data.DataColumn
        
        Private columnP2InTime23 As Global.System.Data.DataColumn
        
        Private columnP2InTime22 As Global.System.Data.DataColumn
        
        Private columnP2InTime21 As Global.System.Data.DataColumn
        
        Private columnP2InTime20 As Global.System.Data.DataColumn
        
        Private columnP2InTime19 As Global.System.Data.DataColumn
        
        Private columnP2InTime18 As Global.System.Data.DataColumn
        
        Private columnP2InTime17 As Global.System.Data.DataColumn
        
        Private columnP2InTime16 As Global.System.Data.DataColumn
        
        Private columnP2InTime15 As Global.System.Data.DataColumn
        
        Private columnP2InTime14 As Global.System.Data.DataColumn
        
        Private columnP2InTime13 As Global.System.Data.DataColumn
        
        Private columnP2InTime12 As Global.System.Data.DataColumn
        
        Private columnP2InTime11 As Global.System.Data.DataColumn
        
        Private columnP2InTime10 As Global.System.Data.DataColumn
        
        Private columnP2InTime9 As Global.System.Data.DataColumn
        
        Private columnP2InTime8 As Global.System.Data.DataColumn
        
        Private columnP2InTime7 As Global.System.Data.DataColumn
        
        Private columnP2InTime6 As Global.System.Data.DataColumn
        
        Private columnP2InTime5 As Global.System.Data.DataColumn
        
        Private columnP2InTime4 As Global.System.Data.DataColumn
        
        Private columnP2InTime3 As Global.System.Data.DataColumn
        
        Private columnP2InTime2 As Global.System.Data.DataColumn
        
        Private columnP2InTime1 As Global.System.Data.DataColumn
        
        Private columnP2OutTime31 As Global.System.Data.DataColumn
        
        Private columnP2OutTime30 As Global.System.Data.DataColumn
        
        Private columnP2OutTime29 As Global.System.Data.DataColumn
        
        Private columnP2OutTime28 As Global.System.Data.DataColumn
        
        Private columnP2OutTime27 As Global.System.Data.DataColumn
        
        Private columnP2OutTime26 As Global.System.Data.DataColumn
        
        Private columnP2OutTime25 As Global.System.Data.DataColumn
        
        Private columnP2OutTime24 As Global.System.Data.DataColumn
        
        Private columnP2OutTime23 As Global.System.Data.DataColumn
        
        Private columnP2OutTime22 As Global.System.Data.DataColumn
        
        Private columnP2OutTime21 As Global.System.Data.DataColumn
        
        Private columnP2OutTime20 As Global.System.Data.DataColumn
        
        Private columnP2OutTime19 As Global.System.Data.DataColumn
        
        Private columnP2OutTime18 As Global.System.Data.DataColumn
        
        Private columnP2OutTime17 As Global.System.Data.DataColumn
        
        Private columnP2OutTime16 As Global.System.Data.DataColumn
        
        Private columnP2OutTime15 As Global.System.Data.DataColumn
        
        Private columnP2OutTime14 As Global.System.Data.DataColumn
        
        Private columnP2OutTime13 As Global.System.Data.DataColumn
        
        Private columnP2OutTime12 As Global.System.Data.DataColumn
        
        Private columnP2OutTime11 As Global.System.Data.DataColumn
        
        Private columnP2OutTime10 As Global.System.Data.DataColumn
        
        Private columnP2OutTime9 As Global.System.Data.DataColumn
        
        Private columnP2OutTime8 As Global.System.Data.DataColumn
        
        Private columnP2OutTime7 As Global.System.Data.DataColumn
        
        Private columnP2OutTime6 As Global.System.Data.DataColumn
        
        Private columnP2OutTime5 As Global.System.Data.DataColumn
        
        Private columnP2OutTime4 As Global.System.Data.DataColumn
        
        Private columnP2OutTime3 As Global.System.Data.DataColumn
        
        Private columnP2OutTime2 As Global.System.Data.DataColumn
        
        Private columnP2OutTime1 As Global.System.Data.DataColumn
        
        Private columnP2Duration31 As Global.System.Data.DataColumn
        
        Private columnP2Duration30 As Global.System.Data.DataColumn
        
        Private columnP2Duration29 As Global.System.Data.DataColumn
        
        Private columnP2Duration28 As Global.System.Data.DataColumn
        
        Private columnP2Duration27 As Global.System.Data.DataColumn
        
        Private columnP2Duration26 As Global.System.Data.DataColumn
        
        Private columnP2Duration25 As Global.System.Data.DataColumn
        
        Private columnP2Duration24 As Global.System.Data.DataColumn
        
        Private columnP2Duration23 As Global.System.Data.DataColumn
        
        Private columnP2Duration22 As Global.System.Data.DataColumn
        
        Private columnP2Duration21 As Global.System.Data.DataColumn
        
        Private columnP2Duration20 As Global.System.Data.DataColumn
        
        Private columnP2Duration19 As Global.System.Data.DataColumn
        
        Private columnP2Duration18 As Global.System.Data.DataColumn
        
        Private columnP2Duration17 As Global.System.Data.DataColumn
        
        Private columnP2Duration16 As Global.System.Data.DataColumn
        
        Private columnP2Duration15 As Global.System.Data.DataColumn
        
        Private columnP2Duration14 As Global.System.Data.DataColumn
        
        Private columnP2Duration13 As Global.System.Data.DataColumn
        
        Private columnP2Duration12 As Global.System.Data.DataColumn
        
        Private columnP2Duration11 As Global.System.Data.DataColumn
        
        Private columnP2Duration10 As Global.System.Data.DataColumn
        
        Private columnP2Duration9 As Global.System.Data.DataColumn
        
        Private columnP2Duration8 As Global.System.Data.DataColumn
        
        Private columnP2Duration7 As Global.System.Data.DataColumn
        
        Private columnP2Duration6 As Global.System.Data.DataColumn
        
        Private columnP2Duration5 As Global.System.Data.DataColumn
        
        Private columnP2Duration4 As Global.System.Data.DataColumn
        
        Private columnP2Duration3 As Global.System.Data.DataColumn
        
        Private columnP2Duration2 As Global.System.Data.DataColumn
        
        Private columnP2Duration1 As Global.System.Data.DataColumn
        
        Private columnP3Status31 As Global.System.Data.DataColumn
        
        Private columnP3Status30 As Global.System.Data.DataColumn
        
        Private columnP3Status29 As Global.System.Data.DataColumn
        
        Private columnP3Status28 As Global.System.Data.DataColumn
        
        Private columnP3Status27 As Global.System.Data.DataColumn
        
        Private columnP3Status26 As Global.System.Data.DataColumn
        
        Private columnP3Status25 As Global.System.Data.DataColumn
        
        Private columnP3Status24 As Global.System.Data.DataColumn
        
        Private columnP3Status23 As Global.System.Data.DataColumn
        
        Private columnP3Status22 As Global.System.Data.DataColumn
        
        Private columnP3Status21 As Global.System.Data.DataColumn
        
        Private columnP3Status20 As Global.System.Data.DataColumn
        
        Private columnP3Status19 As Global.System.Data.DataColumn
        
        Private columnP3Status18 As Global.System.Data.DataColumn
        
        Private columnP3Status17 As Global.System.Data.DataColumn
        
        Private columnP3Status16 As Global.System.Data.DataColumn
        
        Private columnP3Status15 As Global.System.Data.DataColumn
        
        Private columnP3Status14 As Global.System.Data.DataColumn
        
        Private columnP3Status13 As Global.System.Data.DataColumn
        
        Private columnP3Status12 As Global.System.Data.DataColumn
        
        Private columnP3Status11 As Global.System.Data.DataColumn
        
        Private columnP3Status10 As Global.System.Data.DataColumn
        
        Private columnP3Status9 As Global.System.Data.DataColumn
        
        Private columnP3Status8 As Global.System.Data.DataColumn
        
        Private columnP3Status7 As Global.System.Data.DataColumn
        
        Private columnP3Status6 As Global.System.Data.DataColumn
        
        Private columnP3Status5 As Global.System.Data.DataColumn
        
        Private columnP3Status4 As Global.System.Data.DataColumn
        
        Private columnP3Status3 As Global.System.Data.DataColumn
        
        Private columnP3Status2 As Global.System.Data.DataColumn
        
        Private columnP3Status1 As Global.System.Data.DataColumn
        
        Private columnP3InTime31 As Global.System.Data.DataColumn
        
        Private columnP3InTime30 As Global.System.Data.DataColumn
        
        Private columnP3InTime29 As Global.System.Data.DataColumn
        
        Private columnP3InTime28 As Global.System.Data.DataColumn
        
        Private columnP3InTime27 As Global.System.Data.DataColumn
        
        Private columnP3InTime26 As Global.System.Data.DataColumn
        
        Private columnP3InTime25 As Global.System.Data.DataColumn
        
        Private columnP3InTime24 As Global.System.Data.DataColumn
        
        Private columnP3InTime23 As Global.System.Data.DataColumn
        
        Private columnP3InTime22 As Global.System.Data.DataColumn
        
        Private columnP3InTime21 As Global.System.Data.DataColumn
        
        Private columnP3InTime20 As Global.System.Data.DataColumn
        
        Private columnP3InTime19 As Global.System.Data.DataColumn
        
        Private columnP3InTime18 As Global.System.Data.DataColumn
        
        Private columnP3InTime17 As Global.System.Data.DataColumn
        
        Private columnP3InTime16 As Global.System.Data.DataColumn
        
        Private columnP3InTime15 As Global.System.Data.DataColumn
        
        Private columnP3InTime14 As Global.System.Data.DataColumn
        
        Private columnP3InTime13 As Global.System.Data.DataColumn
        
        Private columnP3InTime12 As Global.System.Data.DataColumn
        
        Private columnP3InTime11 As Global.System.Data.DataColumn
        
        Private columnP3InTime10 As Global.System.Data.DataColumn
        
        Private columnP3InTime9 As Global.System.Data.DataColumn
        
        Private columnP3InTime8 As Global.System.Data.DataColumn
        
        Private columnP3InTime7 As Global.System.Data.DataColumn
        
        Private columnP3InTime6 As Global.System.Data.DataColumn
        
        Private columnP3InTime5 As Global.System.Data.DataColumn
        
        Private columnP3InTime4 As Global.System.Data.DataColumn
        
        Private columnP3InTime3 As Global.System.Data.DataColumn
        
        Private columnP3InTime2 As Global.System.Data.DataColumn
        
        Private columnP3InTime1 As Global.System.Data.DataColumn
        
        Private columnP3OutTime31 As Global.System.Data.DataColumn
        
        Private columnP3OutTime30 As Global.System.Data.DataColumn
        
        Private columnP3OutTime29 As Global.System.Data.DataColumn
        
        Private columnP3OutTime28 As Global.System.Data.DataColumn
        
        Private columnP3OutTime27 As Global.System.Data.DataColumn
        
        Private columnP3OutTime26 As Global.System.Data.DataColumn
        
        Private columnP3OutTime25 As Global.System.Data.DataColumn
        
        Private columnP3OutTime24 As Global.System.Data.DataColumn
        
        Private columnP3OutTime23 As Global.System.Data.DataColumn
        
        Private columnP3OutTime22 As Global.System.Data.DataColumn
        
        Private columnP3OutTime21 As Global.System.Data.DataColumn
        
        Private columnP3OutTime20 As Global.System.Data.DataColumn
        
        Private columnP3OutTime19 As Global.System.Data.DataColumn
        
        Private columnP3OutTime18 As Global.System.Data.DataColumn
        
        Private columnP3OutTime17 As Global.System.Data.DataColumn
        
        Private columnP3OutTime16 As Global.System.Data.DataColumn
        
        Private columnP3OutTime15 As Global.System.Data.DataColumn
        
        Private columnP3OutTime14 As Global.System.Data.DataColumn
        
        Private columnP3OutTime13 As Global.System.Data.DataColumn
        
        Private columnP3OutTime12 As Global.System.Data.DataColumn
        
        Private columnP3OutTime11 As Global.System.Data.DataColumn
        
        Private columnP3OutTime10 As Global.System.Data.DataColumn
        
        Private columnP3OutTime9 As Global.System.Data.DataColumn
        
        Private columnP3OutTime8 As Global.System.Data.DataColumn
        
        Private columnP3OutTime7 As Global.System.Data.DataColumn
        
        Private columnP3OutTime6 As Global.System.Data.DataColumn
        
        Private columnP3OutTime5 As Global.System.Data.DataColumn
        
        Private columnP3OutTime4 As Global.System.Data.DataColumn
        
        Private columnP3OutTime3 As Global.System.Data.DataColumn
        
        Private columnP3OutTime2 As Global.System.Data.DataColumn
        
        Private columnP3OutTime1 As Global.System.Data.DataColumn
        
        Private columnP3Duration31 As Global.System.Data.DataColumn
        
        Private columnP3Duration30 As Global.System.Data.DataColumn
        
        Private columnP3Duration29 As Global.System.Data.DataColumn
        
        Private columnP3Duration28 As Global.System.Data.DataColumn
        
        Private columnP3Duration27 As Global.System.Data.DataColumn
        
        Private columnP3Duration26 As Global.System.Data.DataColumn
        
        Private columnP3Duration25 As Global.System.Data.DataColumn
        
        Private columnP3Duration24 As Global.System.Data.DataColumn
        
        Private columnP3Duration23 As Global.System.Data.DataColumn
        
        Private columnP3Duration22 As Global.System.Data.DataColumn
        
        Private columnP3Duration21 As Global.System.Data.DataColumn
        
        Private columnP3Duration20 As Global.System.Data.DataColumn
        
        Private columnP3Duration19 As Global.System.Data.DataColumn
        
        Private columnP3Duration18 As Global.System.Data.DataColumn
        
        Private columnP3Duration17 As Global.System.Data.DataColumn
        
        Private columnP3Duration16 As Global.System.Data.DataColumn
        
        Private columnP3Duration15 As Global.System.Data.DataColumn
        
        Private columnP3Duration14 As Global.System.Data.DataColumn
        
        Private columnP3Duration13 As Global.System.Data.DataColumn
        
        Private columnP3Duration12 As Global.System.Data.DataColumn
        
        Private columnP3Duration11 As Global.System.Data.DataColumn
        
        Private columnP3Duration10 As Global.System.Data.DataColumn
        
        Private columnP3Duration9 As Global.System.Data.DataColumn
        
        Private columnP3Duration8 As Global.System.Data.DataColumn
        
        Private columnP3Duration7 As Global.System.Data.DataColumn
        
        Private columnP3Duration6 As Global.System.Data.DataColumn
        
        Private columnP3Duration5 As Global.System.Data.DataColumn
        
        Private columnP3Duration4 As Global.System.Data.DataColumn
        
        Private columnP3Duration3 As Global.System.Data.DataColumn
        
        Private columnP3Duration2 As Global.System.Data.DataColumn
        
        Private columnP3Duration1 As Global.System.Data.DataColumn
        
        Private columnSummary As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PeriodReport"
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
        Public ReadOnly Property P1Status31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status31
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property P1Status8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnP1Status8
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PeriodReportRowChanging As PeriodReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PeriodReportRowChanged As PeriodReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PeriodReportRowDeleting As PeriodReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PeriodReportRowDeleted As PeriodReportRowChangeEventHandler
        
    End Class
    
End Class
