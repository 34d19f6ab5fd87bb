<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.ViewUsers" %>
<%@ Register TagPrefix="uc" TagName="DateRangePicker" Src="~/_DateRangePicker.ascx" %>
<fieldset>
    <legend>Users</legend>
    <table>
        <tr><td>Username:</td><td><asp:TextBox ID="txtUsername" runat="server" /></td></tr>
        <tr><td>Email:</td><td><asp:TextBox ID="txtEmail" runat="server" /></td></tr>
        <tr><td>Password Question:</td><td><asp:TextBox ID="txtPasswordQuestion" runat="server" /></td></tr>
        <tr><td>Comment:</td><td><asp:TextBox ID="txtComment" runat="server" /></td></tr>
        <tr><td>Creation Date:</td><td><uc:DateRangePicker ID="rngCreationDate" runat="server" /></td></tr>
        <tr><td>Last Login:</td><td><uc:DateRangePicker ID="rngLastLogin" runat="server" /></td></tr>
        <tr><td>Last Activity:</td><td><uc:DateRangePicker ID="rngLastActivity" runat="server" /></td></tr>
        <tr><td>Last Locked Out:</td><td><uc:DateRangePicker ID="rngLastLockedOut" runat="server" /></td></tr>
        <tr><td>Last Password Change:</td><td><uc:DateRangePicker ID="rngLastPasswordChange" runat="server" /></td></tr>
        <tr><td>Approved:</td><td><asp:DropDownList ID="drpIsApproved" runat="server"><asp:ListItem Value="2" Text="Any" /><asp:ListItem Value="-1" Text="Yes" /><asp:ListItem Value="0" Text="No" /></asp:DropDownList></td></tr>
        <tr><td>Online:</td><td><asp:DropDownList ID="drpIsOnline" runat="server"><asp:ListItem Value="2" Text="Any" /><asp:ListItem Value="-1" Text="Yes" /><asp:ListItem Value="0" Text="No" /></asp:DropDownList></td></tr>
        <tr><td>Locked Out:</td><td><asp:DropDownList ID="drpIsLockedOut" runat="server"><asp:ListItem Value="2" Text="Any" /><asp:ListItem Value="-1" Text="Yes" /><asp:ListItem Value="0" Text="No" /></asp:DropDownList></td></tr>
    </table>
    <asp:CheckBox ID="chkActivateRoles" runat="server" Text="Filter by roles" AutoPostBack="true" />
    <asp:Panel ID="pnlRoles" runat="server" Visible="false">
        <asp:Repeater ID="rptRoles" runat="server">
            <ItemTemplate><asp:CheckBox ID="chkRole" runat="server" /><asp:Label ID="lblRoleName" runat="server" Text='<%# Container.DataItem %>' /><br /></ItemTemplate>
        </asp:Repeater>
        <asp:CheckBox ID="chkUsersWithoutRoles" runat="server" Text="Users without roles" />
    </asp:Panel>
    <asp:Button ID="btnSearch" runat="server" Text="Search" />
    <asp:Repeater ID="rptUsers" runat="server">
        <HeaderTemplate><table><tr><th>Username</th><th>Email</th><th></th></tr></HeaderTemplate>
        <ItemTemplate>
            <tr>
                <td><a href='User.aspx?username=<%# Server.UrlEncode(Eval("UserName")) %>'><%# Server.HtmlEncode(Eval("UserName")) %></a></td>
                <td><%# Server.HtmlEncode(Eval("Email")) %></td>
                <td><asp:ImageButton ID="btnDelete" runat="server" AlternateText="Delete" CommandArgument='<%# Eval("UserName") %>' OnClick="btnDelete_Click" /></td>
            </tr>
        </ItemTemplate>
        <FooterTemplate></table></FooterTemplate>
    </asp:Repeater>
</fieldset>
