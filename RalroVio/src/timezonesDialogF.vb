''' <summary>
''' Dialog for picking a timezone number. When shown, it lists each number from 1 to 31 for which
''' ELS_DBreadTim returns a positive value, then appends 32 and selects it. BUT_Set parses the
''' chosen text into TZ and closes the dialog.
''' </summary>
Friend Class timezonesDialogF
    Inherits System.Windows.Forms.Form

    Public TZ As Byte

    Private Sub BUT_Set_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BUT_Set.Click

        Try
            ' Text that is not an integer, or an integer outside 0 to 255, throws here.
            TZ = CByte(Integer.Parse(CMB_SelectTimezone.Text))
        Catch
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub timezonesDialogF_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = t(7)
        BUT_Set.Text = t(190)
    End Sub

    Private Sub timezonesDialogF_Shown( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim tmpTimname As String
        Dim i As Byte

        tmpTimname = Space(84)

        CMB_SelectTimezone.Items.Clear()

        For i = 1 To 31

            If ELS_DBreadTim(i, tmpTimname) > 0 Then

                CMB_SelectTimezone.Items.Add(CStr(i))
            End If
        Next

        ' 32 is always listed, even when no lookup succeeds.
        CMB_SelectTimezone.Items.Add("32")

        CMB_SelectTimezone.Text = "32"

    End Sub
End Class
