<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.CreateUser" %>
<fieldset>
    <legend>Create User</legend>
    <table>
        <tr><td>Username:</td><td><asp:TextBox ID="txtUsername" runat="server" /></td></tr>
        <tr><td>Password:</td><td><asp:TextBox ID="txtPassword" runat="server" TextMode="Password" /></td></tr>
        <tr><td>Confirm Password:</td><td><asp:TextBox ID="txtPassword1" runat="server" TextMode="Password" /></td></tr>
        <tr><td>Email:</td><td><asp:TextBox ID="txtEmail" runat="server" /></td></tr>
        <tr><td>Security Question:</td><td><asp:TextBox ID="txtSecQuestion" runat="server" /></td></tr>
        <tr><td>Security Answer:</td><td><asp:TextBox ID="txtSecAnswer" runat="server" /></td></tr>
        <tr><td></td><td><asp:CheckBox ID="chkApproved" runat="server" Text="Approved" /></td></tr>
    </table>
    <asp:Button ID="btnCreateUser" runat="server" Text="Create User" />
    <asp:Repeater ID="rptRoles" runat="server">
        <ItemTemplate><asp:CheckBox ID="chkRole" runat="server" Text='<%# Container.DataItem %>' /><br /></ItemTemplate>
    </asp:Repeater>
    <asp:Button ID="btnAddRoles" runat="server" Text="Assign Roles" />
</fieldset>
