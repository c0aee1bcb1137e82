' Loads one device's stored configuration, selected by ID2edit, into the editDevicesF controls.
' show_sps first reads the device record and its SPS configuration through DLL_DECLARES, then
' branches on the device subtype. Subtypes 21, 50, 52 and 54 fill the FRA_Sps frame: five time
' text boxes plus an SPS list filtered by type. Subtypes 33, 34, 64, 65, 73, 75, 77 and 79 fill
' FRA_PROT: combos picked by single bytes read from ELSdbTime and a ten-byte device array. Any
' combo whose stored value matches no item falls back to a default and sets the caller's
' NeedToSave flag.
Partial Friend Class editDevicesF
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills the form for the device ID2edit, which this method reads but never sets. A nonzero
	''' preloadSPSNum replaces the stored SPS number, and 0 keeps it. NeedToSave is only ever set to
	''' True here, never to False, so the caller must initialise it and can test it afterwards to
	''' learn that a stored value had no matching combo item and was replaced by a default.
	''' </summary>
	Private Sub show_sps(ByVal preloadSPSNum As Byte, ByRef NeedToSave As Boolean)
		Dim sps_number, sps_MaxTimeOn, sps_PauseBetweenPulse, sps_MinTimeOn, sps_FreeOpenPause As Byte
        Dim sps_PulseCount, sps_TO_PauseBetweenPulse, sps_TO_MinTimeOn As Byte
		Dim sps_HupeTime, sps_TO_HupeTime As Byte
		Dim sps_ChangeType As Byte
		Dim sps_TP_MaxTimeOn_Multi, sps_TP_PauseBetweenPulse_Multi As Byte
		Dim sps_TP_MinTimeOn_Multi, sps_TP_PulseCount_Multi As Byte
		Dim sps_TP_HupeTime_Multi As Byte
		
		Dim sps_pause As Byte
		
        Dim i, cnt As Integer
		
		' Re-entry guard: a Static local in an instance method keeps its value between calls on
		' the same form. If anything raised by the control updates below calls show_sps again,
		' that nested call returns at once. Both exits, the early one and the one at the end, must
		' clear it again.
		Static show_sps_busy As Boolean
		If show_sps_busy Then Exit Sub
		show_sps_busy = True
		
		Dim sps_num, subtype As Byte
		Dim sbytes As String

        ' Receives each SPS name in the 1 to 32 loop and is compared with actualSPSName as a whole
        ' 32-character string, padding included.
        sbytes = New String(DLL_DECLARES.dllChr(0), 32) 'Longest sps name is 32 Chars
		
		' These buffers are given fixed lengths before they are passed to ELS_DBgetELSdevice;
		' ELSdbTime is 21 characters long, and the code below reads positions 1, 10, 11, 12, 17,
		' 18, 19 and 20 of it through dllMID.
		Dim devicePLS As New String(DLL_DECLARES.dllChr(0), 41)
		
		Dim ELSdbTime As String
		Dim ELSdbOTZ As Integer
        ELSdbTime = New String(DLL_DECLARES.dllChr(0), 21)

        ' Name and label buffers for the SPS currently assigned to the device, filled by
        ' ELS_getSPSinfo; the labels are cut back to 20 characters and right-trimmed before
        ' display.
        Dim actualSPSName As String = New String(DLL_DECLARES.dllChr(0), 32)
        Dim actual_SPS_TimeParameter1 As String = New String(DLL_DECLARES.dllChr(0), 20)
        Dim actual_SPS_TimeParameter2 As String = New String(DLL_DECLARES.dllChr(0), 20)
        Dim actual_SPS_TimeParameter3 As String = New String(DLL_DECLARES.dllChr(0), 20)
        Dim actual_SPS_TimeParameter4 As String = New String(DLL_DECLARES.dllChr(0), 20)

        ' A result of 0 ends the method before any control is touched, so the form keeps whatever
        ' it showed before; the busy flag is cleared first so later calls are not blocked.
        If DLL_DECLARES.ELS_DBgetELSdevice(ID2edit, subtype, ELSdbOTZ, devicePLS, ELSdbTime) = 0 Then
            show_sps_busy = False
            Exit Sub
        End If

        ' Reads the device's SPS number and the byte values that make up the displayed times. Its
        ' return value is not checked, so the values shown are whatever these variables hold after
        ' the call.
        DLL_DECLARES.ELS_readSPSconfig(ID2edit, sps_num, sps_MinTimeOn, sps_PauseBetweenPulse, sps_MaxTimeOn, sps_PulseCount, sps_HupeTime, _
          sps_TP_MaxTimeOn_Multi, sps_TP_PauseBetweenPulse_Multi, sps_TP_MinTimeOn_Multi, sps_TP_PulseCount_Multi, sps_TP_HupeTime_Multi, sps_FreeOpenPause, _
          sps_TO_PauseBetweenPulse, sps_TO_MinTimeOn, sps_pause, sps_TO_HupeTime)

        ' Lets the caller show a different SPS than the stored one, for example after the user
        ' picks one; 0 keeps the value that was read.
        If preloadSPSNum <> 0 Then sps_num = preloadSPSNum

        With Me

            ' Both frames and the second mode label are hidden first, so every subtype not named
            ' below (Case Else) ends with an empty, hidden editor.
            .LAB_Modus2.Visible = False

            .FRA_PROT.Visible = False
            .FRA_Sps.Visible = False

            ' subtype is reused further down as a scratch byte for combo lookups; this is safe
            ' because Select Case evaluates it once on entry, and the branch for 50/52/54 does not
            ' overwrite it before its own inner Select.
            Select Case subtype
                Case 21
                    .FRA_Sps.Visible = True

                    ' The stored number is shown even when no SPS info exists for it; only 255
                    ' with a failed lookup is shown as "0".
                    .TXT_SpsConfigNum.Text = CStr(sps_num)
                    ' A result above 0 means the SPS exists and its own labels are used; otherwise
                    ' the fixed texts t(171) to t(174) are shown instead.
                    If DLL_DECLARES.ELS_getSPSinfo(sps_num, actualSPSName, sps_MinTimeOn, sps_PauseBetweenPulse, sps_MaxTimeOn, sps_PulseCount, sps_HupeTime, _
                                  actual_SPS_TimeParameter1, actual_SPS_TimeParameter2, actual_SPS_TimeParameter3, actual_SPS_TimeParameter4) > 0 Then
                        .LAB_TimeParameter1.Text = RTrim(Mid(actual_SPS_TimeParameter1, 1, 20))
                        .LAB_TimeParameter2.Text = RTrim(Mid(actual_SPS_TimeParameter2, 1, 20))
                        .LAB_TimeParameter3.Text = RTrim(Mid(actual_SPS_TimeParameter3, 1, 20))
                        .LAB_TimeParameter4.Text = RTrim(Mid(actual_SPS_TimeParameter4, 1, 20))
                    Else
                        ' For 255 the five flags are zeroed, which disables all five time boxes
                        ' below and shows "-" in each.
                        If sps_num = 255 Then
                            .TXT_SpsConfigNum.Text = "0"
                            sps_MinTimeOn = 0
                            sps_PauseBetweenPulse = 0
                            sps_MaxTimeOn = 0
                            sps_PulseCount = 0
                            sps_HupeTime = 0
                        End If
                        .LAB_TimeParameter1.Text = t(171) 'Zeit 1
                        .LAB_TimeParameter2.Text = t(172) 'Zeit 2
                        .LAB_TimeParameter3.Text = t(173) 'Zeit 3
                        .LAB_TimeParameter4.Text = t(174) 'HUP-Zeit
                    End If

                    ' Each time box is enabled and filled only when its flag byte is nonzero. The
                    ' value joins two bytes as high and low parts and divides by 10 with integer
                    ' division: high 1 and low 44 give 256 + 44 = 300, shown as "30". The 256
                    ' literal is an Integer, so the sum cannot overflow a Byte; the largest is
                    ' 65535, shown as "6553".
                    If sps_MinTimeOn > 0 Then
                        .TXT_TimeParameter1.Enabled = True
                        .TXT_TimeParameter1.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter1.Text = CStr((256 * sps_TP_MaxTimeOn_Multi + sps_TP_PauseBetweenPulse_Multi) \ 10)
                    Else
                        .TXT_TimeParameter1.Enabled = False
                        .TXT_TimeParameter1.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter1.Text = "-"
                    End If
                    If sps_PauseBetweenPulse > 0 Then
                        .TXT_TimeParameter2.Enabled = True
                        .TXT_TimeParameter2.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter2.Text = CStr((256 * sps_TP_MinTimeOn_Multi + sps_TP_PulseCount_Multi) \ 10)
                    Else
                        .TXT_TimeParameter2.Enabled = False
                        .TXT_TimeParameter2.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter2.Text = "-"
                    End If
                    If sps_MaxTimeOn > 0 Then
                        .TXT_TimeParameter3.Enabled = True
                        .TXT_TimeParameter3.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter3.Text = CStr((256 * sps_TP_HupeTime_Multi + sps_FreeOpenPause) \ 10)
                    Else
                        .TXT_TimeParameter3.Enabled = False
                        .TXT_TimeParameter3.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter3.Text = "-"
                    End If

                    ' The fourth box joins sps_TO_PauseBetweenPulse as high byte with
                    ' sps_TO_MinTimeOn as low byte, divided by 10 as above.
                    If sps_PulseCount > 0 Then
                        .TXT_TimeParameter4.Enabled = True
                        .TXT_TimeParameter4.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter4.Text = CStr((256 * sps_TO_PauseBetweenPulse + sps_TO_MinTimeOn) \ 10)
                    Else
                        .TXT_TimeParameter4.Enabled = False
                        .TXT_TimeParameter4.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter4.Text = "-"
                    End If
                    ' The fifth box shows sps_TO_HupeTime unchanged, with no byte joining and no
                    ' division.
                    If sps_HupeTime > 0 Then
                        .TXT_TimeParameter5.Enabled = True
                        .TXT_TimeParameter5.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter5.Text = CStr(sps_TO_HupeTime)
                    Else
                        .TXT_TimeParameter5.Enabled = False
                        .TXT_TimeParameter5.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter5.Text = "-"
                    End If


                    ' Index 0 always holds a "-" entry with item data -1; actListIndex starts
                    ' there, so when no listed name equals actualSPSName the combo shows "-".
                    .CMB_SpsSelect.Items.Clear()
                    Dim actListIndex As Integer = .CMB_SpsSelect.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(("-"), -1))
                    ' The loop passes the same flag variables to ELS_getSPSinfo as the calls
                    ' above, which is why the time boxes are filled before it rather than after.
                    ' Only entries whose call returns exactly 1 are listed, each carrying its SPS
                    ' number as item data.
                    For sps_number = 1 To 32
                        If DLL_DECLARES.ELS_getSPSinfo(sps_number, sbytes, sps_MinTimeOn, sps_PauseBetweenPulse, sps_MaxTimeOn, sps_PulseCount, sps_HupeTime, _
                                  actual_SPS_TimeParameter1, actual_SPS_TimeParameter2, actual_SPS_TimeParameter3, actual_SPS_TimeParameter4) = 1 Then
                            Dim tmpListIndex As Integer = .CMB_SpsSelect.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem((Mid(sbytes, 1, 32)), sps_number))
                            ' When several entries share the current name, the last one listed
                            ' wins.
                            If sbytes = actualSPSName Then actListIndex = tmpListIndex
                        End If
                    Next
                    cnt = .CMB_SpsSelect.Items.Count
                    ' The list always holds at least the "-" entry, and actListIndex is always an
                    ' index returned by Add, so in practice both checks pass and a selection is
                    ' always made.
                    If cnt > 0 Then
                        If actListIndex < cnt Then
                            .CMB_SpsSelect.SelectedIndex = actListIndex
                        End If
                    End If


                Case 33, 34
                    ' Position 10 of ELSdbTime selects the CouplingTime entry whose item data
                    ' equals it. Each combo below is handled the same way: clear the selection,
                    ' scan item data for the stored byte, and if nothing matches select index 0
                    ' and set NeedToSave. An empty combo is skipped and leaves NeedToSave
                    ' unchanged.
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 10)
                    cnt = .CMB_CouplingTime.Items.Count
                    If cnt > 0 Then
                        .CMB_CouplingTime.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_CouplingTime, i) = subtype Then
                                .CMB_CouplingTime.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_CouplingTime.SelectedIndex = -1 Then
                            .CMB_CouplingTime.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    ' Position 11 drives CMB_FreeOpenTZ, position 12 CMB_SpecialFunction, and
                    ' positions 17 and 18 the two override combos, each by the same lookup and
                    ' fallback.
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 11)
                    cnt = .CMB_FreeOpenTZ.Items.Count
                    If cnt > 0 Then
                        .CMB_FreeOpenTZ.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_FreeOpenTZ, i) = subtype Then
                                .CMB_FreeOpenTZ.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_FreeOpenTZ.SelectedIndex = -1 Then
                            .CMB_FreeOpenTZ.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 12)
                    cnt = .CMB_SpecialFunction.Items.Count
                    If cnt > 0 Then
                        .CMB_SpecialFunction.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_SpecialFunction, i) = subtype Then
                                .CMB_SpecialFunction.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_SpecialFunction.SelectedIndex = -1 Then
                            .CMB_SpecialFunction.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 17)
                    cnt = .CMB_OverrideTZ1.Items.Count
                    If cnt > 0 Then
                        .CMB_OverrideTZ1.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OverrideTZ1, i) = subtype Then
                                .CMB_OverrideTZ1.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_OverrideTZ1.SelectedIndex = -1 Then
                            .CMB_OverrideTZ1.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 18)
                    cnt = .CMB_OverrideTZ2.Items.Count
                    If cnt > 0 Then
                        .CMB_OverrideTZ2.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OverrideTZ2, i) = subtype Then
                                .CMB_OverrideTZ2.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_OverrideTZ2.SelectedIndex = -1 Then
                            .CMB_OverrideTZ2.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    ' Position 19: only 2 checks the box; 1 and every other value leave it
                    ' unchecked.
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 19)
                    Select Case subtype
                        Case 1
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Unchecked
                        Case 2
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Checked
                        Case Else
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End Select

                    'MF-Modus 20
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 20)
                    ' Position 1 picks the mode text: 0, 1 and 2 map to t(497), t(498) and t(499);
                    ' any other value shows "-".
                    Select Case DLL_DECLARES.dllMID(ELSdbTime, 1) 'Modus
                        Case 0
                            .LAB_Modus.Text = t(496) & ": " & t(497) & vbCrLf ' normal
                        Case 1
                            .LAB_Modus.Text = t(496) & ": " & t(498) & vbCrLf '1-Acess
                        Case 2
                            .LAB_Modus.Text = t(496) & ": " & t(499) & vbCrLf '2-Acess
                        Case Else
                            .LAB_Modus.Text = t(496) & ": -" & vbCrLf
                    End Select

                    ' Ten-byte array whose first element is passed to ELS_DBgetELSdevice2; this
                    ' branch then reads byte 0 (a threshold for enabling controls) and byte 2 (a
                    ' number from 1 to 32).
                    Dim dbPLS(9) As Byte 'As New DBdevice
                    DLL_DECLARES.ELS_DBgetELSdevice2(ID2edit, dbPLS(0))
                    subtype = dbPLS(2) 'Nummer 1 - 32
                    ' Any value outside 1 to 32 becomes 32: 0 and 40 both map to 32.
                    If subtype < 1 Or subtype > 32 Then subtype = 32

                    cnt = .CMB_OfficeTZ.Items.Count
                    If cnt > 0 Then
                        .CMB_OfficeTZ.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OfficeTZ, i) = subtype Then
                                .CMB_OfficeTZ.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        ' In this branch an unmatched value falls back to the last item (cnt - 1),
                        ' not to index 0 as in the other combos. Tag records the index actually
                        ' selected, including a fallback index.
                        If .CMB_OfficeTZ.SelectedIndex = -1 Then
                            .CMB_OfficeTZ.SelectedIndex = cnt - 1
                            NeedToSave = True
                        End If
                        .CMB_OfficeTZ.Tag = .CMB_OfficeTZ.SelectedIndex
                    End If
                    ' Bytes of 51 and above enable the office selection; below 51 it stays visible
                    ' but disabled, showing the looked-up value.
                    If dbPLS(0) >= 51 Then 'Kupplung 34, Multi 35, Bedienterminal 36, Wendeltrapo < 51
                        .LAB_OfficeTZ.Enabled = True
                        .CMB_OfficeTZ.Enabled = True
                    Else
                        .LAB_OfficeTZ.Enabled = False
                        .CMB_OfficeTZ.Enabled = False
                    End If

                    subtype = dbPLS(1)

                    ' The depassivation lookup always searches for item data 255 here, whatever
                    ' dbPLS(1) held; if no item carries 255 it falls back to index 0 and sets
                    ' NeedToSave. The combo is then disabled, so the user cannot change it in this
                    ' branch.
                    subtype = 255 'no depassivation for ELSARRAY

                    cnt = .CMB_DepassivNo.Items.Count
                    If cnt > 0 Then
                        .CMB_DepassivNo.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_DepassivNo, i) = subtype Then
                                .CMB_DepassivNo.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_DepassivNo.SelectedIndex = -1 Then
                            .CMB_DepassivNo.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    .LAB_DepassivNo.Enabled = False
                    .CMB_DepassivNo.Enabled = False


                    ' FRA_PROT is shown only after all of its controls have been set.
                    .FRA_PROT.Visible = True



                ' Same layout as subtype 21, with two differences: a time flag equal to 1 shows
                ' the joined value without dividing by 10, and the SPS list is filtered by a
                ' return value that depends on the subtype.
                Case 50, 52, 54
                    .FRA_Sps.Visible = True

                    ' Only subtype 54 shows the second mode label, taken from DB_GetDbMode rather
                    ' than from ELSdbTime; 1 and 2 map to t(498) and t(499), and every other
                    ' value, 0 included, gives t(497).
                    If subtype = 54 Then
                        .LAB_Modus2.Visible = True
                        Select Case DLL_DECLARES.DB_GetDbMode()
                            Case 1
                                .LAB_Modus2.Text = t(496) & ": " & t(498) & vbCrLf
                            Case 2
                                .LAB_Modus2.Text = t(496) & ": " & t(499) & vbCrLf
                            Case Else
                                .LAB_Modus2.Text = t(496) & ": " & t(497) & vbCrLf
                        End Select
                    End If

                    .TXT_SpsConfigNum.Text = CStr(sps_num)
                    If DLL_DECLARES.ELS_getSPSinfo(sps_num, actualSPSName, sps_MinTimeOn, sps_PauseBetweenPulse, sps_MaxTimeOn, sps_PulseCount, sps_HupeTime, _
                                  actual_SPS_TimeParameter1, actual_SPS_TimeParameter2, actual_SPS_TimeParameter3, actual_SPS_TimeParameter4) > 0 Then
                        .LAB_TimeParameter1.Text = RTrim(Mid(actual_SPS_TimeParameter1, 1, 20))
                        .LAB_TimeParameter2.Text = RTrim(Mid(actual_SPS_TimeParameter2, 1, 20))
                        .LAB_TimeParameter3.Text = RTrim(Mid(actual_SPS_TimeParameter3, 1, 20))
                        .LAB_TimeParameter4.Text = RTrim(Mid(actual_SPS_TimeParameter4, 1, 20))
                    Else
                        If sps_num = 255 Then
                            .TXT_SpsConfigNum.Text = "0"
                            sps_MinTimeOn = 0
                            sps_PauseBetweenPulse = 0
                            sps_MaxTimeOn = 0
                            sps_PulseCount = 0
                            sps_HupeTime = 0
                        End If

                        .LAB_TimeParameter1.Text = t(171) 'Zeit 1
                        .LAB_TimeParameter2.Text = t(172) 'Zeit 2
                        .LAB_TimeParameter3.Text = t(173) 'Zeit 3
                        .LAB_TimeParameter4.Text = t(174) 'HUP-Zeit
                    End If


                    If sps_MinTimeOn > 0 Then
                        .TXT_TimeParameter1.Enabled = True
                        .TXT_TimeParameter1.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        ' Flag 1 keeps the full joined value and larger flags divide it by 10:
                        ' high 0 and low 250 give "250" with flag 1 and "25" with flag 2.
                        If sps_MinTimeOn = 1 Then
                            .TXT_TimeParameter1.Text = CStr(256 * sps_TP_MaxTimeOn_Multi + sps_TP_PauseBetweenPulse_Multi)
                        Else
                            .TXT_TimeParameter1.Text = CStr((256 * sps_TP_MaxTimeOn_Multi + sps_TP_PauseBetweenPulse_Multi) \ 10)
                        End If
                    Else
                        .TXT_TimeParameter1.Enabled = False
                        .TXT_TimeParameter1.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter1.Text = "-"
                    End If
                    If sps_PauseBetweenPulse > 0 Then
                        .TXT_TimeParameter2.Enabled = True
                        .TXT_TimeParameter2.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        If sps_PauseBetweenPulse = 1 Then
                            .TXT_TimeParameter2.Text = CStr(256 * sps_TP_MinTimeOn_Multi + sps_TP_PulseCount_Multi)
                        Else
                            .TXT_TimeParameter2.Text = CStr((256 * sps_TP_MinTimeOn_Multi + sps_TP_PulseCount_Multi) \ 10)
                        End If
                    Else
                        .TXT_TimeParameter2.Enabled = False
                        .TXT_TimeParameter2.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter2.Text = "-"
                    End If
                    If sps_MaxTimeOn > 0 Then
                        .TXT_TimeParameter3.Enabled = True
                        .TXT_TimeParameter3.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        If sps_MaxTimeOn = 1 Then
                            .TXT_TimeParameter3.Text = CStr(256 * sps_TP_HupeTime_Multi + sps_FreeOpenPause)
                        Else
                            .TXT_TimeParameter3.Text = CStr((256 * sps_TP_HupeTime_Multi + sps_FreeOpenPause) \ 10)
                        End If
                    Else
                        .TXT_TimeParameter3.Enabled = False
                        .TXT_TimeParameter3.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter3.Text = "-"
                    End If

                    If sps_PulseCount > 0 Then
                        .TXT_TimeParameter4.Enabled = True
                        .TXT_TimeParameter4.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        If sps_PulseCount = 1 Then
                            .TXT_TimeParameter4.Text = CStr(256 * sps_TO_PauseBetweenPulse + sps_TO_MinTimeOn)
                        Else
                            .TXT_TimeParameter4.Text = CStr((256 * sps_TO_PauseBetweenPulse + sps_TO_MinTimeOn) \ 10)
                        End If
                    Else
                        .TXT_TimeParameter4.Enabled = False
                        .TXT_TimeParameter4.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter4.Text = "-"
                    End If
                    ' As for subtype 21, the fifth box shows sps_TO_HupeTime unscaled.
                    If sps_HupeTime > 0 Then
                        .TXT_TimeParameter5.Enabled = True
                        .TXT_TimeParameter5.BackColor = System.Drawing.ColorTranslator.FromOle(&HEBD5AB)
                        .TXT_TimeParameter5.Text = CStr(sps_TO_HupeTime)
                    Else
                        .TXT_TimeParameter5.Enabled = False
                        .TXT_TimeParameter5.BackColor = System.Drawing.ColorTranslator.FromOle(&H5B5B5B)
                        .TXT_TimeParameter5.Text = "-"
                    End If


                    .CMB_SpsSelect.Items.Clear()
                    Dim actListIndex As Integer = .CMB_SpsSelect.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(("-"), -1))
                    ' subtype still holds the device subtype here, since this branch does not
                    ' reuse it: 50, 52 and 54 list only SPS entries whose ELS_getSPSinfo result is
                    ' 2, 3 and 4 respectively.
                    Select Case subtype
                        Case 50
                            sps_ChangeType = 2
                        Case 52
                            sps_ChangeType = 3
                        Case 54
                            sps_ChangeType = 4
                    End Select
                    For sps_number = 1 To 32
                        ' The name and number handling matches the subtype 21 list; only the
                        ' expected return value differs.
                        If DLL_DECLARES.ELS_getSPSinfo(sps_number, sbytes, sps_MinTimeOn, sps_PauseBetweenPulse, sps_MaxTimeOn, sps_PulseCount, sps_HupeTime, _
                                  actual_SPS_TimeParameter1, actual_SPS_TimeParameter2, actual_SPS_TimeParameter3, actual_SPS_TimeParameter4) = sps_ChangeType Then
                            Dim tmpListIndex As Integer = .CMB_SpsSelect.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem((Mid(sbytes, 1, 32)), sps_number))
                            If sbytes = actualSPSName Then actListIndex = tmpListIndex
                        End If
                    Next
                    cnt = .CMB_SpsSelect.Items.Count
                    If cnt > 0 Then
                        If actListIndex < cnt Then
                            .CMB_SpsSelect.SelectedIndex = actListIndex
                        End If
                    End If

                ' Fills the same FRA_PROT controls as subtypes 33 and 34, with the same ELSdbTime
                ' positions; only the depassivation and office handling differ below.
                Case 64, 65, 73, 75, 77, 79
                    'Kupplungszeit
                    'Freier Oeffnungsimpuls
                    'Ueberschreibung ZV 1
                    'Ueberschreibung ZV 2
                    'Sonderfunktion
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 10)
                    cnt = .CMB_CouplingTime.Items.Count
                    If cnt > 0 Then
                        .CMB_CouplingTime.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_CouplingTime, i) = subtype Then
                                .CMB_CouplingTime.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_CouplingTime.SelectedIndex = -1 Then
                            .CMB_CouplingTime.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 11)
                    cnt = .CMB_FreeOpenTZ.Items.Count
                    If cnt > 0 Then
                        .CMB_FreeOpenTZ.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_FreeOpenTZ, i) = subtype Then
                                .CMB_FreeOpenTZ.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_FreeOpenTZ.SelectedIndex = -1 Then
                            .CMB_FreeOpenTZ.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 12)
                    cnt = .CMB_SpecialFunction.Items.Count
                    If cnt > 0 Then
                        .CMB_SpecialFunction.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_SpecialFunction, i) = subtype Then
                                .CMB_SpecialFunction.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_SpecialFunction.SelectedIndex = -1 Then
                            .CMB_SpecialFunction.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 17)
                    cnt = .CMB_OverrideTZ1.Items.Count
                    If cnt > 0 Then
                        .CMB_OverrideTZ1.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OverrideTZ1, i) = subtype Then
                                .CMB_OverrideTZ1.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_OverrideTZ1.SelectedIndex = -1 Then
                            .CMB_OverrideTZ1.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 18)
                    cnt = .CMB_OverrideTZ2.Items.Count
                    If cnt > 0 Then
                        .CMB_OverrideTZ2.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OverrideTZ2, i) = subtype Then
                                .CMB_OverrideTZ2.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_OverrideTZ2.SelectedIndex = -1 Then
                            .CMB_OverrideTZ2.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If


                    ' Same rule as above: only 2 checks the battery-save box.
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 19)
                    Select Case subtype
                        Case 1
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Unchecked
                        Case 2
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Checked
                        Case Else
                            .CHK_BattSaveMode.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End Select

                    'MF-Modus 20
                    subtype = DLL_DECLARES.dllMID(ELSdbTime, 20)
                    ' Mode text from position 1, mapped exactly as for subtypes 33 and 34.
                    Select Case DLL_DECLARES.dllMID(ELSdbTime, 1) 'Modus
                        Case 0
                            .LAB_Modus.Text = t(496) & ": " & t(497) & vbCrLf ' normal
                        Case 1
                            .LAB_Modus.Text = t(496) & ": " & t(498) & vbCrLf '1-Acess
                        Case 2
                            .LAB_Modus.Text = t(496) & ": " & t(499) & vbCrLf '2-Acess
                        Case Else
                            .LAB_Modus.Text = t(496) & ": -" & vbCrLf
                    End Select


                    Dim dbPLS(9) As Byte 'As New DBdevice
                    DLL_DECLARES.ELS_DBgetELSdevice2(ID2edit, dbPLS(0))

                    ' Here the depassivation value comes from byte 1 of the device array unless
                    ' byte 0 is below 37; in that case 255 is searched for instead, as in the
                    ' branch for 33 and 34.
                    subtype = dbPLS(1)
                    If dbPLS(0) < 37 Then subtype = 255 'no depassivation for ELSARRAY... and coupling66/multi35
                    cnt = .CMB_DepassivNo.Items.Count
                    If cnt > 0 Then
                        .CMB_DepassivNo.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_DepassivNo, i) = subtype Then
                                .CMB_DepassivNo.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_DepassivNo.SelectedIndex = -1 Then
                            .CMB_DepassivNo.SelectedIndex = 0
                            NeedToSave = True
                        End If
                    End If

                    ' The depassivation controls are enabled by the same threshold of 37 that
                    ' decides whether byte 1 is used, so a user can only edit a value that was
                    ' actually loaded.
                    If dbPLS(0) >= 37 Then
                        .LAB_DepassivNo.Enabled = True
                        .CMB_DepassivNo.Enabled = True
                    Else
                        .LAB_DepassivNo.Enabled = False
                        .CMB_DepassivNo.Enabled = False
                    End If

                    ' Byte 2 is clamped to 1 to 32 as before, but an unmatched value falls back to
                    ' index 0 here instead of the last item.
                    subtype = dbPLS(2) '32 - 1 Nummer
                    If subtype < 1 Or subtype > 32 Then subtype = 32

                    cnt = .CMB_OfficeTZ.Items.Count
                    If cnt > 0 Then
                        .CMB_OfficeTZ.SelectedIndex = -1
                        For i = 0 To cnt - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(.CMB_OfficeTZ, i) = subtype Then
                                .CMB_OfficeTZ.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If .CMB_OfficeTZ.SelectedIndex = -1 Then
                            .CMB_OfficeTZ.SelectedIndex = 0
                            NeedToSave = True
                        End If
                        .CMB_OfficeTZ.Tag = .CMB_OfficeTZ.SelectedIndex
                    End If
                    ' The office selection is always disabled in this branch, whatever byte 0
                    ' holds; Tag still records the selected index.
                    .LAB_OfficeTZ.Enabled = False ' 31.08.09
                    .CMB_OfficeTZ.Enabled = False ' 31.08.09

                    .FRA_PROT.Visible = True

                ' Unknown subtypes fill nothing, leave both frames hidden and leave NeedToSave
                ' unchanged.
                Case Else

            End Select


        End With

        ' Cleared on the normal path so that the next call is not blocked by the guard.
        show_sps_busy = False
	End Sub
End Class
