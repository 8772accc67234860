<%@ Control Language="C#" AutoEventWireup="false" Inherits="ess_Footer" %>
<div class="ess-footer" style="clear:both">eBioServer Employee Self Service</div>
