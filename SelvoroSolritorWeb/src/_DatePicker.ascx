<%@ Control Language="VB" AutoEventWireup="false" Inherits="Selvoro.Solritor.Web.DatePicker" %>
<%@ Register TagPrefix="ajax" Namespace="AjaxControlToolkit" Assembly="AjaxControlToolkit" %>
<asp:TextBox ID="txtDate" runat="server" />
<asp:ImageButton ID="imgCalendar" runat="server" ImageUrl="~/Images/calendar.gif" AlternateText="Calendar" OnClientClick="return false;" />
<ajax:CalendarExtender ID="calendarButtonExtender" runat="server" TargetControlID="txtDate" PopupButtonID="imgCalendar" />
