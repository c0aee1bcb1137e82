''' <summary>
''' Runs a one-shot device programming session inside a dialog. When the form is first shown it
''' opens communication, looks for a device and, by the device type found, hands off to either the
''' ELS-P/AccessManager routine or the shared Protector/Guardian routine. Each routine copies data
''' from the local database to the device (date and time, time zones, holidays, vacations, SPS
''' settings, transponder authorisations, blacklist) and reads the device's event blocks back into
''' the database, with most steps switched by a PROGRAM_* or READ_EVENTS flag. The field go is the
''' shared cancel signal: Stop and Back clear it, and the long steps pump messages through DoEvents
''' and AppendText so those clicks are seen between steps. The sortTRD/sortID buffers are allocated
''' by LoadForm, which runs from Load before Shown, ahead of the transponder scan that fills and
''' sorts them.
''' </summary>
Friend Class onebuttongoF

    ''' <summary>
    ''' Sort keys for the transponders collected for the current device, parallel to sortID.
    ''' Allocated with 3001 entries in LoadForm; filled from index 0 up to trdCount - 1 by the
    ''' transponder scan in either GO_FOR_ routine.
    ''' </summary>
    Dim sortTRD() As String
    ''' <summary>
    ''' Database slot numbers of the collected transponders, paired index by index with sortTRD.
    ''' After LSort or LSort_PROTECTOR this is the only array in key order; the write loops walk it
    ''' to add authorisations in ascending key order.
    ''' </summary>
    Dim sortID() As Integer
    ''' <summary>
    ''' Device type and number are handed to seek_Device in OneButtonGo; no other code in this class
    ''' assigns them. The type then selects the GO_FOR_ routine, and both values identify the device
    ''' in database lookups and event writes.
    ''' </summary>
    Private CURRENT_DEVICE_TYPE As Byte
    Private CURRENT_DEVICE_NUMBER As Integer

    ''' <summary>
    ''' Cancel flag for the running session. OneButtonGo sets it to True at the start; Stop and Back
    ''' set it to False. Because the handlers only run while the worker pumps messages, every long
    ''' step calls DoEvents (directly or through AppendText) and then tests go before continuing.
    ''' </summary>
    Private go As Boolean

    '--------------------------- unsere Standard-Routinen fuer Menue-Steuerung -----------------------------
    Private FrmMousePtr As Integer

    ''' <summary>
    ''' Setting the pointer maps the three mp* codes to a form cursor and copies that cursor onto
    ''' every direct child control; reading returns the last stored code. Shown uses it to show the
    ''' busy cursor for the whole synchronous session and to restore the default afterwards.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.AppStarting
                Case Else
                    ' FrmMousePtr has already been stored at this point, so after this error the
                    ' getter returns the rejected value while Me.Cursor keeps the previous cursor.
                    Err.Raise(5)
            End Select
            Try
                ' Controls holds only the direct children of the form, so nested controls keep
                ' their own cursor. Any exception while copying is swallowed so the cursor change
                ' itself still counts.
                For Each Ctrl As System.Windows.Forms.Control In Controls
                    Ctrl.Cursor = Me.Cursor
                Next Ctrl
            Catch
            End Try
            Pause(20)
        End Set
    End Property

    ''' <summary>
    ''' Back ends the dialog: closes the IR link, cancels a running session and returns Cancel.
    ''' FormShown is cleared before DialogResult is set. Setting DialogResult closes the modal form,
    ''' which raises FormClosing; that handler calls back here only while FormShown is True, so the
    ''' second pass is skipped and the close goes ahead.
    ''' </summary>
    Private Sub BUT_Back_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        domComDll_closeIr()
        go = False
        FormShown = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Stop does not close the form. It closes the IR link, shows Back again and clears go; the
    ''' running OneButtonGo or GO_FOR_ routine sees the cleared flag at its next check and leaves
    ''' through its end label. The final DoEvents lets the button and sound changes take effect at
    ''' once.
    ''' </summary>
    Private Sub BUT_Stop_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        StopPlayingSound()
        PlaySoundFile(WorkingDir & "OBGstop.wav", False, True)

        Call domComDll_closeIr()
        btnBack.Visible = True
        go = False
        DoEvents()
    End Sub
    ''' <summary>
    ''' Drives one full session and returns True only when the device-specific routine reports
    ''' success. Order matters: the IR link is closed and the PC client suspended before
    ''' prepare_Communication opens the port, seek_Device must find a device before any routine
    ''' runs, and cleanup_Communication is called on every path that got past prepare_Communication.
    ''' On a routine error the user may retry, which restarts the whole sequence from the top.
    ''' </summary>
    Private Function OneButtonGo() As Boolean
        Dim error_flag As Boolean

        go = True

        domComDll_closeIr()
        Call PDA_suspendPCclient()
        ' Back is hidden while the session runs so the user can only interrupt through Stop, which
        ' clears go without closing the form. The later exit paths make Back visible again.
        btnBack.Visible = False
        Refresh()
        picBatterie.Visible = False

        txtOneButtonGoStatusMessages.Text = ""

        txtOneButtonGoStatusMessages.Refresh()
        DoEvents()

        ' When the port cannot be prepared the function returns at once; Shown then sets
        ' DialogResult to Abort, which closes the dialog.
        If Not prepare_Communication(ActisysComPort) Then
            Return False 'error
        End If

        PlaySoundFile(WorkingDir & "OBGstart.wav", True, True)
        txtOneButtonGoStatusMessages.Text = t(73) & " "
        PDA_log("OBG: Started.")
        ' seek_Device receives the two CURRENT_DEVICE_ fields and its result decides between
        ' dispatching to a routine and the "no device found" branch.
        If seek_Device(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, True) Then
            Refresh()
            DoEvents()
            ' go can have been cleared by Stop while the search and the Refresh/DoEvents above
            ' were pumping messages; in that case nothing is written and False is returned.
            If Not go Then
                StopPlayingSound()
                PlaySoundFile(WorkingDir & "OBGstop.wav", False, True)
                domComDll_closeIr()
                Return False ' i.e. user pressed button BACK
            Else
                ' ELSP_TYPE_NORMAL and the three AccessManager types go to GO_FOR_ELSP, types 33
                ' and 34 go to GO_FOR_GUARDIAN (the shared routine with IsGuardian True), and
                ' types 64, 65, 73, 75, 77 and 79 go to the shared routine with IsGuardian False.
                ' Any other type gets no status text: communication is cleaned up and False is
                ' returned.
                Select Case CURRENT_DEVICE_TYPE
                    Case ELSP_TYPE_NORMAL
                        AppendText(t(74) & vbCrLf & t(76) & " ")
                        error_flag = Not GO_FOR_ELSP()
                    Case 33, 34
                        AppendText(t(74) & vbCrLf & t(76) & " ")
                        error_flag = Not GO_FOR_GUARDIAN()
                    Case ELSP_TYPE_ACCESSMANAGER_V1, ELSP_TYPE_ACCESSMANAGER_V2, ELSP_TYPE_ACCESSMANAGER_V3
                        AppendText(t(74) & vbCrLf & t(76) & " ")
                        error_flag = Not GO_FOR_ELSP()
                    Case 64, 65, 73, 75, 77, 79
                        AppendText(t(74) & vbCrLf & t(76) & " ")
                        error_flag = Not GO_FOR_PROTECTOR_OR_GUARDIAN()
                    Case Else
                        cleanup_Communication()
                        StopPlayingSound()
                        PlaySoundFile(WorkingDir & "OBGstop.wav", False, True)
                        btnBack.Visible = True
                        Return False
                End Select
            End If
        Else
            ' No device answered: the status text lists several hints, both aborts are logged, and
            ' the dialog is left open with Back visible while False goes back to Shown.
            AppendText(t(75) & vbCrLf & t(77) & vbCrLf & t(72) & vbCrLf & t(78) & vbCrLf & t(79))
            PDA_log("OBG: [!]No device found by ONE-BUTTON-GO [0045]")
            PDA_log("OBG: [!]ONE-BUTTON-GO aborted! [0046]")
            cleanup_Communication()
            StopPlayingSound()
            PlaySoundFile(WorkingDir & "OBGstop.wav", False, True)
            txtOneButtonGoStatusMessages.Refresh()
            btnBack.Visible = True
            Return False
        End If
        ' Reached after any dispatched routine, whether it succeeded or failed, so the port is
        ' always cleaned up before the retry prompt or the final status.
        cleanup_Communication()
        AppendText(vbCrLf & t(92))
        If error_flag Then
            StopPlayingSound()
            PlaySoundFile(WorkingDir & "OBGstop.wav", False, True)
            PDA_log("OBG: errors occurred while ONE-BUTTON-GO! [0064]")
            ' Retry calls OneButtonGo recursively, so communication is prepared and the device
            ' searched again. The nested call's result is returned as is, and this level's
            ' StatusBar(1) and Back focus are skipped; each further retry adds one more level to
            ' the call stack.
            If MsgBox1(t(93), MsgBoxStyle.RetryCancel, "?") = MsgBoxResult.Retry Then
                Return OneButtonGo()
            End If
        Else
            StopPlayingSound()
            PlaySoundFile(WorkingDir & "OBGsuccess.wav", False, True)
        End If
        ' Forces the bar to 100% regardless of how far the last step's own progress got.
        StatusBar(1)

        btnBack.Visible = True
        btnBack.Focus()
        Pause(200)

        ' True only when the routine reported success, i.e. error_flag stayed False.
        Return error_flag = False
    End Function
    ''' <summary>
    ''' Guards Shown so the session runs only once per display of the form. Back clears it, which is
    ''' also what stops FormClosing from calling Back a second time.
    ''' </summary>
    Private FormShown As Boolean

    ''' <summary>
    ''' Set by LoadForm so its setup runs once; cleared when the form is disposed.
    ''' </summary>
    Dim FormLoaded As Boolean
    ''' <summary>
    ''' Runs the whole session synchronously on the UI thread, with the busy cursor for its
    ''' duration. After it, mainF.show_ToDo is called on both outcomes. A successful run leaves the
    ''' dialog open with Back focused; a failed run sets DialogResult to Abort, which closes the
    ''' modal dialog.
    ''' </summary>
    Private Sub onebuttongoF_Shown(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim success As Boolean
        If FormShown Then Return
        FormShown = True
        MousePointer = mpArrowHourGlass
        success = OneButtonGo()
        MousePointer = mpDefault
        mainF.show_ToDo()
        If success Then Return
        DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub

    ''' <summary>
    ''' Public and idempotent, so callers may run it before showing the form and the Load handler's
    ''' call then does nothing. ReDim with bound 3000 gives 3001 entries (indexes 0 to 3000), enough
    ''' for the at most 3000 transponders a scan can collect.
    ''' </summary>
    Public Sub LoadForm()
        If FormLoaded Then Exit Sub
        FormLoaded = True

        Text = Format2(AppTitle, t(2))
        btnBack.Text = t(18)
        btnStop.Text = t(49)
        lblStatus.Text = ""
        ReDim sortTRD(3000)
        ReDim sortID(3000)
    End Sub
    Private Sub onebuttongoF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    ''' <summary>
    ''' Closing the form by any route while a session has been shown goes through Back, so the IR
    ''' link is closed, go is cleared and DialogResult becomes Cancel.
    ''' </summary>
    Private Sub onebuttongoF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If FormShown Then BUT_Back_Click(btnBack, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clears the load guard so LoadForm would repeat its setup if called again on this instance.
    ''' </summary>
    Private Sub onebuttongoF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormLoaded = False
    End Sub

    ''' <summary>
    ''' Takes a fraction from 0 to 1 and shows it as a whole percent in the label and the bar.
    ''' Math.Round uses banker's rounding here: 0.125 gives 12.5, which rounds to 12, while 0.2
    ''' gives 20. Values above the bar's Maximum are ignored rather than clamped. Callers pass
    ''' expressions, so ByRef writes nothing back.
    ''' </summary>
    Public Sub StatusBar(ByRef pcnt As Single)
        Dim n As Integer = CInt(Math.Round(100 * pcnt, 0))
        Dim txt As String = n & "%"
        If n <= pbStatus.Maximum Then
            lblStatus.Text = txt
            pbStatus.Value = n
            DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Sorts the slot numbers in sortID by their keys in sortTRD for the range LB to UB. Array.Sort
    ''' with two arrays sorts the keys and moves the second array's items along with them. Only
    ''' sortID is written back; sortTRD keeps scan order. Example: sortID 7, 3 with keys
    ''' "0120000000B", "0120000000A" becomes 3, 7.
    ''' </summary>
    Private Sub LSort(ByVal LB As Integer, ByVal UB As Integer)
        ' An empty or one-entry list (trdCount 0 gives UB -1) needs no sorting.
        If UB <= LB Then Exit Sub
        Dim i As Integer
        Dim k As Integer
        Dim n As Integer = UB - LB

        ' n is UB - LB, so each temporary array has UB - LB + 1 entries, one per element of the
        ' range.
        Dim sortarray1(n) As String
        Dim sortarray2(n) As Integer

        For i = LB To UB
            sortarray1(k) = sortTRD(i)
            sortarray2(k) = sortID(i)
            k = k + 1
        Next
        Array.Sort(sortarray1, sortarray2)
        For i = LB To UB
            ' Both callers pass LB 0, so position i in the temporary array is slot i of sortID.
            sortID(i) = sortarray2(i)
        Next
    End Sub
    ''' <summary>
    ''' Same sort as LSort, but during the copy and write-back loops a firmware query is sent to the
    ''' device whenever TIME_PASSED(800) returns a positive value, and once more unconditionally at
    ''' the end. Returns False for a range of fewer than two entries (Exit Function leaves the
    ''' default) and True otherwise; the caller ignores the result.
    ''' </summary>
    Private Function LSort_PROTECTOR(ByVal LB As Integer, ByVal UB As Integer) As Boolean
        Dim i As Integer
        Dim n As Integer
        Dim sortarray1() As String
        Dim sortarray2() As Integer
        Dim success As Boolean

        Dim DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware As Byte

        ' The timer is started here, before the early exit, so the polls below measure from the
        ' start of the sort.
        TIME_PASSED(0)
        If UB <= LB Then
            Exit Function
        End If
        n = UB - LB
        ReDim sortarray1(n)
        ReDim sortarray2(n)
        n = 0
        For i = LB To UB
            sortarray1(n) = sortTRD(i)
            sortarray2(n) = sortID(i)
            n = n + 1
            If TIME_PASSED(800) > 0 Then
                PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware)
            End If
        Next
        Array.Sort(sortarray1, sortarray2)
        For i = LB To UB
            sortID(i) = sortarray2(i)
            If TIME_PASSED(800) > 0 Then
                PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware)
            End If
        Next i
        ' Sent even if no poll fired during the loops, so the device is queried at least once
        ' after the sort.
        PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware)
        success = True
        Return success
    End Function

    ''' <summary>
    ''' Appends to the status box, moves the caret to the end and scrolls so the newest text is
    ''' visible. The DoEvents means every call also processes pending clicks, so go can change
    ''' inside any AppendText call.
    ''' </summary>
    Private Sub AppendText(ByVal txt As String)
        txtOneButtonGoStatusMessages.AppendText(txt)
        txtOneButtonGoStatusMessages.SelectionStart = Len(txtOneButtonGoStatusMessages.Text)
        txtOneButtonGoStatusMessages.ScrollToCaret()
        DoEvents()
    End Sub

    ''' <summary>
    ''' Programs an ELS-P or AccessManager device step by step, each step guarded by its PROGRAM_*
    ''' flag and followed by a go check. Any failure or cancel jumps to End_Of_OBG_for_ELSP with
    ''' success still False. Only when every enabled step has passed are the events read and the
    ''' device's DBFLAG_COMPLETE flag removed from the database, and only then does the routine
    ''' return True.
    ''' </summary>
    Private Function GO_FOR_ELSP() As Boolean

        Dim L_FW_Version, FW_Type, hardware, code_firmware As Byte
        Dim date_Day, date_Month, date_Year, date_Hrs, date_Min, date_Sec As Byte
        Dim date_Flags, date_WeekDay As Byte
        Dim Day1, Month1, year, tz_def As Byte
        Dim Day2, Month2, year2, tz_def2 As Byte
        Dim c As Byte
        Dim j1 As Byte
        Dim zahl As SByte
        Dim EEPROMflag As Byte
        Dim Ezone As Byte
        Dim SPS_config As Byte
        Dim SPS_time1_used, SPS_time2_used, SPS_time3_used, SPS_time4_used, SPS_timezone_used As Byte
        Dim Time1_var_instance, Time1_var_offset, Time2_var_instance, Time2_var_offset As Byte
        Dim Time3_var_instance, Time3_var_offset, Time4_var_instance, Time4_var_offset As Byte
        Dim Timezone_offset, Timezone_instance As Byte
        Dim SPS_info As Byte
        Dim ExtMode, ProgMode As Byte
        Dim ChkProgMode As Boolean
        Dim DeviceType As Byte
        Dim DeviceNumber As Integer
        Dim DeviceID As Integer
        Dim DeviceDbMode As Byte
        Dim SingleIDi As Integer
        Dim ObjectIDi As Integer
        Dim TDC8_idc_hc As Byte
        Dim TDC8_idc_lc As Integer
        Dim TDC8_lookup As Byte
        Dim LOC_Flag, in1, in2, porti As Byte
        Dim authResult As Byte
        Dim s2 As Byte
        Dim written As Integer
        Dim i, j As Integer
        Dim trdCount As Integer
        Dim spsLeft As Integer
        Dim spsOffset As Integer
        Dim SPS_file_size As Integer
        Dim Data As String
        Dim Data2 As String
        Dim trdFirstName As String
        Dim REFID As String
        Dim REFID2 As String
        Dim DOM_ID As String
        Dim ReaderString As String
        Dim ZoneDef As String
        Dim event_string As String
        Dim act_err_message As String

        ' The only assignment of True is right before the end label, so every early jump returns
        ' False.
        Dim success As Boolean = False

        ' 1) look for supported devices
        DeviceID = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)

        ' A DeviceID of 200 is treated as no database entry for this device; the run stops without
        ' touching the device.
        If DeviceID = 200 Then
            AppendText(AddHdLR(t(98)) & vbCrLf)
            AppendText(t(80) & vbCrLf)
            GoTo End_Of_OBG_for_ELSP
        End If

        DOM_ID = hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8)

        AppendText(AddChr34(DOM_ID) & vbCrLf & vbCrLf)

        ' The DLL fills these buffers in place, so they are created at their full length first: 41
        ' characters for the name (40 are shown) and 21 for the device record in Data.
        REFID = New String(dllChr(0), 41)
        Data = New String(dllChr(0), 21)

        AppendText(t(53) & ": ")
        If ELS_DBgetELSdevice(DeviceID, DeviceType, DeviceNumber, REFID, Data) = 1 Then
            AppendText(AddChr34(RTrim(Mid(REFID, 1, 40))) & vbCrLf)
        Else
            AppendText(AddHdLR(t(98)) & vbCrLf)
        End If

        AppendText(vbCrLf)

        ' For AccessManager V3 the Single-ID is read from Data characters 16 to 18 as a 24-bit
        ' big-endian value and the Object-ID from characters 19 and 20 as 16-bit: bytes 01 02 03
        ' give 65536 + 512 + 3 = 66051. The IDs are sent unless both are all ones; a failed send
        ' aborts the run.
        If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
            SingleIDi = CInt(dllMID(Data, 16)) * 65536 + CInt(dllMID(Data, 17)) * 256 + CInt(dllMID(Data, 18))
            ObjectIDi = CInt(dllMID(Data, 19)) * 256 + CInt(dllMID(Data, 20))
            If SingleIDi < &HFFFFFF Or ObjectIDi < &HFFFF Then
                PDA_log("OBG: Setting Single-ID " & Hex(SingleIDi) & " and Object-ID " & Hex(ObjectIDi))
                If AM3_setIDs(SingleIDi, ObjectIDi) <> 0 Then
                    GoTo ASK_FOR_DBMODE
                Else
                    AppendText(vbCrLf & t(45) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                End If
            Else
                PDA_log("OBG: Not programming Single-ID and Group-ID")
' Reached both when the IDs were skipped and after they were set. The system DB mode is sent to
' the device only when it is below 3; success jumps to the same place the code would fall through
' to.
ASK_FOR_DBMODE:
                DeviceDbMode = DB_GetDbMode()
                If DeviceDbMode < 3 Then
                    PDA_log("OBG: Setting DB mode " & DeviceDbMode)
                    If AM3_SetDbMode(DeviceDbMode) <> 0 Then
                        GoTo Get_DOM_Servicedata
                    Else
                        AppendText(vbCrLf & t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_ELSP
                    End If
                Else
                    PDA_log("OBG: Not programming DB-Mode")
                End If
            End If
        End If

Get_DOM_Servicedata:

        DOM_ID = New String(dllChr(0), 32)
        ' The service data buffer is 32 characters and the first 31 are shown. A first character
        ' with code 255 suppresses the display line; a failed read aborts the run.
        If ELS_P_PDAgetDeviceServicedata(DOM_ID) = 1 Then
            If AscW(Mid(DOM_ID, 1, 1)) < 255 Then
                AppendText(t(177) & ": ")
                AppendText(AddChr34(RTrim(Mid(DOM_ID, 1, 31))) & vbCrLf)
            End If
        Else
            AppendText(vbCrLf & t(45) & vbCrLf)
            GoTo End_Of_OBG_for_ELSP
        End If

        ' Reader records are five characters each. V3 takes three records from Data characters 1
        ' to 15; the other types take characters 2 to 17, where character 1 holds the record count
        ' used in the reader step below.
        If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
            ReaderString = Mid(Data, 1, 15)
        Else
            ReaderString = Mid(Data, 2, 16)
        End If

        ' getDeviceFirmware in the elsFCT-DLL
        If ELS_P_PDAgetDeviceFirmware(L_FW_Version, FW_Type, hardware, code_firmware) = 0 Then
            AppendText(t(45) & vbCrLf)
        Else
            ' show the device version in the status windows
            DOM_ID = Mid(Hex(code_firmware), 1, 1) & "." & Microsoft.VisualBasic.Strings.Right(Hex(code_firmware), 1) & _
                " - " & hex0(L_FW_Version, 2) & "." & hex0(FW_Type, 2) & ".20" & hex0(hardware, 2)
            AppendText(t(51) & ": " & AddChr34(DOM_ID) & vbCrLf)

            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' determine the EEPROM type for the ELS-P/AccessManager
            If CURRENT_DEVICE_TYPE <> ELSP_TYPE_ACCESSMANAGER_V3 Then
                EEPROMflag = ELS_P_PDAgetEEPROMtype()
                If CURRENT_DEVICE_TYPE = ELSP_TYPE_NORMAL Then
                    AppendText("ELS-P normal (1000/3000)" & vbCrLf)
                Else
                    Select Case CURRENT_DEVICE_TYPE
                        Case ELSP_TYPE_ACCESSMANAGER_V1
                            AppendText("AccessManager V1 (1000/3000)" & vbCrLf)
                        Case ELSP_TYPE_ACCESSMANAGER_V2
                            AppendText("AccessManager V2 (1000/3000)" & vbCrLf)
                        Case ELSP_TYPE_ACCESSMANAGER_V3
                            AppendText("AccessManager V3 (3000/3000)" & vbCrLf)
                    End Select
                End If
            End If
            AppendText(vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' get time and date from the system and transfer it to device
            If PROGRAM_TIMEANDDATE = True Then
                Call PDA_getSystemDateTime(date_Flags, date_Day, date_Month, date_WeekDay, date_Year, date_Hrs, date_Min, date_Sec)
                If ELS_P_PDAsetDateAndTime(date_Day, date_Month, date_WeekDay, date_Year, date_Flags, date_Hrs, date_Min, date_Sec) = 1 Then
                    AppendText(t(81) & ": " & str0(date_Day, 2) & "." & str0(date_Month, 2) & ".20" & str0(date_Year, 2) & vbCrLf)
                    AppendText(t(82) & ": " & str0(date_Hrs, 2) & ":" & str0(date_Min, 2) & ":" & str0(date_Sec, 2) & vbCrLf)
                Else
                    AppendText(t(83) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                End If
                PDA_log("OBG: wrote time and date to ELS-P/AccessManager  [0047]")
            End If
            AppendText(vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' Time zones 1 to 31 are written one by one from the database. A zone the database
            ' cannot supply is written as 84 characters with code 255, so every slot on the device
            ' is overwritten. Any refused write names the zone number and aborts.
            ZoneDef = New String(dllChr(0), 84)
            If PROGRAM_TIMEZONES = True Then
                AppendText(t(6) & " ")
                For c = 1 To 31
                    If ELS_DBreadTim(c, ZoneDef) = 1 Then
                        If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                            If AM3_PDAwriteTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        Else
                            If ELS_P_PDAwriteTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        End If
                    Else
                        ZoneDef = New String(dllChr(255), 84)
                        If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                            If AM3_PDAwriteTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        Else
                            If ELS_P_PDAwriteTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        End If
                        ' Progress is shown at zones 5, 10, ..., 30; zone 5 gives 5 / 31 = 0.161,
                        ' shown as 16%.
                        If (c Mod 5) = 0 Then StatusBar(CSng(c / 31))
                        System.Windows.Forms.Application.DoEvents()
                        If Not go Then GoTo End_Of_OBG_for_ELSP
                    End If
                Next c
                AppendText(" " & t(84) & vbCrLf)
                PDA_log("OBG: wrote timzones to ELS-P/AccessManager [0048]")
            End If
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' write holidays to the ELS-P/AccessManager
            If PROGRAM_HOLIDAYS = True Then
                ' The holiday table is built inside the DLL: cleared first, then slots 0 to 31
                ' filled from the database (missing slots stay cleared), then sent to the device
                ' in one write call chosen by device type.
                AppendText(t(9) & " ")
                ELS_P_clearHolidays()
                For c = 0 To 31
                    If ELS_DBreadHol(c, Day1, Month1, year, tz_def) = 1 Then ELS_P_setHoliday(c, Day1, Month1, year, tz_def)
                Next c
                If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                    If AM3_PDAwriteHolidays() <> 1 Then
                        AppendText(vbCrLf & t(85) & " " & t(9) & vbCrLf)
                        GoTo End_Of_OBG_for_ELSP
                    Else
                        AppendText(t(84) & vbCrLf)
                    End If
                Else
                    If ELS_P_PDAwriteHolidays() <> 1 Then
                        AppendText(vbCrLf & t(85) & " " & t(9) & vbCrLf)
                        GoTo End_Of_OBG_for_ELSP
                    Else
                        AppendText(t(84) & vbCrLf)
                    End If
                End If
                PDA_log("OBG: wrote holidays to ELS-P/AccessManager [0049]")
            End If
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' write vacations to ELS-P
            If PROGRAM_VACATIONS = True Then
                ' Same pattern for vacations, slots 0 to 14. Ezone is reused here to hold the
                ' write result, and anything other than 1 aborts the run.
                AppendText(t(8) & " ")
                ELS_P_clearVacation()
                For c = 0 To 14
                    If ELS_DBreadVac(c, Day1, Month1, year, tz_def, Day2, Month2, year2, tz_def2) = 1 Then ELS_P_setVacation(c, Day1, Month1, year, tz_def, Day2, Month2, year2, tz_def2)
                Next c

                If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                    Ezone = AM3_PDAwriteVacation()
                Else
                    Ezone = ELS_P_PDAwriteVacation()
                End If
                If Ezone <> 1 Then
                    AppendText(vbCrLf & t(85) & " " & t(8) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                End If
                AppendText(" " & t(84) & vbCrLf & vbCrLf)
                PDA_log("OBG: wrote vacations to ELS-P/AccessManager [0050]")
            End If
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' writing SPS program to ELS-P
            If PROGRAM_SPS = True Then
                ' For the three AccessManager types, readers 1 to 3 are first overwritten with
                ' five characters of code 255, then programmed from ReaderString.
                If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V1 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V2 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                    PDA_log("OBG: Deleting the external readers")
                    ' External Reader löschen
                    For j1 = 1 To 3
                        act_err_message = New String(dllChr(255), 5)
                        If AM_setReader(j1, act_err_message) <> 1 Then
                            AppendText(t(94) & vbCrLf)
                            GoTo End_Of_OBG_for_ELSP
                        End If
                    Next j1
                    PDA_log("OBG: Programming external readers")
                    ' External Reader schreiben
                    If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                        ' Padding ReaderString with 255 characters makes sure each of the three
                        ' five-character slices (characters 1-5, 6-10 and 11-15) has its full
                        ' length even when the record was shorter.
                        ReaderString &= New String(dllChr(15), 255)
                        For j1 = 0 To 2
                            act_err_message = Mid(ReaderString, j1 * 5 + 1, 5)
                            If AM_setReader(j1 + 1, act_err_message) <> 1 Then
                                AppendText(t(94) & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        Next j1
                    Else
                        ' The first character is the record count; zahl is count - 1, so a count
                        ' of 0 gives -1 and no reader is written. A count of 2 writes readers 1
                        ' and 2 from characters 2-6 and 7-11.
                        zahl = CSByte(AscW(Mid(ReaderString, 1, 1)) - 1)
                        If zahl >= 0 Then
                            For j1 = 0 To zahl
                                act_err_message = Mid(ReaderString, j1 * 5 + 2, 5)
                                If AM_setReader(j1 + 1, act_err_message) <> 1 Then
                                    AppendText(t(94) & vbCrLf)
                                    GoTo End_Of_OBG_for_ELSP
                                End If
                            Next j1
                        End If
                    End If
                    PDA_log("OBG: External readers programmed successfully")
                End If
                ' Reads which SPS program this device uses and which time variables and time zone
                ' it needs. DeviceID is narrowed with CByte, which throws an OverflowException for
                ' values above 255.
                ELS_readSPSconfig(CByte(DeviceID), SPS_config, _
                    SPS_time1_used, SPS_time2_used, SPS_time3_used, SPS_time4_used, SPS_timezone_used, _
                    Time1_var_instance, Time1_var_offset, _
                    Time2_var_instance, Time2_var_offset, _
                    Time3_var_instance, Time3_var_offset, _
                    Time4_var_instance, Time4_var_offset, _
                    Timezone_offset, Timezone_instance)
                PDA_log("OBG: SPS=" & SPS_config)

                ' An SPS_config of 0 means no program is assigned, so the upload below is skipped.
                If SPS_config > 0 Then
                    AppendText(t(95) & vbCrLf)
                    REFID = New String(dllChr(0), 33)
                    REFID2 = New String(dllChr(0), 20)
                    ' Only REFID (the program name) is used afterwards; SPS_info and REFID2 are
                    ' passed for several outputs and simply overwrite each other. The first 32
                    ' characters of the name are written to the device's service data.
                    If ELS_getSPSinfo(SPS_config, REFID, SPS_info, SPS_info, SPS_info, SPS_info, SPS_info, REFID2, REFID2, REFID2, REFID2) > 0 Then
                        AppendText("SPS:" & vbCrLf & """" & RTrim(Mid(REFID, 1, 32)))
                        AppendText("""" & vbCrLf)

                        act_err_message = Mid(REFID, 1, 32)
                        If ELS_P_PDAsetDeviceServicedata(act_err_message) <> 1 Then
                            AppendText(t(45) & vbCrLf)
                            GoTo End_Of_OBG_for_ELSP
                        End If
                    End If

                    Err.Clear()

                    ' The buffer holds 2304 characters, and the returned length spsLeft limits every
                    ' later splice and the upload. A length of 0 means the file could not be read.
                    REFID = New String(dllChr(0), 48 * 48)
                    spsLeft = ELS_readSPS(SPS_config, REFID)
                    SPS_file_size = spsLeft
                    Select Case SPS_file_size
                        Case 0
                            PDA_log("OBG: Error reading SPS file " & SPS_config)
                            AppendText(t(94) & vbCrLf)
                            GoTo End_Of_OBG_for_ELSP
                        Case Else
                            PDA_log("APP: SPS program loaded (" & SPS_file_size & ") bytes [0051]")
                            ' Before the upload a single byte with code 96 is written at offset 0.
                            ' If that is refused, a byte with code 97 is tried up to three times
                            ' and a message appears if all fail, but the run aborts in every case
                            ' once the first write was refused.
                            If ELS_P_PDAwriteSPSdata(0, dllChr(96), 1) <> 1 Then
                                If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                    If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                        If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                            MsgBox1(t(476), MsgBoxStyle.Critical, "[!]")
                                        End If
                                    End If
                                End If
                                AppendText(t(45) & vbCrLf)
                                GoTo End_Of_OBG_for_ELSP
                            End If
                            ' For the plain ELS-P, the time variables are patched into the program
                            ' bytes themselves: variable 1 at positions 14-15, 2 at 18-19, 3 at
                            ' 22-23, 4 at 26-27, and the time zone instance at position 6. Each
                            ' splice keeps the length at spsLeft; for example, 13 + 2 + (spsLeft - 15) =
                            ' spsLeft.
                            If CURRENT_DEVICE_TYPE = ELSP_TYPE_NORMAL Then ' normal ELS-P
                                If SPS_time1_used > 0 Then
                                    REFID = Mid(REFID, 1, 13) & dllChr(Time1_var_offset) & _
                                        dllChr(Time1_var_instance) & _
                                        Mid(REFID, 16, spsLeft - 15)
                                    PDA_log("SPS: configured time variable 1 [0052]")
                                End If
                                If SPS_time2_used > 0 Then
                                    REFID = Mid(REFID, 1, 17) & dllChr(Time2_var_offset) & _
                                        dllChr(Time2_var_instance) & _
                                        Mid(REFID, 20, spsLeft - 19)
                                    PDA_log("SPS: configured time variable 2 [0053]")
                                End If
                                If SPS_time3_used > 0 Then
                                    REFID = Mid(REFID, 1, 21) & dllChr(Time3_var_offset) & _
                                        dllChr(Time3_var_instance) & _
                                        Mid(REFID, 24, spsLeft - 23)
                                    PDA_log("SPS: configured time variable 3 [0054]")
                                End If
                                If SPS_time4_used > 0 Then
                                    REFID = Mid(REFID, 1, 25) & dllChr(Time4_var_offset) & _
                                        dllChr(Time4_var_instance) & _
                                        Mid(REFID, 28, spsLeft - 27)
                                    PDA_log("SPS: configured time variable 4 [0055]")
                                End If
                                If SPS_timezone_used > 0 Then
                                    REFID = Mid(REFID, 1, 5) & dllChr(Timezone_instance) & _
                                        Mid(REFID, 7, spsLeft - 6)
                                    PDA_log("SPS: configured timezone [0056]")
                                End If
                            Else               ' AccessManager type devices
                                ' AccessManager devices take the time variables as constants 0 to
                                ' 3 and the time zone as constant 4 instead of patched bytes. The
                                ' value packs instance and offset as instance * 256 + offset:
                                ' instance 2, offset 5 gives 517.
                                If SPS_time1_used > 0 Then
                                    If AM_setConstant(0, (Time1_var_instance * 256) + Time1_var_offset) <> 1 Then
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    Else
                                        PDA_log("SPS: configured time variable 1 [0052]")
                                    End If
                                End If
                                If SPS_time2_used > 0 Then
                                    If AM_setConstant(1, (Time2_var_instance * 256) + Time2_var_offset) <> 1 Then
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    Else
                                        PDA_log("SPS: configured time variable 2 [0053]")
                                    End If
                                End If
                                If SPS_time3_used > 0 Then
                                    If AM_setConstant(2, (Time3_var_instance * 256) + Time3_var_offset) <> 1 Then
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    Else
                                        PDA_log("SPS: configured time variable 3 [0054]")
                                    End If
                                End If
                                If SPS_time4_used > 0 Then
                                    If AM_setConstant(3, (Time4_var_instance * 256) + Time4_var_offset) <> 1 Then
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    Else
                                        PDA_log("SPS: configured time variable 4 [0055]")
                                    End If
                                End If
                                If SPS_timezone_used > 0 Then
                                    If AM_setConstant(4, Timezone_instance) <> 1 Then
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    Else
                                        PDA_log("SPS: configured timezone [0056]: " & CInt(Timezone_instance))
                                    End If
                                End If
                            End If

                            ' The program is sent in blocks of at most 120 bytes. After each block
                            ' the sent part is cut off the front of REFID and the device offset
                            ' advances. Example: 300 bytes go as 120, 120 and 60 at offsets 0, 120
                            ' and 240, with the bar at 40%, 80% and 100%.
                            spsOffset = 0
                            ' schreiben des SPS-files in ELS-P
                            Do While spsLeft > 0
                                If spsLeft > 120 Then
                                    Ezone = 120
                                Else
                                    Ezone = CByte(spsLeft)
                                End If
                                If ELS_P_PDAwriteSPSdata(CShort(spsOffset), REFID, Ezone) <> 1 Then
                                    AppendText(t(45) & vbCrLf)
                                    GoTo End_Of_OBG_for_ELSP
                                End If
                                REFID = Mid(REFID, Ezone + 1, spsLeft)
                                spsOffset += Ezone
                                spsLeft -= Ezone
                                StatusBar(CSng(1 - spsLeft / SPS_file_size))
                            Loop
                            ' After the last block a byte with code 97 is written at offset 0,
                            ' with up to three attempts; the run aborts only when all three are
                            ' refused.
                            If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                    If ELS_P_PDAwriteSPSdata(0, dllChr(97), 1) <> 1 Then
                                        MsgBox1(t(476), MsgBoxStyle.Critical, "[!]")
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_ELSP
                                    End If
                                End If
                            End If
                    End Select
                End If
                ' After SPS programming an AccessManager gets a soft reset, followed by two sleeps
                ' of 300 and 2000 before the next step talks to it.
                If (CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V1 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V2 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3) And PROGRAM_SPS Then
                    AppendText(t(485) & vbCrLf)
                    AM_softReset()
                    Sleep(300)
                    Sleep(2000)
                End If
                AppendText(vbCrLf)

            End If ' if PROGRAM_SPS = true then
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' The program-mode readout is only done for firmware 52 (&H34, shown as "3.4") and
            ' later.
            ChkProgMode = code_firmware >= 52
            If ChkProgMode Then
                ExtMode = AM3_ReadEVTXMODE(ProgMode)
                If ExtMode <> 1 Then
                    AppendText(t(45) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                Else
                    DOM_ID = t(584) & ": "
                    Select Case ProgMode
                        Case 1
                            DOM_ID += using1I(t(585), 1)
                        Case 2
                            DOM_ID += using1I(t(585), 2)
                        Case Else
                            DOM_ID += t(162)
                    End Select
                    AppendText(DOM_ID & vbCrLf & vbCrLf)
                    DoEvents()
                    If Not go Then GoTo End_Of_OBG_for_ELSP
                End If
            End If

            ' Fresh 21-character buffers for the transponder reads; the DLL fills them in place.
            Data2 = New String(CChar(vbNullChar), 21)
            trdFirstName = New String(CChar(vbNullChar), 21)
            Data = New String(CChar(vbNullChar), 21)
            ' Authorisations are rebuilt from scratch: pending ones are flushed and all existing
            ' ones deleted, the database is scanned, the count checked against the device limit,
            ' the list sorted, each entry added, and a final flush commits them.
            If PROGRAM_TRANSPONDERS = True Then
                ELS_P_PDAflushAuthorisations()
                ELS_P_PDAdelAllAuthorisations()
                written = 0
                AppendText(t(96) & vbCrLf)
                trdCount = 0

                ' Only the 3000 database slots 0-2999 are scanned. A transponder is collected only
                ' if it exists and has a LOC entry for this device, so trdCount never exceeds 3000
                ' and fits the 3001-entry buffers from LoadForm. The key is the type code as 3 hex
                ' digits plus the number as 8: hc &H12 and lc &H1A2B give "01200001A2B".
                For i = 0 To 2999
                    ' AndAlso means the LOC entry is only looked up for slots where a transponder
                    ' exists.
                    If ELS_DBgetTransponder(i, TDC8_idc_hc, TDC8_idc_lc, Data2, trdFirstName, Data) = 1 AndAlso ELS_DBreadLOC(DeviceID, i, LOC_Flag, in1, in2, porti) = 1 Then
                        sortTRD(trdCount) = Microsoft.VisualBasic.Strings.Right("00" & Hex(TDC8_idc_hc), 3) & Microsoft.VisualBasic.Strings.Right("00000000" & Hex(TDC8_idc_lc), 8)
                        sortID(trdCount) = i
                        trdCount = trdCount + 1
                    End If
                    ' Progress every 200 slots during the scan: slot 600 gives 600 / 3000 = 20%.
                    If (i Mod 200) = 0 Then
                        StatusBar(CSng(i / 3000.0#))
                    End If
                Next

                ' V3 in DB mode 1 or 2 accepts at most 300 transponders; other modes have no limit
                ' here. Other types accept at most 1000 unless the EEPROM type read earlier was
                ' 63.
                If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                    Select Case DB_GetDbMode()
                        Case 1, 2
                            If trdCount > 300 Then
                                AppendText(t(101) & trdCount)
                                PDA_log("OBG: too many transponders (" & trdCount & ") for this device! [0057]")
                                GoTo End_Of_OBG_for_ELSP
                            End If
                        Case Else ' Group or no DB ModE
                    End Select
                Else
                    If Not (EEPROMflag = 63) And trdCount > 1000 Then
                        AppendText(t(99) & trdCount)
                        PDA_log("OBG: too many transponders (" & trdCount & ") for this device! [0057]")
                        GoTo End_Of_OBG_for_ELSP
                    End If
                End If

                StatusBar(1)
                AppendText(t(97) & " ..." & vbCrLf)
                System.Windows.Forms.Application.DoEvents()
                If Not go Then GoTo End_Of_OBG_for_ELSP
                ' Ascending key order; with no transponders the call returns at once.
                LSort(0, trdCount - 1)

                AppendText(t(13) & " ")
                System.Windows.Forms.Application.DoEvents()
                If Not go Then GoTo End_Of_OBG_for_ELSP
                ' Walks the sorted slot list and reads the LOC and transponder data again for each
                ' slot. Entries with type code 255 are skipped and are not counted in written.
                For j = 0 To trdCount - 1
                    If ELS_DBreadLOC(DeviceID, sortID(j), LOC_Flag, in1, in2, porti) = 1 Then
                        ELS_DBgetTransponder(sortID(j), TDC8_idc_hc, TDC8_idc_lc, Data2, trdFirstName, Data)
                        TDC8_lookup = dllMID(Data, 12)
                        If TDC8_idc_hc < 255 Then ' valid transponder type code <> FF
                            ' always set counters 0 and clear input1_enable and input2_enable in AccessManager (with ELS-P only firmware)
                            If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V1 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V2 Or CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                                in1 = 0
                                in2 = 0
                                porti = 0
                            ElseIf TDC8_lookup > 0 Then
                                TDC8_lookup = 255
                            End If
                            ' Result 1 counts the entry as written; 0 and 2 (logged as connection
                            ' problem and denial at the final flush) abort with the slot number
                            ' shown; any other value is ignored.
                            authResult = ELS_P_PDAaddAuthorisation(TDC8_idc_hc, TDC8_idc_lc, TDC8_lookup, dllMID(Data, 1), dllMID(Data, 2), dllMID(Data, 3), dllMID(Data, 4), dllMID(Data, 5), dllMID(Data, 6), dllMID(Data, 7), dllMID(Data, 8), dllMID(Data, 9), dllMID(Data, 10), LOC_Flag, dllMID(Data, 11), in1, in2, porti)
                            Select Case authResult
                                Case 0
                                    AppendText(t(87) & " - ID=" & sortID(j) & vbCrLf)
                                    AppendText(t(45) & vbCrLf)
                                    GoTo End_Of_OBG_for_ELSP
                                Case 1
                                    written = written + 1
                                Case 2
                                    AppendText(t(86) & " - ID=" & sortID(j) & vbCrLf)
                                    AppendText(t(45) & vbCrLf)
                                    GoTo End_Of_OBG_for_ELSP
                            End Select
                        End If

                    End If
                    ' Progress and cancel check every 40 entries, including the first; the loop
                    ' only runs when trdCount is above 0, so the division has a nonzero divisor.
                    If (j Mod 40) = 0 Then
                        StatusBar(CSng(j / trdCount))
                        System.Windows.Forms.Application.DoEvents()
                        If Not go Then GoTo End_Of_OBG_for_ELSP
                    End If
                Next j

                ' The final flush commits the authorisations. Only result 1 reports the written
                ' count; 2 and 0 abort; any other value falls through to the next step.
                authResult = ELS_P_PDAflushAuthorisations()
                If authResult = 1 Then
                    AppendText(t(88) & "." & vbCrLf)
                    AppendText(written & " " & t(89) & vbCrLf)
                    PDA_log("OBG: wrote transponder rights to ELS-P/AccessManager [0059]")
                End If
                If authResult = 2 Then
                    AppendText(t(86) & vbCrLf)
                    PDA_log("OBG: writing transponders: denied by ELS-P/AccessManager [0060]")
                    AppendText(t(45) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                End If
                If authResult = 0 Then
                    AppendText(t(87) & vbCrLf)
                    PDA_log("OBG: writing transponders: connection problem to ELS-P/AccessManager [0061]")
                    AppendText(t(45) & vbCrLf)
                    GoTo End_Of_OBG_for_ELSP
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            ' In DB mode 2 a V3 device gets its blacklist rebuilt: deleted first, then 100 blocks
            ' (0 to 99) written, each failure aborting. Progress every 10 blocks: block 50 gives
            ' 50%.
            If CURRENT_DEVICE_TYPE = ELSP_TYPE_ACCESSMANAGER_V3 Then
                If DB_GetDbMode() = 2 Then
                    AppendText(t(505) & " ")

                    If AM3_PDAdelAllBl() <> 1 Then
                        AppendText(t(45) & vbCrLf)
                        PDA_log("OBG: error deleting BlackList")
                        GoTo End_Of_OBG_for_ELSP
                    End If

                    For i = 0 To 99
                        If AM3_PDAWriteBlBlock(CByte(i)) <> 1 Then
                            PDA_log("OBG: error writing BL block " & i & " of DOM Accessmanager [0199]")
                            AppendText(t(45) & vbCrLf)
                            GoTo End_Of_OBG_for_ELSP
                        End If
                        If (i Mod 10) = 0 Then
                            StatusBar(CSng(i * 0.01))
                            System.Windows.Forms.Application.DoEvents()
                            If Not go Then GoTo End_Of_OBG_for_ELSP
                        End If
                    Next
                    AppendText("(" & PROTECTOR_getBlackList() & ") " & t(88) & vbCrLf)
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
            If Not go Then GoTo End_Of_OBG_for_ELSP

            event_string = New String(dllChr(0), 80)
            ' Reads up to 375 event blocks and stores each in the database with device type,
            ' number and block index. A result of 1 is a read error and aborts; 0 marks the last
            ' block, which is still stored before the loop ends. On every exit from this step,
            ' finished or aborted, ELS_DBwriteEvents is called once more with all-zero arguments.
            If READ_EVENTS = True Then
                AppendText(vbCrLf)
                AppendText(t(90) & " ")
                For i = 0 To 374
                    s2 = ELS_P_PDAgetEvents(CShort(i), event_string)

                    If s2 = 1 Then
                        AppendText(vbCrLf & t(91) & " " & i & vbCrLf)
                        PDA_log("OBG: error reading block " & i & " of ELS-P/AccessManager [0062]")
                        AppendText(t(45) & vbCrLf)
                        ELS_DBwriteEvents(0, 0, CShort(0), CStr(0), 0)
                        GoTo End_Of_OBG_for_ELSP
                    End If

                    ' write events into database
                    ELS_DBwriteEvents(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, CShort(i), Mid(event_string, 1, 80), s2)
                    If s2 = 0 Then
                        Exit For
                    End If
                    If (i Mod 10) = 0 Then
                        ' i * 0.00267 is close to i / 375: block 370 gives 0.988, shown as 99%.
                        StatusBar(CSng(i * 0.00267))
                        System.Windows.Forms.Application.DoEvents()
                        If Not go Then
                            ELS_DBwriteEvents(0, 0, CShort(0), CStr(0), 0)
                            GoTo End_Of_OBG_for_ELSP
                        End If
                    End If
                Next i

                AppendText(t(88) & vbCrLf)
                System.Windows.Forms.Application.DoEvents()
                PDA_log("OBG: finished reading events of ELS-P/AccessManager [0063]")
                ELS_DBwriteEvents(0, 0, CShort(0), CStr(0), 0)
            End If
            ' The database flag is removed only after every enabled step has succeeded.
            ELS_DBremoveFlag(DeviceID, DBFLAG_COMPLETE)

            success = True
        End If

End_Of_OBG_for_ELSP:

        Return success
    End Function

    ''' <summary>
    ''' Runs the shared Protector/Guardian routine in Guardian mode.
    ''' </summary>
    Private Function GO_FOR_GUARDIAN() As Boolean
        Return GO_FOR_PROTECTOR_OR_GUARDIAN(True)
    End Function
    ''' <summary>
    ''' Programs a Protector or Guardian in nested If blocks, with GoTo End_Of_OBG_for_Dom for each
    ''' failure or cancel. Compared with the ELS-P routine it adds battery status, DB mode and ID
    ''' checks, device parameters, and for Protectors a VEEPROM comparison. IsGuardian changes the
    ''' name in log lines, the source of the Guardian parameter, the firmware limit for the
    ''' program-mode readout, and whether the VEEPROM step runs. success becomes True only at the
    ''' end of the innermost block.
    ''' </summary>
    Private Function GO_FOR_PROTECTOR_OR_GUARDIAN( _
    Optional ByVal IsGuardian As Boolean = False _
    ) As Boolean
        Dim ProtectorName As String
        Dim icon_index As Byte
        Dim OpError, BatteryChargeLevel, BatteryFwT, BatteryDeep, BatteryShallow As Byte
        Dim DeviceID As Integer
        Dim DeviceType As Byte
        Dim DeviceNumber As Integer
        Dim SystemDbMode As Byte
        Dim DeviceDbMode As Byte
        Dim DbModeString As String
        Dim SystemDbModeString As String
        Dim DbModeOn As Boolean
        Dim BlackList As Boolean
        Dim ParamsChanged As Boolean
        Dim VEpromChanged As Boolean
        Dim SingleIDi, ObjectIDi, AreaIDi, group_validation As Integer
        Dim DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware As Byte
        Dim TransMem() As Byte
        Dim date_Day, date_Month, date_Year, date_Hrs, date_Min, date_Sec As Byte
        Dim date_Flags, date_WeekDay As Byte
        Dim Day1, Month1, year, tz_def As Byte
        Dim Day2, Month2, year2, tz_def2 As Byte
        Dim c As Byte
        Dim SPS_config, Timezone_SPS, Variable_SPS, Ext1_SPS, Ext2_SPS, ExtMode As Byte
        Dim GuardianParam As Byte
        Dim DevParams() As Byte
        Dim ChkProgMode As Boolean
        Dim ProgMode As Byte
        Dim result As Byte
        Dim VEprom_Index As Integer
        Dim VEprom_Data() As Byte
        Dim Eeprom_1_DB As String
        Dim Eeprom_1_Dev As String
        Dim VEprom_Read As String
        Dim k As Integer
        Dim TDC8_idc_hc As Byte
        Dim TDC8_idc_lc As Integer
        Dim TDC8_lookup As Byte
        Dim LOC_Flag, in1, in2, porti As Byte
        Dim authResult As Byte
        Dim s2 As Byte
        Dim written As Integer
        Dim trdCount As Integer
        Dim i, j As Integer
        Dim Data As String
        Dim Data2 As String
        Dim trdFirstName As String
        Dim DeviceName As String
        Dim DOM_ID As String
        Dim msg As String
        Dim ZoneDef As String
        Dim event_string As String
        Dim success As Boolean

        ' ProtectorName only appears in log text.
        If IsGuardian Then
            ProtectorName = "DOM Guardian"
        Else
            ProtectorName = "DOM Protector"
        End If

        '----------------------------- DOM_Find --------------------------------------------------------------
        ' 1) look for supported devices
        DeviceID = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)

        ' The same DeviceID 200 check as the ELS-P routine; nothing is written and success stays
        ' False.
        If DeviceID = 200 Then
            AppendText(AddHdLR(t(98)) & vbCrLf)
            AppendText(t(80) & vbCrLf)

        Else

            DOM_ID = hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8)

            AppendText(AddChr34(DOM_ID) & vbCrLf & vbCrLf)

            DeviceName = New String(dllChr(0), 41)
            Data = New String(dllChr(0), 21)

            AppendText(t(53) & ": ")
            If ELS_DBgetELSdevice(DeviceID, DeviceType, DeviceNumber, DeviceName, Data) = 1 Then
                AppendText(AddChr34(RTrim(Mid(DeviceName, 1, 40))) & vbCrLf)
            Else
                AppendText(AddHdLR(t(98)) & vbCrLf)
            End If

            ' Battery icon: OpError 1, 2 or 3 selects icon 5, 6 or 7; otherwise the charge level
            ' picks 1 (75 and up), 2 (50 and up), 3 (25 and up) or 4. A charge of 60 gives 2. If
            ' the battery read fails, icon_index and OpError stay 0.
            If PROTECTOR_getBattery(OpError, BatteryChargeLevel, BatteryFwT, BatteryDeep, BatteryShallow) > 0 Then
                Select Case OpError
                    Case 1
                        icon_index = 5
                    Case 2
                        icon_index = 6
                    Case 3
                        icon_index = 7
                    Case Else
                        If BatteryChargeLevel >= 75 Then
                            icon_index = 1
                        ElseIf BatteryChargeLevel >= 50 Then
                            icon_index = 2
                        ElseIf BatteryChargeLevel >= 25 Then
                            icon_index = 3
                        Else
                            icon_index = 4
                        End If
                End Select
            End If

            ' The image comes from picBatterie2: its ErrorImage for OpError 1 to 3, its
            ' InitialImage at 50% charge and above, and its Image otherwise, including after a
            ' failed battery read.
            Select Case OpError
                Case 1, 2, 3
                    picBatterie.Image = picBatterie2.ErrorImage
                Case Else
                    If BatteryChargeLevel >= 50 Then
                        picBatterie.Image = picBatterie2.InitialImage
                    Else
                        picBatterie.Image = picBatterie2.Image
                    End If
            End Select
            picBatterie.Visible = True
            DoEvents()

            ' The icon index is stored in character 20 of the device record and the record is
            ' written back to the database.
            dllSetMID(Data, 20, icon_index)
            Call ELS_DBsetELSdevice(DeviceID, DeviceType, DeviceNumber, DeviceName, Data)

            DoEvents()
            If Not go Then
                GoTo End_Of_OBG_for_Dom
            End If

            ' read the DbMode from the system
            SystemDbMode = DB_GetDbMode()

            ' read the DbMode from the device
            DeviceDbMode = dllMID(Data, 1)

            ' read DbMode texts
            Select Case SystemDbMode
                Case 1 : SystemDbModeString = t(498)
                Case 2 : SystemDbModeString = t(499)
                Case Else : SystemDbModeString = t(497) : SystemDbMode = 0
            End Select
            Select Case DeviceDbMode
                Case 1 : DbModeString = t(498)
                Case 2 : DbModeString = t(499)
                Case Else : DbModeString = t(497) : DeviceDbMode = 0
            End Select

            ' check for differences in DbModes ...
            If DeviceDbMode <> SystemDbMode Then
                If CURRENT_DEVICE_TYPE <> 64 Then
                    msg = using2S("Warning: Device DbMode (#) is different from System DbMode (#).!", DbModeString, SystemDbModeString)
                    AppendText(msg & vbCrLf)
                End If
            End If

            ' Mode 1 sets DbModeOn (300-transponder limit); mode 2 also sets BlackList, which
            ' triggers the blacklist rebuild at the end. A return of 0 from the device aborts the
            ' run.
            Select Case DeviceDbMode
                Case 1
                    AppendText(t(496) & ": " & t(498) & "...")
                    If PROTECTOR_setDBMode(1) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    Else
                        AppendText(t(88) & vbCrLf)
                        DbModeOn = True
                    End If
                Case 2
                    AppendText(t(496) & ": " & t(499) & "...")
                    If PROTECTOR_setDBMode(2) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    Else
                        AppendText(t(88) & vbCrLf)
                        BlackList = True
                        DbModeOn = True
                    End If
                Case Else
                    AppendText(t(496) & ": " & t(497) & "...")
                    If PROTECTOR_setDBMode(0) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    Else
                        AppendText(t(88) & vbCrLf)
                    End If
            End Select

            ' IDs from the device record: Single-ID from characters 2 to 4 and Object-ID from 5 to
            ' 7 as 24-bit big-endian values, Area-ID from 8 and 9 as 16-bit, and the group value
            ' from 13 to 16 as eight hex digits. Bytes 00 01 00 give 256.
            SingleIDi = CInt(dllMID(Data, 2)) * 65536 + CInt(dllMID(Data, 3)) * 256 + CInt(dllMID(Data, 4))
            ObjectIDi = CInt(dllMID(Data, 5)) * 65536 + CInt(dllMID(Data, 6)) * 256 + CInt(dllMID(Data, 7))
            AreaIDi = CInt(dllMID(Data, 8)) * 256 + CInt(dllMID(Data, 9))
            group_validation = valHexStrI(hex0(dllMID(Data, 13), 2) & hex0(dllMID(Data, 14), 2) & hex0(dllMID(Data, 15), 2) & hex0(dllMID(Data, 16), 2))
            ' In VB the literal &HFFFFFFFF is the Integer -1, which is what the group value must
            ' equal here. When all four are all ones the IDs are not sent: with DB mode on the run
            ' is cancelled, with mode 0 it continues.
            If SingleIDi = &HFFFFFF AndAlso ObjectIDi = &HFFFFFF AndAlso AreaIDi = &HFFFF AndAlso group_validation = &HFFFFFFFF Then
                If DeviceDbMode > 0 Then
                    msg = "Error: Device DbMode = " & DbModeString & " /  System DbMode = " & SystemDbModeString & vbCrLf & _
                        "ObjectID = 0xFFFFFF / SingleID = 0xFFFFFF / AreaID = 0xFFFF / ObjectPWD = 0xFFFFFFFF" & vbCrLf & _
                        Space(30) & "Programming cancelled ..."
                    AppendText(msg & vbCrLf)
                    GoTo End_Of_OBG_for_Dom
                End If
            Else
                If PROTECTOR_setIDs(SingleIDi, ObjectIDi, AreaIDi, group_validation) = 0 Then
                    AppendText(t(45) & vbCrLf)
                    GoTo End_Of_OBG_for_Dom
                End If
            End If
            DoEvents()
            If Not go Then
                GoTo End_Of_OBG_for_Dom
            End If

            'getDeviceFirmware in the elsFCT-DLL
            If PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware) = 0 Then
                AppendText(t(45) & vbCrLf)
            Else
                ' show the device version in the status windows
                msg = Mid(Hex(DOM_Hardware), 1, 1) & "." & hex0(DOM_Hardware, 1) & _
                    " - " & hex0(DOM_Version, 2) & "." & hex0(DOM_Type, 2) & ".20" & hex0(DOM_Serial, 2)
                AppendText(t(51) & ": " & AddChr34(msg) & vbCrLf)

                ' TransMem receives ten bytes of per-device data from the database, starting at
                ' element 0. Element 0 is kept equal to the device's hardware byte and written
                ' back only when it differs; element 1 selects the VEEPROM record and element 2
                ' the Guardian parameter.
                TransMem = New Byte(9) {}

                Call ELS_DBgetELSdevice2(DeviceID, TransMem(0))
                If Not TransMem(0) = DOM_Hardware Then
                    TransMem(0) = DOM_Hardware
                    Call ELS_DBsetELSdevice2(DeviceID, TransMem(0))
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                '-------------------------- time und date update --------------------------------------------------
                If PROGRAM_TIMEANDDATE = True Then
                    Call PDA_getSystemDateTime(date_Flags, date_Day, date_Month, date_WeekDay, date_Year, date_Hrs, date_Min, date_Sec)
                    If PROTECTOR_setDateAndTime(date_Day, date_Month, date_WeekDay, date_Year, date_Flags, date_Hrs, date_Min, date_Sec) = 1 Then
                        AppendText(t(81) & ": " & str0(date_Day, 2) & "." & str0(date_Month, 2) & ".20" & str0(date_Year, 2) & vbCrLf)
                        AppendText(t(82) & ": " & str0(date_Hrs, 2) & ":" & str0(date_Min, 2) & ":" & str0(date_Sec, 2) & vbCrLf)
                    Else
                        AppendText(t(83) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                    PDA_log(String.Format("OBG: wrote time and date to {0} [0047]", ProtectorName))
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                ' Time zones 1 to 31 as in the ELS-P routine, missing ones written as 84
                ' characters with code 255; here progress and cancel are checked after every zone.
                ZoneDef = New String(dllChr(0), 84)
                If PROGRAM_TIMEZONES = True Then
                    AppendText(t(6) & " ")

                    DoEvents()
                    For c = 1 To 31
                        If ELS_DBreadTim(c, ZoneDef) = 1 Then
                            If PROTECTOR_writeTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_Dom
                            End If
                        Else
                            ZoneDef = New String(dllChr(255), 84)
                            If PROTECTOR_writeTimezone(c, ZoneDef) <> 1 Then
                                AppendText(vbCrLf & t(85) & " " & t(7) & " " & c & vbCrLf)
                                GoTo End_Of_OBG_for_Dom
                            End If
                        End If
                        If (c Mod 5) = 0 Then StatusBar(CSng(c / 31))
                        DoEvents()
                        If Not go Then
                            GoTo End_Of_OBG_for_Dom
                        End If
                    Next c
                    AppendText(" " & t(84) & vbCrLf)

                    PDA_log(String.Format("OBG: wrote timzones to {0} [0048]", ProtectorName))
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                ' Holidays are built in the same DLL table as for ELS-P and then sent with the
                ' Protector write call.
                If PROGRAM_HOLIDAYS = True Then
                    AppendText(t(9) & " ")

                    DoEvents()
                    ELS_P_clearHolidays()
                    For c = 0 To 31
                        If ELS_DBreadHol(c, Day1, Month1, year, tz_def) = 1 Then
                            ELS_P_setHoliday(c, Day1, Month1, year, tz_def)
                        End If
                    Next c
                    If PROTECTOR_writeHolidays() <> 1 Then
                        AppendText(vbCrLf & t(85) & " " & t(9) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    Else
                        AppendText(t(84) & vbCrLf)
                    End If

                    PDA_log(String.Format("OBG: wrote holidays to {0} [0049]", ProtectorName))

                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                If PROGRAM_VACATIONS = True Then
                    AppendText(t(8) & " ")

                    ELS_P_clearVacation()
                    For c = 0 To 14
                        If ELS_DBreadVac(c, Day1, Month1, year, tz_def, Day2, Month2, year2, tz_def2) = 1 Then ELS_P_setVacation(c, Day1, Month1, year, tz_def, Day2, Month2, year2, tz_def2)
                    Next c
                    If PROTECTOR_writeVacation() <> 1 Then
                        AppendText(vbCrLf & t(85) & " " & t(8) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If

                    AppendText(" " & t(84) & vbCrLf)

                    PDA_log(String.Format("OBG: wrote vacations to {0} [0050]", ProtectorName))
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                '------------------------------------------ SPS programming ----------------------------------------
                If PROGRAM_SPS = True Then
                    ' SPS parameters come from the device record, and each out-of-range value
                    ' becomes 255: config (character 10) must be 1 to 30, time zone (11) at most
                    ' 31, variable (12) at most 4, externals A and B (17 and 18) at most 32.
                    ' ExtMode (19) keeps only the value 2, anything else becomes 0. A config of 0
                    ' thus becomes 255 and is not shown.
                    SPS_config = dllMID(Data, 10)
                    If SPS_config >= 1 And SPS_config <= 30 Then
                        AppendText(t(500) & ": " & SPS_config & " " & t(170) & vbCrLf)
                    Else : SPS_config = 255
                    End If

                    Timezone_SPS = dllMID(Data, 11)
                    If Timezone_SPS <= 31 Then
                        AppendText(t(501) & ": " & Timezone_SPS & vbCrLf)
                    Else : Timezone_SPS = 255
                    End If
                    Variable_SPS = dllMID(Data, 12)
                    If Variable_SPS <= 4 Then
                        AppendText(t(502) & ": " & Variable_SPS & vbCrLf)
                    Else : Variable_SPS = 255
                    End If
                    Ext1_SPS = dllMID(Data, 17)
                    If Ext1_SPS <= 32 Then
                        AppendText(t(570) & " <A>: " & Ext1_SPS & vbCrLf)
                    Else : Ext1_SPS = 255
                    End If
                    Ext2_SPS = dllMID(Data, 18)
                    If Ext2_SPS <= 32 Then
                        AppendText(t(570) & " <B>: " & Ext2_SPS & vbCrLf)
                    Else : Ext2_SPS = 255
                    End If
                    ExtMode = dllMID(Data, 19)
                    If ExtMode = 2 Then
                        AppendText(t(566) & ": " & t(161) & vbCrLf)
                    Else
                        AppendText(t(566) & ": " & t(162) & vbCrLf)
                        ExtMode = 0
                    End If

                    ' The Guardian parameter comes from the per-device bytes; Protectors send 255.
                    If IsGuardian Then
                        GuardianParam = TransMem(2)
                    Else
                        GuardianParam = 255
                    End If
                    ' The current parameters are read first so a change of ExtMode can be
                    ' detected; a change sets ParamsChanged, which later selects a soft reset
                    ' instead of a disconnect.
                    DevParams = New Byte(6) {}
                    If PROTECTOR_getParameters(DevParams(0), DevParams(1), DevParams(2), DevParams(3), DevParams(4), DevParams(5), DevParams(6)) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                    If ExtMode <> DevParams(5) Then
                        ParamsChanged = True
                    End If
                    If PROTECTOR_setParameters(SPS_config, Timezone_SPS, Variable_SPS, Ext1_SPS, Ext2_SPS, ExtMode, GuardianParam) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                ' The program-mode readout needs hardware byte 49 or higher on a Guardian and 33
                ' or higher on a Protector.
                If IsGuardian Then
                    ChkProgMode = DOM_Hardware >= 49
                Else
                    ChkProgMode = DOM_Hardware >= 33
                End If
                If ChkProgMode Then
                    result = PROTECTOR_ReadEVTXMODE(ProgMode)
                    If result <> 1 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                    msg = t(584) & ": "
                    Select Case ProgMode
                        Case 1
                            msg += using1I(t(585), 1)
                        Case 2
                            msg += using1I(t(585), 2)
                        Case Else
                            msg += t(162)
                    End Select
                    AppendText(msg & vbCrLf)
                    DoEvents()
                    If Not go Then
                        GoTo End_Of_OBG_for_Dom
                    End If
                End If

                ' For Protectors with hardware byte 37 or higher, the database record chosen by
                ' TransMem(1) is read into VEprom_Data(1) to (6) and compared, as 12 hex digits,
                ' with six bytes read from device address 129. On a mismatch element 0 is set to
                ' 129 and all seven bytes are written. A refused write does not abort; it only
                ' leaves VEpromChanged False.
                If Not IsGuardian Then
                    ChkProgMode = DOM_Hardware >= 37
                    If ChkProgMode Then
                        VEprom_Index = TransMem(1)
                        VEprom_Data = New Byte(6) {}
                        ELS_DBgetELSdevDB1(VEprom_Index, VEprom_Data(1))
                        Eeprom_1_DB = ""
                        For k = 1 To 6
                            Eeprom_1_DB &= hex0(VEprom_Data(k), 2)
                        Next k
                        VEprom_Read = New String(dllChr(0), 3)
                        ' The three-character buffer is read back below as six values, k 0 to 5,
                        ' through dllMIDB.
                        If PROTECTOR_ReadVEEPROM(129, 6, VEprom_Read) = 0 Then
                            AppendText(t(45) & vbCrLf)
                            GoTo End_Of_OBG_for_Dom
                        End If
                        Eeprom_1_Dev = ""
                        For k = 0 To 5
                            Eeprom_1_Dev &= hex0(dllMIDB(VEprom_Read, k), 2)
                        Next k
                        If Eeprom_1_DB <> Eeprom_1_Dev Then
                            VEprom_Data(0) = 129
                            result = PROTECTOR_WriteVEEPROM(7, VEprom_Data(0))
                            If result = 1 Then
                                VEpromChanged = True
                            End If
                        End If
                        msg = t(590) & ": "
                        ' Records 0 to 3 are shown as #1 to #4 with their hex bytes, and " [+]"
                        ' marks a successful rewrite.
                        Select Case VEprom_Index
                            Case 0, 1, 2, 3
                                msg &= Format2("#" & (VEprom_Index + 1), Eeprom_1_DB)
                            Case Else
                                msg += t(162)
                        End Select
                        If VEpromChanged Then
                            msg &= " [+]"
                        End If
                        AppendText(msg & vbCrLf)
                        DoEvents()
                        If Not go Then
                            GoTo End_Of_OBG_for_Dom
                        End If
                    End If
                End If

                Data2 = New String(dllChr(0), 21)
                trdFirstName = New String(dllChr(0), 21)
                Data = New String(dllChr(0), 21)

                ' Unlike the ELS-P routine, the delete of existing authorisations must succeed
                ' here or the run aborts.
                If PROGRAM_TRANSPONDERS = True Then
                    PROTECTOR_flushAuthorisations()
                    If PROTECTOR_delAllAuthorisations() <> 1 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                    written = 0
                    AppendText(t(96) & vbCrLf)
                    trdCount = 0
                    TIME_PASSED(0)
                    For i = 0 To 2999
                        If ELS_DBgetTransponder(i, TDC8_idc_hc, TDC8_idc_lc, Data2, trdFirstName, Data) = 1 AndAlso ELS_DBreadLOC(DeviceID, i, LOC_Flag, in1, in2, porti) = 1 Then
                            ' Here the key is the type code as two hex digits plus the number as
                            ' eight.
                            sortTRD(trdCount) = hex0(TDC8_idc_hc, 2) & hex0(TDC8_idc_lc, 8)
                            sortID(trdCount) = i
                            trdCount = trdCount + 1
                        End If
                        ' While scanning, a firmware query goes to the device whenever
                        ' TIME_PASSED(800) fires; a failed query aborts the run, and the same
                        ' moments update the progress bar.
                        If TIME_PASSED(800) > 0 Then
                            If PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware) = 0 Then
                                AppendText(t(45) & vbCrLf)
                                GoTo End_Of_OBG_for_Dom
                            End If
                            StatusBar(CSng(i / 3000.0#))
                        End If
                    Next

                    ' With DB mode on at most 300 transponders are accepted, and a device record
                    ' of type 64 accepts at most 1000.
                    If DbModeOn And trdCount > 300 Then
                        AppendText(t(101) & trdCount)
                        PDA_log("OBG: too many transponders (" & trdCount & ") for this device! [0057]")
                        GoTo End_Of_OBG_for_Dom
                    End If
                    If DeviceType = 64 And trdCount > 1000 Then
                        AppendText(t(102) & trdCount)
                        PDA_log("OBG: too many transponders (" & trdCount & ") for this device! [0057]")
                        GoTo End_Of_OBG_for_Dom
                    End If
                    If trdCount > 3000 Then
                        AppendText(t(99) & trdCount)
                        PDA_log("OBG: too many transponders (" & trdCount & ") for this device! [0057]")
                        GoTo End_Of_OBG_for_Dom
                    End If
                    ' One more firmware query right before sorting; a failure aborts before any
                    ' authorisation is added.
                    If PROTECTOR_getDeviceFirmware(DOM_Version, DOM_Type, DOM_Serial, DOM_Hardware) = 0 Then
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If

                    StatusBar(1)
                    AppendText(t(97) & " ..." & vbCrLf)
                    DoEvents()
                    LSort_PROTECTOR(0, trdCount - 1)

                    AppendText(t(13) & " ")

                    ' The same write loop as in the ELS-P routine, except that the lookup value is
                    ' passed unchanged and only porti is sent, not in1 and in2.
                    For j = 0 To trdCount - 1
                        If ELS_DBreadLOC(DeviceID, sortID(j), LOC_Flag, in1, in2, porti) = 1 Then
                            ELS_DBgetTransponder(sortID(j), TDC8_idc_hc, TDC8_idc_lc, Data2, trdFirstName, Data)
                            TDC8_lookup = dllMID(Data, 12)
                            If TDC8_idc_hc < 255 Then ' valid transponder type code <> FF
                                authResult = PROTECTOR_addAuthorisation(TDC8_idc_hc, TDC8_idc_lc, TDC8_lookup, dllMID(Data, 1), dllMID(Data, 2), dllMID(Data, 3), dllMID(Data, 4), dllMID(Data, 5), dllMID(Data, 6), dllMID(Data, 7), dllMID(Data, 8), dllMID(Data, 9), dllMID(Data, 10), LOC_Flag, dllMID(Data, 11), porti)
                                Select Case authResult
                                    Case 0
                                        AppendText(t(87) & " - ID=" & sortID(j) & vbCrLf)
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_Dom
                                    Case 1
                                        written = written + 1
                                    Case 2
                                        AppendText(t(86) & " - ID=" & sortID(j) & vbCrLf)
                                        AppendText(t(45) & vbCrLf)
                                        GoTo End_Of_OBG_for_Dom
                                End Select
                            End If
                        End If
                        If (j Mod 40) = 0 Then
                            StatusBar(CSng(j / trdCount))
                            DoEvents()
                            If Not go Then
                                GoTo End_Of_OBG_for_Dom
                            End If
                        End If
                    Next j

                    ' Only result 1 reports the written count; 2 and 0 abort; any other value
                    ' falls through.
                    authResult = PROTECTOR_flushAuthorisations()
                    If authResult = 1 Then
                        AppendText(t(88) & "." & vbCrLf)
                        AppendText(written & " " & t(89) & vbCrLf)
                        PDA_log(String.Format("OBG: wrote transponder rights to {0} [0059]", ProtectorName))
                    End If
                    If authResult = 2 Then
                        AppendText(t(86) & vbCrLf)
                        PDA_log(String.Format("OBG: writing transponders: denied by {0} [0060]", ProtectorName))
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                    If authResult = 0 Then
                        AppendText(t(87) & vbCrLf)
                        PDA_log(String.Format("OBG: writing transponders: connection problem to {0} [0061]", ProtectorName))
                        AppendText(t(45) & vbCrLf)
                        GoTo End_Of_OBG_for_Dom
                    End If
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                ' Reads up to 200 event blocks of 100 characters with the same meaning of s2 as
                ' the ELS-P routine: 1 aborts, 0 is stored and ends the loop. Progress i * 0.005
                ' equals i / 200, so block 100 shows 50%.
                event_string = New String(dllChr(0), 100)
                If READ_EVENTS = True Then
                    AppendText(t(90) & " ")
                    For i = 0 To 199
                        s2 = PROTECTOR_getEventsBlockwise(event_string, CByte(i))
                        If s2 = 1 Then
                            AppendText(vbCrLf & t(91) & " " & i & vbCrLf)
                            PDA_log(String.Format("OBG: error reading block " & i & " of {0} [0162]", ProtectorName))
                            AppendText(t(45) & vbCrLf)
                            ELS_DBwriteProtectorEvents(0, 0, CShort(0), CStr(0), 0)
                            GoTo End_Of_OBG_for_Dom
                        End If

                        ' write events into database
                        ELS_DBwriteProtectorEvents(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, CShort(i), Mid(event_string, 1, 100), s2)
                        If s2 = 0 Then
                            Exit For
                        End If
                        If (i Mod 10) = 0 Then
                            StatusBar(CSng(i * 0.005))
                            DoEvents()
                            If Not go Then
                                ELS_DBwriteProtectorEvents(0, 0, CShort(0), CStr(0), 0)
                                GoTo End_Of_OBG_for_Dom
                            End If
                        End If
                    Next i

                    AppendText(t(88) & vbCrLf)
                    PDA_log(String.Format("OBG: finished reading events of {0} [0063]", ProtectorName))
                    ELS_DBwriteProtectorEvents(0, 0, CShort(0), CStr(0), 0)
                End If

                DoEvents()
                If Not go Then
                    GoTo End_Of_OBG_for_Dom
                End If

                ' Only when the device's DB mode is 2: the blacklist is deleted and rewritten in
                ' 100 blocks (0 to 99), with progress and cancel checks every 10 blocks.
                If BlackList = True Then
                    AppendText(t(505) & " ")

                    If PROTECTOR_delBlackList() <> 1 Then
                        AppendText(t(45) & vbCrLf)
                        PDA_log("OBG: error deleting BlackList")
                        ELS_DBwriteEvents(0, 0, CShort(0), CStr(0), 0)
                        GoTo End_Of_OBG_for_Dom
                    End If

                    For i = 0 To 99
                        If PROTECTOR_writeBlackList(CByte(i)) <> 1 Then
                            PDA_log(String.Format("OBG: error writing BL block " & i & " of {0} [0199]", ProtectorName))
                            AppendText(t(45) & vbCrLf)
                            ELS_DBwriteEvents(0, 0, CShort(0), CStr(0), 0)
                            GoTo End_Of_OBG_for_Dom
                        End If
                        If (i Mod 10) = 0 Then
                            StatusBar(CSng(i * 0.01))
                            DoEvents()
                            If Not go Then
                                ELS_DBwriteProtectorEvents(0, 0, CShort(0), CStr(0), 0)
                                GoTo End_Of_OBG_for_Dom
                            End If
                        End If
                    Next
                    AppendText("(" & PROTECTOR_getBlackList() & ") " & t(88) & vbCrLf)
                End If

                DoEvents()

                ' a change in the protector configuration needs a reset to become active
                If ParamsChanged OrElse VEpromChanged Then
                    result = PROTECTOR_SoftReset()
                Else
                    ' The disconnect is attempted up to three times and the last result is
                    ' ignored.
                    If PROTECTOR_disconnect() <> 1 Then
                        If PROTECTOR_disconnect() <> 1 Then
                            PROTECTOR_disconnect()
                        End If
                    End If
                End If

                ' Cleared before the battery warning, so a device with an OpError still counts as
                ' fully programmed.
                ELS_DBremoveFlag(DeviceID, DBFLAG_COMPLETE)

                ' An OpError makes the battery icon blink five times (each cycle two 300 sleeps)
                ' before a message shows the error code; success is still set to True.
                If OpError > 0 Then
                    For k = 1 To 5
                        Sleep(300)
                        picBatterie.Visible = False
                        DoEvents()
                        Sleep(300)
                        picBatterie.Visible = True
                        DoEvents()
                    Next k
                    MsgBox1(t(510) & " " & t(509) & ": " & OpError, MsgBoxStyle.Critical, "")
                End If
                success = True
            End If

        End If

End_Of_OBG_for_Dom:

        Return success
    End Function

End Class
