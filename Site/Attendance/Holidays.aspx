<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_Holidays" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Holidays</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="attendance.js"></script>
    <script type="text/javascript">
        function AddHoliday() {
            SetValue('txt_Name', ''); SetValue('drpBaseLocation', '0'); SetDate('drp', new Date().toISOString().substring(0, 10));
            return OpenForm('Hdn_Id', '0');
        }
        function EditHoliday(a, id, date, locationId) {
            SetValue('txt_Name', RowValues(a)['Name']); SetValue('drpBaseLocation', locationId); SetDate('drp', date);
            return OpenForm('Hdn_Id', id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Holidays</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div class="filter">
            Year <asp:DropDownList ID="ddlYears" runat="server" />
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_Holidays" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Date" DataField="Date" HeaderText="Date" Width="100" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="250" />
                <obout:Column ID="Location" DataField="Location" HeaderText="Location" Width="150" />
                <obout:Column ID="FDate" DataField="FDate" HeaderText="FDate" Visible="false" />
                <obout:Column ID="LocationId" DataField="LocationId" HeaderText="LocationId" Visible="false" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditHoliday(this, '<%# Eval("Id") %>', '<%# Eval("FDate") %>', '<%# Eval("LocationId") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('Dg_Holidays', 'Hdn_Id', '<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddHoliday();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server" style="background:#fff;border:1px solid #8aa;padding:8px;">
            <table>
                <tr><td>Date</td><td>
                    <asp:DropDownList ID="drpDay" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList>
                    <asp:DropDownList ID="drpMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList>
                    <asp:DropDownList ID="drpYear" runat="server" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
                    <input type="button" value="Save" onclick="return SaveRecord('Dg_Holidays', 'Hdn_Id');" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
