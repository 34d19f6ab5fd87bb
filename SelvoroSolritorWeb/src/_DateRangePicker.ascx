<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.DateRangePicker" %>
<%@ Register TagPrefix="uc" TagName="DatePicker" Src="~/_DatePicker.ascx" %>
From <uc:DatePicker ID="txtFrom" runat="server" /> To <uc:DatePicker ID="txtTo" runat="server" />
