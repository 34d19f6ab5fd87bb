<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.ViewUserDetail" %>
<%@ Register TagPrefix="uc" TagName="DatePicker" Src="~/_DatePicker.ascx" %>
<fieldset>
    <legend>User Detail</legend>
    <table>
        <tr><td>Username:</td><td><asp:TextBox ID="txtUsername" runat="server" ReadOnly="true" /></td></tr>
        <tr><td>Password Question:</td><td><asp:TextBox ID="txtPasswordQuestion" runat="server" ReadOnly="true" /></td></tr>
        <tr><td>Email:</td><td><asp:TextBox ID="txtEmail" runat="server" /></td></tr>
        <tr><td>Comment:</td><td><asp:TextBox ID="txtComment" runat="server" /></td></tr>
        <tr><td></td><td><asp:CheckBox ID="chkIsApproved" runat="server" Text="Approved" /></td></tr>
        <tr><td></td><td><asp:CheckBox ID="chkIsLockedOut" runat="server" Text="Locked Out" Enabled="false" /></td></tr>
        <tr><td></td><td><asp:CheckBox ID="chkIsOnline" runat="server" Text="Online" Enabled="false" /></td></tr>
        <tr><td>Creation Date:</td><td><uc:DatePicker ID="dateCreation" runat="server" /></td></tr>
        <tr><td>Last Activity:</td><td><uc:DatePicker ID="dateLastActivity" runat="server" /></td></tr>
        <tr><td>Last Locked Out:</td><td><uc:DatePicker ID="dateLastLockOut" runat="server" /></td></tr>
        <tr><td>Last Login:</td><td><uc:DatePicker ID="dateLastLogin" runat="server" /></td></tr>
        <tr><td>Last Password Change:</td><td><uc:DatePicker ID="dateLastPasswordChange" runat="server" /></td></tr>
    </table>
    <asp:Repeater ID="rptRoles" runat="server">
        <ItemTemplate><asp:CheckBox ID="chkIsInRole" runat="server" Text='<%# Container.DataItem %>' Checked='<%# IsUserInRole(Container.DataItem) %>' /><br /></ItemTemplate>
    </asp:Repeater>
    <asp:Button ID="btnUpdateUser" runat="server" Text="Save" />
</fieldset>
