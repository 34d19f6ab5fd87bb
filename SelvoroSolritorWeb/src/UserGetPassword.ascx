<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.UserGetPassword" %>
<fieldset>
    <legend>Get Password</legend>
    Password Answer: <asp:TextBox ID="txtPasswordAnswer" runat="server" />
    <asp:Button ID="btnGetPassword" runat="server" Text="Get Password" />
</fieldset>
