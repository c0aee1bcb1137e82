' Handles the context menus of the device form's two access lists and keeps its panel widths
' matched on resize. The timezone command takes the selected access rows, reads each stored record
' for the device being edited, and writes it back with only the timezone replaced. It then
' refreshes the list through show_trd and reports the count. The Opening handlers set which
' commands are enabled from the current selection and item count.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class editDevicesF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when dataSaved is set, and a cancelled timezone dialog exits before anything is
    ''' written.
    ''' </summary>
    Private Sub MI_AccessList_ChangeTimezone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AccessList_ChangeTimezone.Click

        Dim num, i As Integer
        Dim oldTZ, workingtimeF, legalF, paramsF As Byte
        Dim TZbox As Byte
        Dim trdSlot As Integer
        If dataSaved Then
            With timezonesDialogF
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    TZbox = .TZ
                Else
                    Exit Sub
                End If
            End With
            ' Only timezones 1 to 32 are accepted, so 0 or 33 stops the command before any record
            ' is read.
            If TZbox < 1 Or TZbox > 32 Then
                MsgBox1(t(56), MsgBoxStyle.Critical, "[!]")
                Exit Sub
            End If
            num = 0
            ' Each row carries its slot as item data; a slot is rewritten and counted only when
            ' its read returns 1, so the count can be lower than the number selected.
            For i = 0 To LST_Access.Items.Count - 1
                If LST_Access.GetSelected(i) Then
                    trdSlot = GetItemData(LST_Access, i)
                    If ELS_DBreadLOC(ID2edit, trdSlot, oldTZ, workingtimeF, legalF, paramsF) = 1 Then
                        ' The working time, legal and parameter bytes just read are passed back
                        ' unchanged.
                        ELS_DBwriteLOC(ID2edit, trdSlot, TZbox, workingtimeF, legalF, paramsF)
                        num = num + 1
                    End If
                End If
            Next i
            show_trd()
            MsgBox1(t(181) & " " & CStr(TZbox) & vbNewLine _
                    & t(180) & " " & CStr(num), MsgBoxStyle.Information, "[!]")
        Else
            MsgBox1(t(57), MsgBoxStyle.Critical, "[!]")
        End If
    End Sub
    Private Sub MI_NoAccessList_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_NoAccessList_SelectAll.Click
        Dim i As Integer

        ' The list stays hidden until every item's selection has been changed.
        LST_NoAccess.Visible = False
        For i = 0 To LST_NoAccess.Items.Count - 1
            LST_NoAccess.SetSelected(i, True)
        Next i
        LST_NoAccess.Visible = True
    End Sub

    Private Sub MI_NoAccessList_DeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_NoAccessList_DeselectAll.Click
        Dim i As Integer

        LST_NoAccess.Visible = False
        For i = 0 To LST_NoAccess.Items.Count - 1
            LST_NoAccess.SetSelected(i, False)
        Next i
        LST_NoAccess.Visible = True
    End Sub

    Private Sub ContextMenuAccessList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuAccessList.Opening
        ' With no selection, only select and deselect can be used, and only if the list has items.
        If LST_Access.SelectedIndex = -1 Then
            MI_AccessList_ShowDetails.Enabled = False
            MI_AccessList_ChangeTimezone.Enabled = False
            If LST_Access.Items.Count > 0 Then
                MI_AccessList_SelectAll.Enabled = True
                MI_AccessList_DeselectAll.Enabled = True
            Else
                MI_AccessList_SelectAll.Enabled = False
                MI_AccessList_DeselectAll.Enabled = False
            End If
        Else
            MI_AccessList_SelectAll.Enabled = True
            MI_AccessList_DeselectAll.Enabled = True
            MI_AccessList_ShowDetails.Enabled = True
            MI_AccessList_ChangeTimezone.Enabled = True
        End If
    End Sub
    Private Sub ContextMenuNoAccessList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuNoAccessList.Opening
        If LST_NoAccess.Items.Count > 0 Then
            MI_NoAccessList_SelectAll.Enabled = True
            MI_NoAccessList_DeselectAll.Enabled = True
        Else
            MI_NoAccessList_SelectAll.Enabled = False
            MI_NoAccessList_DeselectAll.Enabled = False
        End If
    End Sub
    Private Sub editDevicesF_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim w As Integer

        ' Splits the frame width less 55 between both panels; 455 gives 200 each, and integer
        ' division drops an odd remainder.
        w = (FRA_Transponders.Width - 55) \ 2
        Panel8.Width = w
        Panel4.Width = w
    End Sub

End Class
