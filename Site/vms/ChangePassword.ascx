<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_ChangePassword" %>
<div class="vms-card">
    <p style="color:red"><asp:Literal ID="ltlError" runat="server" /></p>
    <p style="color:green"><asp:Literal ID="ltlSuccess" runat="server" /></p>
    <table>
        <tr><td>Old Password</td><td><asp:TextBox ID="txtOldPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
        <tr><td>New Password</td><td><asp:TextBox ID="txtNewPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
        <tr><td>Confirm Password</td><td><asp:TextBox ID="txtConfirmPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
        <tr><td></td><td><asp:Button ID="btnOK" runat="server" Text="Change Password" /> <asp:Button ID="btnHome" runat="server" Text="Home" /></td></tr>
    </table>
</div>
