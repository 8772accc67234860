<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Holidays" %>
<div class="ess-card">
<h3>Holidays</h3>
<div><asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Date</th><th>Holiday</th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
