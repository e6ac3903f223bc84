''' <summary>
''' Queries orders for one year, averages each ship country's days shipped past the required date,
''' and returns the most delayed countries first as concatenated chart set elements.
''' </summary>
Public Class DataGeneration
	Public Shared Function GetAvgShipTimeXML(intYear As Integer, numCountries As Integer, addJSLinks As Boolean, forDataURL As Boolean) As String
		Dim strXML As String = ""
		Using conn = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
			conn.ConnectionString = "Data Source=|DataDirectory|Northwind.db"
			conn.Open()
			Dim cmd = conn.CreateCommand()
			cmd.CommandText = "SELECT ShipCountry, ROUND(AVG(julianday(ShippedDate) - julianday(RequiredDate)), 2) AS Delay FROM Orders WHERE strftime('%Y', OrderDate) = @year GROUP BY ShipCountry ORDER BY Delay DESC"
			Dim param = cmd.CreateParameter()
			param.ParameterName = "@year"
			' strftime yields text, so the year is bound as a string.
			param.Value = intYear.ToString()
			cmd.Parameters.Add(param)
			Dim reader = cmd.ExecuteReader()
			' A negative count never reaches zero, so every row is read; a count of zero returns
			' an empty string.
			While numCountries <> 0 AndAlso reader.Read()
				strXML += "<set label='" & reader(0) & "' value='" & reader(1) & "' />"
				numCountries -= 1
			End While
		End Using
		Return strXML
	End Function
End Class
