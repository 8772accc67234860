<%@ Page Language="C#" AutoEventWireup="false" Inherits="ess_Main" %>
<%@ Register Src="~/ess/Header.ascx" TagName="Header" TagPrefix="ess" %>
<%@ Register Src="~/ess/Menu.ascx" TagName="Menu" TagPrefix="ess" %>
<%@ Register Src="~/ess/Footer.ascx" TagName="Footer" TagPrefix="ess" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Employee Self Service</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <style type="text/css">
        .ess-header { background: #dde; padding: 6px 10px; }
        .ess-header h2 { display: inline; margin-right: 20px; }
        .ess-user { font-weight: bold; margin-right: 20px; }
        .ess-menu { float: left; width: 170px; list-style: none; padding: 6px; margin: 0; }
        .ess-menu li { margin: 4px 0; }
        .ess-body { margin-left: 190px; padding: 6px; }
        .ess-grid { border-collapse: collapse; margin-top: 8px; }
        .ess-grid th, .ess-grid td { border: 1px solid #ccd; padding: 3px 6px; text-align: left; }
        .ess-tile { display: inline-block; padding: 8px 16px; margin: 6px 4px; border: 1px solid #99a; }
        .badge { padding: 1px 6px; border-radius: 4px; color: #fff; margin-right: 3px; }
        .bg-primary { background: #0d6efd; } .bg-danger { background: #dc3545; } .bg-info { background: #0aa2c0; }
        .bg-warning { background: #e0a800; } .bg-secondary { background: #6c757d; }
        .ess-footer { padding: 6px 10px; color: #667; }
    </style>
</head>
<body>
    <form id="form1" runat="server">
        <ess:Header ID="Header1" runat="server" />
        <ess:Menu ID="Menu1" runat="server" />
        <div class="ess-body">
            <asp:PlaceHolder ID="PlaceHolder1" runat="server" />
        </div>
        <ess:Footer ID="Footer1" runat="server" />
    </form>
</body>
</html>
