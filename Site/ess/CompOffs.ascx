<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_CompOffs" %>
<div class="ess-card">
<h3>My Comp Offs</h3>
<div><asp:DropDownList ID="ddlStatus" runat="server"><asp:ListItem Value="">All</asp:ListItem><asp:ListItem>Pending</asp:ListItem><asp:ListItem>Approved</asp:ListItem><asp:ListItem>Rejected</asp:ListItem></asp:DropDownList> <asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /> <asp:Button ID="btnApply" runat="server" Text="Apply Comp Off" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Date</th><th>Duration</th><th>Status</th><th></th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
