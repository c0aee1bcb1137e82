''' <summary>
''' A dialog that edits one numbered vacation period. set_date must run before the dialog is used:
''' it stores the slot index and fills both pickers from the stored record, or with today's date
''' when the read does not return 1. The set button accepts the dates only if both years fall in
''' 2000–2099 and the start is not after the end, then writes them. The delete button clears the
''' slot, and both actions close the dialog as Cancel.
''' </summary>
Friend Class editvacationsF
    Inherits System.Windows.Forms.Form

    Private vacationNum As Byte
    Sub set_date(ByVal vNum As Byte)
        Dim fDay As Byte, fMonth As Byte, fCent As Byte, fYear As Byte
        Dim tDay As Byte, tMonth As Byte, tCent As Byte, tYear As Byte
        vacationNum = vNum

        ' The title shows the slot as one-based, so vNum 0 appears as [1].
        Me.Text = t(8) & " [" & vNum + 1 & "]"
        If ELS_DBreadVac(vacationNum, fDay, fMonth, fCent, fYear, tDay, tMonth, tCent, tYear) = 1 Then
            ' Stored years are two digits counted from 2000, so fYear 24 becomes 2024; the century
            ' values read back are not used.
            DateTimePicker1.Value = New Date(2000 + fYear, fMonth, fDay)
            DateTimePicker2.Value = New Date(2000 + tYear, tMonth, tDay)
        Else 'show some default values
            DateTimePicker1.Value = System.DateTime.Now
            DateTimePicker2.Value = System.DateTime.Now
        End If
    End Sub

    Private Sub BUT_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Set.Click
        Dim fDay As Byte, fMonth As Byte, fYear As Byte
        Dim tDay As Byte, tMonth As Byte, tYear As Byte
        fDay = DateTimePicker1.Value.Day
        fMonth = DateTimePicker1.Value.Month
        ' Only two digits are kept, so 2031 becomes 31; the range check below makes sure no
        ' century is lost.
        fYear = DateTimePicker1.Value.Year Mod 100
        If DateTimePicker1.Value.Year < 2000 Or DateTimePicker1.Value.Year > 2099 Then
            MsgBox1(t(56), MsgBoxStyle.Critical, "[!]")
            Exit Sub
        Else
            tDay = DateTimePicker2.Value.Day
            tMonth = DateTimePicker2.Value.Month
            tYear = DateTimePicker2.Value.Year Mod 100
            If DateTimePicker2.Value.Year < 2000 Or DateTimePicker2.Value.Year > 2099 Then
                MsgBox1(t(56), MsgBoxStyle.Critical, "[!]")
                Exit Sub
            ElseIf DateTimePicker1.Value > DateTimePicker2.Value Then
                MsgBox1(t(192), MsgBoxStyle.Critical, "[!]")
                Exit Sub
            ElseIf ELS_DBwriteVac(vacationNum, fDay, fMonth, 20, fYear, tDay, tMonth, 20, tYear) = 0 Then
                PDA_log("VAC: Could not write vacations due to errors [138]")
                Exit Sub
            End If

        End If
        ' The dialog closes as Cancel only after a successful save; on a rejection or a failed
        ' write it stays open.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    '''''''''''''''''''''''''''''''deletes vacation''''''''''''''''''''''''''''''
    Private Sub BUT_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Del.Click
        ' The dialog closes whatever this call returns.
        ELS_DBdelVac(vacationNum)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub editvacationsF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Sub LoadForm()
        TXT_From.Text = t(41)
        TXT_To.Text = t(42)
        BUT_Set.Text = t(190)
        BUT_Del.Text = t(145)
        BUT_Back.Text = t(18)

    End Sub

End Class
