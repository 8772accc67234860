<%@ Control Language="C#" AutoEventWireup="false" Inherits="vms_AddLog" %>
<asp:ScriptManager ID="ScriptManager" runat="server" />
<script type="text/javascript">
    // Webcam capture: the picture goes into txtPhoto as a data URL and shows in imgCapture.
    function vmsField(suffix) { return document.querySelector('[name$="' + suffix + '"], [id$="' + suffix + '"]'); }
    function vmsStartCamera() {
        var video = document.getElementById('vmsVideo');
        if (!navigator.mediaDevices || !navigator.mediaDevices.getUserMedia) { alert('No camera available.'); return; }
        navigator.mediaDevices.getUserMedia({ video: true }).then(function (s) { video.srcObject = s; video.play(); })
            .catch(function () { alert('No camera available.'); });
    }
    function vmsCapture() {
        var video = document.getElementById('vmsVideo'), canvas = document.createElement('canvas');
        if (!video.videoWidth) { alert('Start the camera first.'); return; }
        canvas.width = video.videoWidth; canvas.height = video.videoHeight;
        canvas.getContext('2d').drawImage(video, 0, 0);
        var data = canvas.toDataURL('image/jpeg');
        vmsField('txtPhoto').value = data;
        vmsField('imgCapture').src = data;
    }
    // The visible Add/Update button saves through the hidden btnAdd.
    function vmsSave() {
        var b = document.querySelector('input[type=submit][name$="$btnAdd"]');
        if (b) b.click();
        return false;
    }
</script>
<div class="vms-card">
    <asp:Label ID="lblSuccess" runat="server" ForeColor="Green" />
    <asp:Label ID="lblError" runat="server" ForeColor="Red" />
    <table>
        <tr><td>Photo</td><td>
            <img id="imgCapture" runat="server" alt="" style="max-width:150px;max-height:200px" />
            <video id="vmsVideo" width="200" height="150" autoplay="autoplay" muted="muted"></video><br />
            <input type="button" value="Start Camera" onclick="vmsStartCamera()" />
            <input type="button" value="Capture" onclick="vmsCapture()" />
            <asp:HiddenField ID="txtPhoto" runat="server" />
        </td></tr>
        <tr><td>Name</td><td><asp:TextBox ID="txtName" runat="server" MaxLength="250" /></td></tr>
        <tr><td>Company</td><td><asp:TextBox ID="txtCompany" runat="server" MaxLength="250" /></td></tr>
        <tr><td>Designation</td><td><asp:TextBox ID="txtDesignation" runat="server" MaxLength="250" /></td></tr>
        <tr><td>Contact Number</td><td><asp:TextBox ID="txtContactNumber" runat="server" MaxLength="100" /></td></tr>
        <tr><td>Email</td><td><asp:TextBox ID="txtEmail" runat="server" MaxLength="250" /></td></tr>
        <tr><td>Purpose</td><td><asp:TextBox ID="txtPurpose" runat="server" MaxLength="1000" /></td></tr>
        <tr><td>Person to Meet</td><td><asp:TextBox ID="txtToMeet" runat="server" />
            <ajaxToolkit:AutoCompleteExtender ID="AutoCompleteExtender1" runat="server" TargetControlID="txtToMeet" ServiceMethod="SearchEmployees" MinimumPrefixLength="1" CompletionSetCount="10" /></td></tr>
        <tr><td>Visitor Card</td><td><asp:DropDownList ID="ddlVisitorCard" runat="server" /></td></tr>
        <tr><td>Status</td><td><asp:DropDownList ID="ddlStatus" runat="server">
            <asp:ListItem Value="IN">IN</asp:ListItem>
            <asp:ListItem Value="OUT">OUT</asp:ListItem>
        </asp:DropDownList></td></tr>
        <tr><td>In</td><td>
            <asp:DropDownList ID="ddlFromDays" runat="server">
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
            <asp:DropDownList ID="ddlFromMonths" runat="server">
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
            <asp:DropDownList ID="ddlFromYears" runat="server" />
            <asp:DropDownList ID="ddlInHour" runat="server" />:<asp:DropDownList ID="ddlInMinute" runat="server" />
        </td></tr>
        <tr><td>Out</td><td>
            <asp:DropDownList ID="ddlToDays" runat="server">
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
            <asp:DropDownList ID="ddlToMonths" runat="server">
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
            <asp:DropDownList ID="ddlToYears" runat="server" />
            <asp:DropDownList ID="ddlOutHour" runat="server" />:<asp:DropDownList ID="ddlOutMinute" runat="server" />
        </td></tr>
        <tr><td>Remarks</td><td><asp:TextBox ID="txt_Remarks" runat="server" TextMode="MultiLine" Rows="3" /></td></tr>
        <tr><td></td><td>
            <asp:Button ID="btnApply" runat="server" Text="Add" OnClientClick="return vmsSave();" />
            <asp:Button ID="btnBack" runat="server" Text="Back" />
            <asp:Button ID="btnAdd" runat="server" Text="Save" style="display:none" />
        </td></tr>
    </table>
</div>
