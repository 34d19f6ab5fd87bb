<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.CreateRole" %>
<fieldset>
    <legend>Create Role</legend>
    Role name: <asp:TextBox ID="txtRoleName" runat="server" />
    <asp:Button ID="btnCreateRole" runat="server" Text="Create Role" OnClick="btnCreateRole_Click" />
</fieldset>
