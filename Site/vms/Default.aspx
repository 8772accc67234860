<%@ Page Language="C#" AutoEventWireup="false" Inherits="vms_Default" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Visitor Desk - Sign In</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <h3>Visitor Desk</h3>
        <div id="divError" runat="server" class="error" style="color:red">
            Invalid login, or this browser is not a registered visitor desk (open it through the desk's link).
        </div>
        <table>
            <tr><td>Login Name</td><td><asp:TextBox ID="txtLoginName" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Password</td><td><asp:TextBox ID="txtPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
            <tr><td></td><td><input type="checkbox" id="chkRemember" runat="server" /> <label for="chkRemember">Remember me</label></td></tr>
            <tr><td></td><td><asp:Button ID="btnLogin" runat="server" Text="Sign In" /></td></tr>
        </table>
    </form>
</body>
</html>
