<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Menu" %>
<ul class="ess-menu">
    <li><a href="Main.aspx?Page=Dashboard">Dashboard</a></li>
    <li><a href="Main.aspx?Page=Attendance">Team Attendance</a></li>
    <li><a href="Main.aspx?Page=Punches">My Punches</a></li>
    <li><a href="Main.aspx?Page=Holidays">Holidays</a></li>
    <li><a href="Main.aspx?Page=Leaves">My Leaves</a></li>
    <li><a href="Main.aspx?Page=TeamLeaves">Team Leaves</a></li>
    <li><a href="Main.aspx?Page=LeaveSummary">My Leave Balance</a></li>
    <li><a href="Main.aspx?Page=TeamLeaveSummary">Team Leave Balance</a></li>
    <li><a href="Main.aspx?Page=CompOffs">My Comp Offs</a></li>
    <li><a href="Main.aspx?Page=TeamCompOffs">Team Comp Offs</a></li>
    <li><a href="Main.aspx?Page=OutDuties">My Out Duties</a></li>
    <li><a href="Main.aspx?Page=TeamOutDuties">Team Out Duties</a></li>
    <li><a href="Main.aspx?Page=payslips">My Payslips</a></li>
    <li><a href="Main.aspx?Page=ChangePassword">Change Password</a></li>
    <li><a href="Main.aspx?Page=Profile">Profile</a></li>
    <li><a href="Default.aspx">Sign Out</a></li>
</ul>
