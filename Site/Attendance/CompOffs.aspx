<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_CompOff" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Comp Offs</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="attendance.js"></script>
    <script type="text/javascript">
        function AddCompOff() {
            SetValue('txt_EmployeeCode', ''); SetValue('drpStatus', 'Pending'); SetValue('txt_ApproverCode', ''); SetValue('txt_Remarks', ''); SetToday('drpA');
            SetToday('drpF'); SetValue('drpDuration', 'Full Day');
            return OpenForm('Hdn_Id', '0');
        }
        function EditCompOff(a, id, date, approvedDate) {
            var v = RowValues(a);
            SetValue('txt_EmployeeCode', v['Employee Code'] + ':' + v['Employee Name']); SetValue('drpStatus', v['Status']);
            SetValue('txt_ApproverCode', v['Approver Code']); SetValue('txt_Remarks', v['Remarks']); SetDate('drpA', approvedDate);
            SetDate('drpF', date); SetValue('drpDuration', v['Duration']);
            return OpenForm('Hdn_Id', id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" EnablePageMethods="true" />
        <uc:header ID="MyHeader" runat="server" />
        <h3>Comp Offs</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div class="filter">
            Year <asp:DropDownList ID="ddlYears" runat="server" />
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            Status <asp:DropDownList ID="ddlStatus" runat="server"><asp:ListItem Value="">All</asp:ListItem><asp:ListItem>Pending</asp:ListItem><asp:ListItem>Approved</asp:ListItem><asp:ListItem>Rejected</asp:ListItem></asp:DropDownList>
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <asp:HiddenField ID="Hdn_Day" runat="server" />
        <asp:HiddenField ID="Hdn_Month" runat="server" />
        <asp:HiddenField ID="Hdn_Year" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Column1" DataField="EmployeeCode" HeaderText="Employee Code" Width="100" />
                <obout:Column ID="Column4" DataField="EmployeeName" HeaderText="Employee Name" Width="150" />
                <obout:Column ID="Column7" DataField="Location" HeaderText="Location" Width="100" />
                <obout:Column ID="Column5" DataField="Date" HeaderText="Date" Width="90" />
                <obout:Column ID="Column6" DataField="Duration" HeaderText="Duration" Width="80" />
                <obout:Column ID="Column8" DataField="Status" HeaderText="Status" Width="70" />
                <obout:Column ID="Column9" DataField="AppliedDate" HeaderText="Applied Date" Width="90" />
                <obout:Column ID="Column2" DataField="ApprovedByCode" HeaderText="Approver Code" Width="90" />
                <obout:Column DataField="ApprovedBy" HeaderText="Approved By" Width="120" />
                <obout:Column ID="Column15" DataField="ApprovedDate" HeaderText="Approved Date" Width="90" />
                <obout:Column DataField="Remarks" HeaderText="Remarks" Width="150" />
                <obout:Column ID="FDate" DataField="FDate" HeaderText="FDate" Visible="false" />
                <obout:Column ID="Column12" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column ID="Column13" HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditCompOff(this, '<%# Eval("Id") %>', '<%# Eval("FDate") %>', '<%# Eval("ApprovedDate") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('Dg_List', 'Hdn_Id', '<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddCompOff();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server" style="background:#fff;border:1px solid #8aa;padding:8px;">
            <table>
                <tr><td>Date</td><td><asp:DropDownList ID="drpFDay" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList><asp:DropDownList ID="drpFMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList><asp:DropDownList ID="drpFYear" runat="server" /></td></tr>
                <tr><td>Duration</td><td><asp:DropDownList ID="drpDuration" runat="server"><asp:ListItem>Full Day</asp:ListItem><asp:ListItem>Half Day</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Employee</td><td><asp:TextBox ID="txt_EmployeeCode" runat="server" Width="250" />
                    <ajaxToolkit:AutoCompleteExtender ID="AutoCompleteExtender1" runat="server" TargetControlID="txt_EmployeeCode" ServiceMethod="SearchEmployees" MinimumPrefixLength="1" CompletionSetCount="10" /></td></tr>
                <tr><td>Status</td><td><asp:DropDownList ID="drpStatus" runat="server"><asp:ListItem>Pending</asp:ListItem><asp:ListItem>Approved</asp:ListItem><asp:ListItem>Rejected</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Approver Code</td><td><asp:TextBox ID="txt_ApproverCode" runat="server" /></td></tr>
                <tr><td>Approved Date</td><td><asp:DropDownList ID="drpADay" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList><asp:DropDownList ID="drpAMonth" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem></asp:DropDownList><asp:DropDownList ID="drpAYear" runat="server" /></td></tr>
                <tr><td>Remarks</td><td><asp:TextBox ID="txt_Remarks" runat="server" TextMode="MultiLine" Rows="2" MaxLength="1000" /></td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
                    <input type="button" value="Save" onclick="return SaveRecord('Dg_List', 'Hdn_Id');" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
