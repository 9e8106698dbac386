' Stand-in for the VB6 compatibility library's FileListBox: the files of one folder, by name.
Public Class FileListBox
	Inherits ListBox

	Private m_Path As String = Directory.GetCurrentDirectory()
	Private m_Filling As Boolean
	Public Property Pattern As String = "*.*"
	Public Property Archive As Boolean = True
	Public Property Hidden As Boolean
	Public Property Normal As Boolean = True
	Public Property [ReadOnly] As Boolean = True
	Public Property System As Boolean

	Public Property Path() As String
		Get
			Return m_Path
		End Get
		Set(ByVal Value As String)
			m_Path = IO.Path.GetFullPath(Value)
			Fill()
		End Set
	End Property

	' The designer sets the attribute filters after construction, so the first listing waits for the control.
	Protected Overrides Sub OnCreateControl()
		MyBase.OnCreateControl()
		Fill()
	End Sub

	' Refilling drops the selection without raising SelectedIndexChanged; only the user's choice raises it.
	Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
		If Not m_Filling Then MyBase.OnSelectedIndexChanged(e)
	End Sub

	Private Sub Fill()
		Dim names As New List(Of String)
		For Each f As String In Directory.GetFiles(m_Path, Pattern)
			If Shows(File.GetAttributes(f)) Then names.Add(IO.Path.GetFileName(f))
		Next
		names.Sort(StringComparer.OrdinalIgnoreCase)
		m_Filling = True
		Items.Clear()
		Items.AddRange(names.ToArray())
		m_Filling = False
	End Sub

	' As in VB6: a file shows when each of its attributes is allowed; one with none of them when Normal is set.
	Private Function Shows(ByVal a As FileAttributes) As Boolean
		If (a And FileAttributes.Hidden) <> 0 AndAlso Not Hidden Then Return False
		If (a And FileAttributes.System) <> 0 AndAlso Not System Then Return False
		If (a And FileAttributes.ReadOnly) <> 0 AndAlso Not [ReadOnly] Then Return False
		If (a And FileAttributes.Archive) <> 0 AndAlso Not Archive Then Return False
		Return Normal OrElse (a And (FileAttributes.Archive Or FileAttributes.Hidden Or FileAttributes.System Or FileAttributes.ReadOnly)) <> 0
	End Function
End Class
