<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.Overview" %>
<fieldset>
    <legend>Overview</legend>
    <asp:Label ID="RolesCount" runat="server" /><br />
    <asp:Label ID="UsersCount" runat="server" /><br />
    <asp:Label ID="OnlineUsersCount" runat="server" />
</fieldset>
