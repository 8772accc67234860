<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_payslips" %>
<div class="ess-card">
<h3>My Payslips</h3>
<div><asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Pay Cycle</th><th></th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
