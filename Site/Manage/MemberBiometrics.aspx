<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_MemberBiometrics" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Member Biometrics</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <table>
            <tr><td id="Td1" runat="server"><h3>Member Biometrics</h3></td></tr>
        </table>
        <obout:Grid ID="Dg_Employees" runat="server">
            <Columns>
                <obout:Column DataField="BiometricName" HeaderText="Biometric" Width="250" />
                <obout:Column ID="Column1" DataField="Status" HeaderText="Status" TemplateId="tplEditBtn" Width="200" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><%# Eval("Status") %></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <p><a href="javascript:history.back()">Back</a></p>
    </form>
</body>
</html>
