' Lets the user edit a 16-byte input/output configuration as combo boxes, check boxes and number
' fields, and moves it between those controls, a one-line text file and a connected device.
' BuildIOConfig16x2 packs the controls into a 32-character string of two-character pairs, and
' ShowIOConfig unpacks such a string back into the controls. Load, save, read and write all go
' through this pair. The controls keep the user's last choices in their Tag properties, and the
' TagDisabled field stops the change handlers from overwriting those Tags while other handlers
' clear or force controls. FrmBusy is raised around each button action so the form refuses to
' close mid-operation.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Friend Class rfioconfigF
    Inherits System.Windows.Forms.Form

    Private XXioCfg32 As String
    Private XXioDesc As String

    Private chkE1Text As String
    Private chkE2Text As String

    ''' <summary>
    ''' Backing value for MousePointer; it holds the last value assigned, even one the setter then
    ''' rejects.
    ''' </summary>
    Private FrmMousePtr As Integer
    ''' <summary>
    ''' Set True at the start and False at the end of each button and Shown handler; FormClosing
    ''' cancels the close while it is True.
    ''' </summary>
    Private FrmBusy As Boolean 'form is busy, therefore can not be closed

    ''' <summary>
    ''' While True, the CheckedChanged, SelectedIndexChanged and TextChanged handlers that copy
    ''' values into Tag return at once, so controls cleared or forced by other handlers do not
    ''' overwrite the remembered user values.
    ''' </summary>
    Private TagDisabled As Boolean
    ''' <summary>
    ''' Whether each check box was Checked before the latest click; CheckedChanged takes it from the
    ''' old Tag and the Click handler reads it to turn an uncheck into Indeterminate.
    ''' </summary>
    Private CheckedE1Before, CheckedE2Before As Boolean

    ''' <summary>
    ''' True when devicesF reports device type 34; it is only used to pick the device name shown in
    ''' the output combo and on the read button.
    ''' </summary>
    Private IsGuardian As Boolean
    ''' <summary>
    ''' Result of ELS4PDA_SERVICE at load; it enables the editing frame and the save, read and OK
    ''' buttons.
    ''' </summary>
    Private RFNM_IOConfig As Boolean
    ''' <summary>
    ''' Passed to seek_Device before any device transfer; it appears in the description after a read
    ''' and in the message for an unsupported device.
    ''' </summary>
    Private CURRENT_DEVICE_NUMBER As Integer
    ''' <summary>
    ''' Device type used with the same seek; WriteOrReadConfig only transfers for types 34, 75 and
    ''' 79.
    ''' </summary>
    Private CURRENT_DEVICE_TYPE As Byte

    ''' <summary>
    ''' Maps the three mouse-pointer constants to WinForms cursors; any other value is stored first,
    ''' then raises run-time error 5 and leaves the cursor unchanged.
    ''' </summary>
    Public Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = Cursors.Default
                Case mpHourGlass ' HOURGLASS
                    Me.Cursor = Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = Cursors.AppStarting
                Case Else
                    Err.Raise(5)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Unpacks a 32-character config string into the controls and returns True only if every byte
    ''' holds a value the controls can show. Bytes are checked in order and the first bad one
    ''' returns False at once, so controls before it already show the new values and those after it
    ''' keep the old ones. The description is set before any check, whatever the result.
    ''' </summary>
    Private Function ShowIOConfig( _
        ByVal ioCfg32 As String, _
        ByVal ioDesc As String) _
     As Boolean

        Dim mbIOCfgArr(15) As Byte
        Dim mnCfgByte As Integer
        Dim mnArrIndex As Integer
        Dim mnCfgLow6Bit As Integer
        Dim mnCfgHi2Bit As Integer
        Dim mnInd As Integer

        chkEingang1.Checked = False
        chkEingang2.Checked = False
        txtDesc.Text = ioDesc

        mnArrIndex = 0
        mnInd = 1
        ' mnInd runs 1, 3, ..., 31, so exactly sixteen pairs fill bytes 0 to 15.
        Do While mnInd <= 31
            ' convert cfg-string in cfg-byte-array
            mbIOCfgArr(mnArrIndex) = valHexStrB((Mid$(ioCfg32, mnInd, 2)))
            mnArrIndex = mnArrIndex + 1
            mnInd = mnInd + 2
        Loop

        ' E1 combo
        mnCfgLow6Bit = mbIOCfgArr(0) And &H3F
        ' Byte 0 packs input 1: the low six bits are the combo index and the top two the check box
        ' state. For 133 (&H85) the low bits give 5, so entry 5 is selected, and the top bits give
        ' &H80, which is Checked. Low bits past the 13 entries loaded in Load are rejected.
        Select Case mnCfgLow6Bit
            Case 0 To cbEingang1.ListCount - 1
                cbEingang1.ListIndex = mnCfgLow6Bit
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' E1 sub state chkEingang1
        mnCfgHi2Bit = mbIOCfgArr(0) And &HC0
        ' Only &H00, &H80 and &HC0 are valid top bits; &H40 alone makes the whole load fail.
        Select Case mnCfgHi2Bit
            Case &H0
                chkEingang1.CheckState = System.Windows.Forms.CheckState.Unchecked
            Case &H80
                chkEingang1.CheckState = System.Windows.Forms.CheckState.Checked
            Case &HC0
                chkEingang1.CheckState = System.Windows.Forms.CheckState.Indeterminate
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' S1 combo
        mnCfgLow6Bit = mbIOCfgArr(1)
        ' Byte 1 must be one of the four ItemData values given to cbSpecE1 in Load (0, 1, 128,
        ' 129); each maps back to its list position.
        Select Case mnCfgLow6Bit
            Case 0, 1
                cbSpecE1.ListIndex = mnCfgLow6Bit
            Case &H80
                cbSpecE1.ListIndex = 2
            Case &H81
                cbSpecE1.ListIndex = 3
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' E2 combo
        mnCfgLow6Bit = mbIOCfgArr(2) And &H3F
        ' Byte 2 is input 2, split and checked the same way as byte 0.
        Select Case mnCfgLow6Bit
            Case 0 To cbEingang2.ListCount - 1
                cbEingang2.ListIndex = mnCfgLow6Bit
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' E2 sub state chkEingang2
        mnCfgHi2Bit = mbIOCfgArr(2) And &HC0
        Select Case mnCfgHi2Bit
            Case &H0
                chkEingang2.CheckState = System.Windows.Forms.CheckState.Unchecked
            Case &H80
                chkEingang2.CheckState = System.Windows.Forms.CheckState.Checked
            Case &HC0
                chkEingang2.CheckState = System.Windows.Forms.CheckState.Indeterminate
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' S2 combo
        mnCfgLow6Bit = mbIOCfgArr(3)
        Select Case mnCfgLow6Bit
            Case 0, 1
                cbSpecE2.ListIndex = mnCfgLow6Bit
            Case &H80
                cbSpecE2.ListIndex = 2
            Case &H81
                cbSpecE2.ListIndex = 3
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' AUSGANG combo
        mnCfgLow6Bit = mbIOCfgArr(4)
        ' Byte 4 is the output choice, used directly as a list index; 0 to 6 match the seven
        ' entries set in Load.
        Select Case mnCfgLow6Bit
            Case 0 To cbAusgang.ListCount - 1
                cbAusgang.ListIndex = mnCfgLow6Bit
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' AUSGANG special combo
        mnCfgLow6Bit = mbIOCfgArr(5)
        ' Byte 5 must be 0 or 128, the two ItemData values of cbSpecA.
        Select Case mnCfgLow6Bit
            Case 0
                cbSpecA.ListIndex = 0
            Case &H80
                cbSpecA.ListIndex = 1
            Case Else
                ShowIOConfig = False
                Exit Function
        End Select
        ' A-Zeit
        mnCfgByte = mbIOCfgArr(6)
        ' Bytes 6 and 7 are plain numbers written as text; their TextChanged handlers copy them
        ' into Tag as well, which the later handler calls rely on.
        txtZeitA.Text = CStr(mnCfgByte)
        ' B-Zeit
        mnCfgByte = mbIOCfgArr(7)
        txtZeitB.Text = CStr(mnCfgByte)

        With cbEvent1
            ' A zero byte is changed to 255 so that it matches the first event entry, whose
            ' ItemData is 255 as set in FillEventCb.
            If mbIOCfgArr(8) = 0 Then
                mbIOCfgArr(8) = 255
            End If
            ' Linear search by ItemData; if Exit For never runs, the loop variable ends equal to
            ' ListCount, which is how a missing code is detected.
            For mnInd = 0 To .ListCount - 1
                If .ItemData(mnInd) = mbIOCfgArr(8) Then
                    .ListIndex = mnInd
                    Exit For
                End If
            Next mnInd
            ' An unknown event code only beeps: the combo keeps its previous selection and the
            ' load still succeeds.
            If mnInd = .ListCount Then
                beepZ()
            End If
        End With

        ' Bytes 9 to 11 drive cbEvent2 to cbEvent4 with the same zero-to-255 mapping and search.
        With cbEvent2
            If mbIOCfgArr(9) = 0 Then
                mbIOCfgArr(9) = 255
            End If
            For mnInd = 0 To .ListCount - 1
                If .ItemData(mnInd) = mbIOCfgArr(9) Then
                    .ListIndex = mnInd
                    Exit For
                End If
            Next mnInd
            If mnInd = .ListCount Then
                beepZ()
            End If
        End With

        With cbEvent3
            If mbIOCfgArr(10) = 0 Then
                mbIOCfgArr(10) = 255
            End If
            For mnInd = 0 To .ListCount - 1
                If .ItemData(mnInd) = mbIOCfgArr(10) Then
                    .ListIndex = mnInd
                    Exit For
                End If
            Next mnInd
            If mnInd = .ListCount Then
                beepZ()
            End If
        End With

        With cbEvent4
            If mbIOCfgArr(11) = 0 Then
                mbIOCfgArr(11) = 255
            End If
            For mnInd = 0 To .ListCount - 1
                If .ItemData(mnInd) = mbIOCfgArr(11) Then
                    .ListIndex = mnInd
                    Exit For
                End If
            Next mnInd
            If mnInd = .ListCount Then
                beepZ()
            End If
        End With

        ' Bytes 12 to 15 are the four event times, shown as numbers.
        mnCfgByte = mbIOCfgArr(12)
        txtEventTime1.Text = CStr(mnCfgByte)
        mnCfgByte = mbIOCfgArr(13)
        txtEventTime2.Text = CStr(mnCfgByte)
        mnCfgByte = mbIOCfgArr(14)
        txtEventTime3.Text = CStr(mnCfgByte)
        mnCfgByte = mbIOCfgArr(15)
        txtEventTime4.Text = CStr(mnCfgByte)

        ' Re-running these handlers makes the dependent controls follow the loaded selections even
        ' when an index did not change. The check boxes, special combos and times were set while
        ' TagDisabled was False, so their Tags already hold the loaded values that the handlers
        ' restore; an input or output at index 0 clears its dependent controls, and output 0, 5 or
        ' 6 forces the times to 255.
        cbEingang1_SelectedIndexChanged(Me, New System.EventArgs())
        cbEingang2_SelectedIndexChanged(Me, New System.EventArgs())
        cbAusgang_SelectedIndexChanged(Me, New System.EventArgs())

        ShowIOConfig = True

        Exit Function

    End Function

    ''' <summary>
    ''' Asks for a file, reads its first line and shows it: the first 32 characters are the config
    ''' and the rest is the description. Files shorter than 16 or longer than 94 bytes, or whose
    ''' config ShowIOConfig rejects, give the invalid-data message; run-time errors go to ProcError,
    ''' which closes the file and reports.
    ''' </summary>
    Private Sub LoadIOConfig()

        Dim mnLen As Long
        Dim mnFilNum As Integer
        Dim msVal As String
        Dim mnRes As System.Windows.Forms.DialogResult
        Dim msCurrentDir As String
        Dim msMsg As String
        Dim mbIOCfgFixed As VB6.FixedLengthString
        Dim msDesc As String
        Dim msFil As String

        On Error GoTo ProcError

        ' The last folder used by load or save is kept in the settings, falling back to
        ' WorkingDir0 when none is stored.
        msCurrentDir = GetSetting(AppTitle, xSETTINGS, "rfioconfigF_LastUsedDir", "")
        If msCurrentDir = "" Then msCurrentDir = WorkingDir0

        With ofDlg
            .Title = t(536) & " ..."
            msVal = "# (*.rfconf)|*.rfconf|# (*.*)|*.*"
            .Filter = using2S(msVal, t(562), t(563))
            .DefaultExt = "rfconf"
            .FileName = ""
            .InitialDirectory = msCurrentDir
            .RestoreDirectory = False

            mnRes = .ShowDialog()
            DoEvents()
            msFil = .FileName
        End With

        If mnRes <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' With RestoreDirectory False the dialog leaves the current directory at the chosen
        ' folder, so CurDir gives the folder to remember for the next dialog.
        msCurrentDir = CurDir()
        SaveSetting(AppTitle, xSETTINGS, "rfioconfigF_LastUsedDir", msCurrentDir)

        MousePointer = mpArrowHourGlass
        Pause(50)

        ' The working directory is then put back to WorkingDir0, with the drive taken from its
        ' first two characters.
        ChDrive(VB.Left(WorkingDir0, 2))
        ChDir(WorkingDir0)

        msDesc = ""

        mnFilNum = FreeFile()

        ' Opened for binary read with other readers and writers locked out; LOF then gives the
        ' size in bytes.
        FileOpen(mnFilNum, msFil, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)

        mnLen = LOF(mnFilNum)

        ' The upper bound allows 32 config characters plus up to 62 for the description and line
        ' end; a 32-character config with the description "Door 1" and a two-byte line end is 40
        ' bytes and passes.
        If mnLen < 16 Or mnLen > 32 + 62 Then
            FileClose(mnFilNum)
            GoTo no_succs_reading
        End If

        ' Only the first line is read. The fixed-length string keeps exactly 32 characters, so
        ' even a shorter line hands ShowIOConfig a 32-character value, and everything after
        ' character 32 becomes the description.
        msVal = LineInput(mnFilNum)
        mbIOCfgFixed = New VB6.FixedLengthString(32)
        mbIOCfgFixed.Value = StringS("-", 32)
        mbIOCfgFixed.Value = Mid(msVal, 1, 32)
        msDesc = Mid(msVal, 33)
        FileClose(mnFilNum)

        ' On success the error message is skipped; on failure control falls through to it.
        If ShowIOConfig(mbIOCfgFixed.Value, msDesc) Then GoTo LoadIOConfig1
        '
no_succs_reading:
        ' LG_GR selects the German or the English text, which using1S then combines with the file
        ' path.
        If LG_GR Then msMsg = "Ungültige Konfigurationssdaten in Datei: #.!" Else msMsg = "Invalid configuration data in file: #.!"
        msMsg = using1S(msMsg, msFil)
        MsgBox(msMsg, MsgBoxStyle.Exclamation)

LoadIOConfig1:
        MousePointer = mpDefault
        Exit Sub

' The file is closed only if a number was taken from FreeFile; after the report, Resume goes to
' the common exit so the cursor is reset.
ProcError:
        If mnFilNum <> 0 Then FileClose(mnFilNum)
        Display_ErrMsg(Err, Me.Name, "LoadIOConfig", "", False)
        Resume LoadIOConfig1
    End Sub

    ''' <summary>
    ''' Writes the current controls to a file as one line, the 32-character string from
    ''' BuildIOConfig16x2 directly followed by the description, which is the format LoadIOConfig
    ''' reads. The proposed file name is the description plus .rfconf, and an existing file is
    ''' overwritten because it is opened for output.
    ''' </summary>
    Private Sub SaveIOConfig()
        Dim mnFilNum As Integer
        Dim msDesc As String
        Dim mnRes As System.Windows.Forms.DialogResult
        Dim msCurrentDir As String
        Dim msVal As String
        Dim msCfg As String
        Dim msFil As String

        On Error GoTo ProcError

        msCurrentDir = GetSetting(AppTitle, xSETTINGS, "rfioconfigF_LastUsedDir", "")
        If msCurrentDir = "" Then msCurrentDir = WorkingDir0

        With sfDlg
            .Title = t(537) & " ..."
            msVal = "# (*.rfconf)|*.rfconf|# (*.*)|*.*"
            .Filter = using2S(msVal, t(562), t(563))
            .DefaultExt = "rfconf"
            .FileName = txtDesc.Text & ".rfconf"
            .InitialDirectory = msCurrentDir
            .RestoreDirectory = False
            mnRes = .ShowDialog()
            DoEvents()
            msFil = .FileName
        End With

        If mnRes <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' Remembers the chosen folder and restores WorkingDir0 exactly as LoadIOConfig does.
        msCurrentDir = CurDir()
        SaveSetting(AppTitle, xSETTINGS, "rfioconfigF_LastUsedDir", msCurrentDir)

        MousePointer = mpHourGlass
        Pause(50)
        ChDrive(VB.Left(WorkingDir0, 2))
        ChDir(WorkingDir0)

        msCfg = BuildIOConfig16x2()
        msDesc = txtDesc.Text

        mnFilNum = FreeFile()
        FileOpen(mnFilNum, msFil, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        ' No separator is written between config and description; the reader splits at character
        ' 32, so the config part must stay exactly 32 characters long.
        PrintLine(mnFilNum, msCfg & msDesc)

        FileClose(mnFilNum)

Sicher_IOConfig_End:
        MousePointer = mpDefault
        Exit Sub

' On error the file is closed if a number was taken, the error reported, and the cursor reset at
' the exit label.
ProcError:
        If mnFilNum <> 0 Then FileClose(mnFilNum)
        Display_ErrMsg(Err, Me.Name, "SaveIOConfig", "", False)
        Resume Sicher_IOConfig_End
    End Sub

    ''' <summary>
    ''' Returns True and does nothing else; the Shown handler calls it and does not use the result.
    ''' </summary>
    Private Function QueryIOConfig() As Boolean
        QueryIOConfig = True
    End Function

    ''' <summary>
    ''' Returns True and does nothing else; cmdOk closes the form when it gets True, though Load
    ''' hides that button.
    ''' </summary>
    Private Function AssignIOConfig() As Boolean
        AssignIOConfig = True
    End Function

    ''' <summary>
    ''' Calls PROTECTOR_ReadRFProtConfig with the first element of a 16-byte buffer, then turns the
    ''' buffer into a 32-character string and shows it. A zero result from the call ends with a
    ''' message and False. It runs only after WriteOrReadConfig has opened the port and found the
    ''' device.
    ''' </summary>
    Private Function ReadIOConfig() As Boolean

        Dim mbNMIOCfgBuff(15) As Byte
        Dim mnArrIndex As Integer
        Dim mnInd As Integer
        Dim mbCfgByte As Byte
        Dim msIOCfg32 As String

        If PROTECTOR_ReadRFProtConfig(mbNMIOCfgBuff(0)) = 0 Then
            MsgBox1(t(565), vbExclamation, "[!]")
            Exit Function
        End If

        ' The string is pre-sized to 32 characters so Mid can overwrite two characters per byte in
        ' place: byte 0 goes to positions 1 and 2, byte 15 to 31 and 32.
        msIOCfg32 = StringS(Chr(0), 32)
        mnInd = 1
        mnArrIndex = 0
        Do While mnArrIndex <= 15
            mbCfgByte = mbNMIOCfgBuff(mnArrIndex)
            Mid(msIOCfg32, mnInd, 2) = hex0(mbCfgByte, 2)
            mnInd = mnInd + 2
            mnArrIndex = mnArrIndex + 1
        Loop
        '
        If Not ShowIOConfig(msIOCfg32, "") Then
            ' A device config that ShowIOConfig rejects beeps and returns False, with the controls
            ' partly updated.
            beepZ()
            Exit Function
        End If

        ' The description becomes a label built with hex0 from the device type (two characters)
        ' and number (eight), so a later save has a non-empty name.
        txtDesc.Text = "NMRF-IO-CFG: " & _
                        hex0(CURRENT_DEVICE_TYPE, 2) & "." & _
                        hex0(CURRENT_DEVICE_NUMBER, 8)

        ReadIOConfig = True
        Exit Function

    End Function


    ''' <summary>
    ''' Packs the controls with BuildIOConfig16x2, splits the string back into 16 bytes and hands
    ''' the first element of that buffer to PROTECTOR_WriteRFProtConfig. A zero result shows an
    ''' error and returns False; otherwise a success message is shown and True returned.
    ''' </summary>
    Private Function WriteIOConfig() As Boolean

        Dim mnArrIndex As Integer
        Dim mbCfgByte As Byte
        Dim mnInd As Integer
        Dim msCfg16x2 As String
        Dim mbNMIOCfgBuff() As Byte
        Dim msMsg As String

        ReDim mbNMIOCfgBuff(15)

        msCfg16x2 = BuildIOConfig16x2()

        mnInd = 1
        mnArrIndex = 0
        ' mnInd steps 1, 3, ..., 31 and stops at 33, so the bound of 32 gives the same sixteen
        ' pairs as the bound of 31 in ShowIOConfig.
        Do While mnInd <= 32
            mbCfgByte = valHexStrB((Mid$(msCfg16x2, mnInd, 2)))
            mbNMIOCfgBuff(mnArrIndex) = mbCfgByte
            mnArrIndex = mnArrIndex + 1
            mnInd = mnInd + 2
        Loop


        If PROTECTOR_WriteRFProtConfig(mbNMIOCfgBuff(0)) = 0 Then
            MsgBox1(t(564), vbExclamation, "[!]")
            Exit Function
        End If


        ' LG_GR selects German or English for the success text.
        If LG_GR Then
            msMsg = "Konfiguration wurde ohne Fehler programmiert."
        Else
            msMsg = "Configuration has been successfully programmed."
        End If
        MsgBox1(msMsg, vbInformation, "")

        WriteIOConfig = True

        Exit Function

    End Function

    ''' <summary>
    ''' Logs the request, opens the port, finds the device, then reads or writes. Every early exit
    ''' closes the connection through soltedorComDll_closeIr. The supported path uses
    ''' cleanup_Communication instead.
    ''' </summary>
    Private Sub WriteOrReadConfig(ByVal bShallWrite As Boolean)
        Dim msPDA_Log As String
        Dim msMsg As String

        ' The requested direction is logged before any port work, so a failed attempt is still
        ' recorded.
        If bShallWrite Then
            msPDA_Log = "DEV: user wants to write NMIO-Config to a device [0036]"
            PDA_log(msPDA_Log)
        Else
            msPDA_Log = "DEV: user wants to read NMIO-Config from a device [0037]"
            PDA_log(msPDA_Log)
        End If

        ' A failed port open or device search ends the request here with its own message.
        If Not prepare_Communication(ActisysComPort) Then
            MsgBox1(t(586), vbExclamation, "[!]")
            soltedorComDll_closeIr()
            Exit Sub
        End If

        If Not seek_Device(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, True) Then
            MsgBox1(t(77), vbExclamation, "[!]")
            soltedorComDll_closeIr()
            Exit Sub
        End If

        ' Only device types 34, 75 and 79 get a transfer. The Boolean results of WriteIOConfig and
        ' ReadIOConfig are not used, because each one shows its own messages.
        Select Case CURRENT_DEVICE_TYPE
            Case 34, 75, 79 'SOLTEDOR Guardian, SOLTEDOR Protector, SOLTEDOR Protector+
                If bShallWrite Then
                    WriteIOConfig()
                Else
                    ReadIOConfig()
                End If
                cleanup_Communication()
                Exit Sub
        End Select

        ' Any other device type reaches this message naming type and number, and no transfer is
        ' tried.
        If LG_GR Then
            msMsg = using2S("Gerät: #.#", hex0(CURRENT_DEVICE_TYPE, 2), hex0(CURRENT_DEVICE_NUMBER, 8)) & vbCrLf
            msMsg = msMsg & "Keine RF-NetManager-Konfiguration mit diesem Gerät möglich.!"
        Else
            msMsg = using2S("Device: #.#", hex0(CURRENT_DEVICE_TYPE, 2), hex0(CURRENT_DEVICE_NUMBER, 8)) & vbCrLf
            msMsg = msMsg & "RF-NetManager-Configuration with this device is not possible.!"
        End If

        MsgBox1(msMsg, vbExclamation, "")
        soltedorComDll_closeIr()

    End Sub
    ''' <summary>
    ''' The only precondition for saving, writing and OK: the description must be non-blank after
    ''' trimming. A blank one moves focus to the description, beeps and returns False.
    ''' </summary>
    Private Function CheckIOConfig() As Boolean
        Dim msVal As String

        msVal = Trim(txtDesc.Text)
        If msVal = "" Then
            xSetFocus(txtDesc)
            beepZ()
            Exit Function
        End If

        CheckIOConfig = True
    End Function
    ''' <summary>
    ''' Packs the controls into 16 values in the order ShowIOConfig reads them and renders each one
    ''' as two characters with hex0, giving a 32-character string. Combo values come from the
    ''' ItemData of the selected entry, so every combo needs a selection when this runs.
    ''' </summary>
    Private Function BuildIOConfig16x2() As String
        Dim mnCfgLow6Bit As Integer 'combo data byte
        Dim mnCfgHi2Bit As Integer 'combo control code
        Dim mbCfgBuff(15) As Integer
        Dim msIOCfg32 As String
        Dim mnPos As Integer
        Dim mnInd As Integer

        ' E1 combo
        ' E1 sub state chkEingang1
        If chkEingang1.CheckState = System.Windows.Forms.CheckState.Indeterminate Then
            ' Indeterminate is tested first because a CheckBox in that state also reports Checked
            ' as True; this mapping is the inverse of the top-bit cases in ShowIOConfig.
            mnCfgHi2Bit = &HC0
        Else
            If chkEingang1.Checked Then
                mnCfgHi2Bit = &H80
            Else
                mnCfgHi2Bit = &H0
            End If
        End If
        ' Example: entry 5 (ItemData 5, set in Load) with the box Checked gives 5 Or &H80 = 133.
        With cbEingang1
            mnCfgLow6Bit = .ItemData(.ListIndex)
            mbCfgBuff(0) = mnCfgLow6Bit Or mnCfgHi2Bit
        End With
        ' S1 combo
        With cbSpecE1
            ' S1 stores its ItemData unchanged, one of 0, 1, 128 or 129.
            mbCfgBuff(1) = .ItemData(.ListIndex)
        End With

        ' E2 combo
        ' E2 sub state chkEingang2
        If chkEingang2.CheckState = System.Windows.Forms.CheckState.Indeterminate Then
            mnCfgHi2Bit = &HC0
        Else
            If chkEingang2.Checked Then
                mnCfgHi2Bit = &H80
            Else
                mnCfgHi2Bit = &H0
            End If
        End If
        With cbEingang2
            mnCfgLow6Bit = .ItemData(.ListIndex)
            mbCfgBuff(2) = mnCfgLow6Bit Or mnCfgHi2Bit
        End With
        ' S2 combo
        With cbSpecE2
            mbCfgBuff(3) = .ItemData(.ListIndex)
        End With
        ' AUSGANG
        With cbAusgang
            ' The output ItemData equals the list index, so byte 4 is the index itself.
            mbCfgBuff(4) = .ItemData(.ListIndex)
        End With
        ' A special combo
        With cbSpecA
            mbCfgBuff(5) = .ItemData(.ListIndex)
        End With
        ' A-Zeit
        mbCfgBuff(6) = valI(txtZeitA.Text)
        ' B-Zeit
        mbCfgBuff(7) = valI(txtZeitB.Text)

        ' Event codes are the ItemData values from FillEventCb; the first entry yields 255, never
        ' zero.
        With cbEvent1
            mbCfgBuff(8) = .ItemData(.ListIndex)
        End With

        With cbEvent2
            mbCfgBuff(9) = .ItemData(.ListIndex)
        End With

        With cbEvent3
            mbCfgBuff(10) = .ItemData(.ListIndex)
        End With

        With cbEvent4
            mbCfgBuff(11) = .ItemData(.ListIndex)
        End With


        ' Times are read from the text as numbers; when the output is at index 0, 5 or 6 these
        ' fields hold the 255 forced by cbAusgang's handler.
        mbCfgBuff(12) = valI(txtEventTime1.Text)
        mbCfgBuff(13) = valI(txtEventTime2.Text)
        mbCfgBuff(14) = valI(txtEventTime3.Text)
        mbCfgBuff(15) = valI(txtEventTime4.Text)


        ' Build ConfigString32
        msIOCfg32 = StringC("0"c, 32)
        ' The string starts as 32 zeros and is overwritten two characters per value, value n at
        ' positions 2n+1 and 2n+2.
        mnPos = 1
        mnInd = 0
        Do While mnInd <= 15
            Mid(msIOCfg32, mnPos, 2) = hex0(mbCfgBuff(mnInd), 2)
            mnPos = mnPos + 2
            mnInd = mnInd + 1
        Loop

        BuildIOConfig16x2 = msIOCfg32

        Exit Function

    End Function

    ''' <summary>
    ''' Fills cbEvent1 with the event entries, each list text paired with a fixed ItemData code,
    ''' then copies text and code into cbEvent2 to cbEvent4. All four combos thus share the codes
    ''' that ShowIOConfig searches for and BuildIOConfig16x2 stores.
    ''' </summary>
    Private Sub FillEventCb()
        Dim intIdx As Integer
        Dim intIdy As Integer

        With cbEvent1
            'Fill combo:
            .AddItem(t(522), 0)
            ' Entry 0 carries 255, the value ShowIOConfig substitutes for a zero byte, so an empty
            ' event slot selects this entry.
            .ItemData(0) = 255
            intIdy = 1
            .AddItem(t(315), intIdy)
            .ItemData(intIdy) = 100

            intIdy = intIdy + 1
            .AddItem(t(328), intIdy)
            .ItemData(intIdy) = 113

            intIdy = intIdy + 1
            .AddItem(t(331), intIdy)
            .ItemData(intIdy) = 116

            intIdy = intIdy + 1
            .AddItem(t(378), intIdy)
            .ItemData(intIdy) = 163

            intIdy = intIdy + 1
            .AddItem(t(379), intIdy)
            .ItemData(intIdy) = 164

            intIdy = intIdy + 1
            .AddItem(t(332), intIdy)
            .ItemData(intIdy) = 117

            intIdy = intIdy + 1
            .AddItem(t(333), intIdy)
            .ItemData(intIdy) = 118

            intIdy = intIdy + 1
            .AddItem(t(334), intIdy)
            .ItemData(intIdy) = 119

            intIdy = intIdy + 1
            .AddItem(t(335), intIdy)
            .ItemData(intIdy) = 120

            intIdy = intIdy + 1
            .AddItem(t(336), intIdy)
            .ItemData(intIdy) = 121

            intIdy = intIdy + 1
            .AddItem(t(337), intIdy)
            .ItemData(intIdy) = 122

            intIdy = intIdy + 1
            .AddItem(t(338), intIdy)
            .ItemData(intIdy) = 123

            intIdy = intIdy + 1
            .AddItem(t(342), intIdy)
            .ItemData(intIdy) = 127

            intIdy = intIdy + 1
            .AddItem(t(343), intIdy)
            .ItemData(intIdy) = 128

            intIdy = intIdy + 1
            .AddItem(t(344), intIdy)
            .ItemData(intIdy) = 129

            intIdy = intIdy + 1
            .AddItem(t(345), intIdy)
            .ItemData(intIdy) = 130

            intIdy = intIdy + 1
            .AddItem(t(346), intIdy)
            .ItemData(intIdy) = 131

            intIdy = intIdy + 1
            .AddItem(t(348), intIdy)
            .ItemData(intIdy) = 133

            intIdy = intIdy + 1
            .AddItem(t(352), intIdy)
            .ItemData(intIdy) = 137

            intIdy = intIdy + 1
            .AddItem(t(353), intIdy)
            .ItemData(intIdy) = 138

            intIdy = intIdy + 1
            .AddItem(t(354), intIdy)
            .ItemData(intIdy) = 139

            intIdy = intIdy + 1
            .AddItem(t(355), intIdy)
            .ItemData(intIdy) = 140

            intIdy = intIdy + 1
            .AddItem(t(356), intIdy)
            .ItemData(intIdy) = 141

            intIdy = intIdy + 1
            .AddItem(t(357), intIdy)
            .ItemData(intIdy) = 142

            intIdy = intIdy + 1
            .AddItem(t(359), intIdy)
            .ItemData(intIdy) = 144

            intIdy = intIdy + 1
            .AddItem(t(360), intIdy)
            .ItemData(intIdy) = 145

            intIdy = intIdy + 1
            .AddItem(t(361), intIdy)
            .ItemData(intIdy) = 146

            intIdy = intIdy + 1
            .AddItem(t(362), intIdy)
            .ItemData(intIdy) = 147

            intIdy = intIdy + 1
            .AddItem(t(363), intIdy)
            .ItemData(intIdy) = 148

            intIdy = intIdy + 1
            .AddItem(t(364), intIdy)
            .ItemData(intIdy) = 149

            intIdy = intIdy + 1
            .AddItem(t(366), intIdy)
            .ItemData(intIdy) = 151

            intIdy = intIdy + 1
            .AddItem(t(367), intIdy)
            .ItemData(intIdy) = 152

            intIdy = intIdy + 1
            .AddItem(t(375), intIdy)
            .ItemData(intIdy) = 160

            intIdy = intIdy + 1
            .AddItem(t(376), intIdy)
            .ItemData(intIdy) = 161

            intIdy = intIdy + 1
            .AddItem(t(391), intIdy)
            .ItemData(intIdy) = 176

            intIdy = intIdy + 1
            .AddItem(t(392), intIdy)
            .ItemData(intIdy) = 177

            intIdy = intIdy + 1
            .AddItem(t(393), intIdy)
            .ItemData(intIdy) = 178


            intIdy = intIdy + 1
            .AddItem(t(399), intIdy)
            .ItemData(intIdy) = 184

            intIdy = intIdy + 1
            .AddItem(t(400), intIdy)
            .ItemData(intIdy) = 185

            intIdy = intIdy + 1
            .AddItem(t(401), intIdy)
            .ItemData(intIdy) = 186

            intIdy = intIdy + 1
            .AddItem(t(407), intIdy)
            .ItemData(intIdy) = 192

            intIdy = intIdy + 1
            .AddItem(t(408), intIdy)
            .ItemData(intIdy) = 193

            intIdy = intIdy + 1
            .AddItem(t(409), intIdy)
            .ItemData(intIdy) = 194

            intIdy = intIdy + 1
            .AddItem(t(410), intIdy)
            .ItemData(intIdy) = 195

            intIdy = intIdy + 1
            .AddItem(t(411), intIdy)
            .ItemData(intIdy) = 196

            intIdy = intIdy + 1
            .AddItem(t(412), intIdy)
            .ItemData(intIdy) = 197

            intIdy = intIdy + 1
            .AddItem(t(413), intIdy)
            .ItemData(intIdy) = 198

            intIdy = intIdy + 1
            .AddItem(t(414), intIdy)
            .ItemData(intIdy) = 199

            intIdy = intIdy + 1
            .AddItem(t(415), intIdy)
            .ItemData(intIdy) = 200

            intIdy = intIdy + 1
            .AddItem(t(416), intIdy)
            .ItemData(intIdy) = 201


            intIdy = intIdy + 1
            .AddItem(t(436), intIdy)
            .ItemData(intIdy) = 221

            intIdy = intIdy + 1
            .AddItem(t(437), intIdy)
            .ItemData(intIdy) = 222

            intIdy = intIdy + 1
            .AddItem(t(438), intIdy)
            .ItemData(intIdy) = 223

            intIdy = intIdy + 1
            .AddItem(t(439), intIdy)
            .ItemData(intIdy) = 224

            intIdy = intIdy + 1
            .AddItem(t(440), intIdy)
            .ItemData(intIdy) = 225

            intIdy = intIdy + 1
            .AddItem(t(441), intIdy)
            .ItemData(intIdy) = 226

            intIdy = intIdy + 1
            .AddItem(t(444), intIdy)
            .ItemData(intIdy) = 229

            intIdy = intIdy + 1
            .AddItem(t(445), intIdy)
            .ItemData(intIdy) = 230

            intIdy = intIdy + 1
            .AddItem(t(446), intIdy)
            .ItemData(intIdy) = 231

            intIdy = intIdy + 1
            .AddItem(t(447), intIdy)
            .ItemData(intIdy) = 232

            intIdy = intIdy + 1
            .AddItem(t(448), intIdy)
            .ItemData(intIdy) = 233

            intIdy = intIdy + 1
            .AddItem(t(449), intIdy)
            .ItemData(intIdy) = 234

            intIdy = intIdy + 1
            .AddItem(t(450), intIdy)
            .ItemData(intIdy) = 235

            intIdy = intIdy + 1
            .AddItem(t(451), intIdy)
            .ItemData(intIdy) = 236

            intIdy = intIdy + 1
            .AddItem(t(452), intIdy)
            .ItemData(intIdy) = 237

            intIdy = intIdy + 1
            .AddItem(t(453), intIdy)
            .ItemData(intIdy) = 238

        End With
        ' Copies each entry to the same index in the other three combos with the same code.
        For intIdx = 0 To cbEvent1.ListCount - 1
            cbEvent2.AddItem(cbEvent1.List(intIdx), intIdx)
            cbEvent2.ItemData(intIdx) = cbEvent1.ItemData(intIdx)
            cbEvent3.AddItem(cbEvent1.List(intIdx), intIdx)
            cbEvent3.ItemData(intIdx) = cbEvent1.ItemData(intIdx)
            cbEvent4.AddItem(cbEvent1.List(intIdx), intIdx)
            cbEvent4.ItemData(intIdx) = cbEvent1.ItemData(intIdx)
        Next
        ' Selecting entry 0 in each combo raises its SelectedIndexChanged handler, which sets the
        ' matching time to 0 and disables it unless the time box is read-only.
        cbEvent1.ListIndex = 0
        cbEvent2.ListIndex = 0
        cbEvent3.ListIndex = 0
        cbEvent4.ListIndex = 0

    End Sub

    ''' <summary>
    ''' FrmBusy stays True for the whole load so the form cannot be closed while the dialog or file
    ''' is in use.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click
        FrmBusy = True

        LoadIOConfig()

        FrmBusy = False
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        FrmBusy = True

        ' Saving needs a non-blank description, which also becomes the proposed file name.
        If Not CheckIOConfig() Then GoTo Sicher_IOConfig_End

        SaveIOConfig()
        '
Sicher_IOConfig_End:
        FrmBusy = False
    End Sub

    ''' <summary>
    ''' Reading needs no description check, since ReadIOConfig replaces the description.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        FrmBusy = True

        MousePointer = mpHourGlass
        Pause(50)
        WriteOrReadConfig(False)
        MousePointer = mpDefault

        FrmBusy = False
    End Sub

    ''' <summary>
    ''' Unlike reading, writing first requires a non-blank description, although only the packed
    ''' controls are sent to the device.
    ''' </summary>
    Private Sub cmdWrite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrite.Click
        FrmBusy = True
        '
        If Not CheckIOConfig() Then GoTo Send_IO_End
        '
        MousePointer = mpHourGlass
        Pause(50)
        WriteOrReadConfig(True)
        MousePointer = mpDefault
        '
Send_IO_End:
        FrmBusy = False
    End Sub

    ''' <summary>
    ''' bRes stays False when the check fails, so the form only closes after AssignIOConfig returns
    ''' True; FrmBusy is cleared before Close, otherwise FormClosing would cancel it.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim bRes As Boolean

        FrmBusy = True
        '
        If Not CheckIOConfig() Then GoTo Send_IO_OK_End
        '
        MousePointer = mpHourGlass
        Pause(50)
        bRes = AssignIOConfig()
        MousePointer = mpDefault
        '
