<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_EditLeave" %>
<div class="ess-card">
<h3>Team Leave</h3>
<p><asp:Label ID="lblSuccess" runat="server" ForeColor="Green" /><asp:Label ID="lblError" runat="server" ForeColor="Red" /></p>
<table>
    <tr><td>From Date</td><td id="essFromDate"><asp:Literal ID="ltlFromDate" runat="server" /></td></tr>
    <tr><td>To Date</td><td id="essToDate"><asp:Literal ID="ltlToDate" runat="server" /></td></tr>
    <tr><td>Leave Type</td><td id="essLeaveType"><asp:Literal ID="ltlLeaveType" runat="server" /></td></tr>
    <tr><td>Duration</td><td id="essDuration"><asp:Literal ID="ltlDuration" runat="server" /></td></tr>
    <tr><td>Applied Date</td><td id="essAppliedDate"><asp:Literal ID="ltlAppliedDate" runat="server" /></td></tr>
    <tr><td>Status</td><td id="essStatus"><asp:Literal ID="ltlStatus" runat="server" /></td></tr>
    <tr><td>Approved By</td><td id="essApprovedBy"><asp:Literal ID="ltlApprovedBy" runat="server" /></td></tr>
    <tr><td>Approved Date</td><td id="essApprovedDate"><asp:Literal ID="ltlApprovedDate" runat="server" /></td></tr>
    <tr><td>Remarks</td><td id="essRemarks"><asp:Literal ID="ltlRemarks" runat="server" /><asp:TextBox ID="txt_Remarks" runat="server" TextMode="MultiLine" Rows="3" Columns="40" MaxLength="1000" /></td></tr>
    <tr><td></td><td><asp:Button ID="btnApprove" runat="server" Text="Approve" /> <asp:Button ID="btnReject" runat="server" Text="Reject" /> <asp:Button ID="btnBack" runat="server" Text="Back" /></td></tr>
</table>
</div>
