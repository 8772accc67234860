<%@ Page Language="C#" AutoEventWireup="false" Inherits="Admin_ChangePassword" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Change Password</title><link rel="stylesheet" href="../Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="ChangePassword" runat="server" Title="Change Password" VisibleOnLoad="true">
            <table>
                <tr><td>Old Password</td><td><asp:TextBox ID="txt_OldPassword" runat="server" TextMode="Password" /></td></tr>
                <tr><td>New Password</td><td><asp:TextBox ID="txt_NewPassword" runat="server" TextMode="Password" /></td></tr>
                <tr><td>Confirm Password</td><td><asp:TextBox ID="txt_ConfirmPassword" runat="server" TextMode="Password" /></td></tr>
                <tr><td></td><td><asp:Button ID="Btn_Save" runat="server" Text="Change" /></td></tr>
            </table>
            <asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" />
        </owd:Window>
    </form>
</body>
</html>
