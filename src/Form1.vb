' A Windows form that renames files in a chosen folder by swapping underscores for spaces and
' proper-casing the result, calling kernel32 MoveFile with source and destination in the same
' folder. Picking a drive sets the folder list, and a folder change updates the file list and puts
' the folder's title into Command3's caption, which the rename handlers reuse as the new base
' name. Picking a file in File1 renames it at once. A further button looks up a top-level window
' by its caption and shows the text read from one of its dialog items.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class Form1
	Inherits System.Windows.Forms.Form
	Private Shared m_vb6FormDefInstance As Form1
	Private Shared m_InitializingDefInstance As Boolean

	<STAThread()> Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1())
	End Sub

	''' <summary>
	''' For the start-up form, the first instance created becomes the default instance. When
	''' DefInstance is building the instance, the flag makes that new form register itself.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As Form1
		Get
			' Creates a new form lazily when none exists or the last one was disposed. The flag is
			' set only around the constructor call so that New stores the instance.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form1()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form1)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Declare Function MoveFile Lib "kernel32"  Alias "MoveFileA"(ByVal lpExistingFileName As String, ByVal lpNewFileName As String) As Integer
	Private Declare Function GetFileTitle Lib "comdlg32.dll"  Alias "GetFileTitleA"(ByVal lpszFile As String, ByVal lpszTitle As String, ByVal cbBuf As Short) As Short
	'Code below enables you to activate and send data to any Windows
	'application. This includes dialogs as well as main form
	
	Private Declare Function FindWindow Lib "user32"  Alias "FindWindowA"(<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Private Declare Function PostMessage Lib "user32"  Alias "PostMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
	Private Declare Function GetClassName Lib "user32"  Alias "GetClassNameA"(ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
	Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
	Private Declare Function GetWindowText Lib "user32"  Alias "GetWindowTextA"(ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
	Private Declare Function SetWindowText Lib "user32"  Alias "SetWindowTextA"(ByVal hwnd As Integer, ByVal lpString As String) As Integer
	Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
	Private Declare Function GetWindow Lib "user32" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
	Private Declare Function GetDlgItemText Lib "user32"  Alias "GetDlgItemTextA"(ByVal hDlg As Integer, ByVal nIDDlgItem As Short, ByVal lpString As String, ByVal nMaxCount As Short) As Integer
	
	Dim bWnd As Integer
	Dim tWnd As Integer
	Dim sSave As New VB6.FixedLengthString(250)
	Const dvds As String = "C:\Program Files (x86)\DVD Shrink\DVD Shrink 3.2.exe"
	
	
	Const SW_SHOWNORMAL As Short = 1
	
	Const WM_CLOSE As Short = &H10s
	Const gcClassnameMSIExplorer As String = "IEFrame"
	Const gcClassnameMSVBasic As String = "wndclass_desked_gsk"
	Const gcClassnameNotePad As String = "Notepad"
	Const gcClassnameMyVBApp As String = "ThunderForm"
	
	
	Private Declare Function GetSaveFolder Lib "DVDShrink.dll" () As String
	Private Declare Function GetSaveSize Lib "DVDShrink.dll" () As String
	Private Declare Function GetSaveTime Lib "DVDShrink.dll" () As String
	''' <summary>
	''' End stops the whole application at once rather than just closing this form.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		End
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim x As Object
		Dim nombre As String
		Dim desti, Fuente As String
		' Renames every file listed in File1, not just the selected one. The source keeps the
		' listed name and only the destination is rewritten.
		For x = 0 To File1.Items.Count - 1
			nombre = File1.Items(x)
			nombre = Replace(nombre, "_", " ")
			
			Fuente = File1.Path & "\" & File1.Items(x)
			' In proper case, "my_holiday_clip" becomes "my holiday clip", then "My
			' Holiday Clip".
			desti = File1.Path & "\" & StrConv(nombre, VbStrConv.ProperCase)
			
			MoveFile(Fuente, desti)
		Next 
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		
		Dim nombre As String
		Dim desti, Fuente As String
		' The target name comes from the button's caption, which Dir1_Change fills with the folder
		' title, not from the selected file's name.
		nombre = Command3.Text
		nombre = Replace(nombre, "_", " ")
		nombre = Replace(nombre, ".vob", ".mpg")
		
		' Does nothing when no file is selected.
		If File1.SelectedIndex < 0 Then Exit Sub
		Fuente = File1.Path & "\" & File1.Items(File1.SelectedIndex)
		desti = File1.Path & "\" & StrConv(nombre, VbStrConv.ProperCase)
		
		MoveFile(Fuente, desti)
	End Sub
	
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim ra1 As String
		Dim nIDDlgItem As Object
		
		Dim Retwnd, ret As Integer
		' Passing a null class name makes FindWindow match on the window caption alone.
		Retwnd = FindWindow(vbNullString, "Sauvegarde Terminée")
		If Retwnd = 0 Then
			MsgBox("Sauvegarde DVD Shrink non active ou fermée")
			Exit Sub
		End If
		ret = ShowWindow(Retwnd, SW_SHOWNORMAL)
		
		
		' Fills a 255-character buffer with nulls for the API to write into, then keeps only the
		' text before the first null.
		ra1 = New String(Chr(0), 255)
		ret = GetDlgItemText(Retwnd, nIDDlgItem, ra1, Len(ra1))
		MsgBox(Microsoft.VisualBasic.Left(ra1, InStr(1, ra1, Chr(0)) - 1))
		
	End Sub
	
	Private Sub Dir1_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Dir1.Change
		Dim sFile As String
		' Pointing File1 at the new folder refreshes its list before the title is read.
		File1.Path = Dir1.Path
		
		' Get the document title
		sFile = New String(Chr(0), 255)
		' GetFileTitle returns the last part of the path. For example, "C:\Videos\my_trip" gives
		' "my_trip", which the next lines turn into "My Trip".
		GetFileTitle(File1.Path, sFile, Len(sFile))
		
		sFile = Microsoft.VisualBasic.Left(sFile, InStr(1, sFile, Chr(0)) - 1)
		sFile = Replace(sFile, "_", " ")
		Command3.Text = StrConv(sFile, VbStrConv.ProperCase)
	End Sub
	
	Private Sub Drive1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Drive1.SelectedIndexChanged
		ChDrive(Drive1.Drive)
		' Setting Dir1.Path raises Dir1_Change, so a drive change flows on to File1 and Command3.
		Dir1.Path = Drive1.Drive
	End Sub
	
	''' <summary>
	''' Renames the selected file as soon as the selection changes. For example, with the caption
	''' "My Trip" and "VTS_01_1.VOB" selected, the file becomes "My Trip.mpg" in the same folder.
	''' </summary>
	Private Sub File1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles File1.SelectedIndexChanged
		Dim nombre As String
		Dim desti, Fuente As String
		nombre = Command3.Text
		nombre = Replace(nombre, "_", " ")
		nombre = Replace(nombre, ".vob", ".mpg")
		
		If File1.SelectedIndex < 0 Then Exit Sub
		Fuente = File1.Path & "\" & File1.Items(File1.SelectedIndex)
		' Unlike Command3_Click, this appends ".mpg" to the proper-cased caption.
		desti = File1.Path & "\" & StrConv(nombre, VbStrConv.ProperCase) & ".mpg"
		
		MoveFile(Fuente, desti)
	End Sub
	
	
End Class
