' Collects resolutions with no repeats, using the IEquatable equality of Resolution to spot a
' match.
Namespace Camera_NET
Public Class ResolutionList
	Inherits List(Of Resolution)
	Public Function AddIfNew(item As Resolution) As Boolean

		If Contains(item) Then
			Return False
		End If
		Add(item)
		Return True

	End Function
End Class
End Namespace
