<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.UserChangePassword" %>
<fieldset>
    <legend>Change Password</legend>
    <table>
        <tr><td>Old Password:</td><td><asp:TextBox ID="txtOldPassword" runat="server" TextMode="Password" /></td></tr>
        <tr><td>New Password:</td><td><asp:TextBox ID="txtNewPassword" runat="server" TextMode="Password" /></td></tr>
        <tr><td>Confirm New Password:</td><td><asp:TextBox ID="txtNewPassword1" runat="server" TextMode="Password" /></td></tr>
    </table>
    <asp:Button ID="btnChangePassword" runat="server" Text="Change Password" />
</fieldset>
