' Reads a service report from a DOM device over an infrared link and shows it line by line in
' lstService. Along the way it can dump the whole device EEPROM, reset battery data and plot the
' load-voltage history in picBattery, then writes the list plus the raw history to a text file in
' the working directory. btnServiceReport_Click opens communication and calls seek_Device, which
' fills the two CURRENT_DEVICE fields, and the device type then selects GO_FOR_GUARDIAN or
' GO_FOR_PROTECTOR. Both readers gather ring buffers, pointers and overflow flags in local
' variables and hand them to DisplayAndSave_ServiceData as their last step. The MousePointer
' property doubles as a busy flag: while it is not mpDefault the form refuses to close, so every
' exit of a long operation must set it back. Wording follows LG_GR, and ELS_MOBILE.ELS4PDA_SERVICE
' switches between the full report and a reduced one.
Imports galrarel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class serviceF

    ''' <summary>
    ''' Filled by seek_Device in btnServiceReport_Click and read afterwards by the report routines.
    ''' It supplies the device line of the list and both file names (EEPROM dump and text report),
    ''' where it is printed as eight hex digits.
    ''' </summary>
    Dim CURRENT_DEVICE_NUMBER As Int32                      'current ELS device
    ''' <summary>
    ''' Type code, also filled by seek_Device. Its value chooses the report routine in
    ''' btnServiceReport_Click and the type line in the list, and it is printed as two hex digits in
    ''' the device line and both file names.
    ''' </summary>
    Dim CURRENT_DEVICE_TYPE As Byte                         'current DOM type

    ''' <summary>
    ''' Backing store of the MousePointer property. FormClosing compares it with mpDefault to decide
    ''' whether the form may close, so it also acts as the busy indicator.
    ''' </summary>
    Private FrmMousePtr As Int32
    ''' <summary>
    ''' Set by the Shown handler and cleared by btnBack_Click, so FormClosing runs the back-button
    ''' cleanup at most once per showing.
    ''' </summary>
    Private FormShown As Boolean
    ''' <summary>
    ''' Guards LoadForm against a second run, since LoadForm is public and also called from the Load
    ''' handler. It is cleared again when the form is disposed.
    ''' </summary>
    Private FormLoaded As Boolean

    ''' <summary>
    ''' Maps the three known pointer codes onto WinForms cursors and copies the result to every
    ''' direct child control, so the wait cursor shows over the whole form and not only its
    ''' background. Any other code raises run-time error 5. The getter returns the stored code,
    ''' which FormClosing and the report routines treat as the busy state.
    ''' </summary>
    Private Property MousePointer() As Int32
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Int32)
            ' The code is stored before it is checked, so an unknown value is already in
            ' FrmMousePtr when Err.Raise(5) is reached.
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = Cursors.Default
                Case mpHourGlass
                    Me.Cursor = Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = Cursors.AppStarting
                Case Else
                    Err.Raise(5)
            End Select
            ' Exceptions from the per-control loop are swallowed so a failing child cannot stop
            ' the cursor change. Only Me.Controls is walked, so controls nested inside containers
            ' keep their own cursor.
            Try
                For Each C As Control In Me.Controls()
                    C.Cursor = Me.Cursor
                Next C  'c
            Catch
            End Try
            Pause(20)
        End Set
    End Property

    ''' <summary>
    ''' Clears the list and the battery picture, drops FormShown so a following FormClosing does not
    ''' call this handler again, and sets DialogResult to Cancel, which also closes the form when it
    ''' was shown modally.
    ''' </summary>
    Private Sub btnBack_Click(Sender As Object, e As EventArgs) _
                              Handles btnBack.Click
        ' --------------------------------------------------------
        ' [back] button clicked
        ' --------------------------------------------------------
        lstService.Items.Clear()
        picBattery.Image = Nothing
        FormShown = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Runs one complete service report. It refuses in demo mode, opens communication, locates the
    ''' device, dispatches by type and restores the cursor. The two early failure exits close the IR
    ''' port with domComDll_closeIr and return directly. Only the paths that reach MOne call
    ''' cleanup_Communication.
    ''' </summary>
    Private Sub btnServiceReport_Click(sender As Object, e As EventArgs) _
                              Handles btnServiceReport.Click
        ' --------------------------------------------------------
        ' [btnServiceReport] button clicked
        ' --------------------------------------------------------
        Dim Msg As String
        ' In demo mode nothing is sent to a device and the cursor is never changed, so the form
        ' stays closable.
        If ELS_MOBILE.DEMO_MODE Then
            If LG_GR Then
                Msg = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                Msg = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(Msg, MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' From here the wait cursor also blocks closing the form, until MousePointer is reset at
        ' MOne or on one of the early exits.
        MousePointer = mpHourGlass

        PDA_log("DEV: user wants to add a device [0035]")

        ' prepare_Communication2 gets the configured port, False and 5. A False result aborts
        ' before any device search and shows the message without running cleanup_Communication.
        If prepare_Communication2(ELS_MOBILE.ActisysComPort, False, 5) = False Then
            MsgBox1(t(586), MsgBoxStyle.Exclamation, "")
            domComDll_closeIr()
            MousePointer = mpDefault
            Exit Sub
        End If

        ' seek_Device receives both CURRENT_DEVICE fields and must leave valid values in them on
        ' success. Everything after this uses those values, including the list header and both
        ' file names.
        If seek_Device(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, True) = False Then ' Set valid CURRENT_DEVICE_...
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")                  ' Sie sind nicht berechtigt...
            domComDll_closeIr()
            MousePointer = mpDefault
            Exit Sub
        End If

        ' Only the Guardian and Protector families have report routines. Terminal, DSE terminal,
        ' transponder reader and start button types only get a message. An unlisted type is
        ' reported with its code as two hex digits.
        Select Case CURRENT_DEVICE_TYPE

            Case ELS_DEVICETYPES.DOM_Terminal '21
                If LG_GR Then
                    Msg = "Keine Service-Funktionen für dieses DOM Gerät vorhanden."
                Else
                    Msg = "No service functions for this DOM device available."
                End If
                MsgBox1(Msg, MsgBoxStyle.Exclamation, "")                ' der Typ unbekannt
                GoTo MOne

            Case ELS_DEVICETYPES.DOM_Guardian, ELS_DEVICETYPES.DOM_Guardian_Funk
                ' GO_FOR_GUARDIAN sets and resets the wait cursor itself; MOne below sets
                ' mpDefault once more before cleaning up.
                GO_FOR_GUARDIAN()

            Case ELS_DEVICETYPES.DOM_DSETerminal,
                            ELS_DEVICETYPES.DOM_Transponder_Reader,
                            ELS_DEVICETYPES.DOM_Start_Button
                If LG_GR Then
                    Msg = "Keine Service-Funktionen für dieses DOM Gerät vorhanden."
                Else
                    Msg = "No service functions for this DOM device available."
                End If
                MsgBox1(Msg, MsgBoxStyle.Exclamation, "")                ' der Typ unbekannt
                GoTo MOne

            Case ELS_DEVICETYPES.DOM_Protector,
                 ELS_DEVICETYPES.DOM_Protector_BASIC,
                 ELS_DEVICETYPES.DOM_Protector_BASICplus,
                 ELS_DEVICETYPES.DOM_Protector_Funk,
                 ELS_DEVICETYPES.DOM_Protector_BS,
                 ELS_DEVICETYPES.DOM_Protector_BS_Funk

                ' All six Protector variants share one routine, which prints the exact variant at
                ' the top of the list.
                GO_FOR_PROTECTOR()

            Case Else
                If LG_GR Then
                    MsgBox1("<Unbekannter Gerätetyp: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">", MsgBoxStyle.Exclamation, "")
                Else
                    MsgBox1("<Unknown device type: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">", MsgBoxStyle.Exclamation, "")
                End If
                GoTo MOne
        End Select

' Common exit of every dispatch branch. Communication is cleaned up here whether or not the report
' routine finished.
MOne:
        MousePointer = mpDefault
        cleanup_Communication()

    End Sub
    ''' <summary>
    ''' Authenticates the handheld with PROTECTOR_PDAauthorize. It resets and reopens the IR port,
    ''' powers the status display, tries PROTECTOR_Connect up to twice, then calls the
    ''' authorization. Unlike the report button it calls neither seek_Device nor
    ''' cleanup_Communication. Every exit after the demo check passes MExit, which closes the IR
    ''' port and restores the cursor.
    ''' </summary>
    Private Sub btnServiceAuth_Click(sender As Object, e As EventArgs) _
                              Handles btnServiceAuth.Click
        ' --------------------------------------------------------
        ' [btnServiceAuth] button clicked
        ' --------------------------------------------------------
        Dim Msg As String, Y As String
        If ELS_MOBILE.DEMO_MODE Then
            If LG_GR Then
                Msg = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                Msg = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(Msg, MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        MousePointer = mpHourGlass

        ' --------------------------------
        ' Authentisieren anfangen
        ' --------------------------------
        PDA_suspendPCclient()
        ' Closing first means the following open always starts from a closed port, even if an
        ' earlier operation left it open.
        domComDll_closeIr()
        domComDll_openIr(ELS_MOBILE.ActisysComPort)
        ' If the port did not open, both log lines are written and control jumps to MExit without
        ' touching statusF, whose PowerOn has not been called yet.
        If domComDll_isIrPortOpen() = False Then
            Y = "AUTH: [!]Infrared port not open! [0095]"
            PDA_log(Y)
            Y = "AUTH: [!]READ-IN aborted! [0096]"
            PDA_log(Y)
            MsgBox1(t(71), MsgBoxStyle.Critical, "")                       ' Fehler bei der Kommunikation
            GoTo MExit
        End If
        ' The status display is switched on only after the port is known to be open. From here
        ' every exit powers it off again.
        statusF.PowerOn()
        statusF.AddMsg(t(105))                                       ' start communication
        statusF.AddMsg(t(73))                                        ' initialize
        Pause(50)
        ' One retry: the connection is attempted a second time before giving up. Only a second
        ' failure powers off the status display and aborts.
        If PROTECTOR_Connect() = False Then

            If PROTECTOR_Connect() = False Then
                statusF.PowerOff()
                MsgBox1(t(477), MsgBoxStyle.Exclamation, "")                  ' Problem during communication
                GoTo MExit
            End If
        End If

        statusF.AddMsg("")
        statusF.AddMsg("Authentication ...")

        Pause(50)
        ' Any result above zero counts as success. Zero or below shows the communication-problem
        ' message instead. The status display is powered off in both branches before the message
        ' box appears.
        If PROTECTOR_PDAauthorize() > 0 Then
            statusF.PowerOff()
            MsgBox1(t(478), MsgBoxStyle.OkOnly, "")
        Else
            statusF.PowerOff()
            MsgBox1(t(477), MsgBoxStyle.Exclamation, "")                  ' Problem during communication
        End If

MExit:
        domComDll_closeIr()
        MousePointer = mpDefault

    End Sub
    
    ''' <summary>
    ''' Records that the form was actually shown, which makes FormClosing route through
    ''' btnBack_Click. The early exit keeps a repeated Shown event from doing anything further.
    ''' </summary>
    Private Sub serviceF_Shown(Sender As Object, e As EventArgs) _
            Handles Me.Shown
        ' --------------------------------------------------------
        ' On Form shown
        ' --------------------------------------------------------
        If FormShown Then Exit Sub
        FormShown = True

    End Sub
    ''' <summary>
    ''' Sets captions by language and aligns the three reference labels with the blue lines that
    ''' DisplayAndSave_ServiceData draws at calcY(175), calcY(181) and calcY(200). It also fills
    ''' picBattery with a blank light-yellow bitmap. The picture and its labels are visible only in
    ''' the extended service mode.
    ''' </summary>
    Public Sub LoadForm()
        ' --------------------------------------------------------
        ' On Form load
        ' --------------------------------------------------------
        If FormLoaded Then Exit Sub
        FormLoaded = True

        If LG_GR Then
            Me.Text = "ELSmobile (Service-Bericht)"
            lblTitle.Text = "DOM Service-Bericht"
        Else
            Me.Text = "ELSmobile (Service report)"
            lblTitle.Text = "DOM Service Report"
        End If

        btnBack.Text = t(18)                                            ' Zurueck
        ' Offsets use the same calcY as the graph, so each label sits on its line. For example,
        ' 175 gives 2*(56-19) = 74 pixels below the picture top, 181 gives 62 and 200 gives 24.
        lblV28.Top = picBattery.Top + calcY(175)
        lblV29.Top = picBattery.Top + calcY(181)
        lblV32.Top = picBattery.Top + calcY(200)

        ' --------------------
        ' create battery image
        ' --------------------
        Dim backBuffer As New Bitmap(picBattery.Width, picBattery.Height)
        Dim myBufferGraphicsObject As Graphics = Graphics.FromImage(backBuffer)
        myBufferGraphicsObject.Clear(Color.LightYellow)
        picBattery.Image = New Bitmap(backBuffer)
        backBuffer = Nothing
        myBufferGraphicsObject.Dispose()
        myBufferGraphicsObject = Nothing

        ' In German mode the reset caption is replaced and chkResetEE and chkDumpData are moved to
        ' follow the checkbox widths with 10-pixel gaps. English mode keeps the designer layout
        ' and only retitles the report button.
        If LG_GR Then
            chkResetBattery.Text = "Batteriedaten zurücksetzen"
            chkResetEE.Left = chkResetBattery.Left + chkResetBattery.Width + 10
            chkDumpData.Left = chkResetEE.Left + chkResetEE.Width + 10
            ToolTip1.SetToolTip(btnServiceAuth, " Gerät authentisieren... ")
            ToolTip1.SetToolTip(chkResetBattery, " Bitte nur dann zurücksetzen, wenn zuvor die Batterie gewechselt wurde.! ")
            ToolTip1.SetToolTip(chkResetEE, " Protector EE zurücksetzen... ")
        Else
            btnServiceReport.Text = "Service report"
        End If
        chkResetBattery.Visible = True
        chkResetBattery.Enabled = True
        ' The graph labels and the picture matter only for the extended report, whose graph
        ' DisplayAndSave_ServiceData draws only when ELS4PDA_SERVICE is set.
        lblV28.Visible = ELS_MOBILE.ELS4PDA_SERVICE
        lblV29.Visible = ELS_MOBILE.ELS4PDA_SERVICE
        lblV32.Visible = ELS_MOBILE.ELS4PDA_SERVICE
        picBattery.Visible = ELS_MOBILE.ELS4PDA_SERVICE

    End Sub

    ''' <summary>
    ''' Delegates to LoadForm. If LoadForm was already called from outside, the FormLoaded guard
    ''' makes this call do nothing.
    ''' </summary>
    Private Sub serviceF_Load(Sender As Object, e As EventArgs) _
                              Handles MyBase.Load
        ' --------------------------------------------------------
        ' On Form load
        ' --------------------------------------------------------
        LoadForm()

    End Sub

    ''' <summary>
    ''' Refuses to close while a long operation holds a non-default MousePointer. Otherwise it runs
    ''' the back-button cleanup if the form was shown and not yet backed out.
    ''' </summary>
    Private Sub serviceF_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
                      Handles Me.FormClosing
        ' --------------------------------------------------------
        ' On Form close
        ' --------------------------------------------------------
        If MousePointer <> mpDefault Then e.Cancel = True : Exit Sub
        ' btnBack_Click clears FormShown, so this cleanup cannot run twice for one showing.
        If FormShown Then btnBack_Click(btnBack, New System.EventArgs())

    End Sub

    Private Sub serviceF_Disposed(sender As Object, e As EventArgs) _
                               Handles Me.Disposed
        ' --------------------------------------------------------
        ' On Form unload part 2
        ' --------------------------------------------------------
        FormLoaded = False

    End Sub

    ''' <summary>
    ''' Builds the Guardian report in a fixed order: type and firmware, the optional EEPROM dump,
    ''' battery values, counters, stamps, load-voltage history, EVTX mode, parameters, database
    ''' mode, IDs and history rings, then the optional battery reset or a disconnect, and finally
    ''' DisplayAndSave_ServiceData. Each failed read shows a message and jumps to MOne, which only
    ''' restores the cursor, so an incomplete report is never saved. Without ELS4PDA_SERVICE the
    ''' extended blocks are skipped and the rings reach the save routine still zero.
    ''' </summary>
    Private Sub GO_FOR_GUARDIAN()
        ' --------------------------------------------------------
        ' Main actions for service report for GUARDIAN
        ' --------------------------------------------------------
        Dim battLevel As Byte, battCapacity As Byte, y_min As Byte
        Dim batVoltage As Byte, batM1 As Byte, batM2 As Byte
        Dim PID As Byte, D_p As Byte, BP As Byte, BSX As Byte, BPP As Byte, TZZ As Byte
        Dim couplingTime As Byte, freeDoorTZ As Byte, evtxMode As Byte, ret As Byte
        Dim overflowIND As Boolean, overflowSPG As Boolean, overflowSVE As Boolean
        Dim cyc_own As Byte, cyc_ind As Byte, sop_def As Byte
        Dim objectID As Int32, singleID As Int32, areaID As Int32, objectPWD As Int32
        Dim tbb As String, Msg As String, y1 As String, y2 As String, SVPtr As Int32
        Dim ptrInd As Int32, ptrSpg As Int32
        Dim EEdata As String, Startaddr As Int32, eeAddr As Int32, EEoffset As Int32
        Dim ELS_DBdev_number As Int32
        Dim EEarray() As Byte
        Dim m100 As Int32, m5 As Int32, o As Int32
        ' Holds 501 bytes (indices 0..500). The history reads below fill 0..499, which
        ' DisplayAndSave_ServiceData walks as a 500-entry ring.
        Dim EEarray2(500) As Byte
        ' SVAR receives 100 ring values in indices 0..99, SVE the 360-byte event block and SVARH
        ' three card records. All of them are passed unchanged to DisplayAndSave_ServiceData.
        Dim SVAR(100) As Byte, SVE As String, SVARH(3) As String

        MousePointer = mpHourGlass

        ' -1 tells DisplayAndSave_ServiceData that no service-event pointer was read. This routine
        ' never changes it, so a Guardian text file has no card or event section.
        SVPtr = -1
        SVE = Nothing
        ' The list is the report: every line added from here is later copied line by line into the
        ' text file.
        lstService.Items.Clear()
        Pause(50)
        If LG_GR Then
            Select Case CURRENT_DEVICE_TYPE
                Case ELS_DEVICETYPES.DOM_Guardian                    ' Typ: DOM guardian (Standard)
                    AddToList("Typ: DOM Guardian (Standard)")
                Case ELS_DEVICETYPES.DOM_Guardian_Funk               ' Typ: DOM guardian online (Funk)
                    AddToList("Typ: DOM Guardian online (Funk)")
                Case Else
                    AddToList("<Unbekannter Gerätetyp: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">")
            End Select
            ' Device line is the type as two hex digits, a dot, then the number as eight hex
            ' digits, e.g. 2A.000001F4.
            AddToList("Gerät: " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8))
        Else
            Select Case CURRENT_DEVICE_TYPE
                Case ELS_DEVICETYPES.DOM_Guardian                    ' Type: DOM guardian (Standard)
                    AddToList("Type: DOM Guardian (Standard)")
                Case ELS_DEVICETYPES.DOM_Guardian_Funk               ' Type: DOM guardian online (RF)
                    AddToList("Type: DOM Guardian online (RF)")
                Case Else
                    AddToList("<Unknown device type: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">")
            End Select
            AddToList("Device: " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8))
        End If

        ' The four values come back through the arguments. BP is used again below as a threshold
        ' for optional features.
        If PROTECTOR_getDeviceFirmware(PID, D_p, y_min, BP) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "[!]")
            GoTo MOne
        End If
        ' BP prints as V, its first hex digit, a dot and its last hex digit, so 0x31 (49) becomes
        ' V3.1. PID, D_p and y_min follow as two-digit hex, the last one after a literal .20.
        AddToList("Firmware-Version: V" + Mid(Hex(BP), 1, 1) + "." + Microsoft.VisualBasic.Right(Hex(BP), 1) + " - " + hex0(PID, 2) + "." + hex0(D_p, 2) + ".20" + hex0(y_min, 2))

        ' Looks up the device in the local database. Only a result below 200 is treated as found,
        ' and then the stored first byte is compared with BP.
        ELS_DBdev_number = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
        If ELS_DBdev_number < 200 Then
            ReDim EEarray(9)

            ' load EE data
            ELS_DBgetELSdevice2(ELS_DBdev_number, EEarray(0))   ' get device index

            ' Writes back only when the stored byte differs, so a matching value causes no
            ' database write.
            If EEarray(0) <> BP Then
                EEarray(0) = BP
                ELS_DBsetELSdevice2(ELS_DBdev_number, EEarray(0))

            End If
        End If

        ' Optional dump: 512 reads of 128 bytes fill the buffer. EEoffset tells each call where to
        ' store its chunk, and the progress bar follows the same offset.
        If chkDumpData.Checked Then
            ReDim EEarray(65536)

            ' --------------------------------
            ' EEPROM auslesen
            ' --------------------------------
            AddToList("EEPROM wird ausgelesen...")
            lstService.Refresh()
            pbService.Minimum = 0
            pbService.Maximum = 65536
            pbService.Value = 0
            pbService.Visible = True
            eeAddr = 0
            ' EEoffset starts at zero from its declaration and grows by 128 per pass (0, 128, ...,
            ' 65408), so the loop ends right after the chunk that brings it to 65536.
            Do While EEoffset < 65536
                If PROTECTOR_ReadEEPROMOffsetB(eeAddr, 0, 128, EEarray, EEoffset) = False Then
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "[!]")
                    GoTo MOne
                End If
                EEoffset += 128

                ' A multiple of 1024 has its low ten bits clear, so the bar is redrawn every
                ' eighth chunk rather than after each one.
                If (EEoffset And &H3FF) = 0 Then
                    ' only re-display each 1kb
                    pbService.Value = EEoffset
                    pbService.Refresh()
                End If
            Loop

            ' write array
            Try
                ' The name is WorkingDir plus type (two hex digits), a dash, number (eight hex
                ' digits) and _EEPROM.HEX, e.g. 2A-000001F4_EEPROM.HEX. File.Create replaces an
                ' earlier dump of the same device.
                Dim writer As System.IO.FileStream = System.IO.File.Create(WorkingDir & hex0(CURRENT_DEVICE_TYPE, 2) & "-" & hex0(CURRENT_DEVICE_NUMBER, 8) & "_EEPROM.HEX")
                writer.Write(EEarray, 0, 65536)
                writer.Close()
                AddToList("EEPROM gespeichert.", True)

            Catch ex As Exception
                ' A failed write only shows the error. The report goes on and the progress bar is
                ' still hidden below.
                tbb = "Error: " & CStr(Err.Number) & " - " & ex.Message
                MsgBox1(tbb, MsgBoxStyle.Exclamation, "")
            End Try

            pbService.Visible = False
        End If

        '-----------------------------
        '-Service-Bericht-------------
        '-----------------------------

        If PROTECTOR_getBattery(battLevel, battCapacity, batVoltage, batM1, batM2) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            GoTo MOne
        End If

        ' The voltage byte counts in steps of 16 mV, so a raw 200 is listed as 200*16/1000 = 3.2
        ' V.
        If LG_GR Then
            AddToList("Batterie-Kapazität: " & battCapacity & "%")

            AddToList("Batterielastspannung: " & batVoltage * 16.0F / 1000 & "V")

            AddToList("Batteriewarnstufe: " & battLevel)

        Else
            AddToList("Battery-capacity: " & battCapacity & "%")

            AddToList("Battery load voltage: " & batVoltage * 16.0F / 1000 & "V")

            AddToList("Battery warning level: " & battLevel)
        End If

        ' m1/m2 are listed only in extended mode; the reduced report has no such line.
        If ELS_MOBILE.ELS4PDA_SERVICE Then

            ' 0x7F is listed as n.v. Any other byte is read as signed two's complement: 0xFE gives
            ' 128-126 = -2, 0x80 gives -128 and 0x05 gives +5.
            If batM1 = &H7F Then
                y1 = "n.v."
            ElseIf (batM1 And 128) > 0 Then
                y1 = "-" & (128 - (batM1 And 127))
            Else
                y1 = "+" & (batM1 And 127)
            End If

            If batM2 = &H7F Then
                y2 = "n.v."
            ElseIf (batM2 And 128) > 0 Then
                y2 = "-" & (128 - (batM2 And 127))
            Else
                y2 = "+" & (batM2 And 127)
            End If
            AddToList("Batterie-Stg. m1/m2: " & y1 & "/" & y2, True)

        End If

        ' Two bytes are read and combined little-endian: low byte 0x2C and high byte 0x01 give 256
        ' + 44 = 300 days.
        EEdata = New String(dllChr(0), 1)
        eeAddr = 64864
        If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
            If LG_GR Then
                AddToList("Batteriewechsel vor: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)) & " Tagen")
            Else
                AddToList("Battery replaced before: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)) & " days")

            End If

        Else
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            GoTo MOne
        End If

        ' Extended counters. Each read is checked, and any failure aborts the whole report through
        ' MOne rather than skipping just that line.
        If ELS_MOBILE.ELS4PDA_SERVICE Then

            '-Zyklen aufsummiert--------
            EEdata = New String(dllChr(0), 2)
            eeAddr = 64887
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 4, EEdata) > 0 Then
                ' Four bytes little-endian with weights 1, 256, 65536 and 16777216 for bytes 0 to
                ' 3. For example, bytes 10, 27, 0, 0 give 10 + 27*256 = 6922.
                AddToList("Zyklen berechtigt (alle): " & CStr(16777216 * dllMIDB(EEdata, 3) + 65536 * dllMIDB(EEdata, 2) + 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64893
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen in dieser Warnstufe: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), True)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 2)
            eeAddr = 64866
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 4, EEdata) > 0 Then
                AddToList("Zyklen berechtigt (BAT): " & CStr(16777216 * dllMIDB(EEdata, 3) + 65536 * dllMIDB(EEdata, 2) + 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64870
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen unberechtigt: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64872
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen De-Passivierung: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64874
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Kartenprogrammierung: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64876
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Ereignisse über IR: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64878
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Berechtigungen über IR: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64883
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen bei DA/DZ: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If
            EEdata = New String(dllChr(0), 1)
            ' On a Guardian this counter is read whenever extended mode is on. GO_FOR_PROTECTOR
            ' also requires BP >= 32.
            eeAddr = 64968
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen DA/DZ: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

        End If ' extended output

        ' Eight bytes hold two day.month.year stamps. The year is the third byte times 100 plus
        ' the fourth, and the second stamp uses bytes 4 to 7 the same way.
        EEdata = New String(dllChr(0), 4)
        eeAddr = 64960
        If PROTECTOR_ReadEEPROM(eeAddr, 0, 8, EEdata) > 0 Then
            If LG_GR Then
                AddToList("Initialisierung: " & CStr(dllMIDB(EEdata, 0)) & "." & CStr(dllMIDB(EEdata, 1)) & "." & CStr(dllMIDB(EEdata, 2) * 100 + dllMIDB(EEdata, 3)), False)
                AddToList("Batterietausch: " & CStr(dllMIDB(EEdata, 4)) & "." & CStr(dllMIDB(EEdata, 5)) & "." & CStr(dllMIDB(EEdata, 6) * 100 + dllMIDB(EEdata, 7)), False)

            Else
                AddToList("Initialising: " & CStr(dllMIDB(EEdata, 0)) & "." & CStr(dllMIDB(EEdata, 1)) & "." & CStr(dllMIDB(EEdata, 2) * 100 + dllMIDB(EEdata, 3)), False)
                AddToList("Battery replaced: " & CStr(dllMIDB(EEdata, 4)) & "." & CStr(dllMIDB(EEdata, 5)) & "." & CStr(dllMIDB(EEdata, 6) * 100 + dllMIDB(EEdata, 7)), False)

            End If

        Else
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            GoTo MOne
        End If

        ' Load-voltage history pointers, overflow flags, the event block and the cards are read
        ' only in extended mode. These values feed the graph and the text file.
        If ELS_MOBILE.ELS4PDA_SERVICE Then

            '-----------------------------
            '-Service-Bericht-Lastspannung
            '-----------------------------
            SVE = New String(dllChr(0), 180)

            eeAddr = 64977
            If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 0) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 120) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 240) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            ' The three card records come from consecutive VEEPROM labels 126, 127 and 128, each
            ' read with a length of 6. The text file prints the first five bytes of each.
            SVARH(0) = New String(dllChr(0), 3)
            eeAddr = 126
            If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(0)) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If
            SVARH(1) = New String(dllChr(0), 3)
            eeAddr = 127
            If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(1)) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If
            SVARH(2) = New String(dllChr(0), 3)
            eeAddr = 128
            If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(2)) = 0 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64880
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Nächster Lastspg.-Wert (Zyklus): " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)))
                ' The same little-endian value as the line above becomes the start index of the
                ' 500-entry load-voltage ring.
                ptrSpg = 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64885
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                ' Only the first byte is tested. Any nonzero value sets the flag that suppresses
                ' the start-of-events marker and the red start line in DisplayAndSave_ServiceData.
                If dllMIDB(EEdata, 0) > 0 Then
                    AddToList("Überlauf (Zyklus): Ja")
                    overflowSPG = True
                Else
                    AddToList("Überlauf (Zyklus): Nein")
                End If
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64882
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                ' Only the low byte is used, so this pointer can be 0..255.
                ' DisplayAndSave_ServiceData turns anything above 99 into 0 on the first step of
                ' its ring walk.
                ptrInd = dllMIDB(EEdata, 0)
                AddToList("Nächster Lastspg.-Wert (Ind.): " & CStr(ptrInd))
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64886
            ' This flag decides the gray start line in the graph and the marker line in the
            ' indication-pulse section of the file.
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                If dllMIDB(EEdata, 0) > 0 Then
                    AddToList("Überlauf (Indikationspulse): Ja", True)
                    overflowIND = True
                Else
                    AddToList("Überlauf (Indikationspulse): Nein", True)
                End If
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If
        End If      '04 extended output

        ' The Guardian reads EVTX mode only for BP 49 and above. Any return other than exactly 1
        ' aborts the report. Values 0, 1 and 2 have texts and anything else is listed as 0x plus
        ' two hex digits.
        If BP >= 49 Then
            ret = PROTECTOR_ReadEVTXMODE(evtxMode)

            If ret <> 1 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            Msg = t(584) & ": "
            Select Case evtxMode
                Case 0
                    Msg &= t(162)                                        ' ist deaktiviert!
                Case 1
                    Msg &= using1I(t(585), 1)
                Case 2
                    Msg &= using1I(t(585), 2)
                Case Else
                    If LG_GR Then
                        Msg &= "Unbekannter Wert: 0x" & hex0(evtxMode, 2)
                    Else
                        Msg &= "Unknown value: 0x" & hex0(evtxMode, 2)
                    End If
            End Select
            AddToList(Msg)
        End If

        ' Seven parameters come back through the arguments, and a False result aborts. BSX is
        ' listed only in extended mode: 0 and 2 have texts, and other values appear as plain Hex
        ' without padding.
        If PROTECTOR_getParameters(couplingTime, freeDoorTZ, sop_def, cyc_own, cyc_ind, BSX, TZZ) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")                  ' Sie sind nicht berechtigt, das Gerät zu programmieren.
            GoTo MOne
        Else
            If LG_GR Then
                If ELS_MOBILE.ELS4PDA_SERVICE Then

                    Select Case BSX

                        Case 0      ' sleep
                            AddToList("Low-Power-Modus: " & t(162))                ' ist deaktiviert!
                        Case 2      ' active
                            AddToList("Low-Power-Modus: " & t(161))
                        Case Else
                            AddToList("Low-Power-Modus: " + Hex(BSX))

                    End Select
                End If
                AddToList("Einkuppelzeit: " & couplingTime & "s")
                AddToList("Freischaltezeitzone: " & freeDoorTZ)
                ' Guardian special functions 3 and 4 also list the office time zone from TZZ. Code
                ' 2 has no Guardian text and falls into the unknown branch.
                Select Case sop_def      ' Sonderfunktion
                    Case 0 : AddToList("Sonderfunktion: Keine")
                    Case 1 : AddToList("Sonderfunktion: 4-Augen-Prinzip")
                    Case 3
                        AddToList("Sonderfunktion: Office-Funktion 1")
                        AddToList("Zeitzone Office-Funktion: " & TZZ)
                    Case 4
                        AddToList("Sonderfunktion: Office-Funktion 2")
                        AddToList("Zeitzone Office-Funktion: " & TZZ)
                    Case Else
                        AddToList(String.Format("Sonderfunktion: {0} unbekannt ??", CStr(sop_def)))
                End Select
                AddToList("Übergeordnete Zeitzone <A>: " & cyc_own)
                AddToList("Übergeordnete Zeitzone <B>: " & cyc_ind)
            Else
                If ELS_MOBILE.ELS4PDA_SERVICE Then
                    Select Case BSX

                        Case 0
                            AddToList("Low-Power-Mode: " & t(162))                 ' is deactivated
                        Case 2
                            AddToList("Low-Power-Mode: " & t(161))
                        Case Else
                            AddToList("Low-Power-Mode: " + Hex(BSX))

                    End Select
                End If
                AddToList("Coupling time: " & couplingTime & "s")
                AddToList("Free door timezone: " & freeDoorTZ)
                Select Case sop_def      ' special function
                    Case 0 : AddToList("Special function: " & t(162))                   ' is deactivated
                    Case 1 : AddToList("Special function: 4-Eyes-Principle")
                    Case 3
                        AddToList("Special function: Office-Function 1")
                        AddToList("Timezone Office-Function: " & TZZ)
                    Case 4
                        AddToList("Special function: Office-Function 2")
                        AddToList("Timezone Office-Function: " & TZZ)
                    Case Else
                        AddToList(String.Format("Special function: {0} unknown ??", CStr(sop_def)))
                End Select
                AddToList("Superordinate timezone <A>: " & cyc_own)
                AddToList("Superordinate timezone <B>: " & cyc_ind)
            End If
        End If


        ' Unlike the other reads, a failure here does not jump to MOne. It shows the message and
        ' skips the whole Else branch, so IDs, battery reset, disconnect and saving are all left
        ' out before MOne.
        If PROTECTOR_getDBMode(BPP) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
        Else
            If LG_GR Then
                Select Case BPP
                    Case 0 : AddToList("Datenbank-Modus: Konventionell", False)
                    Case 1 : AddToList("Datenbank-Modus: Indiziert", False)
                    Case 2 : AddToList("Datenbank-Modus: Intelligent", False)
                    Case Else : AddToList(String.Format("Datenbank-Modus: {0} unbekannt ??", CStr(BPP)), False)
                End Select
            Else
                Select Case BPP
                    Case 0 : AddToList("Database-Mode: Standard", False)
                    Case 1 : AddToList("Database-Mode: Indexed", False)
                    Case 2 : AddToList("Database-Mode: Intelligent", False)
                    Case Else : AddToList(String.Format("Unknown Database-Mode: {0} ??", CStr(BPP)), False)
                End Select
            End If

            If ELS_MOBILE.ELS4PDA_SERVICE Then

                ' IDs are listed as hex with fixed widths of 6, 6, 4 and 8 digits. A failed read
                ' aborts before anything is saved.
                If PROTECTOR_getIDs(objectID, singleID, areaID, objectPWD) = False Then
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If
                AddToList("Objekt-ID: " & hex0(objectID, 6), True)
                AddToList("Einzel-ID: " & hex0(singleID, 6), True)
                AddToList("Bereichs-ID: " & hex0(areaID, 4), True)
                AddToList("Objekt-PWD: " & hex0(objectPWD, 8), True)


                ' Five 100-byte reads from consecutive addresses fill EEarray2[0..499] in order.
                ' m100 keeps counting across the blocks, so block k lands at 100*(k-1).
                EEdata = New String(dllChr(0), 50)
                Startaddr = 64263
                m100 = 0
                For m5 = 1 To 5
                    '--------------------
                    ' read 100 bytes DB
                    '--------------------
                    If PROTECTOR_ReadEEPROM(Startaddr, 0, 100, EEdata) > 0 Then
                        For o = 0 To 99
                            EEarray2(m100) = dllMIDB(EEdata, o)
                            m100 += 1
                        Next o
                    Else
                        MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                        GoTo MOne
                    End If
                    Startaddr += 100
                Next m5

                EEdata = New String(dllChr(0), 50)
                Startaddr = 64763
                ' One more 100-byte read fills SVAR[0..99], the ring that
                ' DisplayAndSave_ServiceData plots every 5 pixels.
                If PROTECTOR_ReadEEPROM(Startaddr, 0, 100, EEdata) > 0 Then
                    For o = 0 To 99
                        SVAR(o) = dllMIDB(EEdata, o)
                    Next o
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

            End If

            '-------------------------------------------
            ' Reset Battery data, if requested
            '-------------------------------------------
            If chkResetBattery.Checked Then

                ' The battery reset takes the place of the disconnect: after a successful reset no
                ' PROTECTOR_disconnect is sent. A failed reset aborts before the report is saved.
                If PROTECTOR_resetBattery() = False Then
                    If LG_GR Then
                        Msg = "Fehler beim Zurücksetzten der Batteriedaten.!"
                    Else
                        Msg = "Error reseting battery data.!"
                    End If
                    AddToList(Msg)
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                Else
                    If LG_GR Then
                        Msg = "Batteriedaten wurden zurückgesetzt."
                    Else
                        Msg = "Battery reset successfully done."
                    End If
                    AddToList(Msg)
                    If LG_GR Then
                        Msg = "Neustart wird durchgeführt... (Bitte abwarten)"
                    Else
                        Msg = "Softreset will be done... (Please wait)"
                    End If
                    AddToList(Msg)
                    ' Unchecking after success keeps the next report from resetting again. The
                    ' warning in chkResetBattery_CheckedChanged does not reappear because its flag
                    ' stays set.
                    chkResetBattery.Checked = False
                End If

            Else

                ' --------------------------------
                ' disconnect
                ' --------------------------------
                If PROTECTOR_disconnect() <> 1 Then

                    ' second attempt
                    PROTECTOR_disconnect()
                End If
            End If

            ' Reached only when parameters and database mode were read. In reduced mode the rings
            ' are still zero, and DisplayAndSave_ServiceData writes only the list.
            DisplayAndSave_ServiceData(ptrInd, SVAR, overflowIND, ptrSpg, EEarray2, overflowSPG, SVPtr, SVE, overflowSVE, SVARH)


        End If

