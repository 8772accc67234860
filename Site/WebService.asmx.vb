' Exposes a SOAP web service through which an outside system manages locations, employees, device
' settings and device commands, and reads back employees, punch logs and device data. Almost every
' web method first checks the API user name and password, then applies its own input rules. It
' then delegates to the Manage.LocationManagement, Manage.EmployeeManagement or
' Manage.DeviceManagement calls, passing an ErrorObj whose non-empty Message means failure.
' Results are plain strings: "error" on any rejection, "success" or "" on success depending on the
' method, and delimited text for queries. The DeviceCommand methods look up a device by serial
' number and queue a tab-separated, line-feed-terminated command record for that device.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Data.Master
Imports eBioServerLibrary.Manage
Imports eBioServerLibrary.Utilities
Imports System.Web

''' <summary>
''' The binding conforms to WS-I Basic Profile 1.1. Every web method returns String, so callers must
''' tell the literal "error" apart from real data.
''' </summary>
<System.Web.Services.WebService(Namespace:="http://tempuri.org/")> _
<System.Web.Services.WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class WebService
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Returns True as soon as any of the seven listed characters occurs anywhere in the text. A
    ''' null argument would make Contains throw, which is why the callers test Is Nothing before
    ''' calling it. The argument is passed ByRef but is never changed.
    ''' </summary>
    Private Shared Function CheckSpecialCharacters(ByRef str As String) As Boolean
        ' Each entry is a one-character string, so Contains matches it anywhere. For example,
        ' "A'B" is rejected because of the apostrophe, while "A-B" passes.
        For Each ch As String In New String() {"[", "]", "'", "!", "@", "%", "#"}
            If str.Contains(ch) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Thin wrapper around DatabaseConnection.IsValidAPILogin. Every web method except
    ''' IseSSLebioServer and ValidateVisitorDesk calls it first and returns "error" when it fails.
    ''' </summary>
    Private Shared Function IsValidAPILogin(ByVal UserName As String, ByVal Password As String) As Boolean
        Dim ret As Boolean = DatabaseConnection.IsValidAPILogin(UserName, Password)
        Return ret
    End Function

    <WebMethod()> _
    Public Function IseSSLebioServer() As String
        ' Needs no credentials and always returns the fixed text "1".
        Return "1"
    End Function

    ''' <summary>
    ''' Turns a numeric UUID into a date-keyed encrypted token. Because the key is today's date, the
    ''' same UUID yields a different token on another day.
    ''' </summary>
    <WebMethod()> _
    Public Function ValidateVisitorDesk(ByVal UUID As String) As String
        Dim ret As String = ""
        Try
            ' CInt rejects non-numeric text and values beyond Integer range by throwing. The empty
            ' Catch then leaves ret as "", so any bad input returns an empty string rather than
            ' "error".
            Dim tmp = CInt(UUID)
            ' Offsets the parsed number by a fixed amount; for example, UUID "1234600" becomes 33
            ' before encryption.
            tmp = tmp - 1234567
            ' The key is built with InvariantCulture in year-day-month order, so it does not
            ' depend on the server's regional settings.
            Dim varKey As String = Now.ToString("yyyyddMM", System.Globalization.CultureInfo.InvariantCulture)
            ' Replaces the Base64 characters +, / and = with ., _ and - so the token can be
            ' carried in a URL or file name without escaping.
            ret = Encryption64.Encrypt(tmp, varKey).Replace("+", ".").Replace("/", "_").Replace("=", "-")
        Catch ex As Exception
        End Try

        Return ret
    End Function

    'Location Section
    <WebMethod()> _
    Public Function UpdateLocation(ByVal UserName As String, ByVal Password As String, ByVal LocationCode As String, ByVal LocationDescription As String) As String
        ' Authentication is checked before any lookup, so bad credentials never reach the database
        ' layer.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objLocation As New Location
        Dim objError As New ErrorObj
        ' The same objError is shared by this lookup and AddUpdateLocation. A message left by
        ' either one makes the method return "error".
        objLocation.Id = Manage.LocationManagement.GetLocationId(LocationCode.Replace("'", ""), objError)
        ' Apostrophes are stripped from the code and description before they are stored and looked
        ' up, so "O'Hare" is saved as "OHare".
        objLocation.Code = LocationCode.Replace("'", "")
        objLocation.Description = LocationDescription.Replace("'", "")

        ' Passes the looked-up Id along with the object. The management layer decides from it
        ' whether to add a new row or update an existing one.
        Manage.LocationManagement.AddUpdateLocation(objLocation, objError)

        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"
    End Function

    <WebMethod()> _
    Public Function DeleteLocation(ByVal UserName As String, ByVal Password As String, ByVal LocationCode As String) As String
        ' Same credential gate as the other location methods.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varLocationId As String = Manage.LocationManagement.GetLocationId(LocationCode.Replace("'", ""), objError)
        ' A lookup result of "0" is treated as "no such location", so deleting an unknown code
        ' returns "error" without calling DeleteLocation.
        If varLocationId = "0" Then
            Return "error"
        End If
        Manage.LocationManagement.DeleteLocation(varLocationId, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"
    End Function

    'Employee Section
    <WebMethod()> _
    Public Function UpdateEmployee(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal EmployeeName As String, ByVal EmployeeLocation As String,
                                      ByVal EmployeeRole As String, ByVal EmployeeVerificationType As String) As String
        ' Same as UpdateEmployeeWithDevicePassword with an empty device password; every rule and
        ' the result come from that method.
        Return UpdateEmployeeWithDevicePassword(UserName, Password, EmployeeCode, EmployeeName, EmployeeLocation,
                                      EmployeeRole, EmployeeVerificationType, "")

    End Function

    <WebMethod()> _
    Public Function UpdateEmployeeWithDevicePassword(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal EmployeeName As String, ByVal EmployeeLocation As String,
                                      ByVal EmployeeRole As String, ByVal EmployeeVerificationType As String, ByVal DevicePassword As String) As String
        ' Normalises role and verification type first, then validates code, name and location, and
        ' only then looks up and saves the employee.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objEmployee As New Employee
        objEmployee.EmployeeCode = EmployeeCode
        objEmployee.EmployeeName = EmployeeName
        objEmployee.Location = EmployeeLocation
        objEmployee.EmployeeDevicePassword = DevicePassword
        objEmployee.Role = EmployeeRole
        objEmployee.VerificationType = EmployeeVerificationType

        ' Any role other than the two exact strings is silently replaced with "Normal User" rather
        ' than rejected; for example, "admin user" in lower case becomes "Normal User".
        If objEmployee.Role <> "Normal User" And objEmployee.Role <> "Admin User" Then
            objEmployee.Role = "Normal User"
        End If
        ' Clamps the verification type. Negative values become "-1". Values above 29 become "0"
        ' unless they equal 200. Values 21 to 24 become "0". Values 0 to 20, 25 to 29 and 200 are
        ' kept as sent. Non-numeric text becomes "0". For example, "22" gives "0", "35" gives "0",
        ' "-5" gives "-1" and "15" stays "15".
        Try
            ' CInt rounds fractional text, so "24.6" becomes 25 and passes the checks, but the
            ' stored VerificationType keeps the original text.
            Dim varVerification As Integer = CInt(objEmployee.VerificationType)
            If varVerification < 0 Then
                objEmployee.VerificationType = "-1"
            ElseIf varVerification > 29 And varVerification <> 200 Then
                objEmployee.VerificationType = "0"
            ElseIf varVerification > 20 And varVerification < 25 Then
                objEmployee.VerificationType = "0"
            End If
        Catch ex As Exception
            objEmployee.VerificationType = "0"
        End Try
        ' The Is Nothing tests must come before CheckSpecialCharacters, because that function
        ' calls Contains on its argument.
        If objEmployee.EmployeeCode Is Nothing Then
            Return "error"
        End If
        ' The code must be non-blank after trimming, at most 250 characters long and free of the
        ' characters listed in CheckSpecialCharacters. The length is measured on the untrimmed
        ' text.
        If Trim(objEmployee.EmployeeCode) = "" Or Len(objEmployee.EmployeeCode) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeCode) Then
            Return "error"
        End If
        If objEmployee.EmployeeName Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.EmployeeName) = "" Or Len(objEmployee.EmployeeName) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeName) Then
            Return "error"
        End If
        If objEmployee.Location Is Nothing Then
            Return "error"
        End If
        ' Location has no length limit here, unlike the employee code and name.
        If Trim(objEmployee.Location) = "" Or CheckSpecialCharacters(objEmployee.Location) Then
            Return "error"
        End If
        ' An existing employee with this code supplies its id. The save below uses that id to
        ' decide between update and insert.
        objEmployee.EmployeeId = Manage.EmployeeManagement.GetEmployeeIdByCode(objEmployee.EmployeeCode, objError)

        ' Errors from the id lookup and from the save share objError, so either one makes the
        ' method return "error".
        Manage.EmployeeManagement.AddUpdateEmployee(objEmployee, True, "", "", objError, False)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"

    End Function

    <WebMethod()> _
    Public Function UpdateEmployeeEx(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal EmployeeName As String, ByVal EmployeeLocation As String,
                                      ByVal EmployeeRole As String, ByVal EmployeeVerificationType As String,
                                     ByVal EmployeeExpiryFrom As String, ByVal EmployeeExpiryTo As String, ByVal EmployeeCardNumber As String, ByVal GroupId As String, ByVal EmployeePhoto As String) As String
        ' Extended update. Photo handling runs before the role, verification, code, name, location
        ' and group checks, so a bad photo is rejected before anything else is validated.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objEmployee As New Employee

        objEmployee.EmployeeCode = EmployeeCode
        objEmployee.EmployeeName = EmployeeName

        objEmployee.Location = EmployeeLocation
        ' Apostrophes are removed from the card number. The other text fields are validated
        ' against special characters further down.
        objEmployee.EmployeeRFIDNumber = EmployeeCardNumber.Replace("'", "")
        objEmployee.ExpiryFrom = EmployeeExpiryFrom
        objEmployee.ExpiryTo = EmployeeExpiryTo
        objEmployee.Role = EmployeeRole
        objEmployee.VerificationType = EmployeeVerificationType
        objEmployee.GroupId = GroupId

        ' VB string comparison treats Nothing as equal to "", so a missing, empty or "0" GroupId
        ' is stored as "1". This also means GroupId is never Nothing when the length check below
        ' runs.
        If GroupId = "" Or GroupId = "0" Then
            objEmployee.GroupId = "1"
        End If

        ' An empty or missing photo skips all image work and leaves objEmployee.Photo unset.
        If EmployeePhoto <> "" Then
            ' Text that fails the Base64 shape check is rejected before decoding, so
            ' Convert.FromBase64String is not reached with malformed input.
            If IsBase64String(EmployeePhoto) = False Then
                Return "error"
            End If

            Dim imageBytes As Byte() = Convert.FromBase64String(EmployeePhoto)
            Dim varFileSize As Decimal = 0
            ' Size is measured in KB from the decoded bytes, rounded to two decimals. For example,
            ' 5,119,990 bytes gives 4999.99 and is accepted, while 5,120,000 bytes gives 5000.00
            ' and is rejected.
            varFileSize = Decimal.Divide(imageBytes.Length, CDec(1024))
            varFileSize = Math.Round(varFileSize, 2)
            If varFileSize >= 5000 Then
                'file size validation 
                Return "error"
            End If

            Dim objError1 As New ErrorObj

            ' If decoding, resizing or re-encoding throws, the empty Catch keeps the caller's
            ' original Base64 text, and that text is what gets encrypted below.
            Dim imgPhoto As Image
            Try
                Dim img1 As System.Drawing.Image = Nothing
                Using ms As New System.IO.MemoryStream(imageBytes)
                    img1 = Image.FromStream(ms)
                End Using

                ' Resizes using a size argument of 850. Its own objError1 is not examined
                ' afterwards, so a resize problem does not by itself fail the request.
                CommonFunctions.ResizeImage(img1, imgPhoto, 850, objError1)

                Dim converter As ImageConverter = New ImageConverter()
                ' ImageConverter turns the resized image back into a byte array, which is then
                ' Base64-encoded to replace the incoming photo text.
                Dim data As Byte() = CType(converter.ConvertTo(imgPhoto.Clone, GetType(Byte())), Byte())
                EmployeePhoto = Convert.ToBase64String(data)

            Catch ex As Exception
            End Try

            ' The photo is stored only in encrypted form, using the key text passed here.
            objEmployee.Photo = Encryption64.Encrypt(EmployeePhoto, "PHOTO_ENCRYPTION_KEY")
        End If

        ' Same role and verification-type normalisation as UpdateEmployeeWithDevicePassword; see
        ' that method for the value ranges.
        If objEmployee.Role <> "Normal User" And objEmployee.Role <> "Admin User" Then
            objEmployee.Role = "Normal User"
        End If
        Try
            Dim varVerification As Integer = CInt(objEmployee.VerificationType)
            If varVerification < 0 Then
                objEmployee.VerificationType = "-1"
            ElseIf varVerification > 29 And varVerification <> 200 Then
                objEmployee.VerificationType = "0"
            ElseIf varVerification > 20 And varVerification < 25 Then
                objEmployee.VerificationType = "0"
            End If
        Catch ex As Exception
            objEmployee.VerificationType = "0"
        End Try
        If objEmployee.EmployeeCode Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.EmployeeCode) = "" Or Len(objEmployee.EmployeeCode) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeCode) Then
            Return "error"
        End If
        If objEmployee.EmployeeName Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.EmployeeName) = "" Or Len(objEmployee.EmployeeName) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeName) Then
            Return "error"
        End If
        If objEmployee.Location Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.Location) = "" Or CheckSpecialCharacters(objEmployee.Location) Then
            Return "error"
        End If

        ' GroupId is limited to 25 characters and the same special characters. Its content is not
        ' otherwise checked for being numeric.
        If Len(objEmployee.GroupId) > 25 Or CheckSpecialCharacters(objEmployee.GroupId) Then
            Return "error"
        End If

        ' Looks up the existing id by code so the save below updates that employee rather than
        ' creating a duplicate.
        objEmployee.EmployeeId = Manage.EmployeeManagement.GetEmployeeIdByCode(objEmployee.EmployeeCode, objError)

        ' Saves the employee record, then the photo. Both calls share objError, so the result is
        ' "error" if either reports a message.
        Manage.EmployeeManagement.AddUpdateEmployee(objEmployee, True, "", "", objError, False)
        Manage.EmployeeManagement.UpdateEmployeePhoto(objEmployee, objError)

        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"

    End Function

    <WebMethod()> _
    Public Function UpdateEmployeewithExpiryDates(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal EmployeeName As String, ByVal EmployeeLocation As String,
                                      ByVal EmployeeRole As String, ByVal EmployeeVerificationType As String,
                                     ByVal EmployeeExpiryFrom As String, ByVal EmployeeExpiryTo As String) As String
        ' Same rules as UpdateEmployeeWithDevicePassword, plus required expiry dates whose order
        ' is checked.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objEmployee As New Employee
        objEmployee.EmployeeCode = EmployeeCode
        objEmployee.EmployeeName = EmployeeName
        objEmployee.Location = EmployeeLocation
        objEmployee.Role = EmployeeRole
        objEmployee.VerificationType = EmployeeVerificationType

        If objEmployee.Role <> "Normal User" And objEmployee.Role <> "Admin User" Then
            objEmployee.Role = "Normal User"
        End If
        Try
            Dim varVerification As Integer = CInt(objEmployee.VerificationType)
            If varVerification < 0 Then
                objEmployee.VerificationType = "-1"
            ElseIf varVerification > 29 And varVerification <> 200 Then
                objEmployee.VerificationType = "0"
            ElseIf varVerification > 20 And varVerification < 25 Then
                objEmployee.VerificationType = "0"
            End If
        Catch ex As Exception
            objEmployee.VerificationType = "0"
        End Try
        If objEmployee.EmployeeCode Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.EmployeeCode) = "" Or Len(objEmployee.EmployeeCode) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeCode) Then
            Return "error"
        End If
        If objEmployee.EmployeeName Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.EmployeeName) = "" Or Len(objEmployee.EmployeeName) > 250 Or CheckSpecialCharacters(objEmployee.EmployeeName) Then
            Return "error"
        End If
        If objEmployee.Location Is Nothing Then
            Return "error"
        End If
        If Trim(objEmployee.Location) = "" Or CheckSpecialCharacters(objEmployee.Location) Then
            Return "error"
        End If
        ' The expiry values are assigned only after the other fields pass validation. They are
        ' stored as the caller's raw text, not as reformatted dates.
        objEmployee.ExpiryFrom = EmployeeExpiryFrom
        objEmployee.ExpiryTo = EmployeeExpiryTo

        Dim varExpFrom As DateTime
        Dim varExpTo As DateTime

        ' CDate parses using the server's current culture, so the accepted date formats depend on
        ' its regional settings. Unparseable text returns "error".
        Try
            varExpFrom = CDate(objEmployee.ExpiryFrom)
        Catch ex As Exception
            Return "error"
        End Try
        Try
            varExpTo = CDate(objEmployee.ExpiryTo)
        Catch ex As Exception
            Return "error"
        End Try
        ' An end date earlier than the start is rejected. Equal dates are accepted, giving a
        ' single-day window.
        If varExpTo < varExpFrom Then
            Return "error"
        End If

        objEmployee.EmployeeId = Manage.EmployeeManagement.GetEmployeeIdByCode(objEmployee.EmployeeCode, objError)

        Manage.EmployeeManagement.AddUpdateEmployee(objEmployee, True, "", "", objError, False)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"

    End Function

    <WebMethod()> _
    Public Function UpdateEmployeePhoto(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal EmployeePhoto As String) As String
        ' Replaces only the photo of an employee who already exists; other employee fields are
        ' read back from the database.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"
        ' An empty or Nothing photo is rejected outright here, unlike UpdateEmployeeEx, where an
        ' empty photo simply means "no photo".
        If EmployeePhoto = "" Then
            Return "error"
        End If

        If IsBase64String(EmployeePhoto) = False Then
            Return "error"
        End If

        Dim imageBytes As Byte() = Convert.FromBase64String(EmployeePhoto)

        Dim varFileSize As Decimal = 0
        varFileSize = Decimal.Divide(imageBytes.Length, CDec(1024))
        varFileSize = Math.Round(varFileSize, 2)
        ' Same 5000 KB limit as UpdateEmployeeEx, computed from the decoded byte count.
        If varFileSize >= 5000 Then
            'file size validation 
            Return "error"
        End If

        Dim objError1 As New ErrorObj

        Dim imgPhoto As Image
        ' Same resize path as UpdateEmployeeEx. Any exception leaves the original Base64 text in
        ' EmployeePhoto.
        Try
            Dim img1 As System.Drawing.Image = Nothing
            Using ms As New System.IO.MemoryStream(imageBytes)
                img1 = Image.FromStream(ms)
            End Using

            CommonFunctions.ResizeImage(img1, imgPhoto, 850, objError1)

            Dim converter As ImageConverter = New ImageConverter()
            Dim data As Byte() = CType(converter.ConvertTo(imgPhoto.Clone, GetType(Byte())), Byte())
            EmployeePhoto = Convert.ToBase64String(data)

        Catch ex As Exception
        End Try

        Dim objError As New ErrorObj
        Dim objEmployee As New Employee
        objEmployee.EmployeeCode = EmployeeCode
        objEmployee.Photo = Encryption64.Encrypt(EmployeePhoto, "PHOTO_ENCRYPTION_KEY")

        ' The employee must already exist. With no matching row the method returns "error" before
        ' any write.
        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(objEmployee.EmployeeCode, objError)
        If varTable.Rows.Count = 0 Then
            Return "error"
        End If
        ' Copies id, location, role and verification type from the stored row, so
        ' UpdateEmployeePhoto receives a fully populated Employee and those fields stay unchanged.
        objEmployee.EmployeeId = varTable.Rows(0)("EmployeeId")
        objEmployee.Location = varTable.Rows(0)("Location")
        objEmployee.Role = varTable.Rows(0)("Role")
        objEmployee.VerificationType = varTable.Rows(0)("VerificationType")
        Manage.EmployeeManagement.UpdateEmployeePhoto(objEmployee, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"
    End Function

    <WebMethod()> _
    Public Function GetEmployeePhoto(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String) As String
        ' Returns the decrypted stored face data for the employee, or "error" if lookup or
        ' decryption throws.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"
        Dim objError As New ErrorObj
        Try
            ' Decrypts with the key text given here. Any exception in lookup or decryption falls
            ' through to the "error" return below.
            Return Encryption64.Decrypt(Manage.EmployeeManagement.GetEmployeeAIFace(EmployeeCode, objError), "FACE_ENCRYPTION_KEY")
        Catch ex As Exception
        End Try
        Return "error"
    End Function

    <WebMethod()> _
    Public Function UpdateEmployeeLocationTimePeriod(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String,
                         ByVal LocationCode As String, ByVal Tp1 As String, ByVal Tp2 As String, ByVal Tp3 As String) As String
        ' Sets an employee's up-to-three time period numbers for one location.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"
        Dim objError As New ErrorObj

        ' An empty id means the code was not found, and the method returns "error" without
        ' writing.
        Dim varEmployeeId As String = Manage.EmployeeManagement.GetEmployeeIdByCode(EmployeeCode, objError)
        If varEmployeeId = "" Then
            Return "error"
        End If

        ' Each of the three values must parse as an integer from 0 to 50 inclusive. Non-numeric
        ' text or a value outside that range returns "error".
        Dim i As Integer
        Try
            i = CInt(Tp1)
            If i < 0 Or i > 50 Then
                Return "error"
            End If
        Catch ex As Exception
            Return "error"
        End Try
        Try
            i = CInt(Tp2)
            If i < 0 Or i > 50 Then
                Return "error"
            End If
        Catch ex As Exception
            Return "error"
        End Try
        Try
            i = CInt(Tp3)
            If i < 0 Or i > 50 Then
                Return "error"
            End If
        Catch ex As Exception
            Return "error"
        End Try
        ' All three zero stores an empty setting. Otherwise the caller's original texts are joined
        ' with "|"; for example, "3", "0", "12" becomes "3|0|12". Because the raw text is used,
        ' "03" stays "03".
        Dim varDeviceTimePeriod As String = ""
        If CInt(Tp1) = 0 And CInt(Tp2) = 0 And CInt(Tp3) = 0 Then
            varDeviceTimePeriod = ""
        Else
            varDeviceTimePeriod = Tp1 & "|" & Tp2 & "|" & Tp3
        End If
        ' Apostrophes are stripped from the location code before it reaches the management layer.
        Manage.EmployeeManagement.UpdateEmployeeLocationSettings(LocationCode.Replace("'", ""), varEmployeeId, varDeviceTimePeriod, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"

    End Function

    ''' <summary>
    ''' Cheap shape check used before Convert.FromBase64String. It does not guarantee the decoded
    ''' bytes form a valid image.
    ''' </summary>
    Private Shared Function IsBase64String(ByVal base64 As String) As Boolean
        ' Trimming applies only to this local copy; the callers decode their own untrimmed string.
        base64 = base64.Trim()
        ' Requires a length that is a multiple of 4, and only letters, digits, + and / followed by
        ' up to three trailing = signs. For example, "QUJD" passes, while "QUJ" fails on length.
        ' An empty string passes, but callers reject empty input earlier.
        Return (base64.Length Mod 4 = 0) AndAlso System.Text.RegularExpressions.Regex.IsMatch(base64, "^[a-zA-Z0-9\+/]*={0,3}$", System.Text.RegularExpressions.RegexOptions.None)
    End Function

    <WebMethod()> _
    Public Function DeleteEmployee(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String) As String
        ' Deletes by employee code after the usual code validation. No existence check is made
        ' here; the management layer's error message decides the result.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        If EmployeeCode Is Nothing Then
            Return "error"
        End If
        ' Same code rules as in the update methods: not blank, at most 250 characters, no listed
        ' special characters.
        If Trim(EmployeeCode) = "" Or Len(EmployeeCode) > 250 Or CheckSpecialCharacters(EmployeeCode) Then
            Return "error"
        End If

        Manage.EmployeeManagement.DeleteEmployee(EmployeeCode, "", "", objError, False)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return "success"

    End Function

    <WebMethod()> _
    Public Function GetEmployeeCodes(ByVal UserName As String, ByVal Password As String, ByVal EmployeeLocation As String) As String
        ' Lists employee codes, optionally restricted to one location.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        ' An empty location is allowed and skips the existence check below. Nothing is rejected,
        ' because the following lines call Len and Replace on the value.
        If EmployeeLocation Is Nothing Then
            Return "error"
        End If
        If Len(EmployeeLocation) > 250 Or CheckSpecialCharacters(EmployeeLocation) Then
            Return "error"
        End If

        Dim varLocationId As Integer = Manage.LocationManagement.GetLocationId(EmployeeLocation.Replace("'", ""), objError)
        ' Only a non-empty location that resolves to id 0 is an error. For an empty location the
        ' looked-up id is passed on unchanged. The Integer is compared to "0" through VB's
        ' implicit numeric conversion.
        If EmployeeLocation.Replace("'", "") <> "" And varLocationId = "0" Then
            Return "error"
        End If
        Dim varTable As DataTable = New DataTable()
        ' The management call fills varTable in place.
        Manage.EmployeeManagement.GetEmployeeCodes(varTable, varLocationId, "", "", objError)
        Dim varString As String = ""
        ' Builds a comma-joined list; for example, rows E1 and E2 give "E1,E2," and the trailing
        ' comma is trimmed next.
        For Each varRow In varTable.Rows
            varString = varString + varRow("EmployeeCode") + ","
        Next
        ' Guard for an empty table, so the result is "" rather than an exception from Substring.
        If varString.Length > 0 Then
            varString = varString.Substring(0, varString.Length - 1)
        End If
        Return varString
    End Function

    <WebMethod()> _
    Public Function GetEmployeeDetails(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String) As String
        ' Returns one employee's fields as comma-separated key=value pairs, "" if not found, or
        ' "error".
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        If EmployeeCode Is Nothing Then
            Return "error"
        End If
        If Trim(EmployeeCode) = "" Or Len(EmployeeCode) > 250 Or CheckSpecialCharacters(EmployeeCode) Then
            Return "error"
        End If


        ' A lookup error message returns "error". An empty result returns "", so callers can tell
        ' "not found" apart from failure.
        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(EmployeeCode, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        If varTable.Rows.Count > 0 Then
            ' Commas inside the location are replaced with "|" so they do not collide with the
            ' pair separator. A null GroupId is reported as "1", matching the default used when
            ' saving.
            Return "EmployeeName=" & varTable.Rows(0)("EmployeeName") & ",EmployeeLocation=" & varTable.Rows(0)("Location").ToString.Replace(",", "|") & ",EmployeeRole=" &
                varTable.Rows(0)("Role") & ",EmployeeVerificationType=" & varTable.Rows(0)("VerificationType") & ",EmployeeExpiryFrom=" & varTable.Rows(0)("ExpiryFrom") &
                ",EmployeeExpiryTo=" & varTable.Rows(0)("ExpiryTo") &
                ",GroupId=" & IIf(IsDBNull(varTable.Rows(0)("GroupId")), "1", varTable.Rows(0)("GroupId"))
        Else
            Return ""
        End If

    End Function

    'Punches Section

    <WebMethod()> _
    Public Function GetEmployeePunchLogs(ByVal UserName As String, ByVal Password As String, ByVal EmployeeCode As String, ByVal AttendanceDate As String) As String
        ' Summarises one employee's punches for a single day.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        If EmployeeCode Is Nothing Then
            Return "error"
        End If
        If Trim(EmployeeCode) = "" Or Len(EmployeeCode) > 250 Or CheckSpecialCharacters(EmployeeCode) Then
            Return "error"
        End If

        Dim varDate As String
        Dim varDate2 As String
        Try
            ' The date is parsed with InvariantCulture, and the query window runs from that day to
            ' the next day. Both ends are passed to GetEmployeeDeviceLogs as yyyy-MM-dd text.
            varDate = Convert.ToDateTime(AttendanceDate, System.Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd")
            varDate2 = Convert.ToDateTime(AttendanceDate, System.Globalization.CultureInfo.InvariantCulture).AddDays(1).ToString("yyyy-MM-dd")
        Catch ex As Exception
            Return "error"
        End Try
        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDeviceLogs(varDate, varDate2, EmployeeCode, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Try
            Dim varTimeIn As String = ""
            Dim punchDate As String = ""
            Dim varTimeOut As String = ""
            ' Rows are taken in the order the table returns them. Row 0 supplies the first
            ' timestamp, the last row supplies the second, and every row adds its time to the
            ' list.
            If varTable.Rows.Count > 0 Then
                For i As Integer = 0 To varTable.Rows.Count - 1
                    Dim itime As DateTime = Convert.ToDateTime(varTable.Rows(i)("LogDate"))
                    ' The first row sets both full timestamps. With a single row the result is
                    ' that timestamp twice, followed by its one time.
                    If i = 0 Then
                        punchDate = itime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        varTimeIn = itime.ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        varTimeOut = itime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    ElseIf Not (i = 0) And i = varTable.Rows.Count - 1 Then
                        varTimeIn = varTimeIn + "," + itime.ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        varTimeOut = itime.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    ElseIf Not (i = 0) And Not (i = varTable.Rows.Count - 1) Then
                        varTimeIn = varTimeIn + "," + itime.ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                Next
            End If
            ' The format is first;last;times. For example, punches at 08:00:05, 12:30:00 and
            ' 17:45:10 give "day 08:00:05;day 17:45:10;08:00:05,12:30:00,17:45:10". With no rows
            ' the result is ";;".
            Return punchDate + ";" + varTimeOut + ";" + varTimeIn

        Catch ex As Exception
            Return "error"
        End Try

    End Function

    'Devices Section

    <WebMethod()> _
    Public Function GetDeviceList(ByVal UserName As String, ByVal Password As String, ByVal Location As String) As String
        ' Lists devices as name,serial,location records, each ending in ";".
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varTable As New DataView

        ' Same location rule as GetEmployeeCodes: an empty location is allowed, and only a
        ' non-empty unknown one returns "error".
        Dim varLocationId As Integer = Manage.LocationManagement.GetLocationId(Location.Replace("'", ""), objError)
        If Location.Replace("'", "") <> "" And varLocationId = "0" Then
            Return "error"
        End If
        Manage.DeviceManagement.GetDevices(varTable, varLocationId, "", "", objError)
        Dim varString As String = ""
        ' Iterates the rows of the view's underlying DataTable rather than the DataView itself.
        For Each varRow In varTable.Table.Rows
            varString = varString + varRow("DeviceName") + "," + varRow("SerialNumber") + "," + varRow("Location") + ";"
        Next
        Return varString
    End Function

    <WebMethod()> _
    Public Function UpdateDevice(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String, ByVal DeviceName As String,
                                 ByVal DeviceDiretion As String, ByVal DeviceType As String, ByVal TimeZone As String, ByVal DeviceActivationCode As String,
                                 ByVal Location As String, ByVal IsAttendanceDevice As String) As String
        ' Adds or updates a device identified by serial number after strict checks on the
        ' enumerated fields.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDevice As New Device
        Dim varID As String = ""

        objError = New ErrorObj
        ' No serial match yields "", which is turned into "0" and passed as the DeviceId.
        varID = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)
        If varID = "" Then
            varID = "0"
        End If
        ' TimeZone must parse as an integer, but the original text is what gets stored.
        Try
            Dim i As Integer = CInt(TimeZone)
        Catch ex As Exception
            Return "error"
        End Try
        ' Each enumerated field must match exactly. DeviceType may be "" or "AI",
        ' IsAttendanceDevice "0" or "1", and the direction one of DEVICE, IN, OUT or INOUT.
        ' Anything else returns "error".
        If Not (DeviceType = "" Or DeviceType = "AI") Then
            Return "error"
        End If
        If Not (IsAttendanceDevice = "0" Or IsAttendanceDevice = "1") Then
            Return "error"
        End If
        If Not (DeviceDiretion = "DEVICE" Or DeviceDiretion = "IN" Or DeviceDiretion = "OUT" Or DeviceDiretion = "INOUT") Then
            Return "error"
        End If


        objDevice.DeviceId = varID
        objDevice.DeviceName = Trim(DeviceName).Replace("'", "")
        objDevice.SerialNumber = Trim(DeviceSerialNumber).Replace("'", "")
        objDevice.DeviceDirection = DeviceDiretion.Replace("'", "")
        objDevice.DeviceType = DeviceType
        objDevice.TimeZone = TimeZone
        objDevice.DeviceActivationCode = DeviceActivationCode.Replace("'", "")
        objDevice.Location = Location.Replace("'", "")
        ' The location id is looked up without an existence check, unlike the query methods.
        objDevice.LocationId = Manage.LocationManagement.GetLocationId(Location.Replace("'", ""), objError)
        objDevice.IsAttendanceDevice = IsAttendanceDevice

        ' A fresh ErrorObj discards any message from the id and location lookups, so only
        ' AddUpdateDevice decides the result.
        objError = New ErrorObj
        Manage.DeviceManagement.AddUpdateDevice(objDevice, "", "", objError, False)
        If objError.Message <> "" Then
            Return "error"
        End If

        Return "success"

    End Function

    <WebMethod()> _
    Public Function DeleteDevice(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Removes a device by serial number, returning "error" if it cannot be found.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varID As String = ""

        objError = New ErrorObj
        varID = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)
        If objError.Message <> "" Or varID = "" Then
            Return "error"
        End If
        objError = New ErrorObj
        ' varID is known to be non-empty here. CInt converts the id text returned by the lookup.
        Manage.DeviceManagement.DeleteDeviceById(CInt(varID), objError)
        If objError.Message <> "" Then
            Return "error"
        End If

        Return "success"

    End Function

    <WebMethod()> _
    Public Function GetDeviceLastPing(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Returns the management layer's last-ping text for the device unchanged.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varID As String = ""

        objError = New ErrorObj
        varID = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)
        If objError.Message <> "" Or varID = "" Then
            Return "error"
        End If

        Dim varReturn As String = Manage.DeviceManagement.GetDeviceLastPing(varID)

        Return varReturn

    End Function

    <WebMethod()> _
    Public Function GetDeviceLogs(ByVal UserName As String, ByVal Password As String, ByVal Location As String, ByVal LogDate As String) As String
        ' Returns one day of attendance logs for a location as one record per line.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varTable As New DataTable
        Dim varLogDate As String
        Try
            ' The next day is computed only to form the end of the window. The caller's original
            ' LogDate text is passed as the start.
            varLogDate = CDate(LogDate).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return "error"
        End Try
        Dim varLocationId As Integer = Manage.LocationManagement.GetLocationId(Location.Replace("'", ""), objError)
        If Location.Replace("'", "") <> "" And varLocationId = "0" Then
            Return "error"
        End If
        Manage.DeviceManagement.GetDeviceLogs(varTable, varLocationId, "", "", LogDate, varLogDate, objError)
        Dim varString As New System.Text.StringBuilder
        Dim varDirection As String = ""
        For Each varRow In varTable.Rows
            ' A device whose direction is "DEVICE" reports the per-log Direction column. Any other
            ' device reports its own configured direction for every log.
            If varRow("DeviceDirection").ToString = "DEVICE" Then
                varDirection = varRow("Direction").ToString
            Else
                varDirection = varRow("DeviceDirection").ToString
            End If
            ' Each record is "timestamp,employee code,device,location,direction;". AppendLine then
            ' adds a line break after the semicolon.
            Dim varTmp As String = CDate(varRow("LogDate")).ToString("yyyy-MM-dd HH:mm:ss") + "," + varRow("EmployeeCode") + "," + varRow("DeviceName") + "," + varRow("Location") + "," + varDirection + ";"
            varString.AppendLine(varTmp)
        Next
        Return varString.ToString
    End Function

    <WebMethod()> _
    Public Function GetDeviceLogsByLogId(ByVal UserName As String, ByVal Password As String, ByVal Location As String, ByVal LogId As String, ByVal LogCount As String) As String
        ' Paged log read starting from a log id, with a requested count.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varTable As New DataTable

        Dim varStartLogId As Integer
        ' Both LogId and LogCount must parse as integers, or the method returns "error". The
        ' caller's original texts are what get passed to the query.
        Try
            varStartLogId = CInt(LogId)
        Catch ex As Exception
            Return "error"
        End Try
        Try
            varStartLogId = CInt(LogCount)
        Catch ex As Exception
            Return "error"
        End Try

        Dim varLocationId As Integer = Manage.LocationManagement.GetLocationId(Location.Replace("'", ""), objError)
        If Location.Replace("'", "") <> "" And varLocationId = "0" Then
            Return "error"
        End If
        Manage.DeviceManagement.GetDeviceLogsByLogId(varTable, varLocationId, "", "", LogId, LogCount, objError)
        Dim varString As New System.Text.StringBuilder
        Dim varDirection As String = ""
        For Each varRow In varTable.Rows
            If varRow("DeviceDirection").ToString = "DEVICE" Then
                varDirection = varRow("Direction").ToString
            Else
                varDirection = varRow("DeviceDirection").ToString
            End If
            ' Same record as GetDeviceLogs, prefixed with DeviceLogId so a caller can continue
            ' from the highest id it has received.
            Dim varTmp As String = varRow("DeviceLogId").ToString + "," + CDate(varRow("LogDate")).ToString("yyyy-MM-dd HH:mm:ss") + "," + varRow("EmployeeCode") + "," + varRow("DeviceName") + "," + varRow("Location") + "," + varDirection + ";"
            varString.AppendLine(varTmp)
        Next
        Return varString.ToString
    End Function

    <WebMethod()> _
    Public Function GetDeviceIllegalLogs(ByVal UserName As String, ByVal Password As String, ByVal Location As String, ByVal LogDate As String) As String
        ' Same date window and location rules as GetDeviceLogs, but reads the illegal-log query.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim varTable As New DataTable
        Dim varLogDate As String
        Try
            varLogDate = CDate(LogDate).AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Return "error"
        End Try
        Dim varLocationId As Integer = Manage.LocationManagement.GetLocationId(Location.Replace("'", ""), objError)
        If Location.Replace("'", "") <> "" And varLocationId = "0" Then
            Return "error"
        End If
        Manage.DeviceManagement.GetDeviceIllegalLogs(varTable, varLocationId, "", "", LogDate, varLogDate, objError)
        Dim varString As New System.Text.StringBuilder
        For Each varRow In varTable.Rows
            ' Records carry no direction field, unlike GetDeviceLogs.
            Dim varTmp As String = CDate(varRow("LogDate")).ToString("yyyy-MM-dd HH:mm:ss") + "," + varRow("EmployeeCode") + "," + varRow("DeviceName") + "," + varRow("Location") + ";"
            varString.AppendLine(varTmp)
        Next
        Return varString.ToString
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_EnrollFP(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String, ByVal EmployeeCode As String, ByVal FPIndex As String) As String
        ' Queues a fingerprint enrolment command for one employee on one device. Returns "" on
        ' success, not "success".
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj

        ' The employee must exist. Without a matching row the method returns "error" before any
        ' device lookup.
        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(EmployeeCode.Replace("'", ""), objError)
        Dim varEmployeeName As String = ""
        If varTable.Rows.Count > 0 Then
            varEmployeeName = varTable.Rows(0)("EmployeeName").ToString
            Dim objDeviceCommand As New DeviceCommand
            Dim varDeviceCommand As String
            Dim varStarted As String
            ' Current server time to the minute, passed to AddDeviceCommand along with the
            ' command.
            varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
            ' Every DeviceCommand method passes this same fixed past value as the started
            ' argument.
            varStarted = "2000-01-01"

            Dim varDeviceId As String

            objError = New ErrorObj
            ' The device is resolved by serial number. A lookup error or empty id returns "error"
            ' and nothing is queued.
            varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

            If objError.Message <> "" Or varDeviceId = "" Then
                Return "error"
            End If
            Dim varFPIndex As Integer
            ' The finger index must be an integer from 0 to 9. The command below carries the
            ' caller's text rather than the parsed number.
            Try
                varFPIndex = CInt(FPIndex.Replace("'", ""))
                If varFPIndex < 0 Or varFPIndex > 9 Then
                    Return "error"
                End If
            Catch ex As Exception
                Return "error"
            End Try

            objDeviceCommand.Title = "Enroll Fingerprint " & EmployeeCode.Replace("'", "")
            ' Fields are separated by tabs and the record ends with a line feed. Apostrophes are
            ' stripped from the employee code before it is embedded.
            objDeviceCommand.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & EmployeeCode.Replace("'", "") & vbTab & "FID=" & FPIndex.Replace("'", "") & vbTab & "RETRY=2" & vbTab & "OVERWRITE=1" & vbLf
            objDeviceCommand.Type = "Enroll Fingerprint"
            objError = New ErrorObj
            Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
            If objError.Message <> "" Then
                Return "error"
            End If

        Else
            Return "error"
        End If

        ' Success returns an empty string, consistently across all the DeviceCommand methods.
        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_EnrollFace(ByVal UserName As String, ByVal Password As String,
                                             ByVal DeviceSerialNumber As String, ByVal EmployeeCode As String) As String
        ' Same flow as DeviceCommand_EnrollFP, with a fixed FID of 111 and one retry instead of a
        ' caller-supplied index.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj

        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(EmployeeCode.Replace("'", ""), objError)
        Dim varEmployeeName As String = ""
        If varTable.Rows.Count > 0 Then
            varEmployeeName = varTable.Rows(0)("EmployeeName").ToString
            Dim objDeviceCommand As New DeviceCommand
            Dim varDeviceCommand As String
            Dim varStarted As String
            varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
            varStarted = "2000-01-01"

            Dim varDeviceId As String

            objError = New ErrorObj
            varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

            If objError.Message <> "" Or varDeviceId = "" Then
                Return "error"
            End If

            objError = New ErrorObj

            objDeviceCommand.Title = "Enroll Face " & EmployeeCode.Replace("'", "")
            objDeviceCommand.DeviceCommand = "C:UniqueId:ENROLL_FP PIN=" & EmployeeCode.Replace("'", "") & vbTab & "FID=" & "111" & vbTab & "RETRY=1" & vbTab & "OVERWRITE=1" & vbLf
            objDeviceCommand.Type = "Enroll Face"
            Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
            If objError.Message <> "" Then
                Return "error"
            End If

        Else
            Return "error"
        End If

        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_EnrollFaceEx(ByVal UserName As String, ByVal Password As String,
                                             ByVal DeviceSerialNumber As String, ByVal EmployeeCode As String) As String
        ' Same flow as DeviceCommand_EnrollFace, but queues an ENROLL_BIO command with TYPE=9,
        ' NO=0 and three retries. The command type is stored as "Enroll Face", the same as the
        ' other face method.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj

        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(EmployeeCode.Replace("'", ""), objError)
        Dim varEmployeeName As String = ""
        If varTable.Rows.Count > 0 Then
            varEmployeeName = varTable.Rows(0)("EmployeeName").ToString
            Dim objDeviceCommand As New DeviceCommand
            Dim varDeviceCommand As String
            Dim varStarted As String
            varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
            varStarted = "2000-01-01"

            Dim varDeviceId As String

            objError = New ErrorObj
            varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

            If objError.Message <> "" Or varDeviceId = "" Then
                Return "error"
            End If

            objError = New ErrorObj

            objDeviceCommand.Title = "Enroll Face Ex " & EmployeeCode.Replace("'", "")
            objDeviceCommand.DeviceCommand = "C:UniqueId:ENROLL_BIO" & vbTab & "TYPE=9" & vbTab & "NO=0" & vbTab & "PIN=" & EmployeeCode.Replace("'", "") & vbTab & "RETRY=3" & vbTab & "OVERWRITE=1" & vbLf
            objDeviceCommand.Type = "Enroll Face"

            Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
            If objError.Message <> "" Then
                Return "error"
            End If

        Else
            Return "error"
        End If

        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_BlockUnBlockUser(ByVal UserName As String, ByVal Password As String,
                                             ByVal DeviceSerialNumber As String, ByVal EmployeeCode As String, ByVal BlockUser As Boolean) As String
        ' Blocks or unblocks a user on a device by rewriting the user's group in a DATA UPDATE
        ' USERINFO command.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj

        Dim varTable As DataTable = Manage.EmployeeManagement.GetEmployeeDetails(EmployeeCode.Replace("'", ""), objError)
        Dim varEmployeeName As String = ""
        If varTable.Rows.Count > 0 Then
            varEmployeeName = varTable.Rows(0)("EmployeeName").ToString
            Dim objDeviceCommand As New DeviceCommand
            Dim varDeviceCommand As String
            Dim varStarted As String
            varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
            varStarted = "2000-01-01"

            Dim varDeviceId As String

            objError = New ErrorObj
            varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

            If objError.Message <> "" Or varDeviceId = "" Then
                Return "error"
            End If
            ' Group "1" is sent when unblocking and "100" when blocking. Only the title changes
            ' with BlockUser; the Type is "Block User" in both cases.
            Dim varGroupId As String = "1"
            objDeviceCommand.Title = "UnBlock User " & EmployeeCode.Replace("'", "")
            If BlockUser = True Then
                varGroupId = "100"
                objDeviceCommand.Title = "Block User " & EmployeeCode.Replace("'", "")
            End If
            objError = New ErrorObj

            ' The stored employee name is embedded as read from the database. Only the code has
            ' apostrophes stripped.
            objDeviceCommand.DeviceCommand = "C:UniqueId:DATA UPDATE USERINFO PIN=" & EmployeeCode.Replace("'", "") & vbTab & "Name=" & varEmployeeName & vbTab _
                & "Grp=" & varGroupId & vbLf
            objDeviceCommand.Type = "Block User"

            Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
            If objError.Message <> "" Then
                Return "error"
            End If

        Else
            Return "error"
        End If

        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_ResetTransactionStamp(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Queues a CHECK command for the device.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Reset Transaction Stamp"
        ' Queues the same CHECK text as DeviceCommand_ResetOPStamp. Only the title and type
        ' differ.
        objDeviceCommand.DeviceCommand = "C:UniqueId:CHECK" & vbLf
        objDeviceCommand.Type = "Reset Transaction Stamp"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""

    End Function

    <WebMethod()> _
    Public Function DeviceCommand_ResetOPStamp(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Reset OpStamp"
        ' Same CHECK command as DeviceCommand_ResetTransactionStamp, recorded under a different
        ' title and type.
        objDeviceCommand.DeviceCommand = "C:UniqueId:CHECK" & vbLf
        objDeviceCommand.Type = "Reset OpStamp"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""

    End Function

    <WebMethod()> _
    Public Function DeviceCommand_GetDeviceLogs(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String,
                                                ByVal varFromDate As String, ByVal varToDate As String) As String
        ' Queues a request for the device to report attendance logs between two moments.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim varStartDate As Date
        Dim varEndDate As Date
        ' Both values are parsed with CDate under the current culture. An end before the start
        ' returns "error". A date-only value means midnight, so equal dates give a zero-length
        ' window.
        Try
            varStartDate = CDate(varFromDate)
            varEndDate = CDate(varToDate)
            If varEndDate < varStartDate Then
                Return "error"
            End If
        Catch ex As Exception
            Return "error"
        End Try
        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Get Logs"
        ' Both bounds are written in yyyy-MM-dd HH:mm:ss form, separated by a tab, so the device
        ' receives full timestamps even for date-only input.
        objDeviceCommand.DeviceCommand = "C:UniqueId:DATA QUERY ATTLOG StartTime=" & varStartDate.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "EndTime=" & varEndDate.ToString("yyyy-MM-dd HH:mm:ss") & vbLf
        objDeviceCommand.Type = "Get Logs"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Checks one day's time period in the form start-end, such as "08:00-17:30". Used by
    ''' UpdateDeviceTimePeriod for all seven days.
    ''' </summary>
    Public Function IsRightTimePeriodFormat(ByVal TimePeriod As String) As Boolean
        If TimePeriod.Contains("-") = False Then
            Return False
        Else
            ' Requires exactly 11 characters, which fits the HH:mm-HH:mm shape. "8:00-17:30" is
            ' rejected for being 10 characters long.
            If Not TimePeriod.Length = "11" Then
                Return False
            End If
            Try
                Dim varStart As DateTime
                Dim varEnd As DateTime
                ' Each half is parsed as a time on the same fixed day, so only the clock times are
                ' compared. Text that is not a time, such as "08:00-17:6x", throws and returns
                ' False.
                varStart = CDate("2000-01-01 " & TimePeriod.Split("-")(0))
                varEnd = CDate("2000-01-01 " & TimePeriod.Split("-")(1))
                ' An end earlier than the start is rejected, while equal times pass; for example,
                ' "00:00-00:00" is valid.
                If varEnd < varStart Then
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
            Return True
        End If
    End Function

    <WebMethod()> _
    Public Function UpdateDeviceTimePeriod(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String, ByVal TimePeriodId As String,
                                           ByVal Sunday As String, ByVal Monday As String, ByVal Tuesday As String, ByVal Wednesday As String,
                                           ByVal Thursday As String, ByVal Friday As String, ByVal Saturday As String) As String
        ' Stores one numbered weekly time period for a device after validating the id and all
        ' seven day values.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceTimePeriod As New DeviceTimePeriod
        Dim varID As String = ""

        objError = New ErrorObj
        varID = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)
        If objError.Message <> "" Or varID = "" Then
            Return "error"
        End If
        Dim varIndex As Integer

        ' The period number must be an integer from 1 to 50, unlike the 0 to 50 range used by
        ' UpdateEmployeeLocationTimePeriod.
        Try
            varIndex = CInt(Trim(TimePeriodId).Replace("'", ""))
            If varIndex < 1 Or varIndex > 50 Then
                Return "error"
            End If
        Catch ex As Exception
            Return "error"
        End Try
        Dim varErrorTxt As String = "Error: Invalid Time Period Format for "
        ' Each day is trimmed and stripped of apostrophes before the format check. A Nothing
        ' argument becomes "" through Trim and then fails the check.
        If Not IsRightTimePeriodFormat(Trim(Sunday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Monday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Tuesday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Wednesday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Thursday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Friday).Replace("'", "")) Then
            Return "error"
        End If
        If Not IsRightTimePeriodFormat(Trim(Saturday).Replace("'", "")) Then
            Return "error"
        End If

        ' The period number is parsed again from the same text. The check above has already shown
        ' that this parse succeeds.
        objDeviceTimePeriod.DeviceId = CInt(varID)
        objDeviceTimePeriod.TimePeriodId = CInt(Trim(TimePeriodId).Replace("'", ""))
        objDeviceTimePeriod.Name = ""
        objDeviceTimePeriod.Sunday = Trim(Sunday).Replace("'", "")
        objDeviceTimePeriod.Monday = Trim(Monday).Replace("'", "")
        objDeviceTimePeriod.Tuesday = Trim(Tuesday).Replace("'", "")
        objDeviceTimePeriod.Wednesday = Trim(Wednesday).Replace("'", "")
        objDeviceTimePeriod.Thursday = Trim(Thursday).Replace("'", "")
        objDeviceTimePeriod.Friday = Trim(Friday).Replace("'", "")
        objDeviceTimePeriod.Saturday = Trim(Saturday).Replace("'", "")

        Manage.DeviceManagement.AddUpdateDeviceTimePeriod(objDeviceTimePeriod, objError)
        ' Unlike the other write methods, success is tested first here. Either way the result is
        ' "success" or "error".
        If objError.Message = "" Then
            Return "success"
        End If
        Return "error"

    End Function

    <WebMethod()> _
    Public Function DeviceCommand_ClearLogs(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Queues a CLEAR LOG command for the device.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Clear Logs"
        objDeviceCommand.DeviceCommand = "C:UniqueId:CLEAR LOG" & vbLf
        objDeviceCommand.Type = "Clear Logs"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If

        Return ""

    End Function

    <WebMethod()> _
    Public Function DeviceCommand_ChangeWebServerAddress(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String,
                                                         ByVal WebServerAddress As String) As String
        ' Queues a command setting the device's server URL option.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If


        objError = New ErrorObj

        objDeviceCommand.Title = "Change Webserver Address " & WebServerAddress.Replace("'", "")
        ' Carriage returns, line feeds and tabs are removed because the command record uses tabs
        ' and a final line feed as delimiters. Embedded ones would split the record.
        objDeviceCommand.DeviceCommand = "C:UniqueId:SET OPTION ICLOCKSVRURL=" & WebServerAddress.Replace("'", "").Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "") & vbLf
        objDeviceCommand.Type = "Change Webserver Address"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""

    End Function

    <WebMethod()> _
    Public Function DeviceCommand_ChangeWebServerPort(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String,
                                                      ByVal WebServerPort As String) As String
        ' Queues a command setting the device's server port option. The port text is not checked
        ' for being numeric.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If


        objError = New ErrorObj

        objDeviceCommand.Title = "Change Webserver Port " & WebServerPort.Replace("'", "")
        ' Same delimiter stripping as the address command, so the port text cannot add extra
        ' fields or lines.
        objDeviceCommand.DeviceCommand = "C:UniqueId:SET OPTION IclockSvrPort=" & WebServerPort.Replace("'", "").Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "") & vbLf
        objDeviceCommand.Type = "Change Webserver Port"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_UnlockDoor(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Queues an AC_UNLOCK command for the device.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Unlock Door"
        objDeviceCommand.DeviceCommand = "C:UniqueId:AC_UNLOCK" & vbLf
        objDeviceCommand.Type = "Unlock Door"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""
    End Function

    <WebMethod()> _
    Public Function DeviceCommand_Reboot(ByVal UserName As String, ByVal Password As String, ByVal DeviceSerialNumber As String) As String
        ' Queues a REBOOT command for the device.
        If Not IsValidAPILogin(UserName, Password) Then Return "error"

        Dim objError As New ErrorObj
        Dim objDeviceCommand As New DeviceCommand
        Dim varDeviceCommand As String
        Dim varStarted As String
        varDeviceCommand = Now.ToString("yyyy-MM-dd HH:mm")
        varStarted = "2000-01-01"

        Dim varDeviceId As String

        objError = New ErrorObj
        varDeviceId = Manage.DeviceManagement.GetDeviceIdBySerialNumber(DeviceSerialNumber.Replace("'", ""), objError)

        If objError.Message <> "" Or varDeviceId = "" Then
            Return "error"
        End If

        objError = New ErrorObj

        objDeviceCommand.Title = "Reboot Device"
        objDeviceCommand.DeviceCommand = "C:UniqueId:REBOOT" & vbLf
        objDeviceCommand.Type = "Reboot Device"

        Manage.DeviceManagement.AddDeviceCommand(varDeviceId, objDeviceCommand, varDeviceCommand, varStarted, objError)
        If objError.Message <> "" Then
            Return "error"
        End If
        Return ""
    End Function

End Class
