<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.OverviewRoles" %>
<fieldset>
    <legend>Role Manager Settings</legend>
    <asp:Label ID="ApplicationName" runat="server" /><br />
    <asp:Label ID="CacheRolesInCookie" runat="server" /><br />
    <asp:Label ID="CookieName" runat="server" /><br />
    <asp:Label ID="CookiePath" runat="server" /><br />
    <asp:Label ID="CookieProtectionValue" runat="server" /><br />
    <asp:Label ID="CookieRequireSSL" runat="server" /><br />
    <asp:Label ID="CookieSlidingExpiration" runat="server" /><br />
    <asp:Label ID="CookieTimeout" runat="server" /><br />
    <asp:Label ID="CreatePersistentCookie" runat="server" /><br />
    <asp:Label ID="Domain" runat="server" /><br />
    <asp:Label ID="Enabled" runat="server" /><br />
    <asp:Label ID="MaxCachedResults" runat="server" /><br />
    <asp:Label ID="Description" runat="server" />
</fieldset>
