<%@ Page Language="C#" AutoEventWireup="false" Inherits="Visitor_VisitorLogs" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<%@ Register TagPrefix="eb" Namespace="SiteControls" Assembly="eBioServerWeb" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Visitor Logs</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // The photo page takes "Id=..&sessionid=.." packed as URLEncodeDecode.Encode does.
        function ViewPhoto(id) {
            var packed = btoa('Id=' + id + '&sessionid=' + $id('SessionId').value).replace(/\+/g, '-').replace(/\//g, '_').replace(/=/g, '.');
            window.open('ViewVisitorLogPhoto.aspx?Id=' + packed, 'VisitorLogPhoto', 'width=260,height=320');
            return false;
        }
        // Shows the visit's other details in the flyout.
        function ViewDetails(link) {
            $id('txt_VisitorDesk').value = link.getAttribute('data-desk');
            $id('txt_VisitorCard').value = link.getAttribute('data-card');
            $id('txt_ContactNumber').value = link.getAttribute('data-contact');
            $id('txt_Email').value = link.getAttribute('data-email');
            $id('txt_Remarks').value = link.getAttribute('data-remarks');
            window['Flyout1'].Open();
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <eb:SessionValueField ID="SessionId" runat="server" Key="SessionID" />
        <h3>Visitor Logs</h3>
        <div>
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            From <asp:DropDownList ID="ddlFromDate" runat="server">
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
            To <asp:DropDownList ID="ddlToDate" runat="server">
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
            Month <asp:DropDownList ID="ddlMonth" runat="server">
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
            Year <asp:TextBox ID="txtYear" runat="server" MaxLength="4" Width="50px" />
            <asp:Button ID="btnGo" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="50">
            <Columns>
                <obout:Column ID="InDate" DataField="InDate" HeaderText="In" Width="130" />
                <obout:Column ID="OutDate" DataField="OutDate" HeaderText="Out" Width="130" />
                <obout:Column ID="Location" DataField="Location" HeaderText="Location" Width="100" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="150" />
                <obout:Column ID="Company" DataField="Company" HeaderText="Company" Width="120" />
                <obout:Column ID="Designation" DataField="Designation" HeaderText="Designation" Width="100" />
                <obout:Column ID="ToMeet" DataField="ToMeet" HeaderText="To Meet" Width="150" />
                <obout:Column ID="Purpose" DataField="Purpose" HeaderText="Purpose" Width="120" />
                <obout:Column ID="VisitorDesk" DataField="VisitorDesk" HeaderText="Visitor Desk" Visible="false" />
                <obout:Column ID="VisitorCard" DataField="VisitorCard" HeaderText="Visitor Card" Width="100" />
                <obout:Column ID="Status" DataField="Status" HeaderText="Status" Width="50" />
                <obout:Column ID="ContactNumber" DataField="ContactNumber" HeaderText="Contact Number" Visible="false" />
                <obout:Column ID="Email" DataField="Email" HeaderText="Email" Visible="false" />
                <obout:Column ID="Column13" HeaderText="Details" TemplateId="tplEditBtn" Width="60" />
                <obout:Column ID="Column14" HeaderText="Photo" TemplateId="tplPhotoBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" class="details" onclick="return ViewDetails(this);" data-desk='<%# Eval("VisitorDesk") %>' data-card='<%# Eval("VisitorCard") %>' data-contact='<%# Eval("ContactNumber") %>' data-email='<%# Eval("Email") %>' data-remarks='<%# Eval("Remarks") %>'>Details</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplPhotoBtn" runat="server"><Template><a href="#" class="photo" data-id='<%# Eval("Id") %>' onclick="return ViewPhoto(this.getAttribute('data-id'));">Photo</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>
        <fly:Flyout ID="Flyout1" runat="server">
            <table>
                <tr><td>Visitor Desk</td><td><asp:TextBox ID="txt_VisitorDesk" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Visitor Card</td><td><asp:TextBox ID="txt_VisitorCard" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Contact Number</td><td><asp:TextBox ID="txt_ContactNumber" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Email</td><td><asp:TextBox ID="txt_Email" runat="server" ReadOnly="true" /></td></tr>
                <tr><td>Remarks</td><td><asp:TextBox ID="txt_Remarks" runat="server" ReadOnly="true" TextMode="MultiLine" /></td></tr>
            </table>
            <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
            <input type="button" value="Close" onclick="window['Flyout1'].Close();" />
        </fly:Flyout>
    </form>
</body>
</html>
