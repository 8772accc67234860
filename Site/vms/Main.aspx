<%@ Page Language="C#" AutoEventWireup="false" Inherits="vms_Main" %>
<%@ Register Src="~/vms/Header.ascx" TagName="Header" TagPrefix="vms" %>
<%@ Register Src="~/vms/SideMenu.ascx" TagName="SideMenu" TagPrefix="vms" %>
<%@ Register Src="~/vms/Footer.ascx" TagName="Footer" TagPrefix="vms" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Visitor Desk</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <style type="text/css">
        .vms-side { float: left; width: 180px; }
        .vms-body { margin-left: 200px; }
        .vms-tile { display: inline-block; padding: 10px 20px; margin: 4px; border: 1px solid #999; cursor: pointer; }
        .badge { padding: 1px 6px; border-radius: 4px; color: #fff; background: #0d6efd; }
    </style>
</head>
<body>
    <form id="form1" runat="server">
        <vms:Header ID="Header1" runat="server" />
        <div class="vms-side"><vms:SideMenu ID="SideMenu1" runat="server" /></div>
        <div class="vms-body">
            <asp:PlaceHolder ID="PlaceHolder1" runat="server" />
        </div>
        <vms:Footer ID="Footer1" runat="server" />
    </form>
</body>
</html>
