' Stand-in for the chart maker's helper: writes the HTML that embeds a chart.
Public Class FusionCharts
	Public Shared Function RenderChart(chartSWF As String, strURL As String, strXML As String, chartId As String, chartWidth As String, chartHeight As String, debugMode As Boolean, registerWithJS As Boolean) As String
		Return "<div id='" & chartId & "Div'></div><script>var " & chartId & " = new FusionCharts('" & chartSWF & "', '" & chartId & "', '" & chartWidth & "', '" & chartHeight & "', '" & If(debugMode, 1, 0) & "', '" & If(registerWithJS, 1, 0) & "');" & chartId & ".setDataXML(""" & strXML & """);" & chartId & ".render('" & chartId & "Div');</script>"
	End Function
End Class
