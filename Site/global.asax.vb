' Runs a background sync loop inside the web application. A cache item expiring ten seconds after
' start launches the loop, and it keeps going while a second, never-expiring cache item exists.
' Roughly once a second, each pass reloads three groups of settings from the Manage layer. It then
' pushes device attendance logs three ways: rows into an external database, a JSON batch to a
' webhook, and daily CSV files by FTP or HTTPS PUT. The three pushes are isolated from each
' other's errors, and progress goes to Logs.txt when WriteLogs.txt is present. Session start also
' marks cookies HttpOnly and turns off response caching.
Imports System.IO
Imports System.Net
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.Caching
Imports eBioServerLibrary
Imports Newtonsoft.Json

Namespace ASP
Public Class global_asax
    Inherits System.Web.HttpApplication

    Private Const eBioCacheItemKey As String = "eBioCacheItem"
    ''' <summary>
    ''' Set by RegisterCacheEntry to the delegate for CacheItemRemoved and handed to the timer cache
    ''' item; shared across application instances.
    ''' </summary>
    Shared OnCacheRemove As CacheItemRemovedCallback = Nothing

    ''' <summary>
    ''' Runs on the first request of each new session. It marks the session and AuthToken cookies
    ''' HttpOnly so page script can't read them, and tells browsers and proxies not to store or
    ''' reuse the response. Any failure is swallowed so the session still starts.
    ''' </summary>
    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the session is started
        Try
            Response.Cookies("ASP.NET_SessionId").HttpOnly = True
            Response.Cookies("AuthToken").HttpOnly = True
            Response.Cache.SetAllowResponseInBrowserHistory(False)
            Response.Cache.SetCacheability(HttpCacheability.NoCache)
            Response.Cache.SetNoServerCaching()
            Response.Cache.SetNoStore()
            Response.Cache.SetExpires(DateTime.Now.AddSeconds(60))
            Response.Cache.SetValidUntilExpires(True)
            Response.AppendHeader("Cache-Control", "no-cache, no-store, must-revalidate")
            Response.AppendHeader("Pragma", "no-cache")
            Response.AppendHeader("Expires", "0")
            Response.Cache.SetMaxAge(TimeSpan.Zero)
            Response.Cache.SetRevalidation(HttpCacheRevalidation.AllCaches)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starting the sync takes only this call: the timer item expires after 10 seconds, and its
    ''' removal callback starts the worker loop.
    ''' </summary>
    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Fires when the application is started
        RegisterCacheEntry(10)
    End Sub

    ''' <summary>
    ''' The two items act as a timer and a switch. "eBioService" expires after the given seconds and
    ''' fires CacheItemRemoved once. "eBioService1" has no expiry and is what the loop checks, so
    ''' removing it from the cache stops the loop. Both are NotRemovable so memory pressure does not
    ''' evict them early. Always returns True.
    ''' </summary>
    Private Function RegisterCacheEntry(seconds As Integer) As Boolean


        ' CacheItemRemoved callback method reference in CacheItemRemovedCallback delegate instance 

        OnCacheRemove = New CacheItemRemovedCallback(AddressOf CacheItemRemoved)

        ' Adding an item in Cache Object that expires after the given seconds. Passing CacheItemRemovedCallback delegate instance as parameter.

        HttpRuntime.Cache.Insert("eBioService", seconds, Nothing, DateTime.Now.AddSeconds(Convert.ToDouble(seconds)), System.Web.Caching.Cache.NoSlidingExpiration, CacheItemPriority.NotRemovable, OnCacheRemove)

        ' Adding an item in Cache object that never expires. Passing no callback method.

        HttpRuntime.Cache.Insert("eBioService1", seconds, Nothing, DateTime.MaxValue, System.Web.Caching.Cache.NoSlidingExpiration, CacheItemPriority.NotRemovable, Nothing)

        Return True
    End Function
    ''' <summary>
    ''' Entered first by the cache when the timer item is removed, then again by itself on the
    ''' worker thread. The thread name tells the two calls apart, so only the worker runs the loop.
    ''' </summary>
    Public Sub CacheItemRemoved(ByVal key As String, ByVal value As Object, ByVal reason As CacheItemRemovedReason)

        ' Mono raises the removal while it holds the cache's lock, where the loop's own cache read
        ' fails and would block the cache: the loop runs on a thread of its own instead.
        If Threading.Thread.CurrentThread.Name <> "eBioService" Then
            ' IsBackground lets the process shut down without waiting for this endless loop; the
            ' name set here is what the check above matches on re-entry.
            Dim worker As New Threading.Thread(Sub() CacheItemRemoved(key, value, reason)) With {.IsBackground = True, .Name = "eBioService"}
            worker.Start()
            Exit Sub
        End If
        ' A pass takes about one second plus the time of the three pushes; settings are reloaded
        ' every pass, so changes saved in the site apply on the next pass without a restart.
        Do While (True)

            ' Stop when the control item is no longer in the cache
            If IsNothing(HttpRuntime.Cache("eBioService1")) Then
                Exit Do
            End If
            Try

                Dim err As New Data.Common.ErrorObj

                Dim ObjWebhook As New Data.Master.Webhook
                ' Both arrays hold 21 entries (indexes 0 to 20) because ProcessParalellDeviceLogs
                ' reads up to settings(20). An entry the settings read leaves unfilled stays
                ' Nothing, which VB's = compares as "", so an unfilled settings(0) keeps that push
                ' disabled.
                Dim paralellsettings(20) As String
                Dim fileuploadsettings(20) As String
                Manage.CompanyManagement.GetWebhookDetails(ObjWebhook, err)
                writetoLogs("GetWebhookDetails")
                Manage.SettingsManagement.GetParalellDBSettings(paralellsettings, err)
                writetoLogs("GetParalellDBSettings")
                Manage.SettingsManagement.GetFileUploadSettings(fileuploadsettings, err)
                writetoLogs("GetFileUploadSettings")
                ' Each push has its own Try, so a failure in one, such as an unreachable database,
                ' is logged and the next push still runs in the same pass.
                Try
                    writetoLogs("ProcessParalellDeviceLogs")
                    ProcessParalellDeviceLogs(paralellsettings)
                Catch ex As Exception
                    writetoLogs(ex.Message)
                End Try
                Try
                    writetoLogs("ProcessWebhookDeviceLogs")
                    ProcessWebhookDeviceLogs(ObjWebhook)
                Catch ex As Exception
                    writetoLogs(ex.Message)
                End Try

                Try
                    writetoLogs("ProcessFileUploadDeviceLogs")
                    ProcessFileUploadDeviceLogs(fileuploadsettings)
                Catch ex As Exception
                    writetoLogs(ex.Message)
                End Try

            Catch ex As Exception

                Dim i As Integer = 0

            End Try
            ' Pause between passes; the control item is checked again before the next one.
            Threading.Thread.Sleep(1000)
        Loop

    End Sub

    ''' <summary>
    ''' Copies device logs into a table in an external database, one row at a time: check for an
    ''' existing row, insert if none, then mark the log by LogDate and EmployeeCode. Settings
    ''' indexes: 0 enabled, 1 target kind, 2 service name, 3 port, 4 host, 5 database, 6 user, 7
    ''' encrypted password, 8 table, 9 employee column, 10 date-time column, 11 to 16 device name,
    ''' serial, direction, work code, verification and GPS columns, 17 and 18 replacements for IN
    ''' and OUT, 19 date column, 20 time column.
    ''' </summary>
    Public Sub ProcessParalellDeviceLogs(settings() As String)

        If settings(0) = "1" Then  'Paralell DB Sync is enabled
            Dim con As String = ""
            ' Decrypted once per pass and spliced into whichever connection string is built below.
            Dim DBPwd As String = Utilities.Encryption64.Decrypt(settings(7), "<encryption-key>")

            If settings(1) = "Oracle" Then
                ' Host, port and service name go into an inline connect descriptor, so the data
                ' source needs no name lookup on the server.
                Dim descrip As String = "(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(PROTOCOL=TCP)(HOST=" & settings(4) & ")(PORT=" & settings(3) & ")))(CONNECT_DATA=(SERVICE_NAME=" & settings(2) & ")))"
                con = "Provider=OraOLEDB.Oracle;User ID=" & Trim(settings(6)) & ";password=" & DBPwd & ";Data Source=" & descrip
            ElseIf settings(1) = "MS SQL Server" Or settings(1) = "MS SQL Server (TLS)" Then
                Dim provider_type As String
                Dim auth_type As String
                ' Plain "MS SQL Server" uses the sqloledb provider; the "(TLS)" kind switches to
                ' msoledbsql with the same connection string shape.
                If settings(1) = "MS SQL Server" Then
                    provider_type = "sqloledb"
                Else
                    provider_type = "msoledbsql"
                End If

                ' An empty user name selects Windows authentication, so the connection runs as the
                ' site process's identity and the stored password is not used.
                auth_type = IIf(settings(6) = "", "Windows Authentication", "SQL Server Authentication")
                If auth_type <> "Windows Authentication" Then
                    con = "Provider=" & provider_type & ";Server=" & settings(4) & ";database=" & settings(5) & ";uid=" & settings(6) & ";password=" & DBPwd
                Else
                    con = "Provider=" & provider_type & ";Server=" & settings(4) & ";database=" & settings(5) & ";Integrated Security = true;Integrated Security = sspi"
                End If

            ElseIf settings(1) = "My Sql" Then
                ' "My Sql" goes through ODBC with the named driver. Any unrecognised kind leaves
                ' con empty, so once a log is found the OLE DB branch's Open throws and the caller
                ' logs it.
                con = "DRIVER={MySQL ODBC 8.1 ANSI Driver};SERVER=" & settings(4) & ";Port=" & settings(3) & ";DATABASE=" & settings(5) & ";UID=" & settings(6) & ";PASSWORD=" & DBPwd & ";"
            End If

            Dim err As New Data.Common.ErrorObj


            Dim dt As New System.Data.DataTable
            ' Fills dt with this pass's logs, passing 1000 as the batch argument; each row handled
            ' below is then passed to UpdateDeviceLogsParalellSyncStatus.
            Manage.DeviceManagement.GetDeviceLogsForParalellSync(dt, err, 1000)

            Dim row As Object
            For Each row In dt.Rows


                Dim EmployeeCode As String = row("EmployeeCode")
                ' LogDate is kept as a fixed yyyy-MM-dd HH:mm:ss string. It is written to the
                ' target, parsed back with CDate for the separate date and time columns, and used
                ' as the key when marking the log.
                Dim LogDate As String = Convert.ToDateTime(row("LogDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                Dim DeviceName As String = row("DeviceName")
                Dim SerialNumber As String = row("SerialNumber")
                Dim Direction As String = row("Direction")
                Dim DeviceDirection As String = row("DeviceDirection")
                Dim WorkCode As String = row("WorkCode").ToString()
                Dim VerificationType As String = row("VerificationTypeName")
                Dim GPS As String = row("GPS").ToString()
                ' A direction set on the device record wins over the punch's own direction unless
                ' that record says DEVICE. IN and OUT can then be renamed to the target's codes;
                ' for example, with settings(17) = "I" an IN punch is stored as "I".
                If DeviceDirection <> "DEVICE" Then
                    Direction = DeviceDirection
                End If
                Try

                    If Direction = "IN" And settings(17) <> "" Then
                        Direction = settings(17)
                    End If
                    If Direction = "OUT" And settings(18) <> "" Then
                        Direction = settings(18)
                    End If
                Catch ex As Exception

                End Try

                Dim chkValues As New List(Of String)
                ' The duplicate check matches the employee column plus each configured date-time,
                ' date and time column. Values are bound positionally through ?, so chkValues must
                ' be added in the same order as the clauses. With only settings(9) set, any
                ' existing row for that employee counts as a duplicate.
                Dim chkquery As String = "Select 1 from " & settings(8) & " where " & settings(9) & " = ? "
                chkValues.Add(EmployeeCode)
                If settings(10) <> "" Then
                    chkquery = chkquery & " and " & settings(10) & "=? "
                    chkValues.Add(LogDate)
                End If
                If settings(19) <> "" Then
                    chkquery = chkquery & " and " & settings(19) & "=? "
                    chkValues.Add(CDate(LogDate).ToString("yyyy-MM-dd"))
                End If
                If settings(20) <> "" Then
                    chkquery = chkquery & " and " & settings(20) & "=? "
                    chkValues.Add(CDate(LogDate).ToString("HH:mm:ss"))
                End If
                Dim qryValues As New List(Of String)
                ' In this template, column names and ...Value tokens are swapped or removed one by
                ' one below. Each ...Value token is replaced before its bare column name, and the
                ' LogDateTime pair before LogDate, because the shorter names are prefixes of the
                ' longer ones. Replacing ",LogDate" first would also rewrite ",LogDateTime" and
                ' ",LogDateValue".
                Dim qry As String = "Insert into " & settings(8) & " (" & settings(9) & " ,LogDateTime,LogDate,LogTime,DeviceName,SerialNumber,Direction,WorkCode,VerificationType,GPS) values (?,LogDateTimeValue,LogDateValue,LogTimeValue,DeviceNameValue,SerialNumberValue,DirectionValue,WorkCodeValue,VerificationTypeValue,GPSValue)"
                qryValues.Add(EmployeeCode)

                ' Example: table T with settings(9) EmpCode, 19 PDate and 20 PTime, and the other
                ' column settings empty. This yields "Insert into T (EmpCode ,PDate,PTime) values
                ' (?,?,?)", and qryValues holds the code, the date part and the time part in that
                ' order.
                If settings(10) <> "" Then
                    qry = qry.Replace(",LogDateTimeValue", ",?")
                    qryValues.Add(LogDate)
                    qry = qry.Replace(",LogDateTime", "," & settings(10))
                Else
                    qry = qry.Replace(",LogDateTimeValue", "")
                    qry = qry.Replace(",LogDateTime", "")
                End If
                If settings(19) <> "" Then
                    qry = qry.Replace(",LogDateValue", ",?")
                    qryValues.Add(CDate(LogDate).ToString("yyyy-MM-dd"))
                    qry = qry.Replace(",LogDate", "," & settings(19))
                Else
                    qry = qry.Replace(",LogDateValue", "")
                    qry = qry.Replace(",LogDate", "")
                End If
                If settings(20) <> "" Then
                    qry = qry.Replace(",LogTimeValue", ",?")
                    qryValues.Add(CDate(LogDate).ToString("HH:mm:ss"))
                    qry = qry.Replace(",LogTime", "," & settings(20))
                Else
                    qry = qry.Replace(",LogTimeValue", "")
                    qry = qry.Replace(",LogTime", "")
                End If
                If settings(11) <> "" Then
                    qry = qry.Replace(",DeviceNameValue", ",?")
                    qryValues.Add(DeviceName)
                    qry = qry.Replace(",DeviceName", "," & settings(11))
                Else
                    qry = qry.Replace(",DeviceNameValue", "")
                    qry = qry.Replace(",DeviceName", "")
                End If
                If settings(12) <> "" Then
                    qry = qry.Replace(",SerialNumberValue", ",?")
                    qryValues.Add(SerialNumber)
                    qry = qry.Replace(",SerialNumber", "," & settings(12))
                Else
                    qry = qry.Replace(",SerialNumberValue", "")
                    qry = qry.Replace(",SerialNumber", "")
                End If
                If settings(13) <> "" Then
                    qry = qry.Replace(",DirectionValue", ",?")
                    ' The direction written is the value left after the DeviceDirection override
                    ' and the IN/OUT renaming above.
                    qryValues.Add(Direction)
                    qry = qry.Replace(",Direction", "," & settings(13))
                Else
                    qry = qry.Replace(",DirectionValue", "")
                    qry = qry.Replace(",Direction", "")
                End If
                If settings(14) <> "" Then
                    qry = qry.Replace(",WorkCodeValue", ",?")
                    qryValues.Add(WorkCode)
                    qry = qry.Replace(",WorkCode", "," & settings(14))
                Else
                    qry = qry.Replace(",WorkCodeValue", "")
                    qry = qry.Replace(",WorkCode", "")
                End If
                If settings(15) <> "" Then
                    qry = qry.Replace(",VerificationTypeValue", ",?")
                    qryValues.Add(VerificationType)
                    qry = qry.Replace(",VerificationType", "," & settings(15))
                Else
                    qry = qry.Replace(",VerificationTypeValue", "")
                    qry = qry.Replace(",VerificationType", "")
                End If
                If settings(16) <> "" Then
                    qry = qry.Replace(",GPSValue", ",?")
                    qryValues.Add(GPS)
                    qry = qry.Replace(",GPS", "," & settings(16))
                Else
                    qry = qry.Replace(",GPSValue", "")
                    qry = qry.Replace(",GPS", "")
                End If

                Dim dt2 As New System.Data.DataTable
                ' A connection is opened and closed for every log. ODBC and OLE DB both bind ?
                ' parameters by position, so the p0, p1 names only keep the names distinct.
                If settings(1) = "My Sql" Then
                    Dim cn As New OdbcConnection(con)
                    Dim cmd As New OdbcCommand
                    cn.Open()
                    cmd.Connection = cn

                    Try
                        cmd.CommandText = chkquery
                        For Each paramValue As String In chkValues
                            cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, paramValue)
                        Next
                        Dim dataReader As OdbcDataReader = cmd.ExecuteReader()
                        ' The insert runs only when the check returns no row, so a log written
                        ' earlier but not yet marked is not added twice. A new command gives the
                        ' insert its own parameter list, separate from the check's.
                        If dataReader.Read = False Then
                            cmd = New OdbcCommand
                            cmd.Connection = cn
                            cmd.CommandText = qry
                            For Each paramValue As String In qryValues
                                cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, paramValue)
                            Next
                            cmd.ExecuteNonQuery()
                        End If
                        dataReader.Close()
                    Catch ex As Exception
                        cn.Close()
                        cn.Dispose()
                        cn = Nothing
                        writetoLogs(ex.Message)
                        Exit Sub
                    End Try
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                Else
                    ' Mono has no OLE DB: an OleDbConnection made there throws from its finalizer
                    ' and ends the site's process, so these targets are left alone on Mono.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then Exit Sub

                    ' Same check-then-insert sequence as the ODBC branch, used for the Oracle and
                    ' SQL Server kinds. Because of the Mono exit above, on Mono these kinds leave
                    ' every log in dt unmarked.
                    Dim cn As New OleDbConnection(con)
                    Dim cmd As New OleDbCommand
                    cn.Open()
                    cmd.Connection = cn

                    Try
                        cmd.CommandText = chkquery
                        For Each paramValue As String In chkValues
                            cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, paramValue)
                        Next
                        Dim dataReader As OleDbDataReader = cmd.ExecuteReader()
                        If dataReader.Read = False Then
                            cmd = New OleDbCommand
                            cmd.Connection = cn
                            cmd.CommandText = qry
                            For Each paramValue As String In qryValues
                                cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, paramValue)
                            Next
                            cmd.ExecuteNonQuery()
                        End If
                        dataReader.Close()
                    Catch ex As Exception
                        cn.Close()
                        cn.Dispose()
                        cn = Nothing
                        writetoLogs(ex.Message)
                        Exit Sub
                    End Try
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                err = New Data.Common.ErrorObj
                ' Reached whether this log was inserted or already present; an error in either
                ' branch leaves the Sub before getting here.
                Manage.DeviceManagement.UpdateDeviceLogsParalellSyncStatus(LogDate, EmployeeCode, err)

            Next

        End If

    End Sub
    ''' <summary>
    ''' Sends one batch of logs per pass as a single JSON POST and marks every log in the batch only
    ''' when the reply counts as success; otherwise nothing is marked and the pass waits 3 seconds.
    ''' WebhookType "Default" sends full WebhookPost records. Any other type sends three-field
    ''' records inside a "records" object with an x-api-key header.
    ''' </summary>
    Public Sub ProcessWebhookDeviceLogs(objWebhook As Data.Master.Webhook)
        If objWebhook.WebhookEnabled = "1" Then   'Webhook is enable
            Dim con As String = ""
            Dim Password As String = Utilities.Encryption64.Decrypt(objWebhook.WebhookPassword, "<encryption-key>")
            Dim err As New Data.Common.ErrorObj


            Dim dt As New System.Data.DataTable
            ' WebhookBatchsize is passed through as the batch argument for this fetch.
            Manage.DeviceManagement.GetDeviceLogsForWebhookSync(dt, err, objWebhook.WebhookBatchsize)

            Dim Webhooklist As New List(Of WebhookPost)
            Dim WebhooklistBayzat As New List(Of WebhookPostBayzat)

            Dim row As Object
            For Each row In dt.Rows
                ' The type is checked per row but is fixed for the whole batch, so only one of the
                ' two lists is filled in a pass.
                If objWebhook.WebhookType = "Default" Then
                    Dim Webhook As New WebhookPost
                    Webhook.EmployeeCode = row("EmployeeCode")
                    ' Dates go out as yyyy-MM-dd HH:mm:ss strings, and the same LogDate string is
                    ' later the key for marking the row.
                    Webhook.LogDate = Convert.ToDateTime(row("LogDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                    Webhook.DownloadDate = Convert.ToDateTime(row("DownloadDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                    Webhook.DeviceName = row("DeviceName")
                    Webhook.SerialNumber = row("SerialNumber")
                    Webhook.Direction = row("Direction")
                    Webhook.DeviceDirection = row("DeviceDirection")
                    Webhook.WorkCode = row("WorkCode").ToString()
                    Webhook.VerificationType = row("VerificationTypeName")
                    Webhook.GPS = row("GPS").ToString()
                    If Webhook.DeviceDirection <> "DEVICE" Then
                        Webhook.Direction = Webhook.DeviceDirection
                    End If
                    Webhooklist.Add(Webhook)

                Else  'For Bayzat Type
                    Dim WebhookBayzat As New WebhookPostBayzat
                    WebhookBayzat.empId = row("EmployeeCode")
                    WebhookBayzat.time = Convert.ToDateTime(row("LogDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InstalledUICulture)
                    ' The device-level direction is used unless it is "device" in any case, in
                    ' which case the punch's own direction is used.
                    If row("DeviceDirection").ToString.ToLower = "device" Then
                        WebhookBayzat.type = row("Direction")
                    Else
                        WebhookBayzat.type = row("DeviceDirection")
                    End If

                    ' Mapping: in and inout become checkIn, out becomes checkOut, and any other
                    ' value is sent unchanged. For example, Direction "IN" with DeviceDirection
                    ' "DEVICE" gives checkIn.
                    If WebhookBayzat.type.ToLower = "in" Then
                        WebhookBayzat.type = "checkIn"
                    ElseIf WebhookBayzat.type.ToLower = "out" Then
                        WebhookBayzat.type = "checkOut"
                    ElseIf WebhookBayzat.type.ToLower = "inout" Then
                        WebhookBayzat.type = "checkIn"
                    End If

                    WebhooklistBayzat.Add(WebhookBayzat)
                End If

            Next

            If Webhooklist.Count > 0 Or WebhooklistBayzat.Count > 0 Then

                Dim txt As String = ""

                If objWebhook.WebhookType = "Default" Then  'General Type Post    
                    ' With encryption on, the JSON array is AES-encrypted using
                    ' objWebhook.WebhookPassword and sent as the value of a data field.
                    txt = JsonConvert.SerializeObject(Webhooklist)
                    If objWebhook.WebhookEnableEncryption = "1" Then
                        txt = String.Format("{{""data"": ""{0}"" }}", Utilities.Encryption64.AESEncryptString(objWebhook.WebhookPassword, txt))
                    End If
                Else
                    txt = JsonConvert.SerializeObject(WebhooklistBayzat)
                    ' Other types wrap the serialised array as { "records": [...] }.
                    txt = "{ ""records"": " & txt & " }"
                End If

                Dim ResponseText As String = "----"
                Try
                    Dim client As New WebClient

                    client.Headers(HttpRequestHeader.ContentType) = "application/json"
                    If objWebhook.WebhookType <> "Default" Then  'General Type Post    
                        client.Headers.Add("x-api-key", objWebhook.WebhookAPIKey)
                    End If
                    ' These ServicePointManager settings are process-wide and affect every later
                    ' outgoing request, not just this one; SystemDefault leaves the TLS version to
                    ' the operating system.
                    ServicePointManager.Expect100Continue = True
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault
                    ' ASCII encoding turns any non-ASCII character in the JSON, such as an
                    ' accented device name, into '?'.
                    Dim requestParams As Byte() = Text.Encoding.ASCII.GetBytes(txt)

                    ' UploadData throws on connection errors and non-success HTTP statuses. The
                    ' catch then leaves ResponseText as "----", which fails both success tests
                    ' below unless WebhookResponse is that same text.
                    Dim bytes As Byte() = client.UploadData(New Uri(objWebhook.WebhookURL), "POST", requestParams)
                    ResponseText = System.Text.Encoding.ASCII.GetString(bytes)

                Catch ex As Exception
                    writetoLogs(ex.Message)
                    ' After a failed send, the pass waits here and again in the not-success branch
                    ' below, about 6 seconds in all.
                    Threading.Thread.Sleep(3000)

                End Try

                ' The Default type needs the reply to equal WebhookResponse exactly, including
                ' case and whitespace. Other types need "success" anywhere in the reply in any
                ' case, so {"status":"Success"} passes.
                Dim IsSuccess As Boolean = False
                If objWebhook.WebhookType = "Default" Then  'General Type Post    
                    If ResponseText = objWebhook.WebhookResponse Then
                        IsSuccess = True
                    End If
                Else
                    If ResponseText.ToLower.Contains("success") Then
                        IsSuccess = True
                    End If
                End If

                If IsSuccess Then

                    If objWebhook.WebhookType = "Default" Then  'General Type Post    
                        ' Each log is marked with the same date string and employee code it was
                        ' sent with.
                        For Each objwebhookPost As WebhookPost In Webhooklist
                            err = New Data.Common.ErrorObj
                            Manage.DeviceManagement.UpdateDeviceLogsWebhookSyncStatus(objwebhookPost.LogDate, objwebhookPost.EmployeeCode, err)
                        Next
                    Else
                        For Each objwebhookPost As WebhookPostBayzat In WebhooklistBayzat
                            err = New Data.Common.ErrorObj
                            Manage.DeviceManagement.UpdateDeviceLogsWebhookSyncStatus(objwebhookPost.time, objwebhookPost.empId, err)
                        Next
                    End If
                Else
                    ' Nothing was marked, so the logs stay unmarked after this wait.
                    Threading.Thread.Sleep(3000)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Once the daily upload time has passed, uploads one CSV per calendar day from the recorded
    ''' last upload day through today, then records today. Settings used: 0 enabled, 1 "FTP" or
    ''' "WebDav", 3 host, 4 port, 5 user, 6 encrypted password, 7 remote directory, 8 hour and 9
    ''' minute of the upload time.
    ''' </summary>
    Public Sub ProcessFileUploadDeviceLogs(settings() As String)

        If settings(0) = "1" Then  'File upload is enabled

            Dim LastUploadedDate As String = Manage.DeviceManagement.GetLastFileUploadDate()
            If LastUploadedDate.Contains("2000") Then
                LastUploadedDate = LastUploadedDate.Replace("2000", Now.Year)
            End If
            ' The next run is the day after the last upload at settings(8):settings(9). For
            ' example, last upload on day D with 23 and 30 gives D+1 at 23:30. The string converts
            ' to DateTime implicitly, so the hour and minute must form a time CDate accepts.
            Dim NextUploadTime As DateTime = DateAdd(DateInterval.Day, 1, CDate(LastUploadedDate)).ToString("yyyy-MM-dd") & " " & settings(8) & ":" & settings(9)
            Dim IsSuccess As Boolean = True

            If Date.Compare(Now, NextUploadTime) > 0 Then
                ' The loop restarts at the recorded day itself, not the day after, so that day's
                ' file, which may have been sent before the day ended, goes out again complete; it
                ' runs through today inclusive.
                Dim LoopDate As DateTime = CDate(NextUploadTime.AddDays(-1).ToString("yyyy-MM-dd"))
                Dim Maxdate As String = Now.ToString("yyyy-MM-dd")

                Do While Date.Compare(LoopDate, CDate(Maxdate)) <= 0
                    ' Files are named dd_MM_yyyy.csv under FileUpload in the site folder; the same
                    ' file name is used on the server.
                    Dim filename As String = System.AppDomain.CurrentDomain.BaseDirectory & "\FileUpload\" & LoopDate.ToString("dd_MM_yyyy") & ".csv"
                    Dim sb As New Text.StringBuilder

                    Dim FromDate As String = LoopDate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)
                    Dim ToDate As String = LoopDate.AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InstalledUICulture)

                    Dim err As New Data.Common.ErrorObj
                    Dim dt As New System.Data.DataTable
                    ' FromDate and ToDate span exactly this one day.
                    Manage.DeviceManagement.GetDeviceLogs(dt, "0", "", "", FromDate, ToDate, err)

                    sb.AppendLine("LogDate,DownloadDate,EmployeeCode,DeviceName,SerialNumber,Direction,DeviceDirection,VerificationTypeName,WorkCode,GPS")

                    For Each row As DataRow In dt.Rows

                        ' Fields are joined without quoting, so commas in GPS become spaces to
                        ' keep ten columns a line. A null LogDate or DownloadDate becomes an empty
                        ' field, and dates use the invariant culture so the format does not vary
                        ' with server settings.
                        sb.AppendLine(If(IsDBNull(row("LogDate")), "", CDate(row("LogDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)) & "," &
                                   If(IsDBNull(row("DownloadDate")), "", CDate(row("DownloadDate")).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)) + "," +
                                   IIf(IsDBNull(row("EmployeeCode")), "", row("EmployeeCode")) + "," +
                                   IIf(IsDBNull(row("DeviceName")), "", row("DeviceName")) + "," +
                                   IIf(IsDBNull(row("SerialNumber")), "", row("SerialNumber")) + "," +
                                   IIf(IsDBNull(row("Direction")), "", row("Direction")) + "," +
                                   IIf(IsDBNull(row("DeviceDirection")), "", row("DeviceDirection")) + "," +
                                   IIf(IsDBNull(row("VerificationTypeName")), "", row("VerificationTypeName")) + "," +
                                   IIf(IsDBNull(row("WorkCode")), "", row("WorkCode")) + "," +
                                   IIf(IsDBNull(row("GPS")), "", row("GPS").ToString.Replace(",", " ")))
                    Next
                    ' IsSuccess is cleared before the call, so an upload that exits early without
                    ' setting it counts as a failure. The first failed day stops the loop and
                    ' leaves the last upload date unchanged, so the whole range is tried again on
                    ' a later pass. Days with no logs send nothing and count as success.
                    If dt.Rows.Count > 0 Then
                        IsSuccess = False
                        UploadAttLogsFileOnFTPServer(filename, sb.ToString, settings, IsSuccess)
                        If Not IsSuccess Then
                            Exit Do
                        End If

                    Else
                        IsSuccess = True
                    End If
                    LoopDate = DateAdd(DateInterval.Day, 1, LoopDate)
                Loop
                If IsSuccess Then
                    ' Today is recorded rather than the last day sent. Since the loop starts at
                    ' the recorded day, today is uploaded again in full after tomorrow's scheduled
                    ' time.
                    Manage.DeviceManagement.SetLastFileUploadDate(Now.ToString("yyyy-MM-dd"))
                End If

            End If

        End If
    End Sub
    Public Sub UploadAttLogsFileOnFTPServer(ByVal SourceFileName As String, ByVal sb As String, settings() As String, Optional ByRef IsSuccess As Boolean = False)

        Try
            Dim IP As String = settings(3)
            Dim UserName As String = settings(5)
            Dim Password As String = Utilities.Encryption64.Decrypt(settings(6), "<encryption-key>")
            Dim Port As String = settings(4)
            Dim Directory As String = settings(7)

            If settings(1) = "FTP" Then  'FTP
                Dim request As WebClient = New WebClient()
                Dim finfo As FileInfo = New FileInfo(SourceFileName)
                request.Credentials = New NetworkCredential(UserName, Password)
                If Port <> "" Then
                    IP = IP & ":" & Port
                End If
                Dim uri As String = "ftp://" & IP & "/" & Directory & "/" & finfo.Name

                Dim fs As FileStream
                Dim sw As StreamWriter


                ' An earlier file with the same name is removed first, so the write below starts
                ' from an empty file.
                If File.Exists(SourceFileName) Then
                    File.Delete(SourceFileName)
                End If


                If Not File.Exists(SourceFileName) Then
                    fs = New FileStream(SourceFileName, FileMode.Append, FileAccess.Write)
                    sw = New StreamWriter(fs)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                Else
                    fs = New FileStream(SourceFileName, FileMode.Truncate, FileAccess.Write)
                    sw = New StreamWriter(fs)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                End If
                sw.WriteLine(sb.ToString())
                sw.Close()
                fs.Close()

                ' Success is assumed and cleared only if UploadFile throws, so any completed FTP
                ' transfer counts.
                IsSuccess = True
                Try
                    request.UploadFile(uri, SourceFileName)
                Catch ex As Exception
                    IsSuccess = False
                End Try

                ' The local file is deleted whether or not the upload worked; a retry rebuilds the
                ' CSV from the database.
                If File.Exists(SourceFileName) Then
                    File.Delete(SourceFileName)
                End If
            ElseIf settings(1) = "WebDav" Then  'WebDav
                Dim request As WebClient = New WebClient()
                Dim finfo As FileInfo = New FileInfo(SourceFileName)
                request.Credentials = New NetworkCredential(UserName, Password)
                Dim uri As String = "ftp://" & IP & "/" & Directory & "/" & finfo.Name


                Dim fs As FileStream
                Dim sw As StreamWriter


                If File.Exists(SourceFileName) Then
                    File.Delete(SourceFileName)
                End If


                If Not File.Exists(SourceFileName) Then
                    fs = New FileStream(SourceFileName, FileMode.Append, FileAccess.Write)
                    sw = New StreamWriter(fs)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                Else
                    fs = New FileStream(SourceFileName, FileMode.Truncate, FileAccess.Write)
                    sw = New StreamWriter(fs)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                End If
                sw.WriteLine(sb.ToString())
                sw.Close()
                fs.Close()


                ' An empty port becomes 443, and UploadHTTPSFile then writes it into the URL
                ' explicitly.
                If Port = "" Then
                    Port = "443"
                End If
                IsSuccess = UploadHTTPSFile(IP, Port, UserName, Password, Directory, SourceFileName)


                If File.Exists(SourceFileName) Then
                    File.Delete(SourceFileName)
                End If
            End If
        Catch ex As Exception
            ' A failure while writing the file or preparing the upload exits without touching
            ' IsSuccess, which the caller has already set False.
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' PUTs the file to HostName/Directory/filename with the given credentials, streaming it in 1
    ''' KB pieces. Returns True when a response arrives without an exception. GetResponse throws for
    ''' 4xx and 5xx statuses, so those return False, as do network and file errors.
    ''' </summary>
    Public Function UploadHTTPSFile(ByVal HostName As String, ByVal Port As String, ByVal UserName As String, ByVal Password As String, ByVal Directory As String, ByVal FilePath As String) As Boolean
        Try

            Dim Upload_Path As String = FilePath
            Dim fSize As Long = My.Computer.FileSystem.GetFileInfo(Upload_Path).Length

            Dim URL As String = HostName
            If (Port <> "") Then
                Dim uribuild As New System.Uri(URL)
                Dim CurHostname As String = uribuild.Host
                URL = URL.Replace(CurHostname, CurHostname & ":" & Port)
            End If
            If (Directory = "") Then
                URL = URL.TrimEnd("/"c) & "/" & Path.GetFileName(Upload_Path)
            Else
                URL = URL.TrimEnd("/"c) & "/" & Directory & "/" & Path.GetFileName(Upload_Path)

            End If

            Dim reqObj As System.Net.HttpWebRequest
            reqObj = WebRequest.Create(URL)


            reqObj.Credentials = New System.Net.NetworkCredential(UserName, Password)

            ' The callback is set on ServicePointManager, so it applies to every later HTTPS
            ' request in the process.
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCert

            'REQUEST: PUT method
            reqObj.Method = "PUT"

            reqObj.ContentLength = fSize

            reqObj.SendChunked = True  'Use chunked

            ' Translate: f asks a WebDAV server to treat the target as a plain file rather than
            ' pass it to a script handler.
            reqObj.Headers.Add("Translate: f")

            reqObj.AllowWriteStreamBuffering = True

            Dim sPostStream As System.IO.Stream = Nothing
            Dim fStream As System.IO.FileStream = Nothing

            Try
                sPostStream = reqObj.GetRequestStream

                fStream = New System.IO.FileStream(Upload_Path, IO.FileMode.Open, IO.FileAccess.Read)

                Dim iBytesRead As Integer
                Dim iBytesSize As Integer = 1024

                Dim iData(iBytesSize - 1) As Byte

                Dim TotalBytesRead As Long = 0

                ' Copies the file 1024 bytes at a time until Read returns 0; TotalBytesRead counts
                ' the bytes sent.
                Do
                    iBytesRead = fStream.Read(iData, 0, iData.Length)

                    If iBytesRead > 0 Then
                        TotalBytesRead += iBytesRead

                        sPostStream.Write(iData, 0, iBytesRead)

                    End If

                Loop While iBytesRead > 0

                ' Closing the request stream ends the body; only then is the response requested.
                sPostStream.Close()
                sPostStream.Dispose()
                sPostStream = Nothing

                fStream.Close()
                fStream.Dispose()
                fStream = Nothing

                Dim res As System.Net.HttpWebResponse = Nothing
                res = reqObj.GetResponse

                Dim HTTPStatusCode As System.Net.HttpStatusCode = res.StatusCode

                'we can add error checking here
                res.Close()
                res = Nothing


            Catch ex As Exception

                ' Disposes whichever streams were open when the failure happened; the successful
                ' path has already closed and cleared both.
                If fStream IsNot Nothing Then
                    fStream.Dispose()
                End If
                If sPostStream IsNot Nothing Then
                    sPostStream.Dispose()
                End If
                Return False
            End Try

            Return True


        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Accepts a server certificate exactly when no SSL policy errors were found, the same outcome
    ''' as having no callback.
    ''' </summary>
    Private Shared Function ValidateCert(se As Object,
cert As System.Security.Cryptography.X509Certificates.X509Certificate,
chain As System.Security.Cryptography.X509Certificates.X509Chain,
sslerror As System.Net.Security.SslPolicyErrors) As Boolean

        Return sslerror = System.Net.Security.SslPolicyErrors.None

    End Function
    ''' <summary>
    ''' Holds one log as posted for the Default webhook type. Newtonsoft serialises the public
    ''' fields by name, so renaming a field changes the JSON key the receiver sees.
    ''' </summary>
    Public Class WebhookPost
        Public EmployeeCode As String
        Public DownloadDate As String
        Public LogDate As String
        Public DeviceName As String
        Public SerialNumber As String
        Public Direction As String
        Public DeviceDirection As String
        Public WorkCode As String
        Public VerificationType As String
        Public GPS As String
    End Class
    ''' <summary>
    ''' Holds one log for the other webhook type. empId, type and time are the JSON keys sent, and
    ''' type holds checkIn, checkOut or the raw direction.
    ''' </summary>
    Public Class WebhookPostBayzat
        Public empId As String
        Public type As String
        Public time As String
    End Class
    ''' <summary>
    ''' Appends a timestamped line to Logs.txt in the site folder, but only while WriteLogs.txt
    ''' exists there, so logging can be switched on and off without a restart. Write failures are
    ''' ignored so logging never interrupts the sync loop.
    ''' </summary>
    Public Sub writetoLogs(ByVal txt As String)
        If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "\" & "WriteLogs.txt") = False Then
        Else
            Try

                Dim DfaltFile As String = System.AppDomain.CurrentDomain.BaseDirectory & "\Logs.txt"
                Dim sw As StreamWriter = File.AppendText(DfaltFile)
                sw.WriteLine(Now.ToString("dd-MMM-yyyy hh:mm:ss") + " : " + txt)

                sw.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
End Namespace
