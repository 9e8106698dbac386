' Stand-in for the VB6 compatibility library's FixedLengthString: a string of a set length.
Public Class FixedLengthString
	Public Value As String

	Public Sub New(ByVal MaxChars As Integer)
		Value = New String(" "c, MaxChars)
	End Sub
End Class
