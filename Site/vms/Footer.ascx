<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_Footer" %>
<div class="vms-footer" style="clear:both">eBioServer Visitor Management</div>
