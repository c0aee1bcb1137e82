Module StartUp
	' The start: MainInit sets the title, the working folder and checks the language file;
	' mainF's default instance then runs as the main window.
	<STAThread()> Public Sub Main()
		If Not MainInit() Then Exit Sub
		Application.Run(mainF)
	End Sub
End Module
