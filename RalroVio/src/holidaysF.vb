' Shows 32 numbered holiday slots and the dates stored in them, and lets the user edit a slot by
' double-clicking it or clear it with Delete. Load runs LoadForm once, and the first Shown event
' fills the list. Each edit or delete rebuilds the list from storage. Closing the window while it
' is shown goes through btnBack_Click, so it ends with a Cancel result.
Imports VB = Microsoft.VisualBasic

Friend Class holidaysF

    Public editHolidaysF_Open As Boolean
    Private FormShown As Boolean
    ''' <summary>
    ''' LoadForm can be called both from outside and from Load, so this flag makes it run only once
    ''' until Disposed clears it.
    ''' </summary>
    Private FormLoaded As Boolean

    Private Sub btnBack_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' Clear the flag first, because setting DialogResult closes the form and raises
        ' FormClosing, which calls this handler again only while FormShown is True.
        FormShown = False

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub holidaysF_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If FormShown Then Exit Sub
        FormShown = True

        show_holidays()

    End Sub

    Public Sub LoadForm()

        If FormLoaded Then Exit Sub
        FormLoaded = True

        DoEvents()

        Text = Format2(AppTitle, t(9))
        LAB_Title.Text = t(9)
        btnBack.Text = t(18)

        LST_Holidays.SmallImageList = ILT_Icons
        LST_Holidays.HeaderStyle = ColumnHeaderStyle.Nonclickable

    End Sub

    Private Sub holidaysF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LoadForm()

    End Sub

    Private Sub holidaysF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If FormShown Then

            btnBack_Click(btnBack, New System.EventArgs)

        End If

    End Sub

    Private Sub holidaysF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        FormLoaded = False

    End Sub

    Public Sub show_holidays()

        LST_Holidays.Items.Clear()
        LST_Holidays.Columns.Clear()

        ' The columns are rebuilt on every refresh, so each rebuild restores the headers and
        ' widths.
        LST_Holidays.Columns.Insert(0, t(48), 50, HorizontalAlignment.Center)
        LST_Holidays.Columns.Insert(1, t(10), 75, HorizontalAlignment.Center)

        Dim iday As Byte, imonth As Byte, icent As Byte, iyear As Byte

        For i As Byte = 0 To 31

            ' Slots 0 to 31 are shown as their number plus one, padded to two digits, so slot 4
            ' gives "005" and then "[05]".
            LST_Holidays.Items.Insert(i, "[" & VB.Right("00" & (i + 1).ToString, 2) & "]", 0)

            ' Slots without a stored date show only their number. Stored dates show as
            ' day.month.year, each padded to two digits, so 5 becomes 05.
            If ELS_DBreadHol(i, iday, imonth, icent, iyear) = 1 Then

                ' A newly inserted item holds only its own text, so the date is inserted as
                ' subitem 1 unless that subitem already exists.
                If LST_Holidays.Items(i).SubItems.Count > 1 Then
                    LST_Holidays.Items(i).SubItems(1).Text = VB.Right("00" & iday, 2) & "." & VB.Right("00" & imonth, 2) & "." & VB.Right("00" & iyear, 2)
                Else
                    LST_Holidays.Items(i).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, VB.Right("00" & iday, 2) & "." & VB.Right("00" & imonth, 2) & "." & VB.Right("00" & iyear, 2)))
                End If

            End If

        Next

        LST_Holidays.Visible = True
        LST_Holidays.Refresh()
        LST_Holidays.Focus()

    End Sub

    Private Sub LST_Holidays_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LST_Holidays.DoubleClick

        If LST_Holidays.SelectedIndices Is Nothing OrElse LST_Holidays.SelectedIndices.Count <= 0 Then Exit Sub

        editholidaysF.LoadForm()
        ' The selected row index is the slot number passed to the storage calls.
        editholidaysF.set_date(CByte(LST_Holidays.SelectedIndices.Item(0)))

        editholidaysF.ShowDialog()
        editholidaysF.Dispose()

        ' Rebuild the list after the dialog closes so any change to the slot appears.
        show_holidays()


    End Sub

    Private Sub LST_Holidays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LST_Holidays.KeyDown

        If e.KeyCode = Keys.Delete Then

            If LST_Holidays.SelectedIndices Is Nothing OrElse LST_Holidays.SelectedIndices.Count <= 0 Then Exit Sub

            ' Only the first selected slot is cleared.
            ELS_DBdelHol(CByte(LST_Holidays.SelectedIndices.Item(0)))

            show_holidays()

        End If

    End Sub

End Class
