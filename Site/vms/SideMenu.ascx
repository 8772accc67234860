<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_SideMenu" %>
<ul class="vms-menu">
    <li><a href="Main.aspx?Page=Dashboard">Dashboard</a></li>
    <li><a href="Main.aspx?Page=AddEditLog">Add Visitor Log</a></li>
    <li><a href="Main.aspx?Page=ChangePassword">Change Password</a></li>
    <li><a href="Default.aspx">Sign Out</a></li>
</ul>