Send_IO_OK_End:
        FrmBusy = False
        If bRes Then Me.Close()

    End Sub
    ''' <summary>
    ''' FormClosing refuses this close while FrmBusy is True.
    ''' </summary>
    Private Sub cmdEsc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEsc.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once after the form first appears: hourglass and a short pause, then QueryIOConfig,
    ''' then focus moves to the cancel button.
    ''' </summary>
    Private Sub rfioconfigF_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        FrmBusy = True
        MousePointer = mpHourGlass
        Pause(100)
        QueryIOConfig()
        '
        xSetFocus(cmdEsc)
        MousePointer = mpDefault

        FrmBusy = False
    End Sub

    ''' <summary>
    ''' Builds all list entries, codes and captions before the form is shown. Order matters:
    ''' cbEingang1 gets its ItemData only inside the copy loop for cbEingang2, and msDevName chosen
    ''' for the output combo is reused for the read button caption.
    ''' </summary>
    Private Sub rfioconfigF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim msDevName As String
        Dim mnInd As Integer
        Dim msTemp As String

        ' Only type 34 changes the device name that the output combo and read button show.
        IsGuardian = (devicesF.GetCurrentDeviceTyp = 34)

        Me.Text = t(529) & " SOLTEDOR RF NetManager"

        Call CenterToParent()

        ' FRAME
        frmX.Text = ""
        frm1.Text = TTText(t(47) & " 1, 2") 'E1/2
        frm2.Text = TTText(t(46)) 'AUSGANG
        frm3.Text = TTText(Format2(t(554) & " / " & t(526), t(170) & "."))

        ' Label
        lblDesc.Text = t(53) & " :"

        ' E1-Label
        lblEingang1.Text = using1I(t(520), 1)
        ' E1 combo
        With cbEingang1
            .AddItem(t(521), 0)
            .AddItem(t(542), 1)
            .AddItem(t(543), 2)
            .AddItem(t(544), 3)
            .AddItem(t(545), 4)
            .AddItem(t(546), 5)
            .AddItem(t(547), 6)
            .AddItem(t(548), 7)
            .AddItem(t(549), 8)
            .AddItem(t(550), 9)
            .AddItem(t(551), 10)
            .AddItem(t(552), 11)
            .AddItem(t(553), 12)
            ' Thirteen entries, indices 0 to 12; ShowIOConfig accepts exactly this range for the
            ' low six bits.
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With
        ' Merke Labeltext
        chkE1Text = using1I(t(523), 2)
        chkEingang1.Text = chkE1Text
        'S1-label
        lblSpecE1.Text = using1I(t(524), 1) & " :"
        ' S1 combo
        With cbSpecE1
            ' The codes 0, 1, 128 and 129 are what byte 1 or byte 3 of the config holds for these
            ' four entries.
            .AddItem(t(530), 0)
            .ItemData(0) = 0
            .AddItem(t(531), 1)
            .ItemData(1) = 1
            .AddItem(t(532), 2)
            .ItemData(2) = 128
            .AddItem(t(533), 3)
            .ItemData(3) = 129
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With

        ' E2-label
        lblEingang2.Text = using1I(t(520), 2)
        ' E2 combo
        With cbEingang2
            ' Copy from Eingang1
            For mnInd = 0 To 12
                ' Both input combos get ItemData equal to the index here; this loop is the only
                ' place cbEingang1 gets the ItemData that BuildIOConfig16x2 reads.
                .AddItem(cbEingang1.List(mnInd), mnInd)
                .ItemData(mnInd) = mnInd
                cbEingang1.ItemData(mnInd) = mnInd
            Next mnInd
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With
        ' Merke Labeltext
        chkE2Text = using1I(t(523), 1)
        chkEingang2.Text = chkE2Text
        ' S2-label
        lblSpecE2.Text = using1I(t(524), 2) & " :"
        ' S2 combo
        With cbSpecE2
            ' Copy from Spezial S1
            For mnInd = 0 To 3
                ' Same four texts and codes as the S1 combo.
                .AddItem(cbSpecE1.List(mnInd), mnInd)
                .ItemData(mnInd) = cbSpecE1.ItemData(mnInd)
            Next mnInd
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With
        ' Ausgang-Label
        lblAusgang.Text = t(528)
        ' Ausgang combo
        With cbAusgang
            .AddItem(t(522), 0)
            If IsGuardian Then
                msDevName = "SOLTEDOR Guardian"
            Else
                msDevName = "SOLTEDOR Protector"
            End If
            .AddItem(using1S(t(555), msDevName), 1)
            .AddItem(using1S(t(556), msDevName), 2)
            .AddItem(using1S(t(557), msDevName), 3)
            .AddItem(using1S(t(558), msDevName), 4)
            .AddItem(t(559), 5)
            .AddItem(t(560), 6)
            ' Output ItemData equals the list index, matching how ShowIOConfig sets the index
            ' directly from byte 4.
            For mnInd = 0 To 6
                .ItemData(mnInd) = mnInd
            Next mnInd
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With
        ' S-Ausgang combo
        With cbSpecA
            .AddItem(t(534), 0)
            .AddItem(t(535), 1)
            ' Codes 0 and 128 are the only values ShowIOConfig accepts for byte 5.
            .ItemData(0) = 0
            .ItemData(1) = 128
            .MaxDropDownItems = .ListCount
            .ListIndex = 0
        End With
        ' A-Zeit
        lblZeitA.Text = Format2(t(526), t(170) & ".") & " :"
        ' B-Zeit
        lblZeitB.Text = Format2(t(527), t(170) & ".") & " :"
        ' init Zeiten
        txtZeitA.Text = "0"
        txtZeitB.Text = "0"
        ' S-Ausgang-Label
        lblSpecA.Text = t(525) & " :"
        ' fill event combos
        FillEventCb()
        'Init event times
        txtEventTime1.Text = "0"
        ' The times start at 0; their TextChanged handlers copy these zeros into the Tags as the
        ' first remembered values.
        txtEventTime2.Text = "0"
        txtEventTime3.Text = "0"
        txtEventTime4.Text = "0"

        ' Tooltip
        msTemp = TTText(t(561))
        ' One shared tooltip text goes on the A time and the four event times; the B time gets
        ' none.
        With ToolTip1
            .SetToolTip(txtZeitA, msTemp)
            .SetToolTip(txtEventTime1, msTemp)
            .SetToolTip(txtEventTime2, msTemp)
            .SetToolTip(txtEventTime3, msTemp)
            .SetToolTip(txtEventTime4, msTemp)
        End With
        ' cmdLoad
        cmdLoad.Text = t(536)
        ' cmdSave
        cmdSave.Text = t(537)
        ' cmdRead
        cmdRead.Text = using1S(t(538), msDevName)
        ' cmdWrite
        cmdWrite.Text = t(539)
        ' CMD-Ok
        cmdOk.Text = "&" & t(541)
        ' CMD-Esc
        cmdEsc.Text = t(540)


        '
        ' check priviledges
        '
        RFNM_IOConfig = ELS4PDA_SERVICE
        ' ELS4PDA_SERVICE decides whether the editing frame and the save, read and OK buttons are
        ' usable; cmdLoad and cmdWrite are left as they are.
        frmX.Enabled = RFNM_IOConfig
        cmdSave.Enabled = RFNM_IOConfig
        cmdRead.Enabled = RFNM_IOConfig
        cmdOk.Enabled = RFNM_IOConfig
        ' not ready yet: hide assign button
        cmdOk.Visible = False
    End Sub

    ''' <summary>
    ''' Cancels any close, with a beep, while a button action is running.
    ''' </summary>
    Private Sub rfioconfigF_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FrmBusy Then
            beepZ()
            eventArgs.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Enables the B time only when input 1 or input 2 is at list index 8, 9, 10 or 11; otherwise
    ''' the box shows 0 and is disabled. Callers run with TagDisabled True, so the Tag keeps the
    ''' user's last value and it comes back when such an index is chosen again. Example: B set to
    ''' 30, input 1 moved to index 2 shows 0, moved to index 9 shows 30 again.
    ''' </summary>
    Private Sub CheckTuerOffenOk()
        Dim blE1, blE2 As Boolean
        Dim mnZeit As Integer

        blE1 = False
        blE2 = False

        Select Case cbEingang1.ListIndex
            Case 8
                blE1 = True
            Case 9
                blE1 = True
            Case 10
                blE1 = True
            Case 11
                blE1 = True
        End Select

        Select Case cbEingang2.ListIndex
            Case 8
                blE2 = True
            Case 9
                blE2 = True
            Case 10
                blE2 = True
            Case 11
                blE2 = True
        End Select

        With txtZeitB
            If Not (blE1 Or blE2) Then
                .Text = "0"
                .Enabled = False
            Else
                mnZeit = valI(.Tag)
                .Text = CStr(mnZeit)
                .Enabled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Turns a Checked-to-Unchecked click into Indeterminate. CheckedChanged has already set
    ''' CheckedE1Before from the old Tag, so this test sees the state before the click; the new
    ''' Indeterminate state raises CheckedChanged again, which stores Tag 2.
    ''' </summary>
    Private Sub chkEingang1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEingang1.Click
        With chkEingang1
            If .CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If CheckedE1Before Then
                    .CheckState = System.Windows.Forms.CheckState.Indeterminate
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Tag codes the state as 0 unchecked, 1 checked and 2 indeterminate, and the caption gets a
    ''' matching suffix; cbEingang1's handler reads this code to restore the box. The old Tag is
    ''' read into CheckedE1Before before it is replaced.
    ''' </summary>
    Private Sub chkEingang1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEingang1.CheckedChanged
        If TagDisabled Then Exit Sub
        With chkEingang1
            CheckedE1Before = (CStr(.Tag) = "1")
            If .CheckState = System.Windows.Forms.CheckState.Indeterminate Then
                'Zustand: N.N.
                .Text = chkE1Text & " [--]"
                .Tag = "2"
            ElseIf .Checked Then
                'Zustand: Checked
                .Text = chkE1Text & " [+]"
                .Tag = "1"
            Else
                'Zustand: UNchecked
                .Text = chkE1Text
                .Tag = "0"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Index 0 empties and disables the check box and S1 combo; any other index re-enables them and
    ''' restores both from their Tags. TagDisabled keeps the clearing from overwriting those Tags,
    ''' so a choice survives a trip through index 0: a box left Checked (Tag 1) is cleared at index
    ''' 0 and shown Checked again when another input is chosen.
    ''' </summary>
    Private Sub cbEingang1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEingang1.SelectedIndexChanged
        Dim chkState, mnSubState As Integer

        TagDisabled = True
        With chkEingang1

            If cbEingang1.ListIndex = 0 Then
                .Text = chkE1Text
                .Checked = False
                .Enabled = False
                cbSpecE1.ListIndex = 0
                cbSpecE1.Enabled = False
                cbEingang1.ForeColor = SystemColors.WindowText
            Else
                ' only meaningful options may be shown
                chkState = valI(.Tag)
                mnSubState = valI(cbSpecE1.Tag)
                Select Case chkState
                    Case 1
                        .Text = chkE1Text & " [+]"
                        .CheckState = System.Windows.Forms.CheckState.Checked
                    Case 2
                        .Text = chkE1Text & " [--]"
                        .CheckState = System.Windows.Forms.CheckState.Indeterminate
                    Case Else
                        .Text = chkE1Text
                        .CheckState = System.Windows.Forms.CheckState.Unchecked
                End Select
                .Enabled = True
                cbSpecE1.ListIndex = mnSubState
                cbSpecE1.Enabled = True
                ' The combo's text colour marks an active input: blue when used, the default
                ' colour at index 0.
                cbEingang1.ForeColor = Color.Blue
            End If
        End With
        CheckTuerOffenOk()
        TagDisabled = False

    End Sub

    ''' <summary>
    ''' Remembers the user's S1 choice in Tag; skipped while another handler is setting the combo.
    ''' </summary>
    Private Sub cbSpecE1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpecE1.SelectedIndexChanged
        If TagDisabled Then Exit Sub
        With cbSpecE1
            .Tag = CStr(.ListIndex)
        End With
    End Sub

    ''' <summary>
    ''' Same tri-state rule as for input 1, driven by CheckedE2Before.
    ''' </summary>
    Private Sub chkEingang2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEingang2.Click
        With chkEingang2
            If .CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If CheckedE2Before Then
                    .CheckState = System.Windows.Forms.CheckState.Indeterminate
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same Tag coding and caption suffixes as for input 1.
    ''' </summary>
    Private Sub chkEingang2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEingang2.CheckedChanged
        If TagDisabled Then Exit Sub
        With chkEingang2
            CheckedE2Before = (CStr(.Tag) = "1")
            If .CheckState = System.Windows.Forms.CheckState.Indeterminate Then
                'Zustand: N.N.
                .Text = chkE2Text & " [--]"
                .Tag = "2"
            ElseIf .Checked Then
                'Zustand: Checked
                .Text = chkE2Text & " [+]"
                .Tag = "1"
            Else
                'Zustand: UNchecked
                .Text = chkE2Text
                .Tag = "0"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirror of the input 1 handler for input 2 and its S2 combo, ending with the same B-time
    ''' check.
    ''' </summary>
    Private Sub cbEingang2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEingang2.SelectedIndexChanged
        Dim chkState, mnSubState As Integer


        TagDisabled = True
        With chkEingang2
            If cbEingang2.ListIndex = 0 Then
                .Text = chkE2Text
                .Checked = False
                .Enabled = False
                cbSpecE2.ListIndex = 0
                cbSpecE2.Enabled = False
                cbEingang2.ForeColor = SystemColors.WindowText
            Else
                chkState = valI(.Tag)
                mnSubState = valI(cbSpecE2.Tag)
                Select Case chkState
                    Case 1
                        .Text = chkE2Text & " [+]"
                        .CheckState = System.Windows.Forms.CheckState.Checked

                    Case 2
                        .Text = chkE2Text & " [--]"
                        .CheckState = System.Windows.Forms.CheckState.Indeterminate

                    Case Else
                        .Text = chkE2Text
                        .CheckState = System.Windows.Forms.CheckState.Unchecked
                End Select
                .Enabled = True
                cbSpecE2.ListIndex = mnSubState
                cbSpecE2.Enabled = True
                cbEingang2.ForeColor = Color.Blue
            End If
        End With
        CheckTuerOffenOk()
        TagDisabled = False
    End Sub

    ''' <summary>
    ''' Remembers the user's S2 choice in Tag; skipped while another handler is setting the combo.
    ''' </summary>
    Private Sub cbSpecE2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpecE2.SelectedIndexChanged
        If TagDisabled Then Exit Sub
        With cbSpecE2
            .Tag = CStr(.ListIndex)
        End With
    End Sub

    ''' <summary>
    ''' Index 0 clears and disables the special output combo and A time; other indices restore both
    ''' from their Tags. Indices 0, 5 and 6 then force the A time and all four event times to 255
    ''' and make them read-only; other indices clear read-only and re-run the event handlers, which
    ''' bring back the remembered times. Example: with an event chosen in cbEvent1 and its time set
    ''' to 20, output 5 shows 255 and output 2 shows 20 again, since the Tag was not touched.
    ''' </summary>
    Private Sub cbAusgang_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAusgang.SelectedIndexChanged

        TagDisabled = True
        Dim mnSubState As Integer
        Dim mnTimeOut As Integer

        If cbAusgang.ListIndex = 0 Then
            cbSpecA.ListIndex = 0
            txtZeitA.Text = "0"
            cbSpecA.Enabled = False
            txtZeitA.Enabled = False
            cbAusgang.ForeColor = SystemColors.WindowText
        Else
            mnSubState = valI(CStr(cbSpecA.Tag))
            mnTimeOut = valI(CStr(txtZeitA.Tag))
            cbSpecA.ListIndex = mnSubState
            txtZeitA.Text = CStr(mnTimeOut)
            cbSpecA.Enabled = True
            txtZeitA.Enabled = True
            cbAusgang.ForeColor = Color.Brown
        End If
        Select Case cbAusgang.ListIndex
            Case 0, 5, 6 'N.C., HB-Ausgang, RN-Ausgang
                txtZeitA.Text = CStr(&HFF)
                txtZeitA.Enabled = False
                txtZeitA.ReadOnly = True

                txtEventTime1.Text = CStr(&HFF)
                txtEventTime2.Text = CStr(&HFF)
                txtEventTime3.Text = CStr(&HFF)
                txtEventTime4.Text = CStr(&HFF)

                txtEventTime1.Enabled = False
                txtEventTime2.Enabled = False
                txtEventTime3.Enabled = False
                txtEventTime4.Enabled = False
                txtEventTime1.ReadOnly = True
                txtEventTime2.ReadOnly = True
                txtEventTime3.ReadOnly = True
                txtEventTime4.ReadOnly = True

            Case Else
                txtZeitA.ReadOnly = False
                txtEventTime1.ReadOnly = False
                txtEventTime2.ReadOnly = False
                txtEventTime3.ReadOnly = False
                txtEventTime4.ReadOnly = False

                cbEvent1_SelectedIndexChanged(Me, New System.EventArgs())
                cbEvent2_SelectedIndexChanged(Me, New System.EventArgs())
                cbEvent3_SelectedIndexChanged(Me, New System.EventArgs())
                cbEvent4_SelectedIndexChanged(Me, New System.EventArgs())

        End Select

        TagDisabled = False

    End Sub

    ''' <summary>
    ''' Remembers the special output choice so it can be restored when the output leaves index 0.
    ''' </summary>
    Private Sub cbSpecA_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSpecA.SelectedIndexChanged
        If TagDisabled Then Exit Sub
        With cbSpecA
            .Tag = CStr(.ListIndex)
        End With
    End Sub

    ''' <summary>
    ''' Keeps the A time as a number in Tag for cbAusgang's handler to restore; typing 12 stores
    ''' "12".
    ''' </summary>
    Private Sub txtZeitA_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZeitA.TextChanged
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer

        With txtZeitA
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

    ''' <summary>
    ''' Keeps the B time as a number in Tag for CheckTuerOffenOk to restore.
    ''' </summary>
    Private Sub txtZeitB_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZeitB.TextChanged
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer
        With txtZeitB
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

    ''' <summary>
    ''' Entry 0 (code 255) means no event: the time shows 0 and is disabled; any other entry
    ''' restores the time from its Tag and enables it. A read-only box, set while the output is at
    ''' 0, 5 or 6, keeps its 255 and only the colour changes.
    ''' </summary>
    Private Sub cbEvent1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEvent1.SelectedIndexChanged
        Dim lngZeit As Integer
        Dim ro As Boolean

        TagDisabled = True
        With txtEventTime1
            ro = .ReadOnly
            If cbEvent1.ListIndex = 0 Then
                If Not ro Then
                    .Text = "0"
                    .Enabled = False
                End If
                cbEvent1.ForeColor = SystemColors.WindowText
            Else
                If Not ro Then
                    lngZeit = valI(.Tag)
                    .Text = CStr(lngZeit)
                    .Enabled = True
                End If
                cbEvent1.ForeColor = Color.Brown
            End If
        End With
        TagDisabled = False
    End Sub

    ''' <summary>
    ''' Same rule for event 2 and its time box.
    ''' </summary>
    Private Sub cbEvent2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEvent2.SelectedIndexChanged
        Dim lngZeit As Integer
        Dim ro As Boolean

        TagDisabled = True

        With txtEventTime2
            ro = .ReadOnly
            If cbEvent2.ListIndex = 0 Then
                If Not ro Then
                    .Text = "0"
                    .Enabled = False
                End If
                cbEvent2.ForeColor = SystemColors.WindowText
            Else
                If Not ro Then
                    lngZeit = valI(.Tag)
                    .Text = CStr(lngZeit)
                    .Enabled = True
                End If
                cbEvent2.ForeColor = Color.Brown
            End If
        End With

        TagDisabled = False
    End Sub

    ''' <summary>
    ''' Same rule for event 3 and its time box.
    ''' </summary>
    Private Sub cbEvent3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEvent3.SelectedIndexChanged
        Dim lngZeit As Integer
        Dim ro As Boolean

        TagDisabled = True

        With txtEventTime3
            ro = .ReadOnly
            If cbEvent3.ListIndex = 0 Then
                If Not ro Then
                    .Text = "0"
                    .Enabled = False
                End If
                cbEvent3.ForeColor = SystemColors.WindowText
            Else
                If Not ro Then
                    lngZeit = valI(.Tag)
                    .Text = CStr(lngZeit)
                    .Enabled = True
                End If
                cbEvent3.ForeColor = Color.Brown
            End If
        End With

        TagDisabled = False
    End Sub

    ''' <summary>
    ''' Same rule for event 4 and its time box.
    ''' </summary>
    Private Sub cbEvent4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbEvent4.SelectedIndexChanged
        Dim ro As Boolean
        Dim lngZeit As Integer

        TagDisabled = True
        With txtEventTime4
            ro = .ReadOnly
            If cbEvent4.ListIndex = 0 Then
                If Not ro Then
                    .Text = "0"
                    .Enabled = False
                End If
                cbEvent4.ForeColor = SystemColors.WindowText
            Else
                If Not ro Then
                    lngZeit = valI(.Tag)
                    .Text = CStr(lngZeit)
                    .Enabled = True
                End If
                cbEvent4.ForeColor = Color.Brown
            End If
        End With
        TagDisabled = False
    End Sub

    'EventTimes

    Private Sub txtEventTime1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEventTime1.TextChanged
        ' Stores the event 1 time as a number in Tag for the cbEvent1 handler to restore; ignored
        ' while handlers force the text.
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer

        With txtEventTime1
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

    ''' <summary>
    ''' Same as for event 1, feeding the cbEvent2 handler.
    ''' </summary>
    Private Sub txtEventTime2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEventTime2.TextChanged
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer

        With txtEventTime2
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

    ''' <summary>
    ''' Same as for event 1, feeding the cbEvent3 handler.
    ''' </summary>
    Private Sub txtEventTime3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEventTime3.TextChanged
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer

        With txtEventTime3
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

    ''' <summary>
    ''' Same as for event 1, feeding the cbEvent4 handler.
    ''' </summary>
    Private Sub txtEventTime4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEventTime4.TextChanged
        If TagDisabled Then Exit Sub
        Dim mnZeit As Integer

        With txtEventTime4
            mnZeit = valI(.Text)
            .Tag = CStr(mnZeit)
        End With
    End Sub

End Class
