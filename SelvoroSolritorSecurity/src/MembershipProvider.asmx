<%@ WebService Language="VB" CodeBehind="MembershipProvider.asmx.vb" Class="Selvoro.Solritor.Security.MembershipProvider" %>
