' Shows fifteen vacation slots, each with a start and end date read through ELS_DBreadVac.
' Double-clicking a slot opens an editor, and pressing Delete clears the slot. LoadForm sets
' captions and list settings, the Shown handler fills the list, and every edit or delete calls
' show_vacations again to rebuild the list. FormShown and FormLoaded stop that setup from
' repeating. Closing the window goes through the Back handler, so the dialog returns Cancel.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class vacationsF
	Inherits System.Windows.Forms.Form
	
	Public editVacationsF_Open As Boolean
    ''' <summary>
    ''' Set on the first Shown event and cleared by Back; FormClosing checks it to decide whether to
    ''' run the Back handler.
    ''' </summary>
    Private FormShown As Boolean
    Private FormLoaded As Boolean
	
	
	Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Clearing the flag lets the next showing of the form fill the list again, and stops
        ' FormClosing from calling this handler a second time.
        FormShown = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub
	
	
    Private Sub vacationsF_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If FormShown = True Then
            Exit Sub
        End If
        FormShown = True

        show_vacations()

    End Sub

    ''' <summary>
    ''' Can be called before ShowDialog; the flag turns repeat calls into no-ops until Disposed
    ''' resets it.
    ''' </summary>
    Sub LoadForm()
        If FormLoaded = True Then
            Exit Sub
        End If
        FormLoaded = True
        DoEvents()

        Me.Text = Format2(AppTitle, t(8))
        LAB_Title.Text = t(8)

        btnBack.Text = t(18)

        LST_Vacations.SmallImageList = ILT_Icons
        LST_Vacations.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    End Sub

    Private Sub vacationsF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Private Sub vacationsF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If FormShown = True Then
            btnBack_Click(btnBack, New System.EventArgs())
        End If
    End Sub

    Private Sub vacationsF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        FormLoaded = False
    End Sub

    ''' <summary>
    ''' Clears and recreates both the columns and the rows on each call, so the list always mirrors
    ''' what the read routine returns.
    ''' </summary>
    Sub show_vacations()
        Dim i As Byte

        Dim day1, day2, month1, month2, year1, year2, cent1, cent2 As Byte

        ' The list is hidden while it is rebuilt and shown again afterwards.
        LST_Vacations.Visible = False

        LST_Vacations.Items.Clear()
        LST_Vacations.Columns.Clear()

        LST_Vacations.Columns.Insert(0, t(48), 50, HorizontalAlignment.Center)
        LST_Vacations.Columns.Insert(1, t(41), 75, HorizontalAlignment.Center)
        LST_Vacations.Columns.Insert(2, t(42), 75, HorizontalAlignment.Center)

        For i = 0 To 14
            Dim osdate As String
            osdate = ""

            ' The label is the one-based slot number padded to two digits, so i=0 gives "[01]" and
            ' i=14 gives "[15]".
            LST_Vacations.Items.Insert(i, "[" & VB.Right("00" & i + 1, 2) & "]", 0)

            ' Only a read result of 1 adds date cells; any other result leaves the row with just
            ' its number. Each part is zero-padded, so a day of 5 shows as "05".
            If ELS_DBreadVac(i, day1, month1, cent1, year1, day2, month2, cent2, year2) = 1 Then
                ' A newly inserted row has one subitem, so the Insert branch is the one that runs
                ' here.
                If (LST_Vacations.Items(i).SubItems.Count > 1) Then
                    LST_Vacations.Items(i).SubItems(1).Text = VB.Right("00" & day1, 2) & "." & VB.Right("00" & month1, 2) & "." & VB.Right("00" & year1, 2)
                Else
                    LST_Vacations.Items(i).SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, VB.Right("00" & day1, 2) & "." & VB.Right("00" & month1, 2) & "." & VB.Right("00" & year1, 2)))
                End If

                If (LST_Vacations.Items(i).SubItems.Count > 2) Then
                    LST_Vacations.Items(i).SubItems(2).Text = VB.Right("00" & day2, 2) & "." & VB.Right("00" & month2, 2) & "." & VB.Right("00" & year2, 2)
                Else
                    LST_Vacations.Items(i).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, VB.Right("00" & day2, 2) & "." & VB.Right("00" & month2, 2) & "." & VB.Right("00" & year2, 2)))
                End If
            End If
        Next

        LST_Vacations.Visible = True
        LST_Vacations.Refresh()
        LST_Vacations.Focus()

    End Sub

    Private Sub LST_Vacations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LST_Vacations.DoubleClick
        If LST_Vacations.SelectedIndices Is Nothing Then Exit Sub
        If LST_Vacations.SelectedIndices.Count <= 0 Then Exit Sub

        editvacationsF.LoadForm()
        ' Rows are inserted in slot order, so the selected index is the slot number 0 to 14.
        editvacationsF.set_date(CByte(LST_Vacations.SelectedIndices(0)))
        editvacationsF.ShowDialog()
        editvacationsF.Dispose()
        ' The list is rebuilt so it shows any change made in the editor.
        show_vacations()
    End Sub

    Private Sub LST_Vacations_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LST_Vacations.KeyDown
        If e.KeyCode = Keys.Delete Then
            If LST_Vacations.SelectedIndices Is Nothing Then Exit Sub
            If LST_Vacations.SelectedIndices.Count <= 0 Then Exit Sub

            ' Removes the selected slot, then reloads the list so the row shows no dates.
            ELS_DBdelVac(CByte(LST_Vacations.SelectedIndices(0)))
            show_vacations()
        End If
    End Sub
End Class
