' A dialog for choosing between two password options shown as radio buttons, with every caption
' taken from t(). LoadForm fills the captions and preselects an option from DB_CheckPassword.
' FormIgnoreEvents keeps the CheckedChanged handlers quiet during these programmatic changes.
' Picking RB_PassOpt2 runs userPWinput, which asks for a password twice and stores it. Picking
' RB_PassOpt3 clears it with setPassword(""). Closing the form or pressing back ends with
' DialogResult OK.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class userF
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Shown handler sets this and the back handler clears it; FormClosing routes through the
    ''' back handler only while it is True.
    ''' </summary>
    Dim FormShown As Boolean
    Dim FormLoaded As Boolean
    Dim FormIgnoreEvents As Boolean

    Private Sub BUT_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        FormShown = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub userF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Private Sub userF_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If FormShown Then
            Exit Sub
        End If
        FormShown = True
    End Sub

    Private Sub userF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (FormShown) Then BUT_Back_Click(btnBack, New EventArgs)
    End Sub

    Private Sub userF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        FormLoaded = False
    End Sub

    Sub LoadForm()
        ' This guard applies the captions and the preselection once per instance; Disposed clears
        ' the flag.
        If FormLoaded Then
            Exit Sub
        End If
        FormLoaded = True

        DoEvents()

        FormIgnoreEvents = True
        Me.Text = Format2(AppTitle, t(16))

        LAB_Title.Text = t(16)

        TXT_Information.Text = t(212)

        RB_PassOpt2.Text = t(16)
        RB_PassOpt3.Text = t(214)

        btnBack.Text = t(18)

        ' A positive result for an eight-character string of dllChr(0) preselects RB_PassOpt3, and
        ' zero or below selects RB_PassOpt2. Both assignments run with FormIgnoreEvents set, so no
        ' prompt appears on load.
        If (DB_CheckPassword(New String(dllChr(0), 8)) > 0) Then
            RB_PassOpt3.Checked = True
        Else
            RB_PassOpt2.Checked = True
        End If

        DoEvents()

        FormIgnoreEvents = False

    End Sub

    Private Sub RB_PassOpt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PassOpt2.CheckedChanged

        If FormIgnoreEvents Then
            Exit Sub
        End If

        If Not RB_PassOpt2.Checked Then
            Exit Sub
        End If

        ' With the flag raised, the fallback in userPWinput that checks RB_PassOpt3 does not
        ' re-enter RB_PassOpt3_CheckedChanged, so that path clears the password itself.
        FormIgnoreEvents = True
        RB_PassOpt2.Checked = True
        DoEvents()

        userPWinput()

        FormIgnoreEvents = False

    End Sub

    Private Sub RB_PassOpt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PassOpt3.CheckedChanged

        If FormIgnoreEvents Then
            Exit Sub
        End If

        If Not RB_PassOpt3.Checked Then
            Exit Sub
        End If

        FormIgnoreEvents = True
        RB_PassOpt3.Checked = True
        DoEvents()

        setPassword("")

        MsgBox1(t(211), MsgBoxStyle.Information, "[!]")

        FormIgnoreEvents = False

    End Sub

    Private Sub userPWinput()

        Dim s_pw1, s_pw2 As String

        s_pw1 = RTrim(InputBox(t(209), "[!]"))
        If (s_pw1 = "") Then
            MsgBox1(t(211), MsgBoxStyle.OkOnly, "[!]")
            setPassword("")
            RB_PassOpt3.Checked = True
            DoEvents()
            PasswordOK = True
            Exit Sub
        End If

        s_pw2 = RTrim(InputBox(t(210), "[!]"))

        If (s_pw1 <> s_pw2) Then
            MsgBox1(t(208), MsgBoxStyle.OkOnly, "[!]")
            setPassword("")
            RB_PassOpt3.Checked = True
            DoEvents()
            PasswordOK = True
            Exit Sub
        End If

        ' A longer entry only triggers the t(213) message; setPassword still receives the full
        ' string.
        If (Len(s_pw1) > 8) Then
            MsgBox1(t(213), MsgBoxStyle.OkOnly, "[!]")
        End If

        setPassword(s_pw1)
        PasswordOK = False

    End Sub
End Class
