<%@ Page Language="C#" AutoEventWireup="false" Inherits="Visitor_VisitorCards" %>
<%-- The access lists are filled by script. A browser does not post them (disabled except while the window is open); their empty item matches the empty value a form post without script sends. --%>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Visitor Cards</title>
    <link rel="stylesheet" href="../Styles/site.css" />
    <script type="text/javascript">
        function $id(id) { return document.getElementById(id); }
        // After a successful save or delete the grid shows its message; a fresh load then lists the cards.
        window.addEventListener('load', function () {
            document.forms[0].onsubmit = function () {
                $id('lst_AvailableLocations').disabled = true;
                $id('lst_AllowedLocations').disabled = true;
                return true;
            };
            var m = document.querySelector('.grid-message');
            if (m && /Successfully/.test(m.textContent)) window.location.replace(window.location.href);
        });
        function ClearCard() {
            $id('Hdn_Id').value = '0';
            $id('lblName').innerHTML = 'Add Visitor Card';
            $id('txt_Name').value = ''; $id('txt_CardNumber').value = ''; $id('txt_Location').value = '';
            $id('txt_ExpiryFrom').value = ''; $id('txt_ExpiryTo').value = ''; $id('drpBaseLocation').value = '0';
            $id('Lbl_InvalidError').innerHTML = '';
            return false;
        }
        function EditCard(link) {
            $id('Hdn_Id').value = link.getAttribute('data-id');
            $id('lblName').innerHTML = 'Edit Visitor Card';
            $id('txt_Name').value = link.getAttribute('data-name');
            $id('txt_CardNumber').value = link.getAttribute('data-number');
            $id('txt_Location').value = link.getAttribute('data-location');
            $id('txt_ExpiryFrom').value = link.getAttribute('data-from');
            $id('txt_ExpiryTo').value = link.getAttribute('data-to');
            $id('drpBaseLocation').value = link.getAttribute('data-base');
            window.location.hash = 'CardForm';
            return false;
        }
        function SaveCard() {
            if ($id('txt_Name').value.replace(/\s/g, '') == '') { $id('Lbl_InvalidError').innerHTML = 'Please enter the Name.'; return false; }
            $id('Hdn_SaveOption').value = 'Visitor';
            window['Dg_List'].executeInsert({});
            return false;
        }
        function DeleteCard(id) {
            if (!confirm('Delete this visitor card?')) return false;
            $id('Hdn_Id').value = id;
            window['Dg_List'].executeDelete({});
            return false;
        }
        // The access window: all locations come from Hdn_Locations, the allowed ones from the card.
        function fillList(list, codes) {
            list.options.length = 0;
            for (var i = 0; i < codes.length; i++) if (codes[i] != '') list.options[list.options.length] = new Option(codes[i], codes[i]);
        }
        function EditAccess(link) {
            var allowed = (link.getAttribute('data-location') || '').split(',');
            var all = $id('Hdn_Locations').value.split(','), available = [];
            for (var i = 0; i < all.length; i++) if (all[i] != '' && allowed.indexOf(all[i]) < 0) available.push(all[i]);
            $id('Hdn_Id').value = link.getAttribute('data-id');
            fillList($id('lst_AvailableLocations'), available);
            fillList($id('lst_AllowedLocations'), allowed);
            $id('Lbl_InvalidError1').innerHTML = '';
            $id('lst_AvailableLocations').disabled = false;
            $id('lst_AllowedLocations').disabled = false;
            $id('wnd_LocationsDeatils').style.display = 'block';
            return false;
        }
        function moveItems(from, to, all) {
            var a = $id(from), b = $id(to);
            for (var i = a.options.length - 1; i >= 0; i--) {
                if (all || a.options[i].selected) { b.options[b.options.length] = new Option(a.options[i].text, a.options[i].value); a.remove(i); }
            }
        }
        function SaveAccess() {
            var list = $id('lst_AllowedLocations'), codes = '';
            for (var i = 0; i < list.options.length; i++) codes += list.options[i].value + ',';
            $id('Hdn_SelectedLocations').value = codes;
            $id('Hdn_SaveOption').value = 'Access';
            window['Dg_List'].executeInsert({});
            return false;
        }
    </script>
