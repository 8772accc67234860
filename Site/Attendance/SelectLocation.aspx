<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_SelectLocation" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Attendance Register</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Attendance Register" VisibleOnLoad="true">
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btn_OK" runat="server" Text="OK" />
            <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        </owd:Window>
    </form>
</body>
</html>
