<%@ Page Language="C#" AutoEventWireup="false" Inherits="Payroll_PayslipComponets" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Payslip Components</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript" src="payroll.js"></script>
    <script type="text/javascript">
        function EditValue(a, id) {
            var v = RowValues(a);
            SetValue('txt_Name', v['Name']); SetValue('txt_OriginalValue', v['Original Value']);
            SetValue('txt_FinalValue', v['Final Value']); SetValue('txt_remarks', v['Remarks']);
            return OpenForm(id);
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Payslip Components</h3>
        <div class="filter"><asp:Button ID="btnBack" runat="server" Text="Back" /></div>
        <obout:Grid ID="Dg_List" runat="server" OnInsertCommand="InsertRecord" OnUpdateCommand="InsertRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Visible="false" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="200" />
                <obout:Column ID="Type" DataField="Type" HeaderText="Type" Width="100" />
                <obout:Column ID="Value" DataField="OriginalValue" HeaderText="Original Value" Width="100" />
                <obout:Column ID="Column1" DataField="FinalValue" HeaderText="Final Value" Width="100" />
                <obout:Column ID="Column2" DataField="Remarks" HeaderText="Remarks" Width="200" />
                <obout:Column HeaderText="Edit" TemplateId="tplEditBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" onclick="return EditValue(this, '<%# Eval("Id") %>');">Edit</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Original Value</td><td><asp:TextBox ID="txt_OriginalValue" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Final Value</td><td><asp:TextBox ID="txt_FinalValue" runat="server" MaxLength="10" /></td></tr>
                <tr><td>Remarks</td><td><asp:TextBox ID="txt_remarks" runat="server" MaxLength="250" /></td></tr>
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
