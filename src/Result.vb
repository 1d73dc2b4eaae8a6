''' <summary>
''' Bundles a decimal rate, two time strings and an integer difference as one value.
''' </summary>
Public Structure Result
	Public Rate As Decimal
	Public ComputeTimes, UseTime As String
	Public Difference As Integer
End Structure
