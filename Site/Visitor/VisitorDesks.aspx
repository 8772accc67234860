<%@ Page Language="C#" AutoEventWireup="false" Inherits="Visitor_VisitorDesks" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Visitor Desks</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // After a successful save or delete the grid shows its message; a fresh load then lists the desks.
        window.addEventListener('load', function () {
            var m = document.querySelector('.grid-message');
            if (m && /Successfully/.test(m.textContent)) window.location.replace(window.location.href);
        });
        function ClearDesk() {
            $id('Hdn_Id').value = '0';
            $id('txt_UUID').value = ''; $id('txt_Name').value = ''; $id('txt_LoginName').value = ''; $id('txt_Password').value = '';
            $id('drpBaseLocation').value = '0';
            $id('Lbl_InvalidError').innerHTML = '';
            return false;
        }
        function EditDesk(link) {
            $id('Hdn_Id').value = link.getAttribute('data-id');
            $id('txt_UUID').value = link.getAttribute('data-uuid');
            $id('txt_Name').value = link.getAttribute('data-name');
            $id('txt_LoginName').value = link.getAttribute('data-login');
            $id('txt_Password').value = '';
            $id('drpBaseLocation').value = link.getAttribute('data-location');
            window.location.hash = 'DeskForm';
            return false;
        }
        function SaveDesk() {
            window['Dg_List'].executeInsert({});
            return false;
        }
        function DeleteDesk(id) {
            if (!confirm('Delete this visitor desk?')) return false;
            $id('Hdn_Id').value = id;
            window['Dg_List'].executeDelete({});
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Visitor Desks</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div>
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btlReset" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="50" OnInsertCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Width="50" />
                <obout:Column ID="UUID" DataField="UUID" HeaderText="UUID" Width="120" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="150" />
                <obout:Column ID="Location" DataField="Location" HeaderText="Location" Width="100" />
                <obout:Column ID="LocationId" DataField="LocationId" HeaderText="Location Id" Visible="false" />
                <obout:Column ID="LoginName" DataField="LoginName" HeaderText="Login Name" Width="120" />
                <obout:Column ID="Column7" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column ID="Column8" HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" class="edit" onclick="return EditDesk(this);" data-id='<%# Eval("Id") %>' data-uuid='<%# Eval("UUID") %>' data-name='<%# Eval("Name") %>' data-login='<%# Eval("LoginName") %>' data-location='<%# Eval("LocationId") %>'>Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#DeskForm" onclick="return ClearDesk();">Add</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" class="delete" data-id='<%# Eval("Id") %>' onclick="return DeleteDesk(this.getAttribute('data-id'));">Delete</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>

        <a name="DeskForm"></a>
        <h3>Visitor Desk</h3>
        <table>
            <tr><td>UUID</td><td><asp:TextBox ID="txt_UUID" runat="server" MaxLength="10" /> <span id="UUIDHelp">(?)</span></td></tr>
            <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="250" /></td></tr>
            <tr><td>Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
            <tr><td>Login Name</td><td><asp:TextBox ID="txt_LoginName" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Password</td><td><asp:TextBox ID="txt_Password" runat="server" TextMode="Password" autocomplete="off" /> (empty keeps the password when editing)</td></tr>
            <tr><td></td><td><input type="button" id="btnSaveDesk" value="Save" onclick="return SaveDesk();" />
                <input type="button" id="btnNewDesk" value="New" onclick="return ClearDesk();" /></td></tr>
        </table>
        <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
        <fly:Flyout ID="Flyout1" runat="server" AttachTo="UUIDHelp">The desk device's number. The desk opens vms/Default.aspx with the token the web service's ValidateVisitorDesk gives for it.</fly:Flyout>
        <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
    </form>
</body>
</html>
