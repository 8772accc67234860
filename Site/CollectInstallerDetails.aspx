<%@ Page Language="C#" AutoEventWireup="false" Inherits="CollectInstallerDetails" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>Installation</title><link rel="stylesheet" href="Styles/site.css" /></head>
<body>
    <form id="form1" runat="server">
        <owd:Window ID="wnd_AddUpdate" runat="server" Title="Installation" VisibleOnLoad="true">
            <p>Enable the attendance module?</p>
            <asp:DropDownList ID="drpIsAttendanceEnabled" runat="server">
                <asp:ListItem Value="Yes">Yes</asp:ListItem>
                <asp:ListItem Value="No">No</asp:ListItem>
            </asp:DropDownList>
            <asp:Button ID="btnOK" runat="server" Text="OK" />
        </owd:Window>
    </form>
</body>
</html>
