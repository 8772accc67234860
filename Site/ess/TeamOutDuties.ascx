<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_TeamOutDuties" %>
<div class="ess-card">
<h3>Team Out Duties</h3>
<div><asp:DropDownList ID="ddlStatus" runat="server"><asp:ListItem>Pending</asp:ListItem><asp:ListItem Value="">All</asp:ListItem><asp:ListItem>Approved</asp:ListItem><asp:ListItem>Rejected</asp:ListItem></asp:DropDownList> <asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Date</th><th>Code</th><th>Name</th><th>Duration</th><th>Status</th><th></th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
