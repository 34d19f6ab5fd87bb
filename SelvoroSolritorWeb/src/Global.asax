<%@ Application Language="VB" Inherits="Selvoro.Solritor.Web.Global_asax" %>
