' Saves the device being edited and handles the access-list context menu. Saving first reads the
' device record for ID2edit and patches its configuration bytes, chosen by the device code DBcode
' and the form's controls, then writes the record back with the new name. It then rewrites the SPS
' parameter block, creates or overwrites LOC entries from the two transponder lists, and warns
' when the access list is larger than the device can hold. V_bin32 carries the device record out
' of the database and back in. Its first byte is then kept for the capacity check before the
' variable is reused as a transponder buffer. The menu handlers select or deselect every entry of
' LST_Access, or show the stored LOC entry and reference date mode of the selected transponder.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class editDevicesF
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' The steps run in a fixed order: device record first, then the SPS block, then the LOC
    ''' entries, and only then the capacity warnings. A warning is therefore only displayed after
    ''' everything is written and undoes nothing.
    ''' </summary>
    Private Sub BUT_Save_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Save.Click
        Dim V_bin8 As Byte
        Dim V_bin32 As String
        Dim V_bin256 As String
        Dim rc As Byte
        Dim n_downloadReq As Boolean

        Dim sps_ct1_statH As Byte
        Dim sps_ct1_valH As Byte
        Dim sps_ct1_valL As Byte
        Dim sps_ct2_statH As Byte
        Dim sps_ct2_valH As Byte
        Dim sps_ct2_valL As Byte
        Dim sps_ct3_statH As Byte
        Dim sps_ct3_valH As Byte
        Dim sps_ct3_valL As Byte
        Dim sps_ct4_statH As Byte
        Dim sps_ct4_valH As Byte
        Dim sps_ct4_valL As Byte
        Dim sps_Offset As Byte
        Dim sps_Timezone As Byte
        Dim sps_TimezoneVal As Byte

        Dim LOC_tz As Byte
        Dim LOC_rights As Byte
        Dim LOC_clock_MSB As Byte
        Dim LOC_clock_LSB As Byte

        ' SavedInThisSession is set at the very start, even when the device record cannot be read.
        SavedInThisSession = True

        ' The transponder and device buffers start as 21 zero characters and trd as 41, before the
        ' ELS_DB calls below fill them.
        Dim V_bin128 As String = New String(dllChr(0), 21)
        V_bin256 = New String(dllChr(0), 21)
        V_bin32 = New String(dllChr(0), 21)
        Dim trd As String = New String(dllChr(0), 41)
        Dim deviceName2set As String
        Dim readCount As Integer = 0
        Dim NewCount As Integer = 0
        Dim NoAccessCount As Integer = 0
        Dim DBcode As Byte
        Dim SPS_number As Integer
        Dim sps_no As Byte
        Dim SPSbatt As Integer
        Dim RefDateMode As Byte
        Dim np As Integer
        Dim V_TimeZoneTableNo As String = ""
        Dim countRd As Integer

        MousePointer = vbHourglass
        ' Everything up to writing the record back runs only when the device read returns 1.
        ' DBcode and SPS_number from that read choose the branch and are written back unchanged.
        If ELS_DBgetELSdevice(ID2edit, DBcode, SPS_number, trd, V_bin32) = 1 Then
            deviceName2set = RTrim(TXT_Description.Text)
            ' The trimmed description is followed by 41 zero characters, so a short name still
            ' fills the field. For example "Door  " becomes "Door" plus 41 NULs.
            deviceName2set = deviceName2set & New String(dllChr(0), 41)
            Select Case DBcode
                ' Codes 33 and 34 patch single bytes of the record in place. Bytes 10, 11, 12, 17
                ' and 18 take the ItemData of the chosen combo entries, and byte 19 takes the
                ' battery save setting.
                Case 33, 34
                    '*** TZ control                                                    ************************
                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_CouplingTime, CMB_CouplingTime.SelectedIndex))
                    dllSetMID(V_bin32, 10, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_FreeOpenTZ, CMB_FreeOpenTZ.SelectedIndex))
                    dllSetMID(V_bin32, 11, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_SpecialFunction, CMB_SpecialFunction.SelectedIndex))
                    dllSetMID(V_bin32, 12, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_OverrideTZ1, CMB_OverrideTZ1.SelectedIndex))
                    dllSetMID(V_bin32, 17, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_OverrideTZ2, CMB_OverrideTZ2.SelectedIndex))
                    dllSetMID(V_bin32, 18, V_bin8)

                    ' An indeterminate check state matches neither case and leaves byte 19 as it
                    ' was read from the database.
                    Select Case CHK_BattSaveMode.CheckState
                        Case CheckState.Unchecked
                            dllSetMID(V_bin32, 19, 0)
                        Case CheckState.Checked
                            dllSetMID(V_bin32, 19, 2)
                    End Select

                    ' The office time zone is not part of V_bin32 but of a second 10-element
                    ' device record. That record is read, only element 2 is replaced, and it is
                    ' written back whole, so the other elements keep their stored values.
                    If CMB_OfficeTZ.Enabled = True Then
                        V_bin8 = CInt2Byte(VB6.GetItemData(CMB_OfficeTZ, CMB_OfficeTZ.SelectedIndex))
                        Dim ELS_device(9) As Byte
                        ELS_DBgetELSdevice2(ID2edit, ELS_device(0))
                        ELS_device(2) = V_bin8
                        ELS_DBsetELSdevice2(ID2edit, ELS_device(0))
                    End If

                    ' n_downloadReq is set only in the two patching branches. It feeds the
                    ' 300-entry capacity warning at the end.
                    If dllMID(V_bin32, 1) = 1 Or dllMID(V_bin32, 1) = 2 Then n_downloadReq = True ' device is an electric one

                ' Codes 50, 52 and 54 rebuild V_bin32 as a list of read ID entries of 5 bytes
                ' each: the marker byte rc followed by the 4 bytes of an 8-digit hex ID.
                Case 50, 52, 54

                    ' count number of ReadIDs
                    If Len(TXT_Rd1.Text) > 0 Then
                        ' Fields are counted only in order, so Rd2 is ignored when Rd1 is empty.
                        ' A duplicate is not counted, matching the entries written below.
                        countRd = countRd + 1
                        If Len(TXT_Rd2.Text) > 0 AndAlso Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd2.Text, 8) <> Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd1.Text, 8) Then
                            countRd = countRd + 1
                            If Len(TXT_Rd3.Text) > 0 AndAlso Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd3.Text, 8) <> Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd2.Text, 8) AndAlso Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd3.Text, 8) <> Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd1.Text, 8) Then
                                countRd = countRd + 1
                            End If
                        End If
                    End If

                    ' For code 54 the entries start at byte 1 and are padded with 255 to 15 bytes,
                    ' then the kept bytes 16 to 20 follow. With one ID that gives 5 entry bytes,
                    ' 10 bytes of 255 and the 5 kept bytes, 20 in all. For 50 and 52, byte 1 and
                    ' the count byte come first and 20 zero characters are appended after the
                    ' entries.
                    If DBcode = 54 Then
                        ' for BLE devices keep bytes 16 to 20 in an additional variable
                        V_TimeZoneTableNo = Mid$(V_bin32, 16, 5)
                        V_bin32 = ""
                    Else
                        ' for other devices, keep tag-type only
                        V_bin32 = Mid$(V_bin32, 1, 1) & dllChr(countRd)
                    End If

                    ' The marker byte is one less than the device code: 50 gives 49, 52 gives 51,
                    ' 54 gives 53.
                    Select Case DBcode
                        Case 50
                            rc = 49
                        Case 52
                            rc = 51
                        Case 54
                            rc = 53
                    End Select

                    ' add read ID #1
                    If Len(TXT_Rd1.Text) > 0 Then
                        V_bin32 = V_bin32 & dllChr(rc)
                        ' Example: "1A2B" is left-padded to "00001A2B" and split into the pairs
                        ' 00, 00, 1A and 2B, each turned into one byte by valHexStrD. Input longer
                        ' than 8 characters keeps only its last 8.
                        trd = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd1.Text, 8)
                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 1, 2)))
                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 3, 2)))
                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 5, 2)))
                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 7, 2)))

                        ' add read ID #2
                        If Len(TXT_Rd2.Text) > 0 Then
                            ' A duplicate of an earlier ID shows t(484) and is left out. When Rd2
                            ' repeats Rd1, the Rd3 branch is never reached, so Rd3 is dropped as
                            ' well, which matches the count written in byte 2.
                            If Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd2.Text, 8) = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd1.Text, 8) Then
                                MsgBox1(t(484), MsgBoxStyle.Exclamation, "[!]")
                            Else
                                V_bin32 = V_bin32 & dllChr(rc)
                                trd = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd2.Text, 8)
                                V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 1, 2)))
                                V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 3, 2)))
                                V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 5, 2)))
                                V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 7, 2)))

                                ' add read ID #3
                                If Len(TXT_Rd3.Text) > 0 Then
                                    If (Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd3.Text, 8) = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd2.Text, 8)) Or (Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd3.Text, 8) = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd1.Text, 8)) Then
                                        MsgBox1(t(484), MsgBoxStyle.Exclamation, "[!]")
                                    Else
                                        V_bin32 = V_bin32 & dllChr(rc)
                                        trd = Microsoft.VisualBasic.Strings.Right("00000000" & TXT_Rd3.Text, 8)
                                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 1, 2)))
                                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 3, 2)))
                                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 5, 2)))
                                        V_bin32 = V_bin32 & dllChr(valHexStrD(Mid$(trd, 7, 2)))
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' fill up rest of V_bin32 to its right length
                    If DBcode = 54 Then
                        ' for BLE devices: fill up with 255 and restore the kept bytes
                        V_bin32 = Mid$(V_bin32 & New String(dllChr(255), 15), 1, 15) & V_TimeZoneTableNo
                    Else
                        ' for other devices: fill up with zeros
                        V_bin32 = V_bin32 & New String(dllChr(0), 20)
                    End If

                ' These codes patch the same bytes as 33 and 34. The difference is that the
                ' depassivation number goes to element 1 of the second record, not an office time
                ' zone to element 2.
                Case 64, 65, 73, 75, 77, 79
                    '*** TZ control                                                    ************************
                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_CouplingTime, CMB_CouplingTime.SelectedIndex))
                    dllSetMID(V_bin32, 10, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_FreeOpenTZ, CMB_FreeOpenTZ.SelectedIndex))
                    dllSetMID(V_bin32, 11, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_SpecialFunction, CMB_SpecialFunction.SelectedIndex))
                    dllSetMID(V_bin32, 12, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_OverrideTZ1, CMB_OverrideTZ1.SelectedIndex))
                    dllSetMID(V_bin32, 17, V_bin8)

                    V_bin8 = CInt2Byte(VB6.GetItemData(CMB_OverrideTZ2, CMB_OverrideTZ2.SelectedIndex))
                    dllSetMID(V_bin32, 18, V_bin8)

                    Select Case CHK_BattSaveMode.CheckState
                        Case CheckState.Unchecked
                            dllSetMID(V_bin32, 19, 0)
                        Case CheckState.Checked
                            dllSetMID(V_bin32, 19, 2)
                    End Select

                    If CMB_DepassivNo.Enabled = True Then
                        V_bin8 = CInt2Byte(VB6.GetItemData(CMB_DepassivNo, CMB_DepassivNo.SelectedIndex))
                        Dim ELS_device(9) As Byte
                        ELS_DBgetELSdevice2(ID2edit, ELS_device(0))
                        ELS_device(1) = V_bin8
                        ELS_DBsetELSdevice2(ID2edit, ELS_device(0))
                    End If

                    If dllMID(V_bin32, 1) = 1 Or dllMID(V_bin32, 1) = 2 Then n_downloadReq = True ' device is an electric one

            End Select

            ' For device codes outside the three branches above, V_bin32 is written back as it was
            ' read, so only the name changes.
            ELS_DBsetELSdevice(ID2edit, DBcode, SPS_number, deviceName2set, V_bin32)

            ' The log shows at most the first 40 characters of the typed description.
            PDA_log("DEV-CONF: device gets new name: " & Mid$(TXT_Description.Text, 1, 40) & " [0103]")
        End If

        ' rc now holds byte 1 of the record as saved; for code 21 that is the record unchanged
        ' from the database. It is taken here because V_bin32 is handed to ELS_DBgetTransponder in
        ' the access loops that follow.
        rc = dllMID(V_bin32, 1)


        ' get conditions for parameter window
        ELS_readSPSconfig(ID2edit, sps_no, sps_ct1_statH, sps_ct2_statH, sps_ct3_statH, sps_ct4_statH, sps_Timezone, sps_ct1_valH, sps_ct1_valL, sps_ct2_valH, sps_ct2_valL, sps_ct3_valH, sps_ct3_valL, sps_ct4_valH, sps_ct4_valL, sps_Offset, sps_TimezoneVal)
        ' dummyStr, 32 zero characters, takes the ELS_getSPSinfo outputs this handler does not
        ' use.
        Dim dummyStr As String = New String(dllChr(0), 32)
        ' For these codes the SPS number comes from the text box instead of the stored config. If
        ' valB throws, its message is shown and sps_no stays 0.
        If DBcode = 21 Or DBcode = 50 Or DBcode = 52 Or DBcode = 54 Then
            sps_no = 0
            Try
                sps_no = valB(TXT_SpsConfigNum.Text)
            Catch ex As Exception
                MsgBox1(ex.Message, MsgBoxStyle.Exclamation, "")
            End Try
        End If
        ' This call replaces the four stat flags and sps_Timezone with those of the chosen SPS, so
        ' that SPS decides which parameters are edited below. The value bytes keep what
        ' ELS_readSPSconfig returned, so any parameter not edited is written back unchanged.
        ELS_getSPSinfo(sps_no, dummyStr, sps_ct1_statH, sps_ct2_statH, sps_ct3_statH, sps_ct4_statH, sps_Timezone, dummyStr, dummyStr, dummyStr, dummyStr)
        Select Case DBcode
            Case 21
                ' Code 21 always scales by 10. Example: an entry of 123 gives np 1230 (hex 04CE),
                ' whose high byte (1230 And 65280) \ 256 is 4; the low byte is left to CInt2Byte.
                ' An entry of 999 or more leaves both bytes as read, and the log shows the scaled
                ' value.
                If sps_ct1_statH > 0 Then
                    np = valI(TXT_TimeParameter1.Text)
                    If np < 999 Then
                        np = np * 10
                        sps_ct1_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct1_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 1 to " & np & " [0104]")
                    End If
                End If
                If sps_ct2_statH > 0 Then
                    np = valI(TXT_TimeParameter2.Text)
                    If np < 999 Then
                        np = np * 10
                        sps_ct2_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct2_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 2 to " & np & " [0105]")
                    End If
                End If
                If sps_ct3_statH > 0 Then
                    np = valI(TXT_TimeParameter3.Text)
                    If np < 999 Then
                        np = np * 10
                        sps_ct3_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct3_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 3 to " & np & " [0106]")
                    End If
                End If
                If sps_ct4_statH > 0 Then
                    np = valI(TXT_TimeParameter4.Text)
                    If np < 999 Then
                        np = np * 10
                        sps_ct4_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct4_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 4 to " & np & " [0107]")
                    End If
                End If
                ' The time zone parameter is taken only below 33, stored as a single byte, and
                ' sps_Offset is reset to 0 at the same time.
                If sps_Timezone > 0 Then
                    np = valI(TXT_TimeParameter5.Text)
                    If np < 33 Then
                        sps_Offset = 0
                        sps_TimezoneVal = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 5 (timezone) to " & np & " [0108]")
                    End If
                End If

            ' For codes 50, 52 and 54 only a stat flag of 2 scales by 10. Any other non-zero flag
            ' stores the number as typed, so 123 gives a high byte of 0.
            Case 50, 52, 54
                If sps_ct1_statH > 0 Then
                    np = valI(TXT_TimeParameter1.Text)
                    If np < 999 Then
                        If sps_ct1_statH = 2 Then np = np * 10
                        sps_ct1_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct1_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 1 to " & np & " [0104]")
                    End If
                End If
                If sps_ct2_statH > 0 Then
                    np = valI(TXT_TimeParameter2.Text)
                    If np < 999 Then
                        If sps_ct2_statH = 2 Then np = np * 10
                        sps_ct2_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct2_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 2 to " & np & " [0105]")
                    End If
                End If
                If sps_ct3_statH > 0 Then
                    np = valI(TXT_TimeParameter3.Text)
                    If np < 999 Then
                        If sps_ct3_statH = 2 Then np = np * 10
                        sps_ct3_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct3_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 3 to " & np & " [0106]")
                    End If
                End If
                If sps_ct4_statH > 0 Then
                    np = valI(TXT_TimeParameter4.Text)
                    If np < 999 Then
                        If sps_ct4_statH = 2 Then np = np * 10
                        sps_ct4_valH = CInt2Byte((np And 65280) \ 256)
                        sps_ct4_valL = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 4 to " & np & " [0107]")
                    End If
                End If
                If sps_Timezone > 0 Then
                    np = valI(TXT_TimeParameter5.Text)
                    If np < 33 Then
                        sps_Offset = 0
                        sps_TimezoneVal = CInt2Byte(np)
                        PDA_log("DEV-CONF: setting SPS parameter 5 (timezone) to " & np & " [0108]")
                    End If
                End If

        End Select

        ' set conditions for parameter window
        ELS_writeSPSconfig(ID2edit, sps_no, sps_ct1_statH, sps_ct2_statH, sps_ct3_statH, sps_ct4_statH, sps_Timezone, sps_ct1_valH, sps_ct1_valL, sps_ct2_valH, sps_ct2_valL, sps_ct3_valH, sps_ct3_valL, sps_ct4_valH, sps_ct4_valL, sps_Offset, sps_TimezoneVal)

        '*** transponder-access checken ************************************
        Dim j As Integer
        Dim n_tr As Integer
        ' ItemData of each list entry is a transponder number, and transponders missing from the
        ' table are skipped. An existing LOC entry is left untouched and counted as unchanged; a
        ' missing one is created with 32, 0, 0, 0 and counted as new.
        For j = 0 To LST_Access.Items.Count - 1                                                 ' loop through the new access list
            n_tr = VB6.GetItemData(LST_Access, j)
            If ELS_DBgetTransponder(n_tr, RefDateMode, SPSbatt, V_bin256, V_bin128, V_bin32) = 1 Then
                If ELS_DBreadLOC(ID2edit, n_tr, LOC_tz, LOC_rights, LOC_clock_MSB, LOC_clock_LSB) = 1 Then             ' missing access ?
                    readCount = readCount + 1
                Else                                                                        ' new access ?
                    Call ELS_DBwriteLOC(ID2edit, n_tr, 32, 0, 0, 0)
                    NewCount = NewCount + 1
                End If
            End If
        Next
        ' Each existing transponder in the dismissed list gets its LOC entry overwritten with 255,
        ' 0, 0, 0, whether or not it had one before.
        For j = 0 To LST_NoAccess.Items.Count - 1                                               ' loop through the old access list (dismissed transponders)
            n_tr = VB6.GetItemData(LST_NoAccess, j)
            If ELS_DBgetTransponder(n_tr, RefDateMode, SPSbatt, V_bin256, V_bin128, V_bin32) = 1 Then
                Call ELS_DBwriteLOC(ID2edit, n_tr, 255, 0, 0, 0)
                NoAccessCount = NoAccessCount + 1
            End If
        Next
        PDA_log("DEV-CONF: " & NewCount & " transponders have been added (access) [0109]")
        PDA_log("DEV-CONF: " & readCount & " transponders stay unchanged (access) [0110]")
        PDA_log("DEV-CONF: " & NoAccessCount & " transponders without locking plan (no access) [0111]")

        ' The hourglass is cleared before the capacity warnings, so the message boxes appear with
        ' the normal cursor.
        MousePointer = vbDefault

        '*** Logic checks - number of transponders this device can hold ************************************
        Select Case DBcode
            ' Codes 21, 50 and 52 warn above 1000 entries only when byte 1 of the saved record is
            ' 3. Code 64 warns above 1000 in every case. Codes 33, 34 and 65 to 79 warn above 300
            ' only when n_downloadReq was set, and code 54 warns above 300 when DB_GetDbMode is 1
            ' or 2.
            Case 21
                If rc = 3 And LST_Access.Items.Count > 1000 Then
                    MsgBox1(t(184), MsgBoxStyle.Exclamation, "[!]")
                End If

            Case 33, 34
                If (n_downloadReq = True) And LST_Access.Items.Count > 300 Then
                    MsgBox1(t(496) & ": " & t(498) & "/" & t(499) & vbCrLf & t(187), MsgBoxStyle.Exclamation, "[!]")
                End If

            Case 50, 52
                If rc = 3 And LST_Access.Items.Count > 1000 Then
                    MsgBox1(t(184), MsgBoxStyle.Exclamation, "[!]")
                End If

            Case 54
                Select Case DB_GetDbMode()
                    Case 1, 2
                        If LST_Access.Items.Count > 300 Then
                            MsgBox1(t(496) & ": " & t(498) & "/" & t(499) & vbCrLf & t(187), MsgBoxStyle.Exclamation, "[!]")
                        End If
                End Select

            Case 64
                If LST_Access.Items.Count > 1000 Then
                    MsgBox1(t(185), MsgBoxStyle.Exclamation, "[!]")
                End If

            Case 65, 73, 75, 77, 79
                If n_downloadReq = True And LST_Access.Items.Count > 300 Then
                    MsgBox1(t(496) & ": " & t(498) & "/" & t(499) & vbCrLf & t(187), MsgBoxStyle.Exclamation, "[!]")
                End If

        End Select

        ' show_trd is called only after all database writes above have finished.
        dataSaved = True
        BUT_Save.Enabled = False
        show_trd()
    End Sub
    ''' <summary>
    ''' The list is hidden while every entry is selected, so it is not redrawn after each item.
    ''' </summary>
    Private Sub MI_AccessList_SelectAll_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_SelectAll.Click
        Dim i As Integer
        LST_Access.Visible = False
        For i = 0 To LST_Access.Items.Count - 1
            LST_Access.SetSelected(i, True)
        Next
        LST_Access.Visible = True
    End Sub
    ''' <summary>
    ''' As with select all, the list stays hidden while each entry is deselected.
    ''' </summary>
    Private Sub MI_AccessList_DeselectAll_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_DeselectAll.Click
        Dim i As Integer
        LST_Access.Visible = False
        For i = 0 To LST_Access.Items.Count - 1
            LST_Access.SetSelected(i, False)
        Next
        LST_Access.Visible = True
    End Sub
    Private Sub MI_AccessList_ShowDetails_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_ShowDetails.Click
        Dim LOC_rights As Byte
        Dim LOC_clock_MSB As Byte
        Dim LOC_clock_LSB As Byte
        Dim LOC_tz As Byte
        Dim AccessDateMode As Byte
        Dim RefDateMode As Byte
        Dim bitStr As String
        Dim binStr As String
        Dim i As Integer
        Dim ELS_read(2) As String
        Dim SPSnummer As Integer
        Dim RefDateModeStr As String

        ' The selected entry's ItemData is looked up in the LOC table for ID2edit. If no entry is
        ' found, only t(57) is shown.
        If ELS_DBreadLOC(ID2edit, VB6.GetItemData(LST_Access, LST_Access.SelectedIndex), LOC_tz, LOC_rights, LOC_clock_MSB, LOC_clock_LSB) = 1 Then
            binStr = ""
            ' The three bytes form a 24-character bit string that is scanned from its right end.
            ' Position i is labelled 25 - i, so the rightmost character is <1> and the leftmost
            ' <24>, listed in ascending order; a string ending in "101" gives "<1> <3> ".
            bitStr = Bin8(LOC_rights) & Bin8(LOC_clock_MSB) & Bin8(LOC_clock_LSB)
            i = 24
            Do While i >= 1
                If (Mid$(bitStr, i, 1) = "1") Then
                    binStr = binStr & "<" & 25 - i & "> "
                End If
                i = i - 1
            Loop
            ' With no bit set, the generic text t(62) is shown instead of an empty list.
            If binStr = "" Then
                binStr = t(62)
            End If
            ELS_read(0) = New String(dllChr(0), 21)
            ELS_read(1) = New String(dllChr(0), 21)
            ELS_read(2) = New String(dllChr(0), 21)

            If ELS_DBgetTransponder(VB6.GetItemData(LST_Access, LST_Access.SelectedIndex), RefDateMode, SPSnummer, ELS_read(0), ELS_read(1), ELS_read(2)) = 1 Then
                ' Byte 11 of the third transponder buffer picks the text: 0 gives t(197), 128
                ' gives t(198), 64 gives t(199). Any other value, or a failed transponder read,
                ' gives t(62).
                AccessDateMode = dllMID(ELS_read(2), 11)
                If AccessDateMode = 0 Then
                    RefDateModeStr = t(197)
                Else
                    If AccessDateMode = 128 Then
                        RefDateModeStr = t(198)
                    Else
                        If AccessDateMode = 64 Then
                            RefDateModeStr = t(199)
                        Else
                            RefDateModeStr = t(62)
                        End If
                    End If
                End If
            Else
                RefDateModeStr = t(62)
            End If

            ' Each byte is shown as two hex digits, so rights 5, MSB 0 and LSB 255 appear as
            ' [0500FF].
            MsgBox1(t(7) & ": " & LOC_tz & vbCrLf & t(154) & ": " & vbCrLf & binStr & " [" & Microsoft.VisualBasic.Strings.Right("00" & Hex$(LOC_rights), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex$(LOC_clock_MSB), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex$(LOC_clock_LSB), 2) & "]" & vbCrLf & t(196) & ": " & RefDateModeStr, MsgBoxStyle.Information, "[!]")

        Else
            MsgBox1(t(57), MsgBoxStyle.Critical, "[!]")
        End If
    End Sub
#End Region


End Class
