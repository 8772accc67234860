<%@ Page Language="C#" AutoEventWireup="false" Inherits="LicenseKeyViolation" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>License</title><link rel="stylesheet" href="Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <owd:Window ID="UserPermissionsWindow" runat="server" Title="License" VisibleOnLoad="true">
            <asp:Label ID="lblPermission" runat="server" Text="The license key does not cover this installation. Please update your license key on the About page." />
        </owd:Window>
    </form>
</body>
</html>
