' Stand-in for the VB6 compatibility library's DirListBox: the folders from the root down to the open one, then its subfolders.
Public Class DirListBox
	Inherits ListBox

	Public Event Change As EventHandler
	Private m_Path As String
	Private ReadOnly m_Folders As New List(Of String)

	Public Sub New()
		Fill(Directory.GetCurrentDirectory())
	End Sub

	Public Property Path() As String
		Get
			Return m_Path
		End Get
		Set(ByVal Value As String)
			Value = IO.Path.GetFullPath(Value)
			If Value = m_Path Then Exit Property
			Fill(Value)
			RaiseEvent Change(Me, EventArgs.Empty)
		End Set
	End Property

	' A double-click on an entry opens that folder.
	Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
		MyBase.OnDoubleClick(e)
		If SelectedIndex >= 0 Then Path = m_Folders(SelectedIndex)
	End Sub

	Private Sub Fill(ByVal folder As String)
		m_Path = folder
		m_Folders.Clear()
		Dim d As DirectoryInfo = New DirectoryInfo(folder)
		Do While d IsNot Nothing
			m_Folders.Insert(0, d.FullName)
			d = d.Parent
		Loop
		Dim depth As Integer = m_Folders.Count
		Dim subfolders As String() = Directory.GetDirectories(folder)
		Array.Sort(subfolders, StringComparer.OrdinalIgnoreCase)
		m_Folders.AddRange(subfolders)
		Items.Clear()
		For i As Integer = 0 To m_Folders.Count - 1
			Dim name As String = IO.Path.GetFileName(m_Folders(i))
			If name = "" Then name = m_Folders(i)
			Items.Add(New String(" "c, 2 * Math.Min(i, depth)) & name)
		Next
	End Sub
End Class
