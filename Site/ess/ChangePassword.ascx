<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_ChangePassword" %>
<div class="ess-card">
<h3>Change Password</h3>
<p style="color:red" id="essError"><asp:Literal ID="ltlError" runat="server" /></p>
<p style="color:green" id="essSuccess"><asp:Literal ID="ltlSuccess" runat="server" /></p>
<table>
    <tr><td>Old Password</td><td><asp:TextBox ID="txtOldPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
    <tr><td>New Password</td><td><asp:TextBox ID="txtNewPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
    <tr><td>Confirm Password</td><td><asp:TextBox ID="txtConfirmPassword" runat="server" TextMode="Password" autocomplete="off" /></td></tr>
    <tr><td></td><td><asp:Button ID="btnOK" runat="server" Text="Change Password" /></td></tr>
</table>
</div>
