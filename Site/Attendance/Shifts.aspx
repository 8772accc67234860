<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_Shifts" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Shift Types</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="attendance.js"></script>
    <script type="text/javascript">
        var ShiftFields = { txt_Code: 'Code', txt_Name: 'Name', txt_BeginTime: 'Begin', txt_EndTime: 'End', txt_FullDayDuration: 'Full Day',
            txt_PunchBeginBefore: 'Punch Begin Before', txt_PunchEndAfter: 'Punch End After', drp_PartialDay: 'Partial Day',
            txt_PartialDayBeginTime: 'Partial Begin', txt_PartialDayEndTime: 'Partial End', txt_PartialDayDuration: 'Partial Duration' };
        function AddShift() {
            for (var f in ShiftFields) SetValue(f, '');
            SetValue('drp_PartialDay', 'None'); SetValue('drpBaseLocation', '0');
            return OpenForm('Hdn_Id', '0');
        }
        function EditShift(a, id, locationId) {
            var v = RowValues(a);
            for (var f in ShiftFields) SetValue(f, v[ShiftFields[f]]);
            SetValue('drpBaseLocation', locationId);
            return OpenForm('Hdn_Id', id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Shift Types</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Code" DataField="Code" HeaderText="Code" Width="60" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="120" />
                <obout:Column ID="Location" DataField="Location" HeaderText="Location" Width="100" />
                <obout:Column ID="Column1" DataField="BeginTime" HeaderText="Begin" Width="50" />
                <obout:Column ID="Column2" DataField="EndTime" HeaderText="End" Width="50" />
                <obout:Column ID="Column3" DataField="FullDayDuration" HeaderText="Full Day" Width="60" />
                <obout:Column ID="Column4" DataField="PunchBeginBefore" HeaderText="Punch Begin Before" Width="60" />
                <obout:Column ID="Column5" DataField="PunchEndAfter" HeaderText="Punch End After" Width="60" />
                <obout:Column ID="Column6" DataField="PartialDay" HeaderText="Partial Day" Width="70" />
                <obout:Column ID="Column7" DataField="PartialDayBeginTime" HeaderText="Partial Begin" Width="60" />
                <obout:Column ID="Column8" DataField="PartialDayEndTime" HeaderText="Partial End" Width="60" />
                <obout:Column ID="Column9" DataField="PartialDayDuration" HeaderText="Partial Duration" Width="60" />
                <obout:Column ID="Column10" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditShift(this, '<%# Eval("Id") %>', '<%# Eval("LocationId") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('Dg_List', 'Hdn_Id', '<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddShift();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server" style="background:#fff;border:1px solid #8aa;padding:8px;">
            <table>
                <tr><td>Code</td><td><asp:TextBox ID="txt_Code" runat="server" MaxLength="50" /></td></tr>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
                <tr><td>Begin Time</td><td><asp:TextBox ID="txt_BeginTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>End Time</td><td><asp:TextBox ID="txt_EndTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Full Day Duration</td><td><asp:TextBox ID="txt_FullDayDuration" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Punch Begin Before</td><td><asp:TextBox ID="txt_PunchBeginBefore" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Punch End After</td><td><asp:TextBox ID="txt_PunchEndAfter" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Partial Day</td><td><asp:DropDownList ID="drp_PartialDay" runat="server"><asp:ListItem>None</asp:ListItem><asp:ListItem>Sunday</asp:ListItem><asp:ListItem>Monday</asp:ListItem><asp:ListItem>Tuesday</asp:ListItem><asp:ListItem>Wednesday</asp:ListItem><asp:ListItem>Thursday</asp:ListItem><asp:ListItem>Friday</asp:ListItem><asp:ListItem>Saturday</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Partial Day Begin Time</td><td><asp:TextBox ID="txt_PartialDayBeginTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Partial Day End Time</td><td><asp:TextBox ID="txt_PartialDayEndTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Partial Day Duration</td><td><asp:TextBox ID="txt_PartialDayDuration" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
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
