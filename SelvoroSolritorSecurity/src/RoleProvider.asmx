<%@ WebService Language="VB" CodeBehind="MembershipRole.asmx.vb" Class="Selvoro.Solritor.Security.RoleProvider" %>
