<%@ Page Language="C#" AutoEventWireup="false" Inherits="Manage_EmployeeQR" %>
<!DOCTYPE html>
<html>
<head>
    <title>Employee QR Code</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <div style="text-align: center; padding: 10px;">
            <asp:Image ID="imgLogo" runat="server" AlternateText="QR code of the card number" />
        </div>
    </form>
</body>
</html>
