<%@ Page Language="C#" AutoEventWireup="false" Inherits="Visitor_ViewVisitorLogPhoto" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Visitor Photo</title>
</head>
<body>
    <form id="form1" runat="server">
        <div id="photo"><asp:Literal ID="ltlPhoto" runat="server" /></div>
    </form>
</body>
</html>
