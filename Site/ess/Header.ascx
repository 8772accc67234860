<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Header" %>
<div class="ess-header">
    <h2>Employee Self Service</h2>
    <span class="ess-user" id="essName"><asp:Literal ID="ltlName" runat="server" /></span>
    <span class="ess-approvals" title="Pending approvals of your team">Pending approvals <b id="essTotal"><asp:Literal ID="ltlTotal" runat="server" /></b>:
        <a href="Main.aspx?Page=TeamLeaves&amp;Status=Pending">Leaves <b id="essLeaves"><asp:Literal ID="ltlLeaves" runat="server" /></b></a>,
        <a href="Main.aspx?Page=TeamOutDuties&amp;Status=Pending">Out Duties <b id="essOutDuties"><asp:Literal ID="ltlOutDuties" runat="server" /></b></a>,
        <a href="Main.aspx?Page=TeamCompOffs&amp;Status=Pending">Comp Offs <b id="essCompOffs"><asp:Literal ID="ltlCompOffs" runat="server" /></b></a>
        (<span id="essTotal1"><asp:Literal ID="ltlTotal1" runat="server" /></span>)
    </span>
</div>
