<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Profile" %>
<div class="ess-card">
<h3>Profile</h3>
<p>Your employee details (name, department, designation, manager) are kept by the administrator. Use Change Password to change your self-service password.</p>
</div>
