<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.ViewRoles" %>
<fieldset>
    <legend>Roles</legend>
    <asp:Repeater ID="rptRoles" runat="server">
        <HeaderTemplate><table><tr><th>Role</th><th>Users</th><th></th></tr></HeaderTemplate>
        <ItemTemplate>
            <tr>
                <td><%# Container.DataItem %></td>
                <td><%# GetUsersCount(Container.DataItem) %></td>
                <td><asp:ImageButton ID="btnDelete" runat="server" AlternateText="Delete" CommandArgument='<%# Container.DataItem %>' OnClick="btnDelete_Click" /></td>
            </tr>
        </ItemTemplate>
        <FooterTemplate></table></FooterTemplate>
    </asp:Repeater>
</fieldset>
