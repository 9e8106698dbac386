' Stand-in for the VB6 compatibility library's DriveListBox: the machine's drives, the current directory's chosen.
Public Class DriveListBox
	Inherits ComboBox

	Public Sub New()
		DropDownStyle = ComboBoxStyle.DropDownList
		Items.AddRange(Directory.GetLogicalDrives())
		SelectedItem = IO.Path.GetPathRoot(Directory.GetCurrentDirectory())
	End Sub

	Public ReadOnly Property Drive() As String
		Get
			Return CStr(SelectedItem)
		End Get
	End Property
End Class
