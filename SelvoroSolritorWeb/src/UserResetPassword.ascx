<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.UserResetPassword" %>
<fieldset>
    <legend>Reset Password</legend>
    Password Answer: <asp:TextBox ID="txtPasswordAnswer" runat="server" />
    <asp:Button ID="btnResetPassword" runat="server" Text="Reset Password" />
</fieldset>
