''' <summary>
''' Requests the shipping-delay chart page from a locally running server and checks its generated
''' markup.
''' </summary>
Public Class PageTests
	Private Shared Function GetPage(query As String) As String
		Return New HttpClient().GetStringAsync("http://localhost/Chart_ShippingDelay.aspx" & query).Result
	End Function

	<Fact>
	Public Sub YearGivesItsSetsInOrder()
		' Germany precedes France because sets follow descending delay.
		Assert.Contains("<set label='Germany' value='6' /><set label='France' value='2' /></chart>", GetPage("?Year=1997"))
	End Sub

	<Fact>
	Public Sub EmptyOrBadYearIs1996()
		Assert.Contains("caption='1996 - Average delay", GetPage("?Year="))
		Assert.Contains("caption='1996 - Average delay", GetPage("?Year=abc"))
	End Sub

	<Fact>
	Public Sub CityDetailsIsRegisteredWithJS()
		' The final two arguments are debug mode off and JavaScript registration on.
		Assert.Contains("'CityDetails', '750', '250', '0', '1')", GetPage(""))
	End Sub
End Class
