''' <summary>
''' Supplies fixed setting strings; each function ignores all state and always returns the same
''' constant.
''' </summary>
Public Module Functions
	Public Function GetPalette() As String
		Return "2"
	End Function

	Public Function GetAnimationState() As String
		Return "1"
	End Function

	Public Function getCaptionFontColor() As String
		Return "666666"
	End Function
End Module
