<%@ Page Language="C#" AutoEventWireup="false" Inherits="Reports_PeriodWise" %>
<%@ Register Src="~/header.ascx" TagName="header" TagPrefix="uc" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Period Wise Attendance</title>
    <link rel="stylesheet" href="../Styles/site.css" />
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <uc:header ID="Header1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel3" runat="server">
            <ContentTemplate>
                <owd:Window ID="WndCommand0" runat="server" Title="Period Wise Attendance">
                    <table>
                    <tr><td>From Date</td><td><asp:DropDownList ID="ddlFromDays" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList>
                        <asp:DropDownList ID="ddlFromMonths" runat="server"><asp:ListItem Value="01">Jan</asp:ListItem><asp:ListItem Value="02">Feb</asp:ListItem><asp:ListItem Value="03">Mar</asp:ListItem><asp:ListItem Value="04">Apr</asp:ListItem><asp:ListItem Value="05">May</asp:ListItem><asp:ListItem Value="06">Jun</asp:ListItem><asp:ListItem Value="07">Jul</asp:ListItem><asp:ListItem Value="08">Aug</asp:ListItem><asp:ListItem Value="09">Sep</asp:ListItem><asp:ListItem Value="10">Oct</asp:ListItem><asp:ListItem Value="11">Nov</asp:ListItem><asp:ListItem Value="12">Dec</asp:ListItem></asp:DropDownList>
                        <asp:DropDownList ID="ddlFromYears" runat="server" /></td></tr>
                    <tr><td>To Date</td><td><asp:DropDownList ID="ddlToDays" runat="server"><asp:ListItem>01</asp:ListItem><asp:ListItem>02</asp:ListItem><asp:ListItem>03</asp:ListItem><asp:ListItem>04</asp:ListItem><asp:ListItem>05</asp:ListItem><asp:ListItem>06</asp:ListItem><asp:ListItem>07</asp:ListItem><asp:ListItem>08</asp:ListItem><asp:ListItem>09</asp:ListItem><asp:ListItem>10</asp:ListItem><asp:ListItem>11</asp:ListItem><asp:ListItem>12</asp:ListItem><asp:ListItem>13</asp:ListItem><asp:ListItem>14</asp:ListItem><asp:ListItem>15</asp:ListItem><asp:ListItem>16</asp:ListItem><asp:ListItem>17</asp:ListItem><asp:ListItem>18</asp:ListItem><asp:ListItem>19</asp:ListItem><asp:ListItem>20</asp:ListItem><asp:ListItem>21</asp:ListItem><asp:ListItem>22</asp:ListItem><asp:ListItem>23</asp:ListItem><asp:ListItem>24</asp:ListItem><asp:ListItem>25</asp:ListItem><asp:ListItem>26</asp:ListItem><asp:ListItem>27</asp:ListItem><asp:ListItem>28</asp:ListItem><asp:ListItem>29</asp:ListItem><asp:ListItem>30</asp:ListItem><asp:ListItem>31</asp:ListItem></asp:DropDownList>
                        <asp:DropDownList ID="ddlToMonths" runat="server"><asp:ListItem Value="01">Jan</asp:ListItem><asp:ListItem Value="02">Feb</asp:ListItem><asp:ListItem Value="03">Mar</asp:ListItem><asp:ListItem Value="04">Apr</asp:ListItem><asp:ListItem Value="05">May</asp:ListItem><asp:ListItem Value="06">Jun</asp:ListItem><asp:ListItem Value="07">Jul</asp:ListItem><asp:ListItem Value="08">Aug</asp:ListItem><asp:ListItem Value="09">Sep</asp:ListItem><asp:ListItem Value="10">Oct</asp:ListItem><asp:ListItem Value="11">Nov</asp:ListItem><asp:ListItem Value="12">Dec</asp:ListItem></asp:DropDownList>
                        <asp:DropDownList ID="ddlToYears" runat="server" /></td></tr>
                    <tr><td>Location</td><td><asp:DropDownList ID="drpLocation" runat="server" /></td></tr>
                    <tr><td>Employee Code(s)</td><td><asp:TextBox ID="txt_Employeecode" runat="server" /> (comma-separated; empty for all)</td></tr>
                    <tr><td>Group By</td><td><asp:DropDownList ID="drpGroupBy" runat="server"><asp:ListItem Value="Department">Department</asp:ListItem><asp:ListItem Value="Designation">Designation</asp:ListItem></asp:DropDownList></td></tr>
                    <tr><td></td><td><asp:Button ID="btnOk" runat="server" Text="Generate Report" />
                        <asp:Label ID="Label1" runat="server" />
                        <asp:Label ID="Lbl_InvalidError" runat="server" ForeColor="Red" />
                        <asp:Label ID="hiddenThreadId" runat="server" style="display:none" /></td></tr>
                    </table>
                </owd:Window>
                <asp:Timer ID="Timer1" runat="server" Interval="200" Enabled="false" />
                <table id="tblReport" runat="server" width="100%">
                    <tr id="trHeader" runat="server"><td><rsweb:ReportViewer ID="ReportViewer1" runat="server" Width="100%" /></td></tr>
                </table>
            </ContentTemplate>
        </asp:UpdatePanel>
    </form>
</body>
</html>
