<%@ Page Language="C#" AutoEventWireup="false" Inherits="_Default" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Sign in</title>
    <link rel="stylesheet" href="Styles/site.css" />
    <script type="text/javascript">
        function DisableHistory() { window.history.forward(); }
        // The server reads the password as base64 of its UTF-8 bytes.
        function EncodePassword() {
            var box = document.getElementById('Txt_Password');
            if (box.value != '') box.value = btoa(unescape(encodeURIComponent(box.value)));
            return true;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <owd:Dialog ID="StaffloginDialog" runat="server" Title="Sign in" VisibleOnLoad="true">
            <table>
                <tr><td><asp:Label ID="Label1" runat="server" Text="Login Name" AssociatedControlID="txt_LoginName" /></td>
                    <td><asp:TextBox ID="txt_LoginName" runat="server" MaxLength="100" /></td></tr>
                <tr><td><asp:Label ID="Label2" runat="server" Text="Password" AssociatedControlID="Txt_Password" /></td>
                    <td><asp:TextBox ID="Txt_Password" runat="server" TextMode="Password" /></td></tr>
                <tr><td></td><td><cc1:CaptchaControl ID="Captcha1" runat="server" /></td></tr>
                <tr><td><asp:Label ID="Label3" runat="server" Text="Code" AssociatedControlID="txtCaptcha" /></td>
                    <td><asp:TextBox ID="txtCaptcha" runat="server" /></td></tr>
                <tr><td></td><td><asp:Button ID="Btn_Ok" runat="server" Text="Login" OnClientClick="return EncodePassword();" /></td></tr>
            </table>
            <asp:Label ID="lbl_InValidError" runat="server" ForeColor="Red" />
        </owd:Dialog>
        <owd:Dialog ID="wnd_UpdateLicesnseMessageWindow" runat="server" Title="License">
            <p>Please Update your license key.</p>
            <asp:Button ID="Btn_LicenseYes" runat="server" Text="Update License" />
            <asp:Label ID="lbl_DelError" runat="server" ForeColor="Red" />
        </owd:Dialog>
        <owd:Dialog ID="wnd_EvalutionPeriodMessageWindow" runat="server" Title="Cloud hosting">
            <p><asp:Label ID="lbl_Evalution" runat="server" /></p>
            <asp:Button ID="btn_EvalutionOk" runat="server" Text="OK" />
        </owd:Dialog>
    </form>
</body>
</html>
