<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_LeaveSummary" %>
<div class="ess-card">
<h3>My Leave Balance</h3>
<div><asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Leave Type</th><th>Alloted</th><th>Taken</th><th>Balance</th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