' Common exit for success and every failure. Restoring the cursor here is what lets the form close
' again.
MOne:
        MousePointer = mpDefault

    End Sub
    ''' <summary>
    ''' Protector counterpart of GO_FOR_GUARDIAN with the same order and the same abort-to-MOne
    ''' rule, but with more firmware gating. The DA/DZ counter, stamps and extended history need BP
    ''' &gt;= 32, the label-129 line needs BP &gt;= 37 and EVTX mode BP &gt;= 33. In extended mode
    ''' it also reads an EE configuration block. Only when that block's first byte is nonzero are
    ''' the event pointer, the 360-byte event block and the three cards read, the only case in which
    ''' the text file gets a service-event section.
    ''' </summary>
    Private Sub GO_FOR_PROTECTOR()
        ' --------------------------------------------------------
        ' Main actions for service report for PROTECTOR
        ' --------------------------------------------------------
        Dim battLevel As Byte, battCapacity As Byte, y_min As Byte
        Dim batVoltage As Byte, batM1 As Byte, batM2 As Byte
        Dim PID As Byte, D_p As Byte, BP As Byte, BSX As Byte, BPP As Byte, TZZ As Byte
        Dim couplingTime As Byte, freeDoorTZ As Byte, evtxMode As Byte, ret As Byte
        Dim overflowIND As Boolean, overflowSPG As Boolean, overflowSVE As Boolean
        Dim cyc_own As Byte, cyc_ind As Byte, sop_def As Byte
        Dim objectID As Int32, singleID As Int32, areaID As Int32, objectPWD As Int32
        Dim tbb As String, Msg As String, SVPtr As Int32
        Dim ptrInd As Int32, ptrSpg As Int32
        Dim EEdata As String, label129 As String, Startaddr As Int32, eeAddr As Int32, EEoffset As Int32
        Dim ELS_DBdev_number As Int32
        Dim EEarray() As Byte
        Dim m100 As Int32, m5 As Int32, o As Int32
        Dim EEarray2(500) As Byte
        Dim SVAR(100) As Byte, SVE As String, SVARH(3) As String

        MousePointer = mpHourGlass

        ' Stays -1 unless the EE-execution branch below reads the event pointer, which is what
        ' enables the card and event section of the text file.
        SVPtr = -1               ' pointer to service events
        SVE = Nothing
        lstService.Items.Clear()
        Pause(50)
        If LG_GR Then
            Select Case CURRENT_DEVICE_TYPE
                Case ELS_DEVICETYPES.DOM_Protector_BASIC             ' Typ: DOM protector BASIC
                    AddToList("Typ: DOM Protector BASIC")
                Case ELS_DEVICETYPES.DOM_Protector_BASICplus         ' Typ: DOM protector BASIC-plus
                    AddToList("Typ: DOM Protector BASIC-plus")
                Case ELS_DEVICETYPES.DOM_Protector                   ' Typ: DOM protector (Standard)
                    AddToList("Typ: DOM Protector (Standard)")
                Case ELS_DEVICETYPES.DOM_Protector_Funk              ' Typ: DOM protector online (Funk)
                    AddToList("Typ: DOM Protector online (Funk)")
                Case ELS_DEVICETYPES.DOM_Protector_BS                ' Typ: DOM protector BS (Beidseitig)
                    AddToList("Typ: DOM Protector BS (Beidseitig)")
                Case ELS_DEVICETYPES.DOM_Protector_BS_Funk           ' Typ: DOM protector BS online (Beidseitig + Funk)
                    AddToList("Typ: DOM Protector BS online (Beidseitig + Funk)")
                Case Else
                    AddToList("<Unbekannter Gerätetyp: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">")
            End Select
            AddToList("Gerät: " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8))
        Else
            Select Case CURRENT_DEVICE_TYPE
                Case ELS_DEVICETYPES.DOM_Protector_BASIC             ' Typ: DOM protector BASIC
                    AddToList("Type: DOM Protector BASIC")
                Case ELS_DEVICETYPES.DOM_Protector_BASICplus         ' Typ: DOM protector BASIC-plus
                    AddToList("Type: DOM Protector BASIC-plus")
                Case ELS_DEVICETYPES.DOM_Protector                   ' Type: DOM protector (Standard)
                    AddToList("Type: DOM Protector (Standard)")
                Case ELS_DEVICETYPES.DOM_Protector_Funk              ' Type: DOM protector online (RF)
                    AddToList("Type: DOM Protector online (RF)")
                Case ELS_DEVICETYPES.DOM_Protector_BS                ' Typ: DOM protector BS (Both sided)
                    AddToList("Typ: DOM Protector BS (Both sided)")
                Case ELS_DEVICETYPES.DOM_Protector_BS_Funk           ' Typ: DOM protector BS online (Both sided + RF)
                    AddToList("Typ: DOM Protector BS online (Both sided + RF)")
                Case Else
                    AddToList("<Unknown device type: " & AddChr34(hex0(CURRENT_DEVICE_TYPE, 2)) & ">")
            End Select
            AddToList("Device: " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8))
        End If

        ' As in the Guardian report, BP is both printed as the version and tested later as a
        ' threshold.
        If PROTECTOR_getDeviceFirmware(PID, D_p, y_min, BP) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "[!]")
            GoTo MOne
        End If
        AddToList("Firmware-Version: V" + Mid(Hex(BP), 1, 1) + "." + Microsoft.VisualBasic.Right(Hex(BP), 1) + " - " + hex0(PID, 2) + "." + hex0(D_p, 2) + ".20" + hex0(y_min, 2))

        ELS_DBdev_number = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
        ' Same database sync as for the Guardian: the first stored byte is set to BP only when the
        ' lookup is below 200 and the value differs.
        If ELS_DBdev_number < 200 Then
            ReDim EEarray(9)

            ' load EE data
            ELS_DBgetELSdevice2(ELS_DBdev_number, EEarray(0))     ' get device index

            If EEarray(0) <> BP Then
                EEarray(0) = BP
                ELS_DBsetELSdevice2(ELS_DBdev_number, EEarray(0))

            End If
        End If

        ' Same dump as in GO_FOR_GUARDIAN: 512 chunks of 128 bytes, written to a file named after
        ' type and number.
        If chkDumpData.Checked Then
            ReDim EEarray(65536)

            ' --------------------------------
            ' EEPROM auslesen
            ' --------------------------------
            AddToList("EEPROM wird ausgelesen...")
            lstService.Refresh()
            pbService.Minimum = 0
            pbService.Maximum = 65536
            pbService.Value = 0
            pbService.Visible = True
            eeAddr = 0
            Do While EEoffset < 65536
                If PROTECTOR_ReadEEPROMOffsetB(eeAddr, 0, 128, EEarray, EEoffset) = False Then
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "[!]")
                    GoTo MOne
                End If
                EEoffset += 128

                If (EEoffset And &H3FF) = 0 Then
                    ' only re-display each 1kb
                    pbService.Value = EEoffset
                    pbService.Refresh()
                End If
            Loop

            ' write array
            Try
                Dim writer As System.IO.FileStream = System.IO.File.Create(WorkingDir & hex0(CURRENT_DEVICE_TYPE, 2) & "-" & hex0(CURRENT_DEVICE_NUMBER, 8) & "_EEPROM.HEX")
                writer.Write(EEarray, 0, 65536)
                writer.Close()
                ' This saved message passes False, so unlike the Guardian report it also appears
                ' in the reduced report.
                AddToList("EEPROM gespeichert.", False)

            Catch ex As Exception
                tbb = "Error: " & CStr(Err.Number) & " - " & ex.Message
                MsgBox1(tbb, MsgBoxStyle.Exclamation, "")
            End Try

            pbService.Visible = False
        End If

        '-----------------------------
        '-Service-Bericht-------------
        '-----------------------------

        If PROTECTOR_getBattery(battLevel, battCapacity, batVoltage, batM1, batM2) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            GoTo MOne
        End If

        ' All battery lines pass False, so they appear in both report modes. The voltage uses the
        ' same 16 mV steps as in the Guardian report.
        If LG_GR Then
            AddToList("Batterie-Kapazität: " & battCapacity & "%", False)

            AddToList("Batterielastspannung: " & batVoltage * 16.0F / 1000 & "V", False)

            AddToList("Batteriewarnstufe: " & battLevel, False)

        Else
            AddToList("Battery-capacity: " & battCapacity & "%", False)

            AddToList("Battery load voltage: " & batVoltage * 16.0F / 1000 & "V", False)

            AddToList("Battery warning level: " & battLevel, False)

        End If

        If ELS_MOBILE.ELS4PDA_SERVICE Then

            ' y1 and y2 are local to this block here. They are decoded by the same
            ' two's-complement rule, with 0x7F meaning n.v.
            Dim y1 As String, y2 As String
            If batM1 = &H7F Then
                y1 = "n.v."
            ElseIf (batM1 And 128) > 0 Then
                y1 = "-" & (128 - (batM1 And 127))
            Else
                y1 = "+" & (batM1 And 127)
            End If

            If batM2 = &H7F Then
                y2 = "n.v."
            ElseIf (batM2 And 128) > 0 Then
                y2 = "-" & (128 - (batM2 And 127))
            Else
                y2 = "+" & (batM2 And 127)
            End If
            AddToList("Batterie-Stg. m1/m2: " & y1 & "/" & y2, False)

        End If

        ' Two little-endian bytes give the day count, and a failed read aborts the report.
        EEdata = New String(dllChr(0), 1)
        eeAddr = 64864
        If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
            If LG_GR Then
                AddToList("Batteriewechsel vor: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)) & " Tagen", False)
            Else
                AddToList("Battery replaced before: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)) & " days", False)

            End If

        Else
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            GoTo MOne
        End If

        ' Extended counters have the same layouts as in the Guardian report: four-byte totals and
        ' two-byte counts, all little-endian.
        If ELS_MOBILE.ELS4PDA_SERVICE Then


            '-Zyklen aufsummiert--------
            EEdata = New String(dllChr(0), 2)
            eeAddr = 64887
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 4, EEdata) > 0 Then

                AddToList("Zyklen berechtigt (alle): " & CStr(16777216 * dllMIDB(EEdata, 3) + 65536 * dllMIDB(EEdata, 2) + 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64893
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen in dieser Warnstufe: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 2)
            eeAddr = 64866
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 4, EEdata) > 0 Then

                AddToList("Zyklen berechtigt (BAT): " & CStr(16777216 * dllMIDB(EEdata, 3) + 65536 * dllMIDB(EEdata, 2) + 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64870
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen unberechtigt: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64872
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen De-Passivierung: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64874
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Kartenprogrammierung: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64876
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Ereignisse über IR: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64878
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen Berechtigungen über IR: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            EEdata = New String(dllChr(0), 1)
            eeAddr = 64883
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                AddToList("Zyklen bei DA/DZ: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

        End If ' extended output

        ' Without BP >= 32 none of this block is read, so ptrInd, ptrSpg and the overflow flags
        ' stay at their defaults for the graph and the file. The stamps are read in both modes,
        ' the rest only in extended mode.
        If BP >= 32 Then
            If ELS_MOBILE.ELS4PDA_SERVICE Then
                EEdata = New String(dllChr(0), 1)
                eeAddr = 64968
                If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                    AddToList("Zyklen DA/DZ: " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), True)
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If
            End If

            EEdata = New String(dllChr(0), 4)
            eeAddr = 64960
            ' Two day.month.year stamps decoded as in the Guardian report, with the year taken as
            ' third byte times 100 plus fourth.
            If PROTECTOR_ReadEEPROM(eeAddr, 0, 8, EEdata) > 0 Then
                If LG_GR Then
                    AddToList("Initialisierung: " & CStr(dllMIDB(EEdata, 0)) & "." & CStr(dllMIDB(EEdata, 1)) & "." & CStr(dllMIDB(EEdata, 2) * 100 + dllMIDB(EEdata, 3)), False)
                    AddToList("Batterietausch: " & CStr(dllMIDB(EEdata, 4)) & "." & CStr(dllMIDB(EEdata, 5)) & "." & CStr(dllMIDB(EEdata, 6) * 100 + dllMIDB(EEdata, 7)), False)

                Else
                    AddToList("Initialising: " & CStr(dllMIDB(EEdata, 0)) & "." & CStr(dllMIDB(EEdata, 1)) & "." & CStr(dllMIDB(EEdata, 2) * 100 + dllMIDB(EEdata, 3)), False)
                    AddToList("Battery replaced: " & CStr(dllMIDB(EEdata, 4)) & "." & CStr(dllMIDB(EEdata, 5)) & "." & CStr(dllMIDB(EEdata, 6) * 100 + dllMIDB(EEdata, 7)), False)

                End If

            Else
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            If ELS_MOBILE.ELS4PDA_SERVICE Then

                EEdata = New String(dllChr(0), 10)
                ' Configuration block 0x13 is read into a 10-character buffer, and the fields
                ' below use bytes 1 to 18. A first byte of zero means normal execution; any other
                ' value means EE execution, and only then are the configuration, events and cards
                ' shown. A failed read is only listed, not treated as an abort.
                If PROTECTOR_ReadEEConfig(&H13, EEdata) > 0 Then
                    If dllMIDB(EEdata, 0) = 0 Then
                        If LG_GR Then
                            AddToList("Ausführung: normal", False)
                        Else
                            AddToList("Execution: normal", False)
                        End If
                    Else
                        If LG_GR Then
                            AddToList("Ausführung: EE", False)
                        Else
                            AddToList("Execution: EE", False)
                        End If
                        If chkResetEE.Checked Then

                            ' With chkResetEE checked the configuration is written with fixed
                            ' values, and success or failure is only listed. The block is then
                            ' read again so the fields below show what the device now holds, and a
                            ' failed re-read aborts.
                            If PROTECTOR_WriteEEConfig(1, 100000, 3650, 5000, 90, 0, 0) > 0 Then
                                If LG_GR Then
                                    AddToList("EE-Config neu geschrieben", False)
                                Else
                                    AddToList("Written EE-config new", False)
                                End If
                            Else
                                If LG_GR Then
                                    AddToList("EE-Config-Schreibversuch fehlgeschlagen", False)
                                Else
                                    AddToList("EE-config write attempt failed", False)
                                End If
                            End If
                            EEdata = New String(dllChr(0), 10)
                            If PROTECTOR_ReadEEConfig(&H13, EEdata) = 0 Then
                                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                                GoTo MOne
                            End If
                        End If
                        If LG_GR Then
                            AddToList("EE-Config:", False)
                            ' Cycle limits are stored low word first: bytes 3 and 4 form the low
                            ' word, bytes 1 and 2 the high word. For example, bytes 1..4 = 01 00
                            ' A0 86 give 65536 + 160 + 134*256 = 100000. Day fields and the
                            ' previous-cycle total are plain little-endian.
                            AddToList("* Maximale Zyklen: " & CStr(dllMIDB(EEdata, 1) * 256 * 256 + dllMIDB(EEdata, 2) * 256 * 256 * 256 + dllMIDB(EEdata, 3) + dllMIDB(EEdata, 4) * 256), False)
                            AddToList("* Maximale Anzahl Tage: " & CStr(dllMIDB(EEdata, 5) + dllMIDB(EEdata, 6) * 256), False)
                            AddToList("* Warngrenze Zyklen: " & CStr(dllMIDB(EEdata, 7) * 256 * 256 + dllMIDB(EEdata, 8) * 256 * 256 * 256 + dllMIDB(EEdata, 9) + dllMIDB(EEdata, 10) * 256), False)
                            AddToList("* Warngrenze Tage: " & CStr(dllMIDB(EEdata, 11) + dllMIDB(EEdata, 12) * 256), False)
                            AddToList("* bisherige Zyklen: " & CStr(dllMIDB(EEdata, 13) + dllMIDB(EEdata, 14) * 256 + dllMIDB(EEdata, 15) * 256 * 256 + dllMIDB(EEdata, 16) * 256 * 256 * 256), False)
                            AddToList("* bisherige Tage: " & CStr(dllMIDB(EEdata, 17) + dllMIDB(EEdata, 18) * 256), False)
                        Else
                            AddToList("EE-config:", False)
                            AddToList("* Maximum cycles: " & CStr(dllMIDB(EEdata, 1) * 256 * 256 + dllMIDB(EEdata, 2) * 256 * 256 * 256 + dllMIDB(EEdata, 3) + dllMIDB(EEdata, 4) * 256), False)
                            AddToList("* Maximum number of days: " & CStr(dllMIDB(EEdata, 5) + dllMIDB(EEdata, 6) * 256), False)
                            AddToList("* Warning limit cycles: " & CStr(dllMIDB(EEdata, 7) * 256 * 256 + dllMIDB(EEdata, 8) * 256 * 256 * 256 + dllMIDB(EEdata, 9) + dllMIDB(EEdata, 10) * 256), False)
                            AddToList("* Warning limit days: " & CStr(dllMIDB(EEdata, 11) + dllMIDB(EEdata, 12) * 256), False)
                            AddToList("* previous cycles: " & CStr(dllMIDB(EEdata, 13) + dllMIDB(EEdata, 14) * 256 + dllMIDB(EEdata, 15) * 256 * 256 + dllMIDB(EEdata, 16) * 256 * 256 * 256), False)
                            AddToList("* previous days: " & CStr(dllMIDB(EEdata, 17) + dllMIDB(EEdata, 18) * 256), False)
                        End If
                        EEdata = New String(dllChr(0), 1)
                        eeAddr = 65338
                        If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                            ' The first byte is the next index into the 120-record event ring, and
                            ' a nonzero second byte marks that ring as overflowed.
                            SVPtr = dllMIDB(EEdata, 0)
                            If LG_GR Then
                                AddToList("Nächstes Service-Event: " & SVPtr, False)
                            Else
                                AddToList("Next service event: " & SVPtr, False)
                            End If
                            If dllMIDB(EEdata, 1) > 0 Then
                                If LG_GR Then
                                    AddToList("Überlauf (Service-Events): Ja", False)
                                Else
                                    AddToList("Overflow (service events): Yes", False)
                                End If
                                overflowSVE = True
                            Else
                                If LG_GR Then
                                    AddToList("Überlauf (Service-Events): Nein", False)
                                Else
                                    AddToList("Overflow (service events): No", False)
                                End If
                                overflowSVE = False
                            End If
                        Else
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If
                        '-----------------------------
                        '-Service-Bericht-Lastspannung
                        '-----------------------------
                        SVE = New String(dllChr(0), 180)

                        ' The same three 120-byte reads as in the Guardian report fill the
                        ' 360-byte block. This time SVPtr is valid, so the block is printed.
                        eeAddr = 64977
                        If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 0) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If

                        If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 120) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If

                        If PROTECTOR_ReadEEPROMOffset(eeAddr, 0, 120, SVE, 240) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If

                        ' Cards come from VEEPROM labels 126 to 128 as in the Guardian report. A
                        ' failure aborts even though the configuration has already been listed.
                        SVARH(0) = New String(dllChr(0), 3)
                        eeAddr = 126
                        If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(0)) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If
                        SVARH(1) = New String(dllChr(0), 3)
                        eeAddr = 127
                        If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(1)) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If
                        SVARH(2) = New String(dllChr(0), 3)
                        eeAddr = 128
                        If PROTECTOR_ReadVEEPROM(eeAddr, 6, SVARH(2)) = 0 Then
                            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                            GoTo MOne
                        End If
                    End If
                Else
                    If LG_GR Then
                        AddToList("EE-Config konnte nicht gelesen werden", False)
                    Else
                        AddToList("EE-config could not be read", False)
                    End If
                End If

                ' Load-voltage pointer and overflow flags are read for BP >= 32 in extended mode,
                ' whatever the EE configuration says.
                EEdata = New String(dllChr(0), 1)
                eeAddr = 64880
                If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                    AddToList("Nächster Lastspg.-Wert (Zyklus): " & CStr(256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)), False)
                    ptrSpg = 256 * dllMIDB(EEdata, 1) + dllMIDB(EEdata, 0)
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

                EEdata = New String(dllChr(0), 1)
                eeAddr = 64885
                If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                    If dllMIDB(EEdata, 0) > 0 Then
                        AddToList("Überlauf (Zyklus): Ja", False)                ' ja
                        overflowSPG = True
                    Else
                        AddToList("Überlauf (Zyklus): Nein", False)             ' nein
                    End If
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

                EEdata = New String(dllChr(0), 1)
                eeAddr = 64882
                ' Only the low byte becomes the indication-pulse pointer, as in the Guardian
                ' report.
                If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                    ptrInd = dllMIDB(EEdata, 0)
                    AddToList("Nächster Lastspg.-Wert (Ind.): " & CStr(ptrInd), False)
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

                EEdata = New String(dllChr(0), 1)
                eeAddr = 64886
                If PROTECTOR_ReadEEPROM(eeAddr, 0, 2, EEdata) > 0 Then
                    If dllMIDB(EEdata, 0) > 0 Then
                        AddToList("Überlauf (Indikationspulse): Ja", False)      ' ja
                        overflowIND = True
                    Else
                        AddToList("Überlauf (Indikationspulse): Nein", False)      ' nein
                    End If
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

                ' From BP 37 the VEEPROM label 129 is read and its six bytes are listed as one run
                ' of two-digit hex, so 01 02 0A 00 FF 10 becomes 01020A00FF10.
                If BP >= 37 Then
                    label129 = New String(dllChr(0), 3)
                    eeAddr = 129
                    If PROTECTOR_ReadVEEPROM(eeAddr, 6, label129) = 0 Then
                        MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                        GoTo MOne
                    End If
                    If LG_GR Then
                        Msg = "Batterie-Depassivierung (Label 129): "
                    Else
                        Msg = "Battery depassivating (Label 129): "
                    End If
                    For o = 0 To 5
                        Msg &= hex0(dllMIDB(label129, o), 2)
                    Next o
                    AddToList(Msg, False)
                End If
            End If

        End If

        ' Protector firmware gets the EVTX line from BP 33, while the Guardian needs 49. The value
        ' is handled the same way, and any return other than 1 aborts.
        If BP >= 33 Then
            ret = PROTECTOR_ReadEVTXMODE(evtxMode)

            If ret <> 1 Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                GoTo MOne
            End If

            Msg = t(584) & ": "
            Select Case evtxMode
                Case 0
                    Msg &= t(162)                                        ' ist deaktiviert!
                Case 1
                    Msg &= using1I(t(585), 1)
                Case 2
                    Msg &= using1I(t(585), 2)
                Case Else
                    If LG_GR Then
                        Msg &= "Unbekannter Wert: 0x" & hex0(evtxMode, 2)
                    Else
                        Msg &= "Unknown value: 0x" & hex0(evtxMode, 2)
                    End If
            End Select
            AddToList(Msg)
        End If

        ' A False result aborts the report, as in the Guardian version.
        If PROTECTOR_getParameters(couplingTime, freeDoorTZ, sop_def, cyc_own, cyc_ind, BSX, TZZ) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")                  ' Sie sind nicht berechtigt, das Gerät zu programmieren.
            GoTo MOne
        Else
            If LG_GR Then
                If ELS_MOBILE.ELS4PDA_SERVICE Then

                    ' Here unknown BSX values are padded to 0x plus two hex digits, unlike the
                    ' Guardian report.
                    Select Case BSX

                        Case 0      ' sleep
                            AddToList("Low-Power-Modus: " & t(162))                ' ist deaktiviert!
                        Case 2      ' active
                            AddToList("Low-Power-Modus: " & t(161))
                        Case Else
                            AddToList("Low-Power-Modus: 0x" & hex0(BSX, 2))

                    End Select
                End If
                AddToList("Einkuppelzeit: " & couplingTime & "s")
                AddToList("Freischaltezeitzone: " & freeDoorTZ)
                ' Protector special function 2 is anti-passback. Codes 3 and 4 have no Protector
                ' text and fall into the unknown branch, and TZZ is never listed.
                Select Case sop_def      ' Sonderfunktion
                    Case 0 : AddToList("Sonderfunktion: Keine")
                    Case 1 : AddToList("Sonderfunktion: 4-Augen-Prinzip")
                    Case 2 : AddToList("Sonderfunktion: Anti-Passback")
                    Case Else : AddToList(String.Format("Sonderfunktion: {0} unbekannt ??", CStr(sop_def)))
                End Select
                AddToList("Übergeordnete Zeitzone <A>: " & cyc_own)
                AddToList("Übergeordnete Zeitzone <B>: " & cyc_ind)
            Else
                If ELS_MOBILE.ELS4PDA_SERVICE Then
                    Select Case BSX

                        Case 0      ' sleep
                            AddToList("Low-Power-Mode: " & t(162))                 ' is deactivated
                        Case 2      ' active
                            AddToList("Low-Power-Mode: " & t(161))
                        Case Else
                            AddToList("Low-Power-Mode: 0x" & hex0(BSX, 2))

                    End Select
                End If
                AddToList("Coupling time: " & couplingTime & "s")
                AddToList("Free door timezone: " & freeDoorTZ)
                Select Case sop_def      ' special function
                    Case 0 : AddToList("Special function: " & t(162))                   ' is deactivated
                    Case 1 : AddToList("Special function: 4-Eyes-Principle")
                    Case 2 : AddToList("Special function: Anti-Passback")
                    Case Else : AddToList(String.Format("Unknown Special function: {0} ??", CStr(sop_def)))
                End Select
                AddToList("Superordinate timezone <A>: " & cyc_own)
                AddToList("Superordinate timezone <B>: " & cyc_ind)
            End If
        End If

        ' As in the Guardian report, a failure here skips IDs, reset, disconnect and saving
        ' without jumping to MOne.
        If PROTECTOR_getDBMode(BPP) = False Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
        Else
            If LG_GR Then
                Select Case BPP
                    Case 0 : AddToList("Datenbank-Modus: Konventionell", False)
                    Case 1 : AddToList("Datenbank-Modus: Indiziert", False)
                    Case 2 : AddToList("Datenbank-Modus: Intelligent", False)
                    Case Else : AddToList(String.Format("Datenbank-Modus: {0} unbekannt ??", CStr(BPP)), False)
                End Select
            Else
                Select Case BPP
                    Case 0 : AddToList("Database mode: Standard", False)
                    Case 1 : AddToList("Database mode: Indexed", False)
                    Case 2 : AddToList("Database mode: Intelligent", False)
                    Case Else : AddToList(String.Format("Database mode: {0} unknown ??", CStr(BPP)), False)
                End Select
            End If

            If ELS_MOBILE.ELS4PDA_SERVICE Then
                ' IDs use the same widths as the Guardian report, but pass False to AddToList.
                If PROTECTOR_getIDs(objectID, singleID, areaID, objectPWD) = False Then
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If
                AddToList("Objekt-ID: " & hex0(objectID, 6), False)
                AddToList("Einzel-ID: " & hex0(singleID, 6), False)
                AddToList("Bereichs-ID: " & hex0(areaID, 4), False)
                AddToList("Objekt-PWD: " & hex0(objectPWD, 8), False)


                ' Same history reads: five 100-byte blocks into EEarray2[0..499], then one
                ' 100-byte block into SVAR.
                EEdata = New String(dllChr(0), 50)
                Startaddr = 64263
                m100 = 0
                For m5 = 1 To 5
                    '--------------------
                    ' read 100 bytes DB
                    '--------------------
                    If PROTECTOR_ReadEEPROM(Startaddr, 0, 100, EEdata) > 0 Then
                        For o = 0 To 99
                            EEarray2(m100) = dllMIDB(EEdata, o)
                            m100 += 1
                        Next o
                    Else
                        MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                        GoTo MOne
                    End If
                    Startaddr += 100
                Next m5

                EEdata = New String(dllChr(0), 50)
                Startaddr = 64763
                If PROTECTOR_ReadEEPROM(Startaddr, 0, 100, EEdata) > 0 Then
                    For o = 0 To 99
                        SVAR(o) = dllMIDB(EEdata, o)
                    Next o
                Else
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                End If

            End If

            '-------------------------------------------
            ' Reset Battery data, if requested
            '-------------------------------------------
            If chkResetBattery.Checked Then

                ' A successful reset replaces the disconnect and unchecks the box. A failure
                ' aborts before saving.
                If PROTECTOR_resetBattery() = False Then
                    If LG_GR Then
                        Msg = "Fehler beim Zurücksetzten der Batteriedaten.!"
                    Else
                        Msg = "Error reseting battery data.!"
                    End If
                    AddToList(Msg)
                    MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
                    GoTo MOne
                Else
                    If LG_GR Then
                        Msg = "Batteriedaten wurden zurückgesetzt."
                    Else
                        Msg = "Battery reset successfully done."
                    End If
                    AddToList(Msg)
                    If LG_GR Then
                        Msg = "Neustart wird/wurde durchgeführt... (Bitte abwarten)"
                    Else
                        Msg = "Softreset will be done... (Please wait)"
                    End If
                    AddToList(Msg)
                    chkResetBattery.Checked = False
                End If

            Else

                ' --------------------------------
                ' disconnect
                ' --------------------------------
                If PROTECTOR_disconnect() <> 1 Then

                    ' second attempt
                    PROTECTOR_disconnect()
                End If
            End If

            ' Only this call produces the graph and the text file. It is reached only when
            ' parameters and database mode were read.
            DisplayAndSave_ServiceData(ptrInd, SVAR, overflowIND, ptrSpg, EEarray2, overflowSPG, SVPtr, SVE, overflowSVE, SVARH)

        End If

