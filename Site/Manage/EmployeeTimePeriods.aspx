<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_EmployeeTimePeriods" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Employee Time Periods</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // The server reads the form fields, not the grid record: fill them, then run the grid's update.
        function EditSettings(link) {
            $id('txt_Code').value = link.getAttribute('data-code');
            $id('txt_Tp1').value = link.getAttribute('data-tp1');
            $id('txt_Tp2').value = link.getAttribute('data-tp2');
            $id('txt_Tp3').value = link.getAttribute('data-tp3');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
            return false;
        }
        function SaveSettings() {
            window['Dg_List'].executeUpdate({});
            return false;
        }
        // The page binds the grid before it saves: after a save has been reported, load the list afresh.
        window.addEventListener('load', function () { if (document.querySelector('.grid-message')) window.location.replace(window.location.href); });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Employee Time Periods</h3>
        <div>Employee Id <asp:TextBox ID="txtEmployeeId" runat="server" ReadOnly="true" /></div>
        <asp:Label ID="lblError" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord">
            <Columns>
                <obout:Column ID="Code" DataField="Code" HeaderText="Location" Width="150" />
                <obout:Column DataField="Description" HeaderText="Description" Width="200" />
                <obout:Column ID="Tp1" DataField="TP1" HeaderText="Time Period 1" Width="100" />
                <obout:Column ID="Tp2" DataField="TP2" HeaderText="Time Period 2" Width="100" />
                <obout:Column ID="Tp3" DataField="TP3" HeaderText="Time Period 3" Width="100" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-code="<%# Eval("Code") %>" data-tp1="<%# Eval("TP1") %>" data-tp2="<%# Eval("TP2") %>" data-tp3="<%# Eval("TP3") %>" onclick="return EditSettings(this);">Edit</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Location</td><td><asp:TextBox ID="txt_Code" runat="server" /></td></tr>
                <tr><td>Time Period 1</td><td><asp:TextBox ID="txt_Tp1" runat="server" MaxLength="2" /> (0-50)</td></tr>
                <tr><td>Time Period 2</td><td><asp:TextBox ID="txt_Tp2" runat="server" MaxLength="2" /> (0-50)</td></tr>
                <tr><td>Time Period 3</td><td><asp:TextBox ID="txt_Tp3" runat="server" MaxLength="2" /> (0-50)</td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveSettings();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_Id" runat="server" />
        </fly:Flyout>
    </form>
</body>
</html>
