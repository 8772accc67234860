<%@ Page Language="C#" AutoEventWireup="false" Inherits="vms_test" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Visitor Desk - Test</title>
</head>
<body>
    <form id="form1" runat="server">
        <p>Visitor desk test page.</p>
    </form>
</body>
</html>
