<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.OverviewUsers" %>
<fieldset>
    <legend>Membership Settings</legend>
    <asp:Label ID="ApplicationName" runat="server" /><br />
    <asp:Label ID="EnablePasswordReset" runat="server" /><br />
    <asp:Label ID="EnablePasswordRetrieval" runat="server" /><br />
    <asp:Label ID="HashAlgorithmType" runat="server" /><br />
    <asp:Label ID="MaxInvalidPasswordAttempts" runat="server" /><br />
    <asp:Label ID="MinRequiredNonAlphanumericCharacters" runat="server" /><br />
    <asp:Label ID="MinRequiredPasswordLength" runat="server" /><br />
    <asp:Label ID="PasswordAttemptWindow" runat="server" /><br />
    <asp:Label ID="PasswordStrengthRegularExpression" runat="server" /><br />
    <asp:Label ID="RequiresQuestionAndAnswer" runat="server" /><br />
    <asp:Label ID="UserIsOnlineTimeWindow" runat="server" /><br />
    <asp:Label ID="RequiresUniqueEmail" runat="server" /><br />
    <asp:Label ID="PasswordFormat" runat="server" /><br />
    <asp:Label ID="Description" runat="server" />
</fieldset>
