<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_TeamLeaveSummary" %>
<div class="ess-card">
<h3>Team Leave Balance</h3>
<div><asp:DropDownList ID="ddlEmployees" runat="server" /> <asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Leave Type</th><th>Alloted</th><th>Taken</th><th>Balance</th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
