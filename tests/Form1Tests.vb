' Each job of Form1, as the program joins it, on a folder of files that the test makes.
Public Class Form1Tests
	Implements IDisposable

	''' <summary>
	''' Each test gets its own randomly named folder under the temp directory, and Dispose deletes
	''' it with all its contents.
	''' </summary>
	Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Private ReadOnly clip As String = Path.Combine(root, "my_holiday_clip")
	Private form As Form1

	Public Sub New()
		Directory.CreateDirectory(clip)
		File.WriteAllText(Path.Combine(clip, "vts_01_1.vob"), "1")
		File.WriteAllText(Path.Combine(clip, "vts_01_2.vob"), "2")
		' The current directory must be set before the form is built, because DirListBox fills
		' from it in its constructor and FileListBox starts its path there.
		Environment.CurrentDirectory = clip
		form = New Form1()
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		' Moves the current directory out of root before the tree is deleted.
		Environment.CurrentDirectory = Path.GetTempPath()
		Directory.Delete(root, True)
	End Sub

	''' <summary>
	''' File names are sorted so the asserts can compare against fixed arrays.
	''' </summary>
	Private Function Files() As String()
		Return Directory.GetFiles(clip).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
	End Function

	<Fact> Public Sub StartOpensTheWindowOnTheCurrentDirectory()
		Assert.Equal({"dvs", "", "Tout renommer", "Quitter"}, {form.Command4.Text, form.Command3.Text, form.Command2.Text, form.Command1.Text})
		Assert.Equal("/", form.Drive1.Drive)
		Assert.Equal(clip, form.Dir1.Path)
		Assert.Equal({"/", "my_holiday_clip"}, {form.Dir1.Items(0).ToString().Trim(), form.Dir1.Items(form.Dir1.Items.Count - 1).ToString().Trim()})
		Assert.Equal({"vts_01_1.vob", "vts_01_2.vob"}, form.File1.Items.Cast(Of String)())
	End Sub

	<Fact> Public Sub OpeningAFolderPutsItsNameOnTheCaptionButton()
		' Setting Path to the folder it already shows exits without raising Change, so the test
		' opens root first and then comes back to clip.
		form.Dir1.Path = root
		form.Dir1.Path = clip
		Assert.Equal("My Holiday Clip", form.Command3.Text)
		Assert.Equal(clip, form.File1.Path)
	End Sub

	<Fact> Public Sub ClickingAFileRenamesItToTheCaption()
		form.Dir1.Path = root
		form.Dir1.Path = clip
		' Setting SelectedIndex raises SelectedIndexChanged, which FileListBox passes on outside a
		' refill.
		form.File1.SelectedIndex = 0
		Assert.Equal({"My Holiday Clip.mpg", "vts_01_2.vob"}, Files())
	End Sub

	<Fact> Public Sub CaptionButtonRenamesTheSelectedFile()
		' Creating the target first makes the rename on selection fail.
		File.WriteAllText(Path.Combine(clip, "My Holiday Clip.mpg"), "taken")
		form.Dir1.Path = root
		form.Dir1.Path = clip
		' With no file selected, the button renames nothing.
		form.Command3.PerformClick()
		' The list is sorted ignoring case, so index 1 is vts_01_1.vob, after My Holiday Clip.mpg.
		form.File1.SelectedIndex = 1
		' The click's own rename fails, since its target exists.
		Assert.Equal({"My Holiday Clip.mpg", "vts_01_1.vob", "vts_01_2.vob"}, Files())
		Assert.Equal("taken", File.ReadAllText(Path.Combine(clip, "My Holiday Clip.mpg")))
		form.Command3.PerformClick()
		Assert.Equal({"My Holiday Clip", "My Holiday Clip.mpg", "vts_01_2.vob"}, Files())
		Assert.Equal("1", File.ReadAllText(Path.Combine(clip, "My Holiday Clip")))
	End Sub

	<Fact> Public Sub ToutRenommerRenamesEveryListedFile()
		File.WriteAllText(Path.Combine(clip, "the_END_clip.VOB"), "3")
		' Setting Path refills the list, so it includes the file written after the form opened.
		form.File1.Path = clip
		form.Command2.PerformClick()
		' Underscores become spaces, then proper case as StrConv computes it.
		Assert.Equal({"the END clip.VOB", "vts 01 1.vob", "vts 01 2.vob"}.Select(Function(f) StrConv(f, VbStrConv.ProperCase)), Files())
	End Sub

	<Fact> Public Sub DvsFindsTheSaveDoneDialogAndReadsItsText()
		' FindWindow is private and Shared, so it is reached by reflection; the first call
		' returning 0 shows that no such dialog is already open.
		Dim findWindow = GetType(Form1).GetMethod("FindWindow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
		Assert.Equal(0, findWindow.Invoke(Nothing, {vbNullString, "Sauvegarde Terminée"}))
		Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DVDShrink.exe")
		' SaveDoneDialog.Main joins its arguments with spaces, so the label gets back the message
		' exactly as written here.
		Using dialog As Process = Process.Start("mono", """" & exe & """ Sauvegarde terminée : 4,3 Go en 00:12:34")
			Try
				Dim hwnd As Integer
				' Polls up to 100 times, 100 ms apart, about 10 seconds.
				For i As Integer = 1 To 100
					hwnd = findWindow.Invoke(Nothing, {vbNullString, "Sauvegarde Terminée"})
					If hwnd <> 0 Then Exit For
					Threading.Thread.Sleep(100)
				Next
				Assert.NotEqual(0, hwnd)
				Dim args As Object() = {hwnd, 0S, New String(Chr(0), 255), 255S}
				GetType(Form1).GetMethod("GetDlgItemText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, args)
				' Only the text before the first NUL of the 255-character buffer is compared.
				Assert.Equal("Sauvegarde terminée : 4,3 Go en 00:12:34", Left(args(2), InStr(args(2), Chr(0)) - 1))
			Finally
				' The dialog process is killed even when an assert fails.
				dialog.Kill()
			End Try
		End Using
	End Sub
End Class
