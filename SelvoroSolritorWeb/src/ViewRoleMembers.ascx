<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.ViewRoleMembers" %>
<fieldset>
    <legend>Role Members</legend>
    Role: <asp:DropDownList ID="drpRoles" runat="server" />
    <asp:Button ID="btnSearch" runat="server" Text="Show Members" />
    <asp:Repeater ID="rptUsers" runat="server">
        <HeaderTemplate><ul></HeaderTemplate>
        <ItemTemplate><li><%# Container.DataItem %></li></ItemTemplate>
        <FooterTemplate></ul></FooterTemplate>
    </asp:Repeater>
</fieldset>
