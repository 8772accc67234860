<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_payslipsdetails" %>
<div class="ess-card">
<h3>Payslip: <span id="essPayCycle"><asp:Literal ID="ltlPayCycle" runat="server" /></span></h3>
<div><asp:Button ID="BtnGo" runat="server" Text="Back" /></div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Component</th><th>Type</th><th>Amount</th></tr></thead>
    <tbody><asp:Literal ID="ltlRows" runat="server" /></tbody>
</table>
</div>
