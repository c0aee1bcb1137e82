' Edits one holiday entry: set_date picks the entry and loads its date, Set or Delete then writes
' or removes that entry and closes with OK, and Back closes with Cancel.
Option Strict Off
Option Explicit On
Partial Friend Class editholidaysF
	Inherits System.Windows.Forms.Form

	Private hwndDatum As Integer
	Private holidayNum As Byte
    ''' <summary>
    ''' Call this before showing the form, since both buttons act on holidayNum; the title is
    ''' one-based, so entry 0 shows as [1].
    ''' </summary>
    Public Sub set_date(ByVal hNum As Byte)
        Dim iday, imonth, iyear, hflag As Byte

        holidayNum = hNum
        Me.Text = t(10) & " " & "[" & CStr(hNum + 1) & "]"
        If ELS_DBreadHol(holidayNum, iday, imonth, hflag, iyear) = 1 Then
            ' Stored years are offsets from 2000, so 24 loads as 2024; if the read does not return
            ' 1, today is shown.
            DateTimePicker1.Value = New Date(2000 + iyear, imonth, iday)
        Else
            DateTimePicker1.Value = Date.Now
        End If
    End Sub

    Private Sub editholidaysF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Public Sub LoadForm()
        BUT_Set.Text = t(190) 'SET
        BUT_Del.Text = t(145) ' DELETE
        BUT_Back.Text = t(18)
    End Sub

    Private Sub BUT_Set_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BUT_Set.Click
        Dim iday, imonth, iyear As Byte

        iday = DateTimePicker1.Value.Day
        imonth = DateTimePicker1.Value.Month
        iyear = DateTimePicker1.Value.Year Mod 100

        ' Only 2000 to 2099 fits the two-digit year from Mod 100.
        If DateTimePicker1.Value.Year > 2099 Or DateTimePicker1.Value.Year < 2000 Then
            MsgBox1(t(56), MsgBoxStyle.Critical, "[!]")
            Exit Sub
        Else
            ELS_DBwriteHol(holidayNum, iday, imonth, 20, iyear)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BUT_Del_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BUT_Del.Click
        ELS_DBdelHol(holidayNum)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BUT_Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BUT_Back.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
