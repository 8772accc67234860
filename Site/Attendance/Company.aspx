<%@ Page Language="C#" AutoEventWireup="false" Inherits="Attendance_Company" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Company Settings</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server" enctype="multipart/form-data">
        <uc:header ID="MyHeader" runat="server" />
        <owd:Window ID="CompanySettings" runat="server" Title="Company Settings">
            <table>
                <tr><td>Logo</td><td>
                    <asp:Image ID="imgLogo" runat="server" AlternateText="(no logo)" /><br />
                    <asp:FileUpload ID="fileUploadImg" runat="server" />
                    <asp:Button ID="btnBrowse" runat="server" Text="Preview" />
                    <asp:Button ID="btnClear" runat="server" Text="Clear" /></td></tr>
                <tr><td>Company Name</td><td><asp:TextBox ID="txtName" runat="server" MaxLength="250" /></td></tr>
                <tr><td>Attendance Day</td><td><asp:DropDownList ID="drpAttendanceDay" runat="server"><asp:ListItem Value="1">1</asp:ListItem><asp:ListItem Value="2">2</asp:ListItem><asp:ListItem Value="3">3</asp:ListItem><asp:ListItem Value="4">4</asp:ListItem><asp:ListItem Value="5">5</asp:ListItem><asp:ListItem Value="6">6</asp:ListItem><asp:ListItem Value="7">7</asp:ListItem><asp:ListItem Value="8">8</asp:ListItem><asp:ListItem Value="9">9</asp:ListItem><asp:ListItem Value="10">10</asp:ListItem><asp:ListItem Value="11">11</asp:ListItem><asp:ListItem Value="12">12</asp:ListItem><asp:ListItem Value="13">13</asp:ListItem><asp:ListItem Value="14">14</asp:ListItem><asp:ListItem Value="15">15</asp:ListItem><asp:ListItem Value="16">16</asp:ListItem><asp:ListItem Value="17">17</asp:ListItem><asp:ListItem Value="18">18</asp:ListItem><asp:ListItem Value="19">19</asp:ListItem><asp:ListItem Value="20">20</asp:ListItem><asp:ListItem Value="21">21</asp:ListItem><asp:ListItem Value="22">22</asp:ListItem><asp:ListItem Value="23">23</asp:ListItem><asp:ListItem Value="24">24</asp:ListItem><asp:ListItem Value="25">25</asp:ListItem><asp:ListItem Value="26">26</asp:ListItem><asp:ListItem Value="27">27</asp:ListItem><asp:ListItem Value="28">28</asp:ListItem></asp:DropDownList> (first day of the attendance month)</td></tr>
                <tr><td>Attendance Month</td><td><asp:DropDownList ID="drpAttendanceMonth" runat="server"><asp:ListItem Value="1">January</asp:ListItem><asp:ListItem Value="2">February</asp:ListItem><asp:ListItem Value="3">March</asp:ListItem><asp:ListItem Value="4">April</asp:ListItem><asp:ListItem Value="5">May</asp:ListItem><asp:ListItem Value="6">June</asp:ListItem><asp:ListItem Value="7">July</asp:ListItem><asp:ListItem Value="8">August</asp:ListItem><asp:ListItem Value="9">September</asp:ListItem><asp:ListItem Value="10">October</asp:ListItem><asp:ListItem Value="11">November</asp:ListItem><asp:ListItem Value="12">December</asp:ListItem></asp:DropDownList> (first month of the leave year)</td></tr>
                <tr><td>Work Begin Time</td><td><asp:TextBox ID="txtBeginTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Work End Time</td><td><asp:TextBox ID="txtEndTime" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Punch Begin Before</td><td><asp:TextBox ID="txtPunchBeginBefore" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Punch End After</td><td><asp:TextBox ID="txtPunchEndAfter" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Full Day Duration</td><td><asp:TextBox ID="txtFullDayDuration" runat="server" MaxLength="5" /> (HH:mm)</td></tr>
                <tr><td>Duplicate Punch Duration</td><td><asp:TextBox ID="txtDuplicatePunchDuration" runat="server" MaxLength="6" /> (seconds)</td></tr>
                <tr><td></td><td>
                    <asp:HiddenField ID="hdn_FixedShift" runat="server" />
                    <asp:Button ID="Btn_Save" runat="server" Text="Save" />
                    <asp:Label ID="Lbl_Error" runat="server" ForeColor="Red" /></td></tr>
            </table>
        </owd:Window>
    </form>
</body>
</html>
