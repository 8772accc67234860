<%@ Page Language="C#" AutoEventWireup="false" Inherits="Payroll_SalaryStructures" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Salary Structures</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="payroll.js"></script>
    <script type="text/javascript">
        function AddStructure() {
            SetValue('txt_EmployeeCode', ''); SetValue('txt_Remarks', ''); SetToday('drpE');
            return OpenForm('0');
        }
        function EditStructure(a, id) {
            var v = RowValues(a);
            SetValue('txt_EmployeeCode', v['Employee Code'] + ':' + v['Employee Name']); SetValue('txt_Remarks', v['Remarks']);
            SetDate('drpE', v['Effective Date']);
            return OpenForm(id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" EnablePageMethods="true" />
        <uc:header ID="MyHeader" runat="server" />
        <h3>Salary Structures</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div class="filter">
            Year <asp:DropDownList ID="ddlYears" runat="server" />
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Column1" DataField="EmployeeCode" HeaderText="Employee Code" Width="120" />
                <obout:Column ID="Column3" DataField="EmployeeName" HeaderText="Employee Name" Width="200" />
                <obout:Column ID="Column4" DataField="AttendanceLocation" HeaderText="Location" Width="120" />
                <obout:Column ID="EDate" DataField="EffectiveDate" HeaderText="Effective Date" Width="100" />
                <obout:Column ID="Column5" DataField="GrossSalary" HeaderText="Gross Salary" Width="100" />
                <obout:Column ID="Column6" DataField="NetSalary" HeaderText="Net Salary" Width="100" />
                <obout:Column ID="Column7" DataField="Remarks" HeaderText="Remarks" Width="200" />
                <obout:Column HeaderText="Components" TemplateId="tplComponentsBtn" Width="90" />
                <obout:Column ID="Column13" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplComponentsBtn" runat="server"><Template><a href="SalaryStructureComponents.aspx?Id=<%# Eval("ComponentsKey") %>">Components</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditStructure(this, '<%# Eval("Id") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddStructure();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Employee</td><td><asp:TextBox ID="txt_EmployeeCode" runat="server" MaxLength="500" />
                    <ajaxToolkit:AutoCompleteExtender ID="AutoCompleteExtender1" runat="server" TargetControlID="txt_EmployeeCode" ServiceMethod="SearchEmployees" MinimumPrefixLength="1" CompletionSetCount="10" /></td></tr>
                <tr><td>Effective Date</td><td>
                    <asp:DropDownList ID="drpEDay" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList>
                    <asp:DropDownList ID="drpEMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList>
                    <asp:DropDownList ID="drpEYear" runat="server" /></td></tr>
                <tr><td>Remarks</td><td><asp:TextBox ID="txt_Remarks" runat="server" MaxLength="1000" /></td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
                    <asp:HiddenField ID="Hdn_Day" runat="server" />
                    <asp:HiddenField ID="Hdn_Month" runat="server" />
                    <asp:HiddenField ID="Hdn_Year" runat="server" />
                    <input type="button" value="Save" onclick="return SaveRecord();" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
