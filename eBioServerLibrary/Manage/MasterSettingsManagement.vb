Imports eBioServerLibrary.Data.Admin
Imports eBioServerLibrary.Data.Common

Namespace Manage
    ''' <summary>
    ''' The installation's licence row. ValidateLicense stands in for the licence authority, whose
    ''' key format is not part of this program: it refuses every key.
    ''' </summary>
    Public Class MasterSettingsManagement

        ''' <summary>Fills ms in place from the licence row.</summary>
        Public Shared Sub GetMasterSettingsDetails(ms As MasterSettings, err As ErrorObj, Optional Refresh As Boolean = True)
            Try
                Dim dt As New DataTable()
                DatabaseConnection.Fill(dt, "SELECT ActivationCode, LicenseKey, IsValidLicense, LEmployees, LDevices FROM mastersettings WHERE Id = 1")
                If dt.Rows.Count = 0 Then
                    err.Message = "Master settings are missing."
                    Return
                End If
                Dim row As DataRow = dt.Rows(0)
                ms.ActivationCode = row("ActivationCode").ToString()
                ms.License = row("LicenseKey").ToString()
                ms.LiecenecKey = ms.License
                ms.IsValidLicense = CBool(row("IsValidLicense"))
                ms.LEmployees = CInt(row("LEmployees"))
                ms.LDevices = CInt(row("LDevices"))
            Catch ex As Exception
                err.Message = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Stand-in for the licence authority: no key is valid, so it returns False and reports no
        ''' limits, no cloud licence and no verification.
        ''' </summary>
        Public Shared Function ValidateLicense(Key As String, ActivationCode As String, ByRef CompanyIdOrDevices As Integer, ByRef DeviceIdOrUsers As Integer, ByRef IsExpiredOrCloud As Boolean, ByRef IsVerified As Boolean) As Boolean
            CompanyIdOrDevices = 0
            DeviceIdOrUsers = 0
            IsExpiredOrCloud = False
            IsVerified = False
            Return False
        End Function

        ''' <summary>Stores ms.License as the installation's licence key.</summary>
        Public Shared Sub SaveLicenseKey(ms As MasterSettings)
            DatabaseConnection.Execute("UPDATE mastersettings SET LicenseKey = @p0 WHERE Id = 1", ms.License)
        End Sub
    End Class
End Namespace
