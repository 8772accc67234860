<%@ Page Language="C#" AutoEventWireup="false" Inherits="UserPermissions" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Permission</title><link rel="stylesheet" href="Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="UserPermissionsWindow" runat="server" Title="Permission" VisibleOnLoad="true">
            <asp:Label ID="lblPermission" runat="server" Text="You do not have permission to view this page." />
        </owd:Window>
    </form>
</body>
</html>
