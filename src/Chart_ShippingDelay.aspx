<%@ Page AutoEventWireup="false" Inherits="InfoSoftGlobal.InfoSoftGlobal.BluePrintApp.FC_ASP.Chart_ShippingDelay" %>
<script src="FusionCharts/FusionCharts.js"></script>
<%=GetDelayChartHtml()%>
<%=GetDelayByCountryChartHtml()%>
