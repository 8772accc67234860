<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_ViewDeviceLogPhoto" %>
<!DOCTYPE html>
<html>
<head>
    <title>Log Photo</title>
</head>
<body>
    <asp:Literal ID="ltlPhoto" runat="server" />
</body>
</html>
