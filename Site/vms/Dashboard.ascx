<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_Dashboard" %>
<script type="text/javascript">
    // The IN/OUT tiles click the hidden buttons that filter the list by direction.
    function vmsClick(suffix) {
        var b = document.querySelector('input[type=submit][name$="' + suffix + '"]');
        if (b) b.click();
    }
</script>
<div class="vms-card">
    <div>
        <asp:DropDownList ID="ddlDays" runat="server">
            <asp:ListItem Value="01">01</asp:ListItem>
            <asp:ListItem Value="02">02</asp:ListItem>
            <asp:ListItem Value="03">03</asp:ListItem>
            <asp:ListItem Value="04">04</asp:ListItem>
            <asp:ListItem Value="05">05</asp:ListItem>
            <asp:ListItem Value="06">06</asp:ListItem>
            <asp:ListItem Value="07">07</asp:ListItem>
            <asp:ListItem Value="08">08</asp:ListItem>
            <asp:ListItem Value="09">09</asp:ListItem>
            <asp:ListItem Value="10">10</asp:ListItem>
            <asp:ListItem Value="11">11</asp:ListItem>
            <asp:ListItem Value="12">12</asp:ListItem>
            <asp:ListItem Value="13">13</asp:ListItem>
            <asp:ListItem Value="14">14</asp:ListItem>
            <asp:ListItem Value="15">15</asp:ListItem>
            <asp:ListItem Value="16">16</asp:ListItem>
            <asp:ListItem Value="17">17</asp:ListItem>
            <asp:ListItem Value="18">18</asp:ListItem>
            <asp:ListItem Value="19">19</asp:ListItem>
            <asp:ListItem Value="20">20</asp:ListItem>
            <asp:ListItem Value="21">21</asp:ListItem>
            <asp:ListItem Value="22">22</asp:ListItem>
            <asp:ListItem Value="23">23</asp:ListItem>
            <asp:ListItem Value="24">24</asp:ListItem>
            <asp:ListItem Value="25">25</asp:ListItem>
            <asp:ListItem Value="26">26</asp:ListItem>
            <asp:ListItem Value="27">27</asp:ListItem>
            <asp:ListItem Value="28">28</asp:ListItem>
            <asp:ListItem Value="29">29</asp:ListItem>
            <asp:ListItem Value="30">30</asp:ListItem>
            <asp:ListItem Value="31">31</asp:ListItem>
        </asp:DropDownList>
        <asp:DropDownList ID="ddlMonths" runat="server">
            <asp:ListItem Value="01">01</asp:ListItem>
            <asp:ListItem Value="02">02</asp:ListItem>
            <asp:ListItem Value="03">03</asp:ListItem>
            <asp:ListItem Value="04">04</asp:ListItem>
            <asp:ListItem Value="05">05</asp:ListItem>
            <asp:ListItem Value="06">06</asp:ListItem>
            <asp:ListItem Value="07">07</asp:ListItem>
            <asp:ListItem Value="08">08</asp:ListItem>
            <asp:ListItem Value="09">09</asp:ListItem>
            <asp:ListItem Value="10">10</asp:ListItem>
            <asp:ListItem Value="11">11</asp:ListItem>
            <asp:ListItem Value="12">12</asp:ListItem>
        </asp:DropDownList>
        <asp:DropDownList ID="ddlYears" runat="server" />
        <asp:Button ID="BtnGo" runat="server" Text="Go" />
        <asp:Button ID="btnAdd" runat="server" Text="Add Visitor Log" />
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
    </div>
    <div>
        <div class="vms-tile" onclick="vmsClick('$btnINHidden')">IN <b id="vmsIN"><asp:Literal ID="ltlIN" runat="server" /></b></div>
        <div class="vms-tile" onclick="vmsClick('$btnOUTHidden')">OUT <b id="vmsOUT"><asp:Literal ID="ltlOUT" runat="server" /></b></div>
        <asp:Button ID="btnINHidden" runat="server" Text="IN" style="display:none" />
        <asp:Button ID="btnOUTHidden" runat="server" Text="OUT" style="display:none" />
    </div>
    <h4>Visitors <span id="vmsListTitle"><asp:Literal ID="ltlListTitle" runat="server" /></span></h4>
    <table class="grid" id="vmsLogs">
        <thead><tr><th>Status</th><th>Name</th><th>Contact Number</th><th>To Meet</th><th></th></tr></thead>
        <tbody><asp:Literal ID="ltlVisitorLogSummarry" runat="server" /></tbody>
    </table>
</div>
