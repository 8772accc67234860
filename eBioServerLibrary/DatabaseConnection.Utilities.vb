Imports System.Data.Odbc
Imports System.Data.OleDb

''' <summary>Connection tests of Utilities/ParallelDataExport.aspx for the parallel database.</summary>
Partial Public Class DatabaseConnection

    ''' <summary>"" when an Oracle database opens through its OLE DB provider, else the error text.</summary>
    Public Shared Function TestOracleDB(Host As String, UserName As String, Password As String, Port As String, Service As String) As String
        ' Mono has no OLE DB: any OleDbConnection it makes throws from its finalizer and ends the process.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Return "OLE DB providers are not available on this host."
        Try
            Dim source As String = "(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & Host & ")(PORT=" & Port & ")))(CONNECT_DATA=(SERVICE_NAME=" & Service & ")))"
            Using con As New OleDbConnection("Provider=OraOLEDB.Oracle;User ID=" & Trim(UserName) & ";password=" & Password & ";Data Source=" & source)
                con.Open()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>"" when a MySQL database opens through the ODBC driver the sync uses, else the error text.</summary>
    Public Shared Function TestMySqlDB(Host As String, Port As String, Database As String, UserName As String, Password As String) As String
        Try
            Using con As New OdbcConnection("DRIVER={MySQL ODBC 8.1 ANSI Driver};SERVER=" & Host & ";Port=" & Port & ";DATABASE=" & Database & ";UID=" & UserName & ";PASSWORD=" & Password & ";")
                con.Open()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
