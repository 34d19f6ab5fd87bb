<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/DefaultMaster.Master" Inherits="Selvoro.Solritor.Web.BasePage" Title="Security" %>
<%@ Register TagPrefix="uc" TagName="Providers" Src="~/Providers.ascx" %>
<%@ Register TagPrefix="uc" TagName="OverviewUsers" Src="~/OverviewUsers.ascx" %>
<%@ Register TagPrefix="uc" TagName="OverviewRoles" Src="~/OverviewRoles.ascx" %>
<%@ Register TagPrefix="uc" TagName="CreateRole" Src="~/CreateRole.ascx" %>
<%@ Register TagPrefix="uc" TagName="ViewRoles" Src="~/ViewRoles.ascx" %>
<%@ Register TagPrefix="uc" TagName="ViewRoleMembers" Src="~/ViewRoleMembers.ascx" %>
<%@ Register TagPrefix="uc" TagName="CreateUser" Src="~/CreateUser.ascx" %>
<%@ Register TagPrefix="uc" TagName="ViewUsers" Src="~/ViewUsers.ascx" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <uc:Providers ID="Providers1" runat="server" />
    <uc:OverviewUsers ID="OverviewUsers1" runat="server" />
    <uc:OverviewRoles ID="OverviewRoles1" runat="server" />
    <uc:CreateRole ID="CreateRole1" runat="server" />
    <uc:ViewRoles ID="ViewRoles1" runat="server" />
    <uc:ViewRoleMembers ID="ViewRoleMembers1" runat="server" />
    <uc:CreateUser ID="CreateUser1" runat="server" />
    <uc:ViewUsers ID="ViewUsers1" runat="server" />
</asp:Content>
