' Lets the user pick one of six languages by clicking a picture box or the label beside it. Each
' label click forwards to its picture handler, so every choice runs the same steps: pass the
' language name to addReg under the key "LANGUAGE", set ELS_MOBILE.LANGUAGE to a two-letter code,
' then set DialogResult to OK. On load, a one-time setup gives the controls a hand cursor.
Option Strict Off
Option Explicit On
Friend Class languageF
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' Lets LoadForm's setup run only once; the Disposed handler clears it.
	''' </summary>
	Private FormLoaded As Boolean
	''' <summary>
	''' Each label handler passes the matching picture box as sender, so label and picture clicks
	''' share one code path.
	''' </summary>
	Private Sub LAB_English_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LAB_English.Click
		PIC_LangEnglish_Click(PIC_LangEnglish, New System.EventArgs())
	End Sub
	Private Sub LAB_German_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LAB_German.Click
		PIC_LangGerman_Click(PIC_LangGerman, New System.EventArgs())
	End Sub
	Private Sub Label1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
		PIC_LangItaliano_Click(PIC_LangItaliano, New System.EventArgs())
	End Sub
	Private Sub Label3_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Label3.Click
		PIC_LangNederlands_Click(PIC_LangNederlands, New System.EventArgs())
	End Sub
	Private Sub Label4_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Label4.Click
		PIC_LangEspanol_Click(PIC_LangEspanol, New System.EventArgs())
	End Sub
	Private Sub Label5_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Label5.Click
		PIC_LangFrancais_Click(PIC_LangFrancais, New System.EventArgs())
	End Sub
	''' <summary>
	''' The saved name and the in-memory code differ: "English" is stored, but the code is "UK".
	''' </summary>
	Private Sub PIC_LangEnglish_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangEnglish.Click
		addReg("LANGUAGE", "English")
		ELS_MOBILE.LANGUAGE = "UK"
		' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
		' the caller.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub PIC_LangEspanol_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangEspanol.Click
		addReg("LANGUAGE", "Espanol")
		ELS_MOBILE.LANGUAGE = "SP"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub PIC_LangFrancais_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangFrancais.Click
		addReg("LANGUAGE", "Francais")
		ELS_MOBILE.LANGUAGE = "FR"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub PIC_LangGerman_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangGerman.Click
		addReg("LANGUAGE", "Deutsch")
		ELS_MOBILE.LANGUAGE = "GR"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub PIC_LangItaliano_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangItaliano.Click
		addReg("LANGUAGE", "Italiano")
		ELS_MOBILE.LANGUAGE = "IT"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Private Sub PIC_LangNederlands_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PIC_LangNederlands.Click
		addReg("LANGUAGE", "Nederlands")
		ELS_MOBILE.LANGUAGE = "NL"
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	Sub LoadForm()

		Dim ctl As Control
		If FormLoaded = True Then Exit Sub
		FormLoaded = True
		Me.Text = "< ? >"
		' Only direct children of the form get the hand cursor; controls nested inside containers
		' keep their own.
		For	Each ctl In Me.Controls
			ctl.Cursor = System.Windows.Forms.Cursors.Hand
		Next 
	End Sub
	Private Sub languageF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LoadForm()
	End Sub

    Private Sub languageF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        FormLoaded = False
    End Sub
End Class
