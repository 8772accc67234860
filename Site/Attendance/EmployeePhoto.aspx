<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_EmployeePhoto" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Employee Photo</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:Image ID="imgPhoto" runat="server" AlternateText="(no photo)" />
    </form>
</body>
</html>
