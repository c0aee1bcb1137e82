Friend Class splashF
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The splash window shows the product and version while the program starts, shuts down,
	''' changes the language, backs up, restores or wipes the database. It is shown without a
	''' dialog loop, so callers Refresh it before they block.
	''' </summary>
	Private Sub splashF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LAB_Title.Text = AppTitle & vbCrLf & version
		LAB_Loading.Text = t(1) ' Loading...
	End Sub
End Class
