<%@ Page Language="C#" AutoEventWireup="false" Inherits="Payroll_PayComponents" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Pay Components</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="payroll.js"></script>
    <script type="text/javascript">
        function AddComponent() {
            SetValue('txt_Name', ''); SetValue('drp_Type', 'Addition'); SetValue('txt_SortOrder', '');
            return OpenForm('0');
        }
        function EditComponent(a, id) {
            var v = RowValues(a);
            SetValue('txt_Name', v['Name']); SetValue('drp_Type', v['Type']); SetValue('txt_SortOrder', v['Sort Order']);
            return OpenForm(id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Pay Components</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="25" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="250" />
                <obout:Column ID="Type" DataField="Type" HeaderText="Type" Width="120" />
                <obout:Column ID="SortOrder" DataField="SortOrder" HeaderText="Sort Order" Width="100" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditComponent(this, '<%# Eval("Id") %>');">Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" onclick="return DeleteRecord('<%# Eval("Id") %>');">Delete</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#" onclick="return AddComponent();">Add</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Type</td><td><asp:DropDownList ID="drp_Type" runat="server"><asp:ListItem>Addition</asp:ListItem><asp:ListItem>Deduction</asp:ListItem></asp:DropDownList></td></tr>
                <tr><td>Sort Order</td><td><asp:TextBox ID="txt_SortOrder" runat="server" MaxLength="9" /></td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
                    <input type="button" value="Save" onclick="return SaveRecord();" />
                    <input type="button" value="Cancel" onclick="return CloseForm();" />
                    <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </fly:Flyout>
    </form>
</body>
</html>
