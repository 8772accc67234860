<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_EmployeeOtherDetails" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Employee Other Details</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
    </form>
</body>
</html>
