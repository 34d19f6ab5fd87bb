<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/DefaultMaster.Master" Inherits="Selvoro.Solritor.Web.BasePage" Title="Security - User" %>
<%@ Register TagPrefix="uc" TagName="ViewUserDetail" Src="~/ViewUserDetail.ascx" %>
<%@ Register TagPrefix="uc" TagName="UserChangePassword" Src="~/UserChangePassword.ascx" %>
<%@ Register TagPrefix="uc" TagName="UserChangePasswordQuestion" Src="~/UserChangePasswordQuestion.ascx" %>
<%@ Register TagPrefix="uc" TagName="UserGetPassword" Src="~/UserGetPassword.ascx" %>
<%@ Register TagPrefix="uc" TagName="UserResetPassword" Src="~/UserResetPassword.ascx" %>
<asp:Content ContentPlaceHolderID="MainContent" runat="server">
    <uc:ViewUserDetail ID="ViewUserDetail1" runat="server" />
    <uc:UserChangePassword ID="UserChangePassword1" runat="server" />
    <uc:UserChangePasswordQuestion ID="UserChangePasswordQuestion1" runat="server" />
    <uc:UserGetPassword ID="UserGetPassword1" runat="server" />
    <uc:UserResetPassword ID="UserResetPassword1" runat="server" />
</asp:Content>
