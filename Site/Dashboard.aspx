<%@ Page Language="C#" AutoEventWireup="false" Inherits="Dashboard" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Dashboard</title>
    <link rel="stylesheet" href="Styles/site.css" />
    <script type="text/javascript">
        // A posted hidSourceID makes Page_Load stop at once, so the click handler reads the
        // lists as the user left them.
        function SetSource(id) { document.getElementById('hidSourceID').value = id; return true; }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Dashboard</h3>
        <table>
            <tr><td>Date</td><td>
                <asp:DropDownList ID="drpday" runat="server">
                    <asp:ListItem Value="01">01</asp:ListItem>
                    <asp:ListItem Value="02">02</asp:ListItem>
                    <asp:ListItem Value="03">03</asp:ListItem>
                    <asp:ListItem Value="04">04</asp:ListItem>
                    <asp:ListItem Value="05">05</asp:ListItem>
                    <asp:ListItem Value="06">06</asp:ListItem>
                    <asp:ListItem Value="07">07</asp:ListItem>
                    <asp:ListItem Value="08">08</asp:ListItem>
                    <asp:ListItem Value="09">09</asp:ListItem>
                    <asp:ListItem Value="10">10</asp:ListItem>
                    <asp:ListItem Value="11">11</asp:ListItem>
                    <asp:ListItem Value="12">12</asp:ListItem>
                    <asp:ListItem Value="13">13</asp:ListItem>
                    <asp:ListItem Value="14">14</asp:ListItem>
                    <asp:ListItem Value="15">15</asp:ListItem>
                    <asp:ListItem Value="16">16</asp:ListItem>
                    <asp:ListItem Value="17">17</asp:ListItem>
                    <asp:ListItem Value="18">18</asp:ListItem>
                    <asp:ListItem Value="19">19</asp:ListItem>
                    <asp:ListItem Value="20">20</asp:ListItem>
                    <asp:ListItem Value="21">21</asp:ListItem>
                    <asp:ListItem Value="22">22</asp:ListItem>
                    <asp:ListItem Value="23">23</asp:ListItem>
                    <asp:ListItem Value="24">24</asp:ListItem>
                    <asp:ListItem Value="25">25</asp:ListItem>
                    <asp:ListItem Value="26">26</asp:ListItem>
                    <asp:ListItem Value="27">27</asp:ListItem>
                    <asp:ListItem Value="28">28</asp:ListItem>
                    <asp:ListItem Value="29">29</asp:ListItem>
                    <asp:ListItem Value="30">30</asp:ListItem>
                    <asp:ListItem Value="31">31</asp:ListItem>
                </asp:DropDownList>
                <asp:DropDownList ID="drpMonth" runat="server">
                    <asp:ListItem Value="01">Jan</asp:ListItem>
                    <asp:ListItem Value="02">Feb</asp:ListItem>
                    <asp:ListItem Value="03">Mar</asp:ListItem>
                    <asp:ListItem Value="04">Apr</asp:ListItem>
                    <asp:ListItem Value="05">May</asp:ListItem>
                    <asp:ListItem Value="06">Jun</asp:ListItem>
                    <asp:ListItem Value="07">Jul</asp:ListItem>
                    <asp:ListItem Value="08">Aug</asp:ListItem>
                    <asp:ListItem Value="09">Sep</asp:ListItem>
                    <asp:ListItem Value="10">Oct</asp:ListItem>
                    <asp:ListItem Value="11">Nov</asp:ListItem>
                    <asp:ListItem Value="12">Dec</asp:ListItem>
                </asp:DropDownList>
                <asp:DropDownList ID="drpYear" runat="server" />
            </td></tr>
            <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
            <tr><td></td><td><asp:Button ID="Button1" runat="server" Text="Show" OnClientClick="return SetSource('Button1');" />
                <asp:Label ID="lblError" runat="server" ForeColor="Red" /></td></tr>
        </table>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <table class="dashboard">
            <tr>
                <td>Present: <asp:Label ID="lblPresent" runat="server" /> <asp:LinkButton ID="LinkButtonPresent" runat="server" Text="View" OnClientClick="SetSource('LinkButtonPresent');" /></td>
                <td>Absent: <asp:Label ID="lblAbsent" runat="server" /> <asp:LinkButton ID="LinkButtonAbsent" runat="server" Text="View" OnClientClick="SetSource('LinkButtonAbsent');" /></td>
                <td>Devices online: <asp:Label ID="lblOnline" runat="server" /> <asp:LinkButton ID="LinkOnline" runat="server" Text="View" OnClientClick="SetSource('LinkOnline');" /></td>
                <td>Devices offline: <asp:Label ID="lblOffline" runat="server" /> <asp:LinkButton ID="LinkButtonOffline" runat="server" Text="View" OnClientClick="SetSource('LinkButtonOffline');" /></td>
            </tr>
        </table>
        <table>
            <tr id="EmployeesRow" runat="server"><td>
                <h4>Employees: <asp:Label ID="lblEmployeeStatus" runat="server" /></h4>
                <obout:Grid ID="Dg_Employee" runat="server" PageSize="50">
                    <Columns>
                        <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                        <obout:Column ID="EmployeeCode" DataField="EmployeeCode" HeaderText="Employee Code" Width="120" />
                        <obout:Column ID="EmployeeName" DataField="EmployeeName" HeaderText="Employee Name" Width="200" />
                        <obout:Column ID="Column2" DataField="Location" HeaderText="Location" Width="120" />
                        <obout:Column ID="Column3" DataField="LastPunch" HeaderText="Last Punch" TemplateId="tplDirection" Width="150" />
                    </Columns>
                    <Templates>
                        <obout:GridTemplate ID="tplDirection" runat="server"><Template><%# Eval("LastPunch") %> <%# Eval("Direction") %></Template></obout:GridTemplate>
                    </Templates>
                </obout:Grid>
            </td></tr>
            <tr id="DevicesRow" runat="server" visible="false"><td>
                <h4>Devices: <asp:Label ID="lblDeviceStatus" runat="server" /></h4>
                <obout:Grid ID="Dg_Devices" runat="server" PageSize="50">
                    <Columns>
                        <obout:Column ID="Column4" DataField="DeviceName" HeaderText="Device Name" Width="150" />
                        <obout:Column ID="Column5" DataField="SerialNumber" HeaderText="Serial Number" Width="150" />
                        <obout:Column ID="Column6" DataField="Location" HeaderText="Location" Width="120" />
                        <obout:Column ID="Column7" DataField="LastPing" HeaderText="Last Ping" Width="150" />
                        <obout:Column ID="Column22" DataField="ActivationCode" HeaderText="Activated" TemplateId="tplValidateActivation" Width="80" />
                    </Columns>
                    <Templates>
                        <obout:GridTemplate ID="tplValidateActivation" runat="server"><Template><%# Eval("Activated") %></Template></obout:GridTemplate>
                    </Templates>
                </obout:Grid>
            </td></tr>
        </table>
    </form>
</body>
</html>
