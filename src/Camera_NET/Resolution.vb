' Holds a width and height pair that orders by width first and then by height, and counts as equal
' only when both dimensions match.
Namespace Camera_NET
Public Class Resolution
	Implements IComparable(Of Resolution), IEquatable(Of Resolution)

	Public Property Width As Integer
	Public Property Height As Integer

	Public Sub New(width As Integer, height As Integer)
		Me.Width = width
		Me.Height = height
	End Sub

	''' <summary>
	''' Width decides the order unless the widths are equal: 1280x720 against 640x480 returns 1, and
	''' 640x480 against 1280x720 returns -1.
	''' </summary>
	Public Function CompareTo(y As Resolution) As Integer Implements IComparable(Of Resolution).CompareTo
		Dim x As Resolution = Me
		If x Is Nothing Then
			If y Is Nothing Then
				Return 0
			Else
				Return -1
			End If
		Else
			If y Is Nothing Then
				Return 1
			End If

			If x.Width > y.Width Then
				Return 1
			End If
			If x.Width < y.Width Then
				Return -1
			End If

			' Equal widths fall through to height, so 1280x720 against 1280x1024 gives -1.
			Return x.Height.CompareTo(y.Height)
		End If
	End Function

	Public Overrides Function ToString() As String

		Return Width.ToString() & "x" & Height.ToString()
	End Function
	''' <summary>
	''' Width and Height can be set, so the copy lets one instance change without affecting the
	''' other.
	''' </summary>
	Public Function Clone() As Resolution
		Return New Resolution(Width, Height)
	End Function

	Public Overloads Function Equals(other As Resolution) As Boolean Implements IEquatable(Of Resolution).Equals
		If other Is Nothing Then
			Return False
		End If

		If Height <> other.Height OrElse Width <> other.Width Then
			Return False
		End If

		Return True
	End Function

End Class

End Namespace
