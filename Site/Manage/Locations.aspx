<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_Locations" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Locations</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // The server reads the form fields, not the grid record: fill them, then run the grid's insert/update.
        function AddLocation() {
            $id('Hdn_Id').value = '0';
            $id('txt_Code').value = '';
            $id('txt_Description').value = '';
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function EditLocation(link) {
            $id('Hdn_Id').value = link.getAttribute('data-id');
            $id('txt_Code').value = link.getAttribute('data-code');
            $id('txt_Description').value = link.getAttribute('data-description');
            $id('Lbl_InvalidError').innerHTML = '';
            window['Flyout1'].Open();
        }
        function SaveLocation() {
            if ($id('txt_Code').value.replace(/\s/g, '') == '') { $id('Lbl_InvalidError').innerHTML = 'Please enter the Location Code.'; return false; }
            if ($id('Hdn_Id').value == '0') window['Dg_List'].executeInsert({}); else window['Dg_List'].executeUpdate({});
            return false;
        }
        function DeleteLocation(id) {
            if (!confirm('Delete this location?')) return false;
            $id('Hdn_Id').value = id;
            window['Dg_List'].executeDelete({});
            return false;
        }
        // The page binds the grid before it saves: after a save has been reported, load the list afresh.
        window.addEventListener('load', function () { if (document.querySelector('.grid-message')) window.location.replace(window.location.href); });
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Locations</h3>
        <asp:Label ID="lblError" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Width="60" />
                <obout:Column ID="Code" DataField="Code" HeaderText="Code" Width="200" />
                <obout:Column ID="Description" DataField="Description" HeaderText="Description" Width="300" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" data-id="<%# Eval("Id") %>" data-code="<%# Eval("Code") %>" data-description="<%# Eval("Description") %>" onclick="EditLocation(this);return false;">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" id="lnkAdd" onclick="AddLocation();return false;">Add</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteLocation('<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Code</td><td><asp:TextBox ID="txt_Code" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Description</td><td><asp:TextBox ID="txt_Description" runat="server" MaxLength="250" /></td></tr>
                <tr><td colspan="2"><asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
                <tr><td colspan="2">
                    <input type="button" value="Save" onclick="return SaveLocation();" />
                    <input type="button" value="Cancel" onclick="window['Flyout1'].Close();" />
                </td></tr>
            </table>
            <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
        </fly:Flyout>
    </form>
</body>
</html>
