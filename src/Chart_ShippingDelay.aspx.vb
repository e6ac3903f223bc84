Imports System
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls


Public Class Chart_ShippingDelay
	Inherits Page

	''' <summary>
	''' Holds the requested chart year; Page_Load sets it to a digit string or "1996", and both
	''' chart builders read it.
	''' </summary>
	Public year As String

	Private Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
		' The year to be shown has to be passed in the Request Querystring
		year = Request.QueryString("Year")
		' Comparing a String to Nothing is true for both null and "", so a missing, empty or
		' non-integer value such as "abc" falls back to 1996.
		If year = Nothing OrElse year.Length = 0 OrElse Not Integer.TryParse(year, Nothing) Then
			year = "1996"
		End If
	End Sub

	#Region "ProcessDataForCharts"
	''' <summary>
	''' Returns the actual HTML for embedding the chart that displays shipping delays by country.
	''' </summary>
	Public Function GetDelayChartHtml() As String
		Dim strXML As String = "<chart caption='" & year & " - Average delay in Shipping Time (from the Required Time)' subCaption='By Country' yAxisName='Delay (in days)' xAxisName='Country' palette='" + Functions.GetPalette() + "' animation='" + Functions.GetAnimationState() + "' showValues='0' formatNumberScale='1' numberSuffix=' days' labelDisplay='ROTATE' numDivLines='5' slantLabels='1'>"

		strXML += "<styles><definition><style type='font' name='CaptionFont' size='15' color='" & Functions.getCaptionFontColor & "' /><style type='font' name='SubCaptionFont' bold='0' /></definition><application><apply toObject='caption' styles='CaptionFont' /><apply toObject='SubCaption' styles='SubCaptionFont' /></application></styles>"

		' Integer.Parse relies on Page_Load having already validated year, so this must be called
		' after Load.
		strXML += DataGeneration.GetAvgShipTimeXML(Integer.Parse(year), -1, True, False)

		strXML += "</chart>"
		' "ByCountry" is the id of this chart on the page.
		Return FusionCharts.RenderChart("FusionCharts/Column3D.swf", "", strXML, "ByCountry", "850", "300", False, False)
	End Function

	Public Function GetDelayByCountryChartHtml() As String
		' Renders an empty "CityDetails" chart whose no-data text asks the user to click a
		' country.
		Return FusionCharts.RenderChart("FusionCharts/Column3D.swf?ChartNoDataText=Please click a country above.", "", "<chart></chart>", "CityDetails", "750", "250", False, True)
	End Function
	#End Region

	''' <summary>
	''' Wires Page_Load to the Load event.
	''' </summary>
	Protected Overrides Sub OnInit(ByVal e As EventArgs)
		InitializeComponent()
		MyBase.OnInit(e)
	End Sub

	Private Sub InitializeComponent()
		AddHandler Me.Load, AddressOf Page_Load
	End Sub
End Class
