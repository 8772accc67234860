<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Leaves" %>
<div class="ess-card">
<h3>My Leaves</h3>
<div><asp:DropDownList ID="ddlStatus" runat="server"><asp:ListItem Value="">All</asp:ListItem><asp:ListItem>Pending</asp:ListItem><asp:ListItem>Approved</asp:ListItem><asp:ListItem>Rejected</asp:ListItem></asp:DropDownList> <asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /> <asp:Button ID="btnApply" runat="server" Text="Apply Leave" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>From</th><th>Days</th><th>Leave Type</th><th>Status</th><th></th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
