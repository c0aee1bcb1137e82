' Event handlers for a form that edits one device's settings. Nearly every edit handler clears
' dataSaved and enables BUT_Save, and the Leave handlers reach the same state by rewriting a
' TextChanged-handled box. The Shown handler resets dataSaved and SavedInThisSession once the form
' is up. btnBack uses both flags to offer a save through BUT_Save_Click and to pick the dialog
' result. Other handlers toggle the description and reader views, chain-enable the three hex
' reader fields, cap time values, and move selected entries between the access and no-access
' lists, keeping each item's string and item data.
Option Strict Off
Option Explicit On
Partial Friend Class editDevicesF
	Inherits System.Windows.Forms.Form

    Public WithEvents LAB_OverrideTZ2 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents btnBack As System.Windows.Forms.Button
    Public WithEvents LAB_DepassivNo As System.Windows.Forms.Label
    Public WithEvents CMB_DepassivNo As System.Windows.Forms.ComboBox
    Public WithEvents LAB_OfficeTZ As System.Windows.Forms.Label
    ''' <summary>
    ''' Its Tag holds the office time zone index that CMB_SpecialFunction_SelectedIndexChanged
    ''' restores when a special function needing it is chosen again.
    ''' </summary>
    Public WithEvents CMB_OfficeTZ As System.Windows.Forms.ComboBox
	
    ''' <summary>
    ''' Stores the code in FrmMousePtr and maps it to a cursor. Only mpDefault, mpHourGlass and
    ''' mpArrowHourGlass are accepted; any other value raises error 5.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = Cursors.Default
                Case mpHourGlass
                    Me.Cursor = Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = Cursors.AppStarting 'Arbeitsmauszeiger
                Case Else
                    Err.Raise(5)
            End Select
            'cursors are applied to all controls
            Try
                ' Me.Controls holds only direct children, so controls nested in containers keep
                ' their own cursor. Any exception while setting a cursor is swallowed.
                For Each conTemp As Control In Me.Controls
                    conTemp.Cursor = Me.Cursor
                Next conTemp
            Catch ex As Exception
            End Try
            '20 wird zum refresh benötigt
            Call Pause(20)
        End Set
    End Property

    ''' <summary>
    ''' If there are unsaved edits, the user is asked whether to save, and Yes runs the save handler
    ''' directly. The result is OK whenever a save happened this session, even if the latest edits
    ''' were declined.
    ''' </summary>
    Private Sub btnBack_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If Not dataSaved Then
            If MsgBox1(t(188) & Space(20), CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "") = MsgBoxResult.Yes Then
                Call BUT_Save_Click(BUT_Save, New System.EventArgs())
            End If
        End If
        If SavedInThisSession = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
	
    ''' <summary>
    ''' Swaps between the description view and the three reader fields. The button caption always
    ''' names the view that is hidden, and the label names the one shown: t(483) and t(53) trade
    ''' places.
    ''' </summary>
    Private Sub BUT_ExtReader_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_ExtReader.Click
        If ExtReaderShown = True Then
            'umschalten
            ExtReaderShown = False
            LAB_Rd1.Visible = False
            LAB_Rd2.Visible = False
            LAB_Rd3.Visible = False
            TXT_Rd1.Visible = False
            TXT_Rd2.Visible = False
            TXT_Rd3.Visible = False
            BUT_ExtReader.Text = t(483)
            LAB_Description.Text = t(53)
            TXT_Description.Visible = True
        Else
            'umschalten
            ExtReaderShown = True
            LAB_Rd1.Visible = True
            LAB_Rd2.Visible = True
            LAB_Rd3.Visible = True
            TXT_Rd1.Visible = True
            TXT_Rd2.Visible = True
            TXT_Rd3.Visible = True
            BUT_ExtReader.Text = t(53)
            LAB_Description.Text = t(483)
            TXT_Description.Visible = False
        End If
    End Sub

    Private Sub CHK_ProtBattSaveMode_CheckStateChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CHK_BattSaveMode.CheckStateChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub CMB_CouplingTime_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_CouplingTime.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub CMB_FreeOpenTZ_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_FreeOpenTZ.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub CMB_OverrideTZ1_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_OverrideTZ1.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub CMB_OverrideTZ2_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_OverrideTZ2.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub
    Private Sub CMB_DepassivNo_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_DepassivNo.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub
    Private Sub CMB_OfficeTZ_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CMB_OfficeTZ.SelectedIndexChanged
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Item data 3 or 4 shows the office time zone box and reselects the index remembered in its
    ''' Tag. Example: Tag = 2, so SelectedIndex becomes 2. Any other value selects the box's last
    ''' entry and hides it. Changing SelectedIndex also fires CMB_OfficeTZ_SelectedIndexChanged.
    ''' </summary>
    Private Sub CMB_SpecialFunction_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CMB_SpecialFunction.SelectedIndexChanged
        If CMB_SpecialFunction.SelectedIndex >= 0 Then
            Dim Status As Integer
            Dim AnzahlTariefzonen As Integer
            Status = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(CMB_SpecialFunction, CMB_SpecialFunction.SelectedIndex)
            AnzahlTariefzonen = CMB_OfficeTZ.Items.Count
            Select Case Status
                Case 3, 4
                    If AnzahlTariefzonen > 0 AndAlso CMB_OfficeTZ.Tag IsNot Nothing Then
                        'select old OfficeTZ
                        Status = CInt(CMB_OfficeTZ.Tag)
                        If CMB_OfficeTZ.SelectedIndex <> Status Then
                            CMB_OfficeTZ.SelectedIndex = Status
                        End If
                    End If
                    LAB_OfficeTZ.Visible = True
                    CMB_OfficeTZ.Visible = True
                Case Else
                    If AnzahlTariefzonen > 0 Then
                        CMB_OfficeTZ.SelectedIndex = CMB_OfficeTZ.Items.Count - 1
                    End If
                    LAB_OfficeTZ.Visible = False
                    CMB_OfficeTZ.Visible = False
            End Select
        End If
        ' Runs even when nothing is selected (index -1), so clearing the selection also counts as
        ' an edit.
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub
	
	Private Sub CMB_SpsSelect_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CMB_SpsSelect.SelectedIndexChanged
		Dim indexChanged As Boolean
		Dim TempByte As Byte
		' An index of -1 (selection cleared) is ignored and leaves dataSaved unchanged.
		If CMB_SpsSelect.SelectedIndex = -1 Then
			Exit Sub
		End If
		dataSaved = False
		BUT_Save.Enabled = True
        ' The item data is narrowed to a Byte and passed to show_sps. indexChanged starts False,
        ' and its value is not read afterwards.
        TempByte = CInt2Byte(Microsoft.VisualBasic.Compatibility.VB6.GetItemData(CMB_SpsSelect, CMB_SpsSelect.SelectedIndex))
		Call show_sps(TempByte, indexChanged)
	End Sub

	Private Sub TXT_Description_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_Description.TextChanged
        ' Comparing with descriptionOld means that setting the same text again does not count as
        ' an edit.
        If TXT_Description.Text = descriptionOld Then
            Exit Sub
        End If
        descriptionOld = TXT_Description.Text
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	''' <summary>
	''' Upper-cases the input and keeps only the characters 0-9 and A-F. Example: "1a-g2" becomes
	''' "1A2". Then adapt_reader_fields re-evaluates which reader fields may be edited.
	''' </summary>
	Private Sub TXT_Rd1_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_Rd1.TextChanged
		Dim character As String
		Dim pos As Integer
		Dim index As String
		Dim group As String = UCase(TXT_Rd1.Text)
		index = ""
		For pos = 1 To Len(group)
			character = Mid(group, pos, 1)
			If (character >= "0" And character <= "9") Or (character >= "A" And character <= "F") Then
				index = index & character
			End If
		Next pos
		TXT_Rd1.Text = index
		' Replacing Text resets the caret, so it is put back at the end to let typing continue.
		TXT_Rd1.SelectionStart = Len(TXT_Rd1.Text)
		dataSaved = False
		BUT_Save.Enabled = True
		Call adapt_reader_fields()
	End Sub

	''' <summary>
	''' Same hex filtering as TXT_Rd1_TextChanged, applied to the second reader field.
	''' </summary>
	Private Sub TXT_Rd2_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_Rd2.TextChanged
		Dim character As String
		Dim pos As Integer
		Dim index As String
		Dim group As String = UCase(TXT_Rd2.Text)
		index = ""
		For pos = 1 To Len(group)
			character = Mid(group, pos, 1)
			If (character >= "0" And character <= "9") Or (character >= "A" And character <= "F") Then
				index = index & character
			End If
		Next pos
		TXT_Rd2.Text = index
		TXT_Rd2.SelectionStart = Len(TXT_Rd2.Text)
		dataSaved = False
		BUT_Save.Enabled = True
		Call adapt_reader_fields()
	End Sub

	''' <summary>
	''' Same hex filtering as TXT_Rd1_TextChanged, applied to the third reader field.
	''' </summary>
	Private Sub TXT_Rd3_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_Rd3.TextChanged
		Dim character As String
		Dim pos As Integer
		Dim index As String
		Dim group As String = UCase(TXT_Rd3.Text)
		index = ""
		For pos = 1 To Len(group)
			character = Mid(group, pos, 1)
			If (character >= "0" And character <= "9") Or (character >= "A" And character <= "F") Then
				index = index & character
			End If
		Next pos
		TXT_Rd3.Text = index
		TXT_Rd3.SelectionStart = Len(TXT_Rd3.Text)
		dataSaved = False
		BUT_Save.Enabled = True
		Call adapt_reader_fields()
	End Sub

	''' <summary>
	''' Keeps the reader fields filled in order. TXT_Rd2 is editable only while TXT_Rd1 has text,
	''' and TXT_Rd3 only while both do. Enabled boxes get one back color and disabled boxes another.
	''' Disabling a box leaves its text in place.
	''' </summary>
	Private Sub adapt_reader_fields()
        If Len(TXT_Rd1.Text) > 0 Then
            TXT_Rd2.Enabled = True
            LAB_Rd2.Enabled = True
            TXT_Rd2.BackColor = System.Drawing.ColorTranslator.FromOle(15461355)
            If Len(TXT_Rd2.Text) > 0 Then
                TXT_Rd3.Enabled = True
                LAB_Rd3.Enabled = True
                TXT_Rd3.BackColor = System.Drawing.ColorTranslator.FromOle(15461355)
            Else
                TXT_Rd3.Enabled = False
                LAB_Rd3.Enabled = False
                TXT_Rd3.BackColor = System.Drawing.ColorTranslator.FromOle(5987163)
            End If
        Else
            TXT_Rd2.Enabled = False
            TXT_Rd3.Enabled = False
            LAB_Rd2.Enabled = False
            LAB_Rd3.Enabled = False
            TXT_Rd2.BackColor = System.Drawing.ColorTranslator.FromOle(5987163)
            TXT_Rd3.BackColor = System.Drawing.ColorTranslator.FromOle(5987163)
        End If
	End Sub

	Private Sub TXT_TimeParameter1_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter1.TextChanged
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	''' <summary>
	''' valI's result is capped at 999 and written back. Example: "1500" becomes "999". No lower
	''' bound is applied here.
	''' </summary>
	Private Sub TXT_TimeParameter1_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter1.Leave
		Dim temp As Integer
		temp = valI(TXT_TimeParameter1.Text)
		If temp > 999 Then temp = 999
		TXT_TimeParameter1.Text = CStr(temp)
	End Sub
	
	Private Sub TXT_TimeParameter2_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter2.TextChanged
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	Private Sub TXT_TimeParameter2_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter2.Leave
		Dim temp As Integer
		temp = valI(TXT_TimeParameter2.Text)
		If temp > 999 Then temp = 999
		TXT_TimeParameter2.Text = CStr(temp)
	End Sub
	
	Private Sub TXT_TimeParameter3_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter3.TextChanged
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	Private Sub TXT_TimeParameter3_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter3.Leave
		Dim temp As Integer
		temp = valI(TXT_TimeParameter3.Text)
		If temp > 999 Then temp = 999
		TXT_TimeParameter3.Text = CStr(temp)
	End Sub
	
	Private Sub TXT_TimeParameter4_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter4.TextChanged
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	Private Sub TXT_TimeParameter4_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter4.Leave
		Dim temp As Integer
		temp = valI(TXT_TimeParameter4.Text)
		If temp > 999 Then temp = 999
		TXT_TimeParameter4.Text = CStr(temp)
	End Sub
	
	Private Sub TXT_TimeParameter5_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter5.TextChanged
		dataSaved = False
		BUT_Save.Enabled = True
	End Sub
	
	''' <summary>
	''' Same as the other time parameters, but the cap is 31, not 999.
	''' </summary>
	Private Sub TXT_TimeParameter5_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TimeParameter5.Leave
		Dim temp As Integer
		temp = valI(TXT_TimeParameter5.Text)
		If temp > 31 Then temp = 31
		TXT_TimeParameter5.Text = CStr(temp)
	End Sub
	
    ''' <summary>
    ''' Moves the selected entries from LST_NoAccess to the end of LST_Access, keeping their text
    ''' and item data. Both lists are hidden and the hourglass cursor is shown during the move. The
    ''' count labels are then rebuilt, e.g. t(178) &amp; " (5)".
    ''' </summary>
    Private Sub BUT_Add_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Add.Click
		Dim j As Integer
		If LST_NoAccess.Items.Count < 1 Then
			Exit Sub
		End If
        MousePointer = mpHourGlass
		LST_Access.Visible = False
		LST_NoAccess.Visible = False
		' The list is walked from its end: RemoveAt then leaves the items still to check, and
		' their selection (which Mono's ListBox does not shift), where they were.
		For j = LST_NoAccess.Items.Count - 1 To 0 Step -1
			If LST_NoAccess.GetSelected(j) = True Then
                LST_Access.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(LST_NoAccess, j), Microsoft.VisualBasic.Compatibility.VB6.GetItemData(LST_NoAccess, j)))
                LST_NoAccess.Items.RemoveAt(j)
            End If
        Next
		LST_Access.Visible = True
		LST_NoAccess.Visible = True
        LAB_Access.Text = t(178) & " (" & CStr(LST_Access.Items.Count) & ")"
        LAB_NoAccess.Text = t(179) & " (" & CStr(LST_NoAccess.Items.Count) & ")"
        MousePointer = mpDefault
        dataSaved = False
		BUT_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirror of BUT_Add_Click: moves the selected entries from LST_Access back to LST_NoAccess,
    ''' walking from the end for the same reason given there.
    ''' </summary>
    Private Sub BUT_Remove_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Remove.Click
		Dim j As Integer
		If LST_Access.Items.Count < 1 Then
			Exit Sub
		End If
        MousePointer = mpHourGlass
		LST_Access.Visible = False
		LST_NoAccess.Visible = False
		For j = LST_Access.Items.Count - 1 To 0 Step -1
			If LST_Access.GetSelected(j) = True Then
                LST_NoAccess.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(LST_Access, j), Microsoft.VisualBasic.Compatibility.VB6.GetItemData(LST_Access, j)))
                LST_Access.Items.RemoveAt(j)
            End If
        Next
		LST_Access.Visible = True
		LST_NoAccess.Visible = True
        LAB_Access.Text = t(178) & " (" & CStr(LST_Access.Items.Count) & ")"
        LAB_NoAccess.Text = t(179) & " (" & CStr(LST_NoAccess.Items.Count) & ")"
        MousePointer = mpDefault
        dataSaved = False
        BUT_Save.Enabled = True
    End Sub
    ''' <summary>
    ''' Shown fires after the form is loaded, so any change handlers that ran while the controls
    ''' were being filled are not counted as unsaved edits. The session starts with nothing saved
    ''' yet.
    ''' </summary>
    Private Sub editDevices_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        dataSaved = True
        SavedInThisSession = False
    End Sub
End Class