</head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="MyHeader" runat="server" />
        <h3>Visitor Cards</h3>
        <asp:Label ID="lblError" runat="server" ForeColor="Red" />
        <div>
            Location <asp:DropDownList ID="drpLocation" runat="server" />
            <asp:Button ID="btnGo" runat="server" Text="Go" />
        </div>
        <asp:HiddenField ID="hidSourceID" runat="server" />
        <obout:Grid ID="Dg_List" runat="server" PageSize="50" OnInsertCommand="InsertRecord" OnDeleteCommand="DeleteRecord">
            <Columns>
                <obout:Column ID="Id" DataField="Id" HeaderText="Id" Width="50" />
                <obout:Column ID="Name" DataField="Name" HeaderText="Name" Width="150" />
                <obout:Column ID="Column2" DataField="CardNumber" HeaderText="Card Number" Width="120" />
                <obout:Column ID="Column1" DataField="BaseLocation" HeaderText="Base Location" Width="100" />
                <obout:Column ID="Column3" DataField="Location" HeaderText="Access Locations" TemplateId="tplLocations" Width="150" />
                <obout:Column ID="Column4" DataField="ExpiryFrom" HeaderText="Expiry From" Width="90" />
                <obout:Column ID="Column5" DataField="ExpiryTo" HeaderText="Expiry To" Width="90" />
                <obout:Column ID="Column6" DataField="CardNumber" HeaderText="QR" TemplateId="tplViewQR" Width="60" />
                <obout:Column ID="Column7" HeaderText="Edit" TemplateId="tplEditBtn" HeaderTemplateId="tplAddBtn" Width="60" />
                <obout:Column ID="Column8" HeaderText="Delete" TemplateId="tplDeleteBtn" Width="60" />
            </Columns>
            <Templates>
                <obout:GridTemplate ID="tplEditBtn" runat="server"><Template><a href="#" class="edit" onclick="return EditCard(this);" data-id='<%# Eval("Id") %>' data-name='<%# Eval("Name") %>' data-number='<%# Eval("CardNumber") %>' data-location='<%# Eval("Location") %>' data-base='<%# Eval("LocationId") %>' data-from='<%# Eval("ExpiryFrom") %>' data-to='<%# Eval("ExpiryTo") %>'>Edit</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplAddBtn" runat="server"><Template><a href="#CardForm" onclick="return ClearCard();">Add</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplViewQR" runat="server"><Template><span class="qr" title="Card number the QR code carries"><%# Eval("CardNumber") %></span></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplLocations" runat="server"><Template><%# Eval("Location") %> <a href="#" class="access" onclick="return EditAccess(this);" data-id='<%# Eval("Id") %>' data-location='<%# Eval("Location") %>'>Access</a></Template></obout:GridTemplate>
                <obout:GridTemplate ID="tplDeleteBtn" runat="server"><Template><a href="#" class="delete" data-id='<%# Eval("Id") %>' onclick="return DeleteCard(this.getAttribute('data-id'));">Delete</a></Template></obout:GridTemplate>
            </Templates>
        </obout:Grid>

        <a name="CardForm"></a>
        <h3><asp:Label ID="lblName" runat="server" Text="Add Visitor Card" /></h3>
        <table>
            <tr><td>Name</td><td><asp:TextBox ID="txt_Name" runat="server" MaxLength="250" /></td></tr>
            <tr><td>Card Number</td><td><asp:TextBox ID="txt_CardNumber" runat="server" MaxLength="100" /></td></tr>
            <tr><td>Base Location</td><td><asp:DropDownList ID="drpBaseLocation" runat="server" /></td></tr>
            <tr><td>Access Locations</td><td><asp:TextBox ID="txt_Location" runat="server" ToolTip="Location codes, comma-separated" /></td></tr>
            <tr><td>Expiry From</td><td><asp:TextBox ID="txt_ExpiryFrom" runat="server" type="date" /></td></tr>
            <tr><td>Expiry To</td><td><asp:TextBox ID="txt_ExpiryTo" runat="server" type="date" /> <span id="ExpiryHelp">(?)</span></td></tr>
            <tr><td></td><td><input type="button" id="btnSaveCard" value="Save" onclick="return SaveCard();" />
                <input type="button" id="btnNewCard" value="New" onclick="return ClearCard();" /></td></tr>
        </table>
        <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
        <fly:Flyout ID="Flyout1" runat="server" AttachTo="ExpiryHelp">The card works from the Expiry From date to the Expiry To date.</fly:Flyout>
        <asp:HiddenField ID="Hdn_Id" runat="server" Value="0" />
        <asp:HiddenField ID="Hdn_SaveOption" runat="server" Value="Visitor" />
        <asp:HiddenField ID="Hdn_Locations" runat="server" />
        <asp:HiddenField ID="Hdn_SelectedLocations" runat="server" />

        <owd:Window ID="wnd_LocationsDeatils" runat="server" Title="Access Locations">
            <table>
                <tr><td>Available</td><td></td><td>Allowed</td></tr>
                <tr>
                    <td><asp:ListBox ID="lst_AvailableLocations" runat="server" SelectionMode="Multiple" Rows="8" Width="150px" Enabled="false"><asp:ListItem Value="" Text="" /></asp:ListBox></td>
                    <td>
                        <input type="button" id="btn_next" runat="server" value="&gt;" onclick="moveItems('lst_AvailableLocations', 'lst_AllowedLocations', false);" /><br />
                        <input type="button" id="btn_NextAll" runat="server" value="&gt;&gt;" onclick="moveItems('lst_AvailableLocations', 'lst_AllowedLocations', true);" /><br />
                        <input type="button" id="btn_Previous" runat="server" value="&lt;" onclick="moveItems('lst_AllowedLocations', 'lst_AvailableLocations', false);" /><br />
                        <input type="button" id="btn_PreviousAll" runat="server" value="&lt;&lt;" onclick="moveItems('lst_AllowedLocations', 'lst_AvailableLocations', true);" />
                    </td>
                    <td><asp:ListBox ID="lst_AllowedLocations" runat="server" SelectionMode="Multiple" Rows="8" Width="150px" Enabled="false"><asp:ListItem Value="" Text="" /></asp:ListBox></td>
                </tr>
            </table>
            <asp:Label ID="Lbl_InvalidError1" runat="server" ForeColor="Red" />
            <input type="button" value="Save" onclick="return SaveAccess();" />
            <input type="button" value="Close" onclick="$id('wnd_LocationsDeatils').style.display = 'none';" />
        </owd:Window>
    </form>
</body>
</html>
