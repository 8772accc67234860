<%@ Page Language="C#" AutoEventWireup="false" Inherits="ess_Default" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Employee Self Service - Sign In</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <div class="window">
            <h3>Employee Self Service</h3>
            <div id="divError" runat="server" style="color:red">Invalid Employee Code or Password.</div>
            <table>
                <tr><td>Employee Code</td><td><asp:TextBox ID="txtEmployeeCode" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Password</td><td><asp:TextBox ID="txtPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
                <tr><td></td><td><input type="checkbox" id="chkRemember" runat="server" /> <label for="chkRemember">Remember me</label></td></tr>
                <tr><td></td><td><asp:Button ID="btnLogin" runat="server" Text="Sign In" /></td></tr>
            </table>
        </div>
    </form>
</body>
</html>
