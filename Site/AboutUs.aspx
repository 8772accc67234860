<%@ Page Language="C#" AutoEventWireup="false" Inherits="AboutUs" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>About</title><link rel="stylesheet" href="Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <owd:Window ID="AboutUsDialog" runat="server" Title="About">
            <table>
                <tr><td>Version</td><td><asp:TextBox ID="txt_Version" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Activation Code</td><td><asp:TextBox ID="lbl_ActivationCode" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>License Key</td><td><asp:TextBox ID="txt_LicenceKey" runat="server" TextMode="MultiLine" Rows="3" /></td></tr>
                <tr><td>Limits</td><td><asp:Label ID="lbl_Noofemployee" runat="server" /> <asp:Label ID="lbl_NoofDevice" runat="server" /></td></tr>
                <tr><td>Attendance Module</td><td>
                    <asp:DropDownList ID="drpEnableAttendance" runat="server">
                        <asp:ListItem Value="Yes">Yes</asp:ListItem>
                        <asp:ListItem Value="No">No</asp:ListItem>
                    </asp:DropDownList></td></tr>
            </table>
            <input type="submit" id="lnk_EditLicense" runat="server" value="Update" onserverclick="lnk_EditLicense_onServerClick" />
            <input type="button" id="Button1" runat="server" value="Close" onclick="window.location.href='Main.aspx';" />
            <asp:Label ID="lbl_Message" runat="server" ForeColor="Red" />
        </owd:Window>
    </form>
</body>
</html>
