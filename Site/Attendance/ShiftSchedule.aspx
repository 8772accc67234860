<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_ShiftSchedule" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Shift Schedule</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="attendance.js"></script>
    <script type="text/javascript">
        function EditSchedule(a, id) {
            var v = RowValues(a);
            for (var d = 1; d <= 31; d++) SetValue('txt_Day' + d, v[String(d)] || '');
            $id('lblEmployee').textContent = v['Employee Code'] + ' ' + v['Employee Name'];
            return OpenForm('Hdn_Id', id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Shift Schedule</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div class="filter">
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            Month <asp:DropDownList ID="ddlMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList>
            Year <asp:DropDownList ID="ddlYears" runat="server" />
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_Shifts" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord">
            <Columns>
                <obout:Column ID="EmployeeId" DataField="EmployeeId" HeaderText="Id" Visible="false" />
                <obout:Column ID="EmployeeCode" DataField="EmployeeCode" HeaderText="Employee Code" Width="90" />
                <obout:Column ID="EmployeeName" DataField="EmployeeName" HeaderText="Employee Name" Width="130" />
                <obout:Column ID="Location" DataField="Location" HeaderText="Location" Width="80" />
                <obout:Column ID="Column32" DataField="DefaultShiftCode" HeaderText="Default Shift" Width="60" />
                <obout:Column ID="Column1" DataField="Day1" HeaderText="1" Width="30" />
                <obout:Column ID="Column3" DataField="Day2" HeaderText="2" Width="30" />
                <obout:Column ID="Column4" DataField="Day3" HeaderText="3" Width="30" />
                <obout:Column ID="Column5" DataField="Day4" HeaderText="4" Width="30" />
                <obout:Column ID="Column6" DataField="Day5" HeaderText="5" Width="30" />
                <obout:Column ID="Column7" DataField="Day6" HeaderText="6" Width="30" />
                <obout:Column ID="Column8" DataField="Day7" HeaderText="7" Width="30" />
                <obout:Column ID="Column9" DataField="Day8" HeaderText="8" Width="30" />
                <obout:Column ID="Column10" DataField="Day9" HeaderText="9" Width="30" />
                <obout:Column ID="Column11" DataField="Day10" HeaderText="10" Width="30" />
                <obout:Column ID="Column12" DataField="Day11" HeaderText="11" Width="30" />
                <obout:Column ID="Column13" DataField="Day12" HeaderText="12" Width="30" />
                <obout:Column ID="Column14" DataField="Day13" HeaderText="13" Width="30" />
                <obout:Column ID="Column15" DataField="Day14" HeaderText="14" Width="30" />
                <obout:Column ID="Column16" DataField="Day15" HeaderText="15" Width="30" />
                <obout:Column ID="Column17" DataField="Day16" HeaderText="16" Width="30" />
                <obout:Column ID="Column18" DataField="Day17" HeaderText="17" Width="30" />
                <obout:Column ID="Column19" DataField="Day18" HeaderText="18" Width="30" />
                <obout:Column ID="Column20" DataField="Day19" HeaderText="19" Width="30" />
                <obout:Column ID="Column21" DataField="Day20" HeaderText="20" Width="30" />
                <obout:Column ID="Column22" DataField="Day21" HeaderText="21" Width="30" />
                <obout:Column ID="Column23" DataField="Day22" HeaderText="22" Width="30" />
                <obout:Column ID="Column24" DataField="Day23" HeaderText="23" Width="30" />
                <obout:Column ID="Column25" DataField="Day24" HeaderText="24" Width="30" />
                <obout:Column ID="Column26" DataField="Day25" HeaderText="25" Width="30" />
                <obout:Column ID="Column27" DataField="Day26" HeaderText="26" Width="30" />
                <obout:Column ID="Column28" DataField="Day27" HeaderText="27" Width="30" />
                <obout:Column ID="Column29" DataField="Day28" HeaderText="28" Width="30" />
                <obout:Column ID="Day29" DataField="Day29" HeaderText="29" Width="30" />
                <obout:Column ID="Day30" DataField="Day30" HeaderText="30" Width="30" />
                <obout:Column ID="Day31" DataField="Day31" HeaderText="31" Width="30" />
                <obout:Column ID="Column33" HeaderText="Edit" TemplateId="tplEditBtn" Width="50" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditSchedule(this, '<%# Eval("EmployeeId") %>');">Edit</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server" style="background:#fff;border:1px solid #8aa;padding:8px;">
            <table>
                <tr><td colspan="8"><span id="lblEmployee"></span> (shift codes; empty = default shift)</td></tr>
                <tr><td>1</td><td>2</td><td>3</td><td>4</td><td>5</td><td>6</td><td>7</td><td>8</td></tr>
                <tr><td><asp:TextBox ID="txt_Day1" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day2" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day3" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day4" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day5" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day6" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day7" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day8" runat="server" MaxLength="50" Width="40" /></td></tr>
                <tr><td>9</td><td>10</td><td>11</td><td>12</td><td>13</td><td>14</td><td>15</td><td>16</td></tr>
                <tr><td><asp:TextBox ID="txt_Day9" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day10" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day11" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day12" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day13" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day14" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day15" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day16" runat="server" MaxLength="50" Width="40" /></td></tr>
                <tr><td>17</td><td>18</td><td>19</td><td>20</td><td>21</td><td>22</td><td>23</td><td>24</td></tr>
                <tr><td><asp:TextBox ID="txt_Day17" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day18" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day19" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day20" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day21" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day22" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day23" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day24" runat="server" MaxLength="50" Width="40" /></td></tr>
                <tr><td>25</td><td>26</td><td>27</td><td>28</td><td id="td_Day29" runat="server">29</td><td id="td_Day30" runat="server">30</td><td id="td_Day31" runat="server">31</td></tr>
                <tr><td><asp:TextBox ID="txt_Day25" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day26" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day27" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day28" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day29" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day30" runat="server" MaxLength="50" Width="40" /></td><td><asp:TextBox ID="txt_Day31" runat="server" MaxLength="50" Width="40" /></td></tr>
                <tr><td colspan="8">
                    <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
                    <input type="button" value="Save" onclick="return SaveRecord('Dg_Shifts', 'Hdn_Id');" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
