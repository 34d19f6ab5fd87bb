<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.UserChangePasswordQuestion" %>
<fieldset>
    <legend>Change Password Question and Answer</legend>
    <table>
        <tr><td>Password:</td><td><asp:TextBox ID="txtCurrentPassword" runat="server" TextMode="Password" /></td></tr>
        <tr><td>New Question:</td><td><asp:TextBox ID="txtPasswordQuestion" runat="server" /></td></tr>
        <tr><td>New Answer:</td><td><asp:TextBox ID="txtPasswordAnswer" runat="server" /></td></tr>
    </table>
    <asp:Button ID="btnChangePasswordQuestion" runat="server" Text="Change Question and Answer" />
</fieldset>
