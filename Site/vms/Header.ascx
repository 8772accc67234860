<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_Header" %>
<div class="vms-header">
    <h2>Visitor Desk: <asp:Literal ID="ltlHeader" runat="server" /></h2>
    <span class="vms-user"><asp:Literal ID="ltlName" runat="server" /></span>
</div>
