<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_LoadingPage" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Loading</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <asp:Literal ID="Literal1" runat="server" />
</head>
<body onload="LoadPage();">
    <p class="loading">Loading, please wait...</p>
</body>
</html>
