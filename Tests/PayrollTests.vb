Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports eBioServerLibrary
Imports eBioServerLibrary.Data.Common
Imports eBioServerLibrary.Manage
Imports Xunit

''' <summary>Payroll pages: pay components, pay cycles, payslips, salary structures and the CSV exports.</summary>
<Collection("Site")>
Public Class PayrollTests
    ''' <summary>
    ''' The site fixture that the "Site" collection shares. SignIn and PageMethod reach the running
    ''' site through it, and the constructor uses it to switch attendance on.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' The current year, read once when the class is first used. Tests build dates in Y and Y - 1
    ''' so that pay cycles and structures land on the year pages they open, and so that past-year
    ''' filtering can be checked.
    ''' </summary>
    Private Shared ReadOnly Y As Integer = Now.Year

    ''' <summary>
    ''' xUnit builds a new instance for each test, so attendance is switched on before every test,
    ''' whatever order the tests run in.
    ''' </summary>
    Public Sub New(site As SiteFixture)
        Me.Site = site
        site.EnableAttendance()
    End Sub

    ''' <summary>
    ''' Returns a browser signed in past the licence page. It uses the admin account unless a test
    ''' passes its own user, as the permission test does.
    ''' </summary>
    Private Function SignIn(Optional login As String = "admin", Optional password As String = "admin") As Browser
        Dim b As New Browser(Site)
        b.SignInBehindLicence(login, password)
        Return b
    End Function

    ''' <summary>
    ''' Builds a form-field map from alternating name and value arguments, e.g. V("a", "1", "b",
    ''' "2") gives {a=1, b=2}. A repeated name keeps its last value. An odd number of arguments
    ''' fails on the missing value's index.
    ''' </summary>
    Private Shared Function V(ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            d(pairs(i)) = pairs(i + 1)
        Next
        Return d
    End Function

    ''' <summary>The href of the link with this text in the grid row that shows rowText.</summary>
    Private Shared Function RowLink(page As WebPage, rowText As String, linkText As String) As String
        ' The non-greedy pattern keeps each match inside one table row. Singleline lets "." cross
        ' the line breaks within a row.
        For Each tr As Match In Regex.Matches(page.Html, "<tr>(.*?)</tr>", RegexOptions.Singleline)
            ' Wrapping rowText in ">" and "<" means it must be a whole cell's text, so "PS01" does
            ' not match a cell holding "PS010".
            If tr.Value.Contains(">" & rowText & "<") Then
                ' The href is HTML-decoded so that "&amp;" in the query string becomes "&" before
                ' the browser requests it. A matching row without that link yields an empty group
                ' value, i.e. "".
                Return WebUtility.HtmlDecode(Regex.Match(tr.Value, "href=""([^""]+)"">" & linkText & "<").Groups(1).Value)
            End If
        Next
        ' No row shows rowText. The empty result is what the permission test reads as "no link
        ' shown".
        Return ""
    End Function

    ''' <summary>
    ''' Returns a scalar query result as text. Convert.ToString turns Nothing into "", so a missing
    ''' row gives "" rather than an exception.
    ''' </summary>
    Private Shared Function Id(sql As String, ParamArray values() As Object) As String
        Return Convert.ToString(DatabaseConnection.Scalar(sql, values))
    End Function

    ''' <summary>A location and an employee in it (made once); returns the location's Id.</summary>
    Private Shared Function Employee(code As String, name As String, location As String) As String
        ' Both inserts use INSERT IGNORE, so a rerun against the same database does not fail where
        ' a unique key already holds the row. The location code is also used as its description.
        DatabaseConnection.Execute("INSERT IGNORE INTO locations (Code, Description) VALUES (@p0, @p0)", location)
        Dim loc As String = Id("SELECT Id FROM locations WHERE Code = @p0", location)
        ' Department and designation are fixed to Sales and Clerk, which the payslip export test
        ' expects in its fourth and fifth columns.
        DatabaseConnection.Execute("INSERT IGNORE INTO employees (EmployeeCode, EmployeeName, AttendanceLocationId, Department, Designation) VALUES (@p0, @p1, @p2, 'Sales', 'Clerk')", code, name, loc)
        Return loc
    End Function

    ''' <summary>
    ''' Adds the component through the library with sort order 50 and does not check err. Either
    ''' way, the Id is read back by name.
    ''' </summary>
    Private Shared Function Component(name As String, type As String) As String
        Dim err As New ErrorObj()
        PayComponentManagement.AddUpdatePayComponents(New Data.Master.PayComponent With {.Name = name, .Type = type, .SortOrder = "50"}, err)
        Return Id("SELECT Id FROM paycomponents WHERE Name = @p0", name)
    End Function

    ''' <summary>A salary structure of the employee effective on the date, with component values (id, value, ...).</summary>
    Private Shared Function Structure_(code As String, effective As String, ParamArray values() As String) As String
        Dim err As New ErrorObj()
        SalaryStructureManagement.AddUpdateSalaryStructure(New Data.Master.SalaryStructure With {.EmployeeCode = code, .EffectiveDate = effective}, "", "1", err)
        Assert.Equal("", err.Message)
        Dim sid As String = Id("SELECT s.Id FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = @p0 AND s.EffectiveDate = @p1", code, effective)
        For i As Integer = 0 To values.Length - 1 Step 2
            ' Each (component Id, value) pair sets one component, e.g. basic "1000" and tax "100"
            ' for PS01.
            SalaryStructureManagement.UpdateSalaryStructureComponent(sid, values(i), values(i + 1), err)
        Next
        Return sid
    End Function

    ''' <summary>
    ''' Cycles are created Open so their payslips can still be edited. Any error message fails the
    ''' calling test at once.
    ''' </summary>
    Private Shared Sub Cycle(name As String, fromDate As String, toDate As String, payDate As String)
        Dim err As New ErrorObj()
        PayCycleManagement.AddUpdatePayCycle(New Data.Master.PayCycle With {.Name = name, .FromDate = fromDate, .ToDate = toDate, .PayDate = payDate, .Status = "Open"}, err)
        Assert.Equal("", err.Message)
    End Sub

    ''' <summary>Calls the page method as the autocomplete script does, with the browser's session.</summary>
    Private Function PageMethod(b As Browser, path As String, prefix As String) As String
        ' Copies the browser's session and auth cookies into a separate HttpClient, so the page
        ' method sees the same signed-in user. Only cookies the browser actually holds are copied.
        Dim cookies As New CookieContainer()
        Dim uri As New Uri(Site.BaseUrl)
        For Each name As String In {"ASP.NET_SessionId", "AuthToken"}
            If b.Cookie(name) IsNot Nothing Then cookies.Add(uri, New Cookie(name, b.Cookie(name)))
        Next
        Using client As New HttpClient(New HttpClientHandler With {.CookieContainer = cookies})
            ' The JSON body has the shape the autocomplete script sends: the typed prefix and a
            ' count of 10.
            Dim body As New StringContent("{""prefixText"":""" & prefix & """,""count"":10}", Encoding.UTF8, "application/json")
            ' Blocks on .Result and returns the response body as text whatever the status code.
            ' Callers only search it for a "code:name" entry.
            Return client.PostAsync(New Uri(uri, path & "/SearchEmployees"), body).Result.Content.ReadAsStringAsync().Result
        End Using
    End Function

    ''' <summary>The CSV lines as rows of fields, the header first.</summary>
    Private Shared Function Csv(text As String) As List(Of String())
        ' TextFieldParser honours quoted fields, so a quoted comma stays inside its column.
        Dim rows As New List(Of String())
        ' TrimWhiteSpace is off so leading spaces survive. The export headers " Pay Date", " Net
        ' Salary" and " Remarks" are compared with those spaces.
        Using parser As New FileIO.TextFieldParser(New IO.StringReader(text)) With {.TrimWhiteSpace = False}
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                rows.Add(parser.ReadFields())
            End While
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub PayComponentsAreListedAddedEditedAndDeleted()
        Dim b As Browser = SignIn()
        b.Get("Payroll/PayComponents.aspx")
        ' Sort order "1x" is not numeric and is refused, so the same name can still be added on
        ' the next post.
        Assert.Equal("Invalid Sort Order.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", "0", "txt_Name", "PCT Bonus", "drp_Type", "Addition", "txt_SortOrder", "1x")))
        Assert.Equal("Pay Component Added Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", "0", "txt_Name", "PCT Bonus", "drp_Type", "Addition", "txt_SortOrder", "7")))
        Assert.Equal("Pay Component Added Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", "0", "txt_Name", "PCT Loan", "drp_Type", "Deduction", "txt_SortOrder", "8")))
        ' Hdn_Id "0" created the rows. The real Id, read back here, makes the later "insert" posts
        ' act as updates and deletes on this row.
        Dim bonus As String = Id("SELECT Id FROM paycomponents WHERE Name = 'PCT Bonus'")
        Dim page As WebPage = b.Get("Payroll/PayComponents.aspx")
        Assert.Contains("<td>PCT Bonus</td><td>Addition</td><td>7</td>", page.Html)
        Assert.Contains("<td>PCT Loan</td><td>Deduction</td><td>8</td>", page.Html)

        ' Posting with an existing Hdn_Id changes name, type and sort order in place, as the
        ' "Updated" message and the relisted row show.
        Assert.Equal("Pay Component Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", bonus, "txt_Name", "PCT Bonus Two", "drp_Type", "Deduction", "txt_SortOrder", "9")))
        Assert.Contains("<td>PCT Bonus Two</td><td>Deduction</td><td>9</td>", b.Get("Payroll/PayComponents.aspx").Html)
        Assert.Equal("Pay Component Deleted Successfully.", b.GridCommand("Dg_List", "delete", V("Hdn_Id", bonus)))
        page = b.Get("Payroll/PayComponents.aspx")
        Assert.DoesNotContain("PCT Bonus Two", page.Html)
        Assert.Contains("PCT Loan", page.Html)
        ' Removes the second component so the list does not keep it. The result is not asserted.
        b.GridCommand("Dg_List", "delete", V("Hdn_Id", Id("SELECT Id FROM paycomponents WHERE Name = 'PCT Loan'")))
    End Sub

    <Fact>
    Public Sub PayCyclesAreListedByYearAddedEditedAndDeleted()
        Dim b As Browser = SignIn()
        b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        ' All from and to dates fall in March of the given year, with the pay date on 5 April, so
        ' only the name, year, days and status vary between posts.
        Dim form = Function(idValue As String, name As String, year As Integer, fromDay As String, toDay As String, status As String) _
            V("Hdn_Id", idValue, "txt_Name", name, "drpStatus", status, "drpFDay", fromDay, "drpFMonth", "03", "drpFYear", year.ToString(),
              "drpTDay", toDay, "drpTMonth", "03", "drpTYear", year.ToString(), "drpPDay", "05", "drpPMonth", "04", "drpPYear", year.ToString())
        ' From day 20 with to day 10 in the same month is refused before anything is saved.
        Assert.Equal("To Date must not be before From Date.", b.GridCommand("Dg_List", "insert", form("0", "PCY March", Y, "20", "10", "Open")))
        Assert.Equal("Pay Cycle Added Successfully.", b.GridCommand("Dg_List", "insert", form("0", "PCY March", Y, "01", "31", "Open")))
        ' A cycle in the previous year lets the test check that the list shows one year at a time.
        Assert.Equal("Pay Cycle Added Successfully.", b.GridCommand("Dg_List", "insert", form("0", "PCY Old March", Y - 1, "01", "31", "Open")))

        Dim page As WebPage = b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        ' Dates in the grid are shown as yyyy-MM-dd, e.g. from 1 March to 31 March, with pay on 5
        ' April.
        Assert.Contains("<td>PCY March</td><td>" & Y & "-03-01</td><td>" & Y & "-03-31</td><td>" & Y & "-04-05</td><td>Open</td>", page.Html)
        Assert.DoesNotContain("PCY Old March", page.Html)
        ' Posting btlReset with another year redirects to that year's list, which then shows only
        ' the previous-year cycle.
        page = b.Post("btlReset", V("ddlYears", (Y - 1).ToString()))
        Assert.EndsWith("PayCycles.aspx?Year=" & (Y - 1), page.Url.ToString())
        Assert.Contains("PCY Old March", page.Html)
        ' The angle brackets make this match only a cell whose whole text is "PCY March".
        Assert.DoesNotContain(">PCY March<", page.Html)

        Dim march As String = Id("SELECT Id FROM paycycles WHERE Name = 'PCY March'")
        ' Returns to the current year's list, where the cycle to edit is shown.
        b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        ' The edit moves the range to days 2 to 30 and renames the cycle. The list must show both
        ' the new name and the new dates.
        Assert.Equal("Pay Cycle Updated Successfully.", b.GridCommand("Dg_List", "insert", form(march, "PCY March Two", Y, "02", "30", "Open")))
        Assert.Contains("<td>PCY March Two</td><td>" & Y & "-03-02</td><td>" & Y & "-03-30</td>", b.Get("Payroll/PayCycles.aspx?Year=" & Y).Html)
        Assert.Equal("Pay Cycle Deleted Successfully.", b.GridCommand("Dg_List", "delete", V("Hdn_Id", march)))
        Assert.DoesNotContain("PCY March Two", b.Get("Payroll/PayCycles.aspx?Year=" & Y).Html)
    End Sub

    <Fact>
    Public Sub PayslipsOfACycleAreListedByLocationAndTheirComponentsEditedWithBackLinks()
        ' The north location's Id is kept to choose it in the location filter later.
        Dim north As String = Employee("PS01", "Payslip North", "PS-NORTH")
        Employee("PS02", "Payslip South", "PS-SOUTH")
        Dim basic As String = Component("PST Basic", "Addition"), tax As String = Component("PST Tax", "Deduction")
        ' PS01 gets basic 1000 and tax 100, so gross 1000 and net 900. PS02 gets basic 2000 only,
        ' so gross and net are both 2000.
        Structure_("PS01", Y & "-01-01", basic, "1000", tax, "100")
        Structure_("PS02", Y & "-01-01", basic, "2000")
        ' The cycle covers January, the month in which both structures take effect.
        Cycle("PST January", Y & "-01-01", Y & "-01-31", Y & "-02-01")

        Dim b As Browser = SignIn()
        Dim page As WebPage = b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        ' Follows the cycle row's Payslips link. The href is relative to the Payroll folder.
        page = b.Get("Payroll/" & RowLink(page, "PST January", "Payslips"))
        Assert.Contains("<td>PS02</td><td>Payslip South</td><td>PS-SOUTH</td><td>2000</td><td>2000</td>", page.Html)
        ' Choosing the north location redirects with &Location=<Id> in the URL. The list then
        ' holds only PS01, whose row shows gross 1000 and net 900.
        page = b.Post("btlReset", V("drpLocation", north))
        Assert.EndsWith("&Location=" & north, page.Url.ToString())
        Assert.Contains("<td>PS01</td><td>Payslip North</td><td>PS-NORTH</td><td>1000</td><td>900</td>", page.Html)
        Assert.DoesNotContain("PS02", page.Html)

        ' Opens PS01's payslip components. Each row shows type, structure value and final value,
        ' both 1000 before any edit.
        b.Get("Payroll/" & RowLink(page, "PS01", "Components"))
        Assert.Contains("<td>PST Basic</td><td>Addition</td><td>1000</td><td>1000</td>", b.Current.Html)
        ' A non-numeric final value is refused and nothing changes.
        Assert.Equal("Invalid Final Value.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_FinalValue", "12a", "txt_remarks", "")))
        Assert.Equal("Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_FinalValue", "1200.50", "txt_remarks", "")))
        ' Reloads the same URL, with its leading "/" trimmed because Get takes paths relative to
        ' the site. A decimal value is shown exactly as entered.
        Assert.Contains("<td>PST Basic</td><td>Addition</td><td>1000</td><td>1200.50</td>", b.Get(b.Current.Url.PathAndQuery.TrimStart("/"c)).Html)
        ' A second edit sets 1200 with a remark. The remark appears in the next column.
        Assert.Equal("Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_FinalValue", "1200", "txt_remarks", "raise")))
        page = b.Get(b.Current.Url.PathAndQuery.TrimStart("/"c))
        Assert.Contains("<td>PST Basic</td><td>Addition</td><td>1000</td><td>1200</td><td>raise</td>", page.Html)

        page = b.Post("btnBack")
        Assert.Contains("/Payroll/Payslips.aspx?Id=", page.Url.ToString())
        ' Back on the payslip list, the totals follow the edited final value rather than the
        ' structure value: gross 1200 and net 1200 - 100 = 1100.
        Assert.Contains("<td>PS01</td><td>Payslip North</td><td>PS-NORTH</td><td>1200</td><td>1100</td>", page.Html)
        ' A second Back returns to the cycle list for the current year.
        page = b.Post("btnBack")
        Assert.EndsWith("/Payroll/PayCycles.aspx?Year=" & Y, page.Url.ToString())
    End Sub

    <Fact>
    Public Sub FreezingACycleFixesItsPayslipsAndRefusesEdits()
        Employee("PF01", "Payslip Frozen", "PF-LOC")
        Dim basic As String = Component("PFT Basic", "Addition")
        ' The structure gives basic 500 from 1 May. Its Id is kept so the value can be changed
        ' after the freeze.
        Dim sid As String = Structure_("PF01", Y & "-05-01", basic, "500")
        Cycle("PFT May", Y & "-05-01", Y & "-05-31", Y & "-06-01")
        Dim cycleId As String = Id("SELECT Id FROM paycycles WHERE Name = 'PFT May'")

        Dim b As Browser = SignIn()
        b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        ' Re-saves the cycle with the same dates and status "Freezed".
        Assert.Equal("Pay Cycle Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", cycleId, "txt_Name", "PFT May", "drpStatus", "Freezed",
            "drpFDay", "01", "drpFMonth", "05", "drpFYear", Y.ToString(), "drpTDay", "31", "drpTMonth", "05", "drpTYear", Y.ToString(),
            "drpPDay", "01", "drpPMonth", "06", "drpPYear", Y.ToString())))
        Dim err As New ErrorObj()
        ' Raising the structure to 900 after the freeze must not reach the payslip. The list below
        ' still shows 500 for both gross and net.
        SalaryStructureManagement.UpdateSalaryStructureComponent(sid, basic, "900", err)

        Dim page As WebPage = b.Get("Payroll/PayCycles.aspx?Year=" & Y)
        page = b.Get("Payroll/" & RowLink(page, "PFT May", "Payslips"))
        Assert.Contains("<td>PF01</td><td>Payslip Frozen</td><td>PF-LOC</td><td>500</td><td>500</td>", page.Html)
        page = b.Get("Payroll/" & RowLink(page, "PF01", "Components"))
        ' The components page shows the structure's current 900 beside the frozen final value of
        ' 500.
        Assert.Contains("<td>PFT Basic</td><td>Addition</td><td>900</td><td>500</td>", page.Html)
        Assert.DoesNotContain(">Edit<", page.Html)
        ' No Edit link is shown, and a posted edit is still refused with the frozen-cycle message.
        Assert.Equal("The Pay Cycle is freezed.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_FinalValue", "1", "txt_remarks", "")))
    End Sub

    <Fact>
    Public Sub PayslipsShowTheirComponentLinkOnlyWithThePayslipEditPermission()
        Employee("PP01", "Payslip Perm", "PP-LOC")
        Structure_("PP01", Y & "-07-01", Component("PPT Basic", "Addition"), "300")
        Cycle("PPT July", Y & "-07-01", Y & "-07-31", Y & "-08-01")
        Dim err As New ErrorObj()
        ' payview has no EditPayslips permission and payedit has it. Each user is added only when
        ' missing, so reruns keep the existing ones.
        For Each u In {New String() {"payview", "ViewPayCycles,ViewPayslips,EditLeaveRocords,DeleteLeaveRocords"}, New String() {"payedit", "ViewPayCycles,ViewPayslips,EditPayslips"}}
            If Id("SELECT COUNT(*) FROM users WHERE LoginName = @p0", u(0)) = "0" Then
                ' The password is stored through the library's encryption helper. SignIn then uses
                ' the plain text.
                UserManagement.AddUser(New Data.Admin.User With {.Login = u(0), .Password = Utilities.EncryptPassword.getEncryptedPassword("Pay#2024x"), .PermissionList = u(1)}, err)
                Assert.Equal("", err.Message)
            End If
        Next
        For Each u In {"payview", "payedit"}
            Dim b As Browser = SignIn(u, "Pay#2024x")
            Dim page As WebPage = b.Get("Payroll/PayCycles.aspx?Year=" & Y)
            page = b.Get("Payroll/" & RowLink(page, "PPT July", "Payslips"))
            Assert.Contains("<td>PP01</td>", page.Html)
            ' The Components link must be present for payedit and absent for payview. An absent
            ' link is RowLink's "".
            Assert.Equal(u = "payedit", RowLink(page, "PP01", "Components") <> "")
        Next
    End Sub

    <Fact>
    Public Sub SalaryStructuresAreListedAddedEditedDeletedWithAutocompleteAndComponents()
        Dim loc As String = Employee("SS01", "Structure One", "SS-LOC")
        Dim basic As String = Component("SST Basic", "Addition"), pf As String = Component("SST PF", "Deduction")
        Dim b As Browser = SignIn()
        b.Get("Payroll/SalaryStructures.aspx?Location=" & loc & "&Year=" & Y)
        ' Autocomplete suggestions read "code:name", the same form the employee field takes below.
        Assert.Contains("""SS01:Structure One""", PageMethod(b, "Payroll/SalaryStructures.aspx", "SS0"))

        Dim form = Function(idValue As String, employee As String, day As String, remarks As String) _
            V("Hdn_Id", idValue, "txt_EmployeeCode", employee, "drpEDay", day, "drpEMonth", "02", "drpEYear", Y.ToString(), "txt_Remarks", remarks)
        ' Only the part before the colon is used as the code, as the message naming SS99 shows.
        Assert.Equal("Employee Code SS99 not found.", b.GridCommand("Dg_List", "insert", form("0", "SS99:Nobody", "01", "")))
        Assert.Equal("Salary Structure Added Successfully.", b.GridCommand("Dg_List", "insert", form("0", "SS01:Structure One", "01", "first")))
        Dim page As WebPage = b.Get("Payroll/SalaryStructures.aspx?Location=" & loc & "&Year=" & Y)
        ' A new structure with no component values shows 0 gross and 0 net, followed by its
        ' remark.
        Assert.Contains("<td>SS01</td><td>Structure One</td><td>SS-LOC</td><td>" & Y & "-02-01</td><td>0</td><td>0</td><td>first</td>", page.Html)

        page = b.Get("Payroll/" & RowLink(page, "SS01", "Components"))
        ' A non-numeric component value is refused.
        Assert.Equal("Invalid Value.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_Value", "abc")))
        Assert.Equal("Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", basic, "txt_Value", "4000")))
        Assert.Equal("Updated Successfully.", b.GridCommand("Dg_List", "insert", V("Hdn_Id", pf, "txt_Value", "480")))
        page = b.Get(page.Url.PathAndQuery.TrimStart("/"c))
        Assert.Contains("<td>SST Basic</td><td>Addition</td><td>4000</td>", page.Html)
        page = b.Post("btnBack")
        Assert.EndsWith("SalaryStructures.aspx?Location=" & loc & "&Year=" & Y, page.Url.ToString())
        ' Back on the list, gross is the addition 4000 and net is 4000 - 480 = 3520.
        Assert.Contains("<td>SS01</td><td>Structure One</td><td>SS-LOC</td><td>" & Y & "-02-01</td><td>4000</td><td>3520</td>", page.Html)

        Dim sid As String = Id("SELECT s.Id FROM salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId WHERE e.EmployeeCode = 'SS01'")
        ' Moving the effective day to 10 February and changing the remark keeps the component
        ' values, so the totals stay 4000 and 3520.
        Assert.Equal("Salary Structure Updated Successfully.", b.GridCommand("Dg_List", "insert", form(sid, "SS01:Structure One", "10", "revised")))
        Assert.Contains("<td>" & Y & "-02-10</td><td>4000</td><td>3520</td><td>revised</td>", b.Get("Payroll/SalaryStructures.aspx?Location=" & loc & "&Year=" & Y).Html)
        ' After the delete, no row for SS01 is left on the location and year list.
        Assert.Equal("Salary Structures Deleted Successfully.", b.GridCommand("Dg_List", "delete", V("Hdn_Id", sid)))
        Assert.DoesNotContain("SS01", b.Get("Payroll/SalaryStructures.aspx?Location=" & loc & "&Year=" & Y).Html)
    End Sub

    <Fact>
    Public Sub PayslipsAndSalaryStructuresAreExportedAsCsv()
        Employee("EX01", "Export One", "EX-LOC")
        Employee("EX02", "Export None", "EX-LOC")
        Dim basic As String = Component("EXT Basic", "Addition"), tax As String = Component("EXT Tax", "Deduction")
        ' EX01's structure takes effect on 1 September of last year: basic 700 and tax 70, so net
        ' 630. EX02 gets no structure.
        Structure_("EX01", (Y - 1) & "-09-01", basic, "700", tax, "70")
        Cycle("EXT September", (Y - 1) & "-09-01", (Y - 1) & "-09-30", (Y - 1) & "-10-01")
        Dim b As Browser = SignIn()
        ' The export page offers the same employee autocomplete.
        Assert.Contains("""EX01:Export One""", PageMethod(b, "Payroll/ExportPayslips.aspx", "EX0"))

        b.Get("Payroll/ExportPayslips.aspx")
        ' Covers 1 September to 30 October. Only the years vary, to test the from/to check.
        Dim range = Function(fromYear As Integer, toYear As Integer) V("txt_EmployeeCode", "EX01:Export One", "ddlFromDays", "01", "ddlFromMonths", "09", "ddlFromYears", fromYear.ToString(),
            "ddlToDays", "30", "ddlToMonths", "10", "ddlToYears", toYear.ToString())
        ' A from year after the to year leaves the page with an error label instead of a CSV.
        Assert.Equal("Invalid From/To Date", b.Post("btn_OK", range(Y, Y - 1)).Text("lblError"))
        ' A valid range returns the CSV as the response body, which Csv parses.
        Dim rows As List(Of String()) = Csv(b.Post("btn_OK", range(Y - 1, Y - 1)).Html)
        Dim header As List(Of String) = rows(0).ToList()
        Assert.Equal({"Employee Code", "Employee Name", "Department", "Designation", "Location", "Pay Cycle", " Pay Date"}, header.Take(7))
        ' Component columns sit between the seven leading and three trailing columns, so tests
        ' locate them by header name.
        Assert.Equal({"Gross Salary", " Net Salary", " Remarks"}, header.Skip(header.Count - 3))
        ' Header plus one row, because only EX01 is selected and the September cycle is the only
        ' one in range.
        Assert.Equal(2, rows.Count)
        Dim row As String() = rows(1)
        ' The pay date is written as "dd MMM yyyy", e.g. 01 Oct.
        Assert.Equal({"EX01", "Export One", "Sales", "Clerk", "EX-LOC", "EXT September", "01 Oct " & (Y - 1)}, row.Take(7))
        Assert.Equal("700", row(header.IndexOf("EXT Basic")))
        Assert.Equal("70", row(header.IndexOf("EXT Tax")))
        ' Gross 700, net 700 - 70 = 630, and an empty remark.
        Assert.Equal({"700", "630", ""}, row.Skip(header.Count - 3))

        b.Get("Payroll/ExportSalaryStructures.aspx")
        ' Picks EX-LOC and a single September day of last year.
        Dim onDate = Function(day As String) V("drpLocation", Id("SELECT Id FROM locations WHERE Code = 'EX-LOC'"), "ddlFromDays", day, "ddlFromMonths", "09", "ddlFromYears", (Y - 1).ToString())
        ' 31 September does not exist, so the date is refused.
        Assert.Equal("Invalid Date", b.Post("btn_OK", onDate("31")).Text("lblError"))
        ' On the 15th, EX01's structure from the 1st is in effect.
        rows = Csv(b.Post("btn_OK", onDate("15")).Html)
        header = rows(0).ToList()
        Assert.Equal({"Employee Code", "Employee Name", "Location", "Effective Date"}, header.Take(4))
        Dim one As String() = rows.Single(Function(r) r(0) = "EX01")
        Assert.Equal({"EX01", "Export One", "EX-LOC", "01 Sep " & (Y - 1)}, one.Take(4))
        Assert.Equal("700", one(header.IndexOf("EXT Basic")))
        Assert.Equal({"700", "630", ""}, one.Skip(header.Count - 3))
        ' EX02 has no structure, so its row is exactly four fields, ending in an empty effective
        ' date, with no component columns.
        Assert.Equal({"EX02", "Export None", "EX-LOC", ""}, rows.Single(Function(r) r(0) = "EX02"))
        ' A comma in a remark stays inside its column.
        DatabaseConnection.Execute("UPDATE salarystructures s JOIN employees e ON e.EmployeeId = s.EmployeeId SET s.Remarks = 'raised, twice' WHERE e.EmployeeCode = 'EX01'")
        ' Reopens the page before posting again after the direct database change.
        b.Get("Payroll/ExportSalaryStructures.aspx")
        one = Csv(b.Post("btn_OK", onDate("15")).Html).Single(Function(r) r(0) = "EX01")
        ' The parser returns the quoted remark whole, comma included.
        Assert.Equal({"700", "630", "raised, twice"}, one.Skip(header.Count - 3))
    End Sub
End Class
