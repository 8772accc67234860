<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_ViewCompOff" %>
<div class="ess-card">
<h3>Comp Off</h3>
<p><asp:Label ID="lblSuccess" runat="server" ForeColor="Green" /><asp:Label ID="lblError" runat="server" ForeColor="Red" /></p>
<table>
    <tr><td>Date</td><td id="essFromDate"><asp:Literal ID="ltlFromDate" runat="server" /></td></tr>
    <tr><td>Duration</td><td id="essDuration"><asp:Literal ID="ltlDuration" runat="server" /></td></tr>
    <tr><td>Applied Date</td><td id="essAppliedDate"><asp:Literal ID="ltlAppliedDate" runat="server" /></td></tr>
    <tr><td>Status</td><td id="essStatus"><asp:Literal ID="ltlStatus" runat="server" /></td></tr>
    <tr><td>Approved By</td><td id="essApprovedBy"><asp:Literal ID="ltlApprovedBy" runat="server" /></td></tr>
    <tr><td>Approved Date</td><td id="essApprovedDate"><asp:Literal ID="ltlApprovedDate" runat="server" /></td></tr>
    <tr><td>Remarks</td><td id="essRemarks"><asp:Literal ID="ltlRemarks" runat="server" /></td></tr>
    <tr><td></td><td><asp:Button ID="btnDelete" runat="server" Text="Delete" OnClientClick="return confirm('Delete this request?');" /> <asp:Button ID="btnBack" runat="server" Text="Back" /></td></tr>
</table>
</div>
