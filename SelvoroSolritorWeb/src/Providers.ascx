<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.Providers" %>
<fieldset>
    <legend>Providers</legend>
    Membership: <asp:DropDownList ID="drpMembershipProviders" runat="server" AutoPostBack="true" />
    Roles: <asp:DropDownList ID="drpRoleProviders" runat="server" AutoPostBack="true" />
</fieldset>
