' Stand-in for the dialog that DVD Shrink shows at the end of a backup: titled "Sauvegarde Terminée",
' it holds one label with the text given on the command line.
Friend Class SaveDoneDialog
	Inherits System.Windows.Forms.Form

	Public Shared Sub Main(ByVal args As String())
		System.Windows.Forms.Application.Run(New SaveDoneDialog(String.Join(" ", args)))
	End Sub

	Public Sub New(ByVal message As String)
		Text = "Sauvegarde Terminée"
		ClientSize = New System.Drawing.Size(320, 60)
		Controls.Add(New System.Windows.Forms.Label With {.Text = message, .Dock = System.Windows.Forms.DockStyle.Fill})
	End Sub
End Class
