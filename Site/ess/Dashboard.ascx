<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Dashboard" %>
<div class="ess-card">
<h3>My Attendance</h3>
<div><asp:DropDownList ID="ddlMonths" runat="server"><asp:ListItem Value="01">01</asp:ListItem><asp:ListItem Value="02">02</asp:ListItem><asp:ListItem Value="03">03</asp:ListItem><asp:ListItem Value="04">04</asp:ListItem><asp:ListItem Value="05">05</asp:ListItem><asp:ListItem Value="06">06</asp:ListItem><asp:ListItem Value="07">07</asp:ListItem><asp:ListItem Value="08">08</asp:ListItem><asp:ListItem Value="09">09</asp:ListItem><asp:ListItem Value="10">10</asp:ListItem><asp:ListItem Value="11">11</asp:ListItem><asp:ListItem Value="12">12</asp:ListItem></asp:DropDownList> <asp:DropDownList ID="ddlYears" runat="server" /> <asp:Button ID="BtnGo" runat="server" Text="Go" /></div>
<div class="ess-tiles">
    <span class="ess-tile">Present <b id="essPresent"><asp:Literal ID="ltlPresent" runat="server" /></b></span>
    <span class="ess-tile">Absent <b id="essAbsent"><asp:Literal ID="ltlAbsent" runat="server" /></b></span>
    <span class="ess-tile">Leave / Comp Off <b id="essLeave"><asp:Literal ID="ltlLeaveOrCompOff" runat="server" /></b></span>
    <span class="ess-tile">Late / Early <b id="essLate"><asp:Literal ID="ltlLateOrEarly" runat="server" /></b></span>
</div>
<table class="ess-grid" id="essRows">
    <thead><tr><th>Date</th><th>Shift</th><th>In &minus; Out</th><th>Minutes</th><th>Status</th></tr></thead>
    <tbody><asp:Literal ID="ltlAttendanceSummarry" runat="server" /></tbody>
</table>
</div>