MOne:
        ' Single exit for success and every failure; resetting the cursor here re-enables closing
        ' the form.
        MousePointer = mpDefault

    End Sub
    ''' <summary>
    ''' Draws the two histories into picBattery (extended mode only) and writes the text report. The
    ''' file gets a header and every list line; in extended mode it also gets the rings in mV and,
    ''' when an event pointer was read, the cards and events. Each ring is walked from its stored
    ''' pointer, so after wrap-around it runs oldest to newest. Without overflow, a marker line
    ''' shows where the actual entries start.
    ''' </summary>
    Private Sub DisplayAndSave_ServiceData(lstPtrInd As Int32, valuesInd() As Byte, overflowHappenedInd As Boolean, _
                                        lstPtrSpg As Int32, valuesSpg() As Byte, overflowHappenedSpg As Boolean, _
                                        SVPtr As Int32, valuesSVE As String, overflowHappenedSV As Boolean, cards() As String)
        ' --------------------------------------------------------
        ' display SV data + create textfile
        ' --------------------------------------------------------
        Dim SV As Int32, SVB As Int32, SVo As Int32, SVoY As Int32, SVo1 As Int32, SVo2 As Int32

        If ELS_MOBILE.ELS4PDA_SERVICE Then

            ' Drawing goes into an off-screen bitmap. A copy is assigned to picBattery at the end
            ' and the previous image is disposed.
            Dim backBuffer As New Bitmap(picBattery.Width, picBattery.Height)
            Dim myBufferGraphicsObject As Graphics = Graphics.FromImage(backBuffer)
            myBufferGraphicsObject.Clear(Color.LightYellow)
            ' First pass over the 100 indication values: x steps 5 pixels (0..495) and y comes
            ' from calcY. Each point is joined to the previous one by a light-gray line, and the
            ' -1 start values suppress a line before the first point.
            SV = lstPtrInd
            SVo1 = -1
            SVo2 = -1
            For SVB = 0 To 99
                ' Ring wrap: starting at the pointer, index 100 becomes 0. A pointer of 98 visits
                ' 98, 99, 0, 1, ... 97, and a pointer above 99 starts at 0.
                If SV > 99 Then SV = 0
                SVo = SVo1 : SVoY = SVo2 : SVo1 = SVB * 5
                SVo2 = calcY(valuesInd(SV))
                If SVo <> -1 AndAlso SVoY <> -1 Then
                    myBufferGraphicsObject.DrawLine(Pens.LightGray, SVo, SVoY, SVo1, SVo2)
                End If
                myBufferGraphicsObject.DrawRectangle(Pens.Black, SVo1, SVo2, 1, 1)
                SV += 1
            Next SVB
            SV = lstPtrSpg
            SVo1 = -1
            SVo2 = -1
            ' Second series: 500 load-voltage values one pixel apart, drawn as red points with
            ' gray joins and wrapped after 499.
            For SVB = 0 To 499
                If SV > 499 Then SV = 0
                SVo = SVo1 : SVoY = SVo2 : SVo1 = SVB
                SVo2 = calcY(valuesSpg(SV))
                If SVo <> -1 AndAlso SVoY <> -1 Then
                    myBufferGraphicsObject.DrawLine(Pens.LightGray, SVo, SVoY, SVo1, SVo2)
                End If
                myBufferGraphicsObject.DrawRectangle(Pens.Red, SVo1, SVo2, 1, 1)
                SV += 1
            Next SVB

            ' Horizontal reference lines at 200, 181 and 175 match lblV32, lblV29 and lblV28,
            ' which LoadForm placed at the same calcY offsets.
            myBufferGraphicsObject.DrawLine(Pens.Blue, 0, calcY(200), picBattery.Width, calcY(200))
            myBufferGraphicsObject.DrawLine(Pens.Blue, 0, calcY(181), picBattery.Width, calcY(181))
            myBufferGraphicsObject.DrawLine(Pens.Blue, 0, calcY(175), picBattery.Width, calcY(175))
            ' Without overflow a gray line is drawn whose top x is (99 - pointer) * 5. Its bottom
            ' end uses the pointer clamped to 99.
            If Not overflowHappenedInd Then
                SV = lstPtrInd : If SV > 99 Then SV = 99
                myBufferGraphicsObject.DrawLine(Pens.Gray, (99 - lstPtrInd) * 5, 0, (99 - SV) * 5, picBattery.Height)
            End If
            ' The points are drawn again after the reference and marker lines so those lines do
            ' not cover them. This pass draws no joins.
            SV = lstPtrInd
            SVo1 = -1
            SVo2 = -1
            For SVB = 0 To 99
                If SV > 99 Then SV = 0
                SVo = SVo1 : SVoY = SVo2 : SVo1 = SVB * 5
                SVo2 = calcY(valuesInd(SV))
                myBufferGraphicsObject.DrawRectangle(Pens.Black, SVo1, SVo2, 1, 1)
                SV += 1
            Next SVB
            If Not overflowHappenedSpg Then
                SV = lstPtrSpg : If SV > 499 Then SV = 499
                ' Without overflow a vertical red line is drawn at x = 499 - pointer, for example
                ' at x = 379 for pointer 120.
                myBufferGraphicsObject.DrawLine(Pens.Red, 499 - lstPtrSpg, 0, 499 - lstPtrSpg, picBattery.Height)
            End If
            SV = lstPtrSpg
            SVo1 = -1
            SVo2 = -1
            For SVB = 0 To 499
                If SV > 499 Then SV = 0
                SVo = SVo1 : SVoY = SVo2 : SVo1 = SVB
                SVo2 = calcY(valuesSpg(SV))
                myBufferGraphicsObject.DrawRectangle(Pens.Red, SVo1, SVo2, 1, 1)
                SV += 1
            Next SVB

            ' The old image is disposed only after the new one is set, so the control never shows
            ' a disposed bitmap.
            Dim oldImage As Image = picBattery.Image
            picBattery.Image = New Bitmap(backBuffer)
            If oldImage IsNot Nothing Then oldImage.Dispose()
            myBufferGraphicsObject.Dispose()
            myBufferGraphicsObject = Nothing
            backBuffer.Dispose()
            backBuffer = Nothing
        End If      '04 extended output


        ' --------------------
        ' open textfile
        ' --------------------
        Dim last_device As String, tb As String
        Dim Datei As Int32                                       ' Fileindikator
        Dim svCard As Byte, svDay As Int32, svMonth As Int32, svYear As Int32

        Try
            ' The stem is working directory, type (two hex digits), a dash and number (eight hex
            ' digits), the same stem as the EEPROM dump. CreateCopyFileNameIfExists then adds the
            ' txt extension.
            last_device = ELS_MOBILE.WorkingDir & hex0(CURRENT_DEVICE_TYPE, 2) & "-" & hex0(CURRENT_DEVICE_NUMBER, 8)

            ' if already a saved log exists create a duplicate file name
            last_device = CreateCopyFileNameIfExists(last_device, "txt")

            ' FreeFile returns a nonzero number, so the Catch block can tell by Datei <> 0 whether
            ' a file was opened.
            Datei = FreeFile()
            FileOpen(Datei, last_device, OpenMode.Output)

            ' ---------------------
            ' writing data to file
            ' ---------------------
            If LG_GR Then
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Automatisch erstellter Bericht")
                PrintLine(Datei, "Tool: ELSmobile")
                PrintLine(Datei, "Datum/Uhrzeit: " & Now())
                PrintLine(Datei, "------------------------------")
            Else
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Automatically generated report")
                PrintLine(Datei, "Tool: ELSmobile")
                PrintLine(Datei, "Date/Time: " & Now())
                PrintLine(Datei, "------------------------------")
            End If
            ' The file repeats the list exactly, so lines that AddToList dropped in reduced mode
            ' are missing here as well.
            For SVB = 0 To lstService.Items.Count - 1
                PrintLine(Datei, VB6.GetItemString(lstService, SVB))
            Next SVB

            ' Reduced mode ends after the list: the file is closed and success is shown, but no
            ' file or path line is added to the list.
            If Not ELS4PDA_SERVICE Then
                FileClose(Datei)
                If LG_GR Then
                    MsgBox1("Bericht erfolgreich erstellt.", MsgBoxStyle.OkOnly, "")
                Else
                    MsgBox1("Report generated successfully.", MsgBoxStyle.OkOnly, "")
                End If
                Exit Sub
            End If

            If LG_GR Then
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Lastspannungswerte Indikationspulse in [mV]:")
            Else
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Load voltage values 'indication pulses' in [mV]:")
            End If
            ' Each value is printed times 16 as millivolts, so 200 becomes 3200. At the wrap point
            ' the marker line is written only when no overflow was recorded.
            SV = lstPtrInd
            For SVB = 0 To 99
                If SV > 99 Then
                    SV = 0
                    If Not overflowHappenedInd Then
                        If LG_GR Then
                            PrintLine(Datei, "#ab hier folgen tatsächliche Ereignisse")
                        Else
                            PrintLine(Datei, "#from here follow actual events")
                        End If
                    End If
                End If
                PrintLine(Datei, CStr(valuesInd(SV) * 16))
                SV += 1
            Next SVB

            If LG_GR Then
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Lastspannungswerte Lastspannung in [mV]:")
            Else
                PrintLine(Datei, "------------------------------")
                PrintLine(Datei, "Load voltage values 'Load voltage' in [mV]:")
            End If
            ' The load-voltage ring gets the same treatment over 500 entries, wrapping after 499
            ' and using its own overflow flag.
            SV = lstPtrSpg
            For SVB = 0 To 499
                If SV > 499 Then
                    SV = 0
                    If Not overflowHappenedSpg Then
                        If LG_GR Then
                            PrintLine(Datei, "#ab hier folgen tatsächliche Ereignisse")
                        Else
                            PrintLine(Datei, "#from here follow actual events")
                        End If
                    End If
                End If
                PrintLine(Datei, CStr(valuesSpg(SV) * 16))
                SV += 1
            Next SVB

            ' The card and event section is written only when an event pointer was read (not -1)
            ' and the event block was filled, which happens only in GO_FOR_PROTECTOR's
            ' EE-execution path.
            If SVPtr <> -1 AndAlso valuesSVE <> Nothing Then

                If LG_GR Then
                    PrintLine(Datei, "------------------------------")
                    PrintLine(Datei, "Service-Karten:")
                    For SVB = 0 To 2
                        ' Each card prints its first byte, a dot, then bytes 1 to 4 as one hex
                        ' run, so 05 00 12 34 56 becomes 05.00123456.
                        PrintLine(Datei, "Karte " & SVB & ": " & hex0(dllMIDB(cards(SVB), 0), 2) & "." & hex0(dllMIDB(cards(SVB), 1), 2) & hex0(dllMIDB(cards(SVB), 2), 2) & hex0(dllMIDB(cards(SVB), 3), 2) & hex0(dllMIDB(cards(SVB), 4), 2))
                    Next SVB
                    PrintLine(Datei, "------------------------------")
                    PrintLine(Datei, "Service-Events:")
                Else
                    PrintLine(Datei, "------------------------------")
                    PrintLine(Datei, "Service cards:")
                    For SVB = 0 To 2
                        PrintLine(Datei, "Card " & SVB & ": " & hex0(dllMIDB(cards(SVB), 0), 2) & "." & hex0(dllMIDB(cards(SVB), 1), 2) & hex0(dllMIDB(cards(SVB), 2), 2) & hex0(dllMIDB(cards(SVB), 3), 2) & hex0(dllMIDB(cards(SVB), 4), 2))
                    Next SVB
                    PrintLine(Datei, "------------------------------")
                    PrintLine(Datei, "Service events:")
                End If

                ' The 120 three-byte records are walked from the stored pointer, wrapping after
                ' 119, with the marker rule used for the other rings.
                SV = SVPtr
                If LG_GR Then
                    PrintLine(Datei, "Karte;Jahr;Monat;Tag;")
                Else
                    PrintLine(Datei, "Card;Year;Month;Day;")
                End If
                For SVB = 0 To 119
                    If SV > 119 Then
                        SV = 0
                        If Not overflowHappenedSV Then
                            If LG_GR Then
                                PrintLine(Datei, "#ab hier folgen tatsächliche Ereignisse")
                            Else
                                PrintLine(Datei, "#from here follow actual events")
                            End If
                        End If
                    End If

                    ' Byte 0 is the card, and the day is byte 1 divided by 8 (its top five bits).
                    ' The month is the low three bits of byte 1 doubled, OR the top bit of byte 2,
                    ' and the year is bits 1 to 5 of byte 2 plus 2000. For example, byte 1 = 123
                    ' gives day 15 and month 6 or 7 depending on that top bit.
                    svCard = dllMIDB(valuesSVE, SV * 3)
                    svDay = dllMIDB(valuesSVE, SV * 3 + 1) \ 8
                    svMonth = (dllMIDB(valuesSVE, SV * 3 + 1) And 7) * 2 Or (dllMIDB(valuesSVE, SV * 3 + 2) And &H80) \ &H80
                    svYear = (dllMIDB(valuesSVE, SV * 3 + 2) And &H3E) \ 2 + 2000

                    PrintLine(Datei, svCard & ";" & svYear & ";" & svMonth & ";" & svDay & ";")
                    SV += 1
                Next SVB
            End If


            '--------------
            ' close textfile
            '--------------
            PrintLine(Datei, "------------------------------")
            ' After closing, the list gets the file name and WorkingDir0. These lines are not part
            ' of the saved file.
            FileClose(Datei)
            If LG_GR Then
                AddToList("Bericht wurde gespeichert.", False)
                last_device = ExtractFileName(last_device)
                AddToList("Datei: " & last_device, False)
                AddToList("Pfad: " & WorkingDir0, False)
                MsgBox1("Bericht erfolgreich erstellt.", MsgBoxStyle.OkOnly, "")
            Else
                AddToList("Report has been recorded.", False)
                last_device = ExtractFileName(last_device)
                AddToList("File: " & last_device, False)
                AddToList("Path: " & WorkingDir0, False)
                MsgBox1("Report generated successfully.", MsgBoxStyle.OkOnly, "")
            End If

        Catch ex As Exception
            ' The file is closed only if FreeFile had already supplied a number. The error is then
            ' shown and no success message follows.
            If Datei <> 0 Then FileClose(Datei)
            tb = "Error: " & CStr(Err.Number) & " - " & ex.Message
            MsgBox1(tb, MsgBoxStyle.Exclamation, "")
        End Try

    End Sub
    ''' <summary>
    ''' Appends one report line. Lines flagged True are dropped unless ELS4PDA_SERVICE is set, which
    ''' is how the reduced report leaves out details.
    ''' </summary>
    Private Sub AddToList(log_text As String, Optional NotIfServiceReportLight As Boolean = False)
        ' --------------------------------------------------------
        ' add item to list
        ' --------------------------------------------------------
        If Not ELS4PDA_SERVICE AndAlso NotIfServiceReportLight Then Exit Sub

        lstService.Items.Add(log_text)
        ' DoEvents lets the form repaint between the slow device reads. Selecting the last item
        ' keeps the newest line in view.
        DoEvents()
        lstService.ListIndex = lstService.ListCount - 1

    End Sub
    ''' <summary>
    ''' Maps a raw value to a y pixel in the battery graph. The value is clamped to 156..212,
    ''' shifted to 0..56, then inverted and doubled, so 212 or more lands at the top (0) and 156 or
    ''' less at 112. For example, 181 gives 2*(56-25) = 62.
    ''' </summary>
    Private Function calcY(value As Int32) As Int32
        ' --------------------------------------------------------
        ' convert 'Lastspannung' value into y-axis
        ' --------------------------------------------------------
        If value > 212 Then value = 212
        If value < 156 Then value = 156
        value -= 156
        calcY = 2 * (56 - value)

    End Function
    ''' <summary>
    ''' Warns about resetting battery data the first time the box is checked; answering No unchecks
    ''' it again. The reset itself happens only when a later report run reaches the reset step.
    ''' </summary>
    Private Sub chkResetBattery_CheckedChanged(sender As Object, e As EventArgs) Handles chkResetBattery.CheckedChanged
        ' ---------------------------------------------
        ' reset battery data in this EEmodule if true
        ' ---------------------------------------------
        Dim Msg As String
        ' The flag is set before the question, so the programmatic uncheck after No, which raises
        ' this event again, returns at once. Later checks are not asked again.
        If BatteryResetInfoDone Then Exit Sub
        If chkResetBattery.Checked = False Then Exit Sub
        BatteryResetInfoDone = True
        If LG_GR Then
            Msg = "HINWEIS: Die Batteriedaten dürfen nur dann zurückgesetzt werden, wenn zuvor eine neue Batterie eingesetzt wurde.! " &
                  "Andernfalls werden die Batteriedaten einer gebrauchten Batterie auf die Werte einer neuen Batterie gesetzt. " &
                  "Dies führt zu falschen Batteriedaten im System." & vbCrLf &
                  "(INFO: Batteriedaten werden mit Ausführen der Funktion [Bericht erstellen] zurückgesetzt)" & vbCrLf & vbCrLf &
                  "Möchten Sie diese Funktion wirklich aktivieren.?"
        Else
            Msg = "INFO: The battery data may be reset only if the battery was previously changed.! " &
                  "Otherwise, the battery data of a used battery are set to the values of a new battery " &
                  "This leads to incorrect battery information in the System " & vbCrLf &
                  "(INFO: The battery data will be reseted while executing [Service report])" & vbCrLf & vbCrLf &
                  "Do you really want to activate this function.?"
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the reset off.
        If MsgBox1(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "") = MsgBoxResult.No Then
            chkResetBattery.Checked = False
        End If

    End Sub

End Class
