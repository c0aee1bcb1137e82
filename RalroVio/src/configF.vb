' A settings dialog that fills its lists and translated captions once through LoadForm, then on
' each showing loads program flags from the database and registry into shared globals and mirrors
' them into check boxes. Each check box handler writes a change back to its global, to the log,
' and to either a database parameter or the registry. The port lists and address boxes share
' handlers that store the choice and open the port to test it, colouring the control by the
' result. regenerateComPorts sets these controls itself under a flag that makes the handlers
' return at once. Back and window close return Cancel; a language change closes the database and
' returns OK.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class configF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing field for MousePointer; holds the last code assigned, even one the setter then
    ''' rejects.
    ''' </summary>
    Private FrmMousePtr As Integer 'to keep track if user changes mouse
    ''' <summary>
    ''' Guards LoadForm so list items are added only once per instance; cleared again in
    ''' configF_Disposed.
    ''' </summary>
    Private FormLoaded As Boolean
    ''' <summary>
    ''' Set by the first Shown so the setup there runs once per showing; cleared by Back, by a
    ''' language change and by LoadForm, and checked by Closing.
    ''' </summary>
    Private FormShown As Boolean
    ''' <summary>
    ''' The setter maps the code to a cursor, copies it to each control in Me.Controls (only that
    ''' collection is walked, and any exception is ignored), then calls Pause. The field is assigned
    ''' before the Select, so an unsupported code is still stored when error 5 is raised.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            Dim i As System.Windows.Forms.Control
            ''
            FrmMousePtr = Value

            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.AppStarting
                Case Else
                    'Handle Non-Implemented cases
                    Err.Raise(5)
            End Select

            Try
                For Each i In Me.Controls
                    i.Cursor = Me.Cursor
                Next i
            Catch
            End Try
            Pause((20))
        End Set
    End Property

    ''' <summary>
    ''' Clearing FormShown makes the next showing reload settings; setting DialogResult ends the
    ''' modal dialog with Cancel.
    ''' </summary>
    Private Sub BUT_Back_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        FormShown = False
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BUT_SelLanguage_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles BUT_SelLanguage.Click
        Dim lang, lang2 As String
        Dim function_e As Integer

        ' The language is read before and after the language dialog; only a different value leads
        ' to the disconnect below.
        lang = readReg("LANGUAGE")
        MousePointer = mpHourGlass
        languageF.LoadForm()
        MousePointer = mpDefault
        languageF.ShowDialog()
        Sleep((50))
        lang2 = readReg("LANGUAGE")

        ' On a change the user is told with message 20, the IR link is closed, this form is
        ' disabled and the splash stays up while the database closes, and the dialog returns OK.
        If lang2 <> lang Then
            function_e = 20 'Some settings will take effect only after clean restart or when a new database is created. \n The PPC must be disconnected press OK.
            Call MsgBox1(t(function_e), MsgBoxStyle.Information, "")
            'changes have been made, but must disconnect before we can do anything.
            Call domComDll_closeIr()
            Me.Enabled = False
            splashF.LAB_Loading.Text = ".........."
            splashF.Show()
            splashF.BringToFront()
            splashF.Refresh()
            MousePointer = mpHourGlass
            Call DLL_CloseDatabase()
            splashF.Hide()
            MousePointer = mpDefault
            Unloading = True ' 20060302 ADDED TO HOPEFULLY STOP DOUBLE-ENTRY ON TREE-CLICK after configuration change.
            FormShown = False
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' A new BatteryDepassivF is created on each click; the wait cursor covers only its LoadForm,
    ''' and it is closed after its modal dialog returns.
    ''' </summary>
    Private Sub BUT_EditDepassivation_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles BUT_EditDepassivation.Click

        MousePointer = mpHourGlass
        Dim BatteryDepassivF As New BatteryDepassivF
        BatteryDepassivF.LoadForm()
        MousePointer = mpDefault
        BatteryDepassivF.ShowDialog()
        Sleep((50))
        BatteryDepassivF.Close()
        BatteryDepassivF = Nothing

    End Sub

    ''' <summary>
    ''' The Checked branch writes only when the global was False, so checking a box that already
    ''' matches (as configF_Shown does) logs nothing and leaves the database alone. The Unchecked
    ''' branch has no such test: each change to unchecked logs and stores 0.
    ''' </summary>
    Private Sub CHK_Timezones_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Timezones.CheckStateChanged
        Select Case CHK_Timezones.CheckState
            Case CheckState.Checked
                If PROGRAM_TIMEZONES Then
                Else
                    PROGRAM_TIMEZONES = True
                    Call PDA_log("user: set PROGRAM TIMZONES to TRUE [0008]")
                    ' Parameter 3 is the same index configF_Shown reads into PROGRAM_TIMEZONES.
                    DB_SetProgParam(3, 1)
                End If
            Case Else
                PROGRAM_TIMEZONES = False
                Call PDA_log("user: set PROGRAM TIMZONES to FALSE [0009]")
                DB_SetProgParam(3, 0)
        End Select
    End Sub
    Private Sub CHK_Holidays_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Holidays.CheckStateChanged
        Select Case CHK_Holidays.CheckState
            Case CheckState.Checked
                If PROGRAM_HOLIDAYS Then
                Else
                    PROGRAM_HOLIDAYS = True
                    Call PDA_log("user: set PROGRAM HOLIDAYS to TRUE [0010]")
                    ' Parameter 0 pairs with PROGRAM_HOLIDAYS in configF_Shown.
                    DB_SetProgParam(0, 1)
                End If
            Case Else
                PROGRAM_HOLIDAYS = False
                Call PDA_log("user: set PROGRAM HOLIDAYS to FALSE [0011]")
                DB_SetProgParam(0, 0)
        End Select
    End Sub
    Private Sub CHK_Vacations_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Vacations.CheckStateChanged
        Select Case CHK_Vacations.CheckState
            Case CheckState.Checked
                If PROGRAM_VACATIONS Then
                Else
                    PROGRAM_VACATIONS = True
                    Call PDA_log("user: set PROGRAM VACATIONS to TRUE [0012]")
                    ' Parameter 5 pairs with PROGRAM_VACATIONS in configF_Shown.
                    DB_SetProgParam(5, 1)
                End If
            Case Else
                PROGRAM_VACATIONS = False
                Call PDA_log("user: set PROGRAM VACATIONS to FALSE [0013]")
                DB_SetProgParam(5, 0)
        End Select
    End Sub
    Private Sub CHK_Events_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Events.CheckStateChanged
        Select Case CHK_Events.CheckState
            Case CheckState.Checked
                If READ_EVENTS Then
                Else
                    READ_EVENTS = True
                    Call PDA_log("user: set READ EVENTS to TRUE [0013]")
                    ' Parameter 6 pairs with READ_EVENTS in configF_Shown.
                    DB_SetProgParam(6, 1)
                End If
            Case Else
                READ_EVENTS = False
                Call PDA_log("user: set READ EVENTS to FALSE [0014]")
                DB_SetProgParam(6, 0)
        End Select
    End Sub
    Private Sub CHK_TimeDate_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_TimeDate.CheckStateChanged
        Select Case CHK_TimeDate.CheckState
            Case CheckState.Checked
                If PROGRAM_TIMEANDDATE Then
                Else
                    PROGRAM_TIMEANDDATE = True
                    Call PDA_log("user: set PROGRAM TIMEANDDATE to TRUE [0015]")
                    ' Parameter 2 pairs with PROGRAM_TIMEANDDATE in configF_Shown.
                    DB_SetProgParam(2, 1)
                End If
            Case Else
                PROGRAM_TIMEANDDATE = False
                Call PDA_log("user: set PROGRAM TIMEANDDATE to FALSE [0016]")
                DB_SetProgParam(2, 0)
        End Select
    End Sub
    Private Sub CHK_Transponders_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Transponders.CheckStateChanged
        Select Case CHK_Transponders.CheckState
            Case CheckState.Checked
                If PROGRAM_TRANSPONDERS Then
                Else
                    PROGRAM_TRANSPONDERS = True
                    Call PDA_log("user: set PROGRAM TRANSPONDERS to TRUE [0017]")
                    ' Parameter 4 pairs with PROGRAM_TRANSPONDERS in configF_Shown.
                    DB_SetProgParam(4, 1)
                End If
            Case Else
                PROGRAM_TRANSPONDERS = False
                Call PDA_log("user: set PROGRAM TRANSPONDERS to FALSE [0018]")
                DB_SetProgParam(4, 0)
        End Select
    End Sub
    Private Sub CHK_Sps_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CHK_Sps.CheckStateChanged
        Select Case CHK_Sps.CheckState
            Case CheckState.Checked
                If PROGRAM_SPS Then
                Else
                    PROGRAM_SPS = True
                    Call PDA_log("user: set PROGRAM SPS to TRUE [0019]")
                    ' Parameter 1 pairs with PROGRAM_SPS in configF_Shown.
                    DB_SetProgParam(1, 1)
                End If
            Case Else
                PROGRAM_SPS = False
                Call PDA_log("user: set PROGRAM SPS to FALSE [0020]")
                DB_SetProgParam(1, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Sound is kept in the registry as the text TRUE or FALSE; configF_Shown sets SOUND only when
    ''' the value is exactly TRUE.
    ''' </summary>
    Private Sub CHK_Sound_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles chkSound.CheckStateChanged
        Select Case chkSound.CheckState
            Case CheckState.Checked
                If SOUND Then
                Else
                    SOUND = True
                    Call PDA_log("user: set SOUND to TRUE [0021]")
                    Call addReg("SOUND", "TRUE")
                End If
            Case Else
                SOUND = False
                Call PDA_log("user: set SOUND to FALSE [0022]")
                Call addReg("SOUND", "FALSE")
        End Select
    End Sub

    ''' <summary>
    ''' Same registry pattern as sound; configF_Shown does not reload SINGLECLICK, it only shows the
    ''' current global.
    ''' </summary>
    Private Sub chkSingleClick_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles chkSingleClick.CheckStateChanged
        Select Case chkSingleClick.CheckState
            Case CheckState.Checked
                If SINGLECLICK Then
                Else
                    SINGLECLICK = True
                    Call PDA_log("user: set SINGLECLICK to TRUE [0023]")
                    Call addReg("SINGLECLICK", "TRUE")
                End If
            Case Else
                SINGLECLICK = False
                Call PDA_log("user: set SINGLECLICK to FALSE [0024]")
                Call addReg("SINGLECLICK", "FALSE")
        End Select
    End Sub

    ''' <summary>
    ''' Item data is the COM number 1 to 16 set in LoadForm, e.g. the fifth row gives 5 and stores
    ''' "COM5:". Any other value falls back to COM1 and always rewrites the registry.
    ''' </summary>
    Private Sub CMB_IrActisysPort_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CMB_IrActisysPort.SelectedIndexChanged
        Dim a As Integer = GetItemData(CMB_IrActisysPort, CMB_IrActisysPort.SelectedIndex)
        If a > 0 And a < 17 Then
            If ActisysComPort = a Then
            Else
                ActisysComPort = a
                Call addReg("ACTISYS_COMPORT", "COM" & a & ":")
            End If
        Else
            ActisysComPort = 1
            Call addReg("ACTISYS_COMPORT", "COM1:")
        End If
    End Sub

    ''' <summary>
    ''' Set by regenerateComPorts so that its own SelectedIndex and Text assignments do not run the
    ''' port handlers.
    ''' </summary>
    Private RegenerateInProgress As Boolean
    ''' <summary>
    ''' Stops the TL port handler running again while it is already running, for example through
    ''' DoEvents or its own text box event.
    ''' </summary>
    Private RegenerateInProgress_TLPort As Boolean
    ''' <summary>
    ''' Same re-entry guard for the PC port handler.
    ''' </summary>
    Private RegenerateInProgress_IrPcPort As Boolean
    ''' <summary>
    ''' Item data 0 is IR, 1 is NET, 2 is COM (see LoadForm). Both link modes are switched off in
    ''' the globals and the DLL first, then only the chosen one is switched on again at the end.
    ''' </summary>
    Private Sub CMB_IrPcPort_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CMB_IrPcPort.SelectedIndexChanged
        Dim CI As Integer

        If RegenerateInProgress Then Exit Sub
        If RegenerateInProgress_IrPcPort Then Exit Sub 'AS 20070313

        RegenerateInProgress_IrPcPort = True 'AS 20070313

        MousePointer = mpHourGlass
        ' DoEvents can dispatch other events while this runs, which is why the guard is set before
        ' it.
        DoEvents()

        CI = GetItemData(CMB_IrPcPort, CMB_IrPcPort.SelectedIndex)
        ACTIVESYNC = False
        PCINFRARED = False
        Call domComDll_setPCINFRARED(0)
        Call domComDll_setACTIVESYNC(0)

        Select Case CI
            Case 1 '"NET"
            Case Else
                ' check to see if there is a "COM#" address in the text box
                'if yes, connect to the computer via the specified port as COM
                Try
                    ' Right keeps everything after the first three characters, so "COM12" gives
                    ' "12". Any exception in this block turns the box red and resets the port to
                    ' 1.
                    If Microsoft.VisualBasic.Left(TXT_IrPcPortAddress.Text, 3) = "COM" Then
                        PCcomPort = (Microsoft.VisualBasic.Right(TXT_IrPcPortAddress.Text, TXT_IrPcPortAddress.Text.Length - 3))

                        ' The port is opened only to test it: on success the address is saved, the
                        ' box turns green and the port is closed again.
                        If prepare_Communication2(PCcomPort, False, 5) Then
                            Call addReg("PC_COMPORTADDR", "COM" & CStr(PCcomPort))
                            TXT_IrPcPortAddress.BackColor = Color.LightGreen 'OK
                            Call cleanup_Communication()

                        Else

                            PCcomPort = 1 'default port
                            TXT_IrPcPortAddress.BackColor = Color.Red 'INVALID

                        End If


                    Else

                        PCcomPort = 1 'default port
                        TXT_IrPcPortAddress.BackColor = Color.Red 'INVALID

                    End If
                Catch ex As Exception
                    PCcomPort = 1 'default port
                    TXT_IrPcPortAddress.BackColor = Color.Red 'INVALID
                End Try
        End Select
        '
        If CI = 0 Then
            Call addReg("PC_COMPORT", "IR")
            Call domComDll_setPCINFRARED(1)
            PCINFRARED = True
        Else
            If CI = 2 Then
                Call addReg("PC_COMPORT", "COM")
            Else
                '======================== (TCP/IP)
                PCcomPort = 1 'default port
                ' In network mode the box holds a host address; it is stored in the DLL and the
                ' registry without a test, and white marks it as untested.
                HOSTADDR = TXT_IrPcPortAddress.Text
                Call domComDll_setHOSTADDR(HOSTADDR)
                Call addReg("PC_COMPORT", "NET (TCP/IP)")
                Call addReg("PC_COMPORTADDR", HOSTADDR)
                TXT_IrPcPortAddress.BackColor = Color.White
                Call domComDll_setACTIVESYNC(1)
                ACTIVESYNC = True

            End If
        End If
        MousePointer = mpDefault
        RegenerateInProgress_IrPcPort = False 'AS 20070313
    End Sub

    ''' <summary>
    ''' Each edit of the address reruns the whole port handler, including a port open attempt unless
    ''' NET is selected.
    ''' </summary>
    Private Sub TXT_IrPcPortAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_IrPcPortAddress.TextChanged
        Call CMB_IrPcPort_SelectedIndexChanged(TXT_IrPcPortAddress, New System.EventArgs)
    End Sub

    Private Sub regenerateComPorts()
        '************************************************************************************
        'decodes the currently set ports into readable format, and detects port states
        'must be called every time formshow and whenever a change is to be reflected in the ports
        'UPDATED 0.9 11.03.2004
        '************************************************************************************
        Dim firmware1, firmware2, firmware3, firmware4 As Byte
        Dim firmwarereturn As Byte

        ' Stays True until the end, past the final DoEvents, so events queued by the assignments
        ' below are also ignored by the handlers.
        RegenerateInProgress = True

        Call regenerateComPortsINVISIBLE()
        '****** READ THE ARRAYS AND DISPLAY THE CURRENT SETTINGS (GO BETWEEN ARRAYS AS NEEDED)
        '*********************************************************************************
        'ACTISYS PORT
        If ActisysComPort > 0 And ActisysComPort < 17 Then
            ' Row index is the port minus 1 because LoadForm added COM1 to COM16 in order; a
            ' stored port outside 1 to 16 shows the COM1 row.
            CMB_IrActisysPort.SelectedIndex = ActisysComPort - 1
        Else
            CMB_IrActisysPort.SelectedIndex = 0
        End If
        DoEvents()
        'TL_PORT handled
        If TLPort > 0 And TLPort < 17 Then
            CMB_TLPort.SelectedIndex = TLPort - 1
        Else
            CMB_TLPort.SelectedIndex = 0
        End If
        DoEvents()
        ' The two fields are joined with a dot at position 2, the layout the TL port handler
        ' parses back: 2 hex digits, a dot, 8 hex digits, 11 characters in all.
        TXT_TLPortAddress.Text = hex0(TLPortType, 2) & "." & hex0(TLPortID, 8)
        TXT_TLPortAddress.BackColor = Color.LightYellow
        ' TL_PORT Address handled

        ' BK 0.9 11.03.2004
        DoEvents()
        ' Probe: open the port, turn PROGINFRARED off, set device type and number, allow one retry
        ' and ask for firmware. Return 1 turns both controls green, another return leaves the list
        ' yellow, and a failed open turns it red.
        If prepare_Communication2(TLPort, False, 5) Then
            Call domComDll_setPROGINFRARED(0)
            Call ELS_DEVsetType(TLPortType)
            Call ELS_DEVsetNum(TLPortID)
            Call domComDll_setMAXCONNECTIONRETRIES(1)
            firmwarereturn = ELS_P_PDAgetDeviceFirmware(firmware1, firmware2, firmware4, firmware3)
            If firmwarereturn = 1 Then
                TXT_TLPortAddress.BackColor = Color.LightGreen
                CMB_TLPort.BackColor = Color.LightGreen
            Else
                CMB_TLPort.BackColor = Color.LightYellow
            End If
        Else
            CMB_TLPort.BackColor = Color.Red
        End If
        DoEvents()

        ' PROGINFRARED is turned back on and the port closed whatever the probe result.
        Call domComDll_setPROGINFRARED(1)

        Call cleanup_Communication()

        ' With ActiveSync the NET row and the host address are shown; otherwise the COM text is
        ' shown with the IR or COM row. These assignments fire the PC port handler, which returns
        ' at once under RegenerateInProgress.
        If ACTIVESYNC Then
            'IR_PC
            CMB_IrPcPort.SelectedIndex = 1
            TXT_IrPcPortAddress.Text = HOSTADDR
            TXT_IrPcPortAddress.BackColor = Color.White
        Else
            TXT_IrPcPortAddress.Text = "COM" & PCcomPort
            TXT_IrPcPortAddress.BackColor = Color.LightGreen
            If PCINFRARED Then
                CMB_IrPcPort.SelectedIndex = 0
            Else
                CMB_IrPcPort.SelectedIndex = 2
            End If
        End If


        DoEvents()

        RegenerateInProgress = False

    End Sub

    ''' <summary>
    ''' Runs once per showing. All seven program flags and SOUND are cleared, then each flag is set
    ''' when its database parameter is above 0, so a missing or zero parameter reads as False. The
    ''' check boxes are then set from the globals and the ports are probed.
    ''' </summary>
    Private Sub configF_Shown(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Shown

        If FormShown Then Exit Sub
        FormShown = True

        ' The language button's caption is the stored language value itself.
        BUT_SelLanguage.Text = readReg("LANGUAGE")

        '===========================
        PROGRAM_TIMEANDDATE = False
        PROGRAM_TIMEZONES = False
        PROGRAM_HOLIDAYS = False
        PROGRAM_VACATIONS = False

        READ_EVENTS = False
        PROGRAM_SPS = False
        PROGRAM_TRANSPONDERS = False

        SOUND = False

        '===========================

        If DB_GetProgParam(2) > 0 Then
            PROGRAM_TIMEANDDATE = True
        End If
        If DB_GetProgParam(3) > 0 Then
            PROGRAM_TIMEZONES = True
        End If
        If DB_GetProgParam(0) > 0 Then
            PROGRAM_HOLIDAYS = True
        End If
        If DB_GetProgParam(5) > 0 Then
            PROGRAM_VACATIONS = True
        End If
        '=================
        If DB_GetProgParam(6) > 0 Then
            READ_EVENTS = True
        End If
        If DB_GetProgParam(1) > 0 Then
            PROGRAM_SPS = True
        End If
        If DB_GetProgParam(4) > 0 Then
            PROGRAM_TRANSPONDERS = True
        End If
        '==============

        If readReg("SOUND") = "TRUE" Then
            SOUND = True
        Else
            'don't change
        End If

        ' Setting a box fires its handler only when its state changes; since the globals now equal
        ' the database, a box turning checked writes nothing, while one turning unchecked logs and
        ' rewrites 0.
        If PROGRAM_TIMEANDDATE Then
            CHK_TimeDate.CheckState = CheckState.Checked
        Else : CHK_TimeDate.CheckState = CheckState.Unchecked
        End If
        If PROGRAM_TIMEZONES Then
            CHK_Timezones.CheckState = CheckState.Checked
        Else : CHK_Timezones.CheckState = CheckState.Unchecked
        End If
        If PROGRAM_HOLIDAYS Then
            CHK_Holidays.CheckState = CheckState.Checked
        Else : CHK_Holidays.CheckState = CheckState.Unchecked
        End If
        If PROGRAM_VACATIONS Then
            CHK_Vacations.CheckState = CheckState.Checked
        Else : CHK_Vacations.CheckState = CheckState.Unchecked
        End If

        If READ_EVENTS Then
            CHK_Events.CheckState = CheckState.Checked
        Else : CHK_Events.CheckState = CheckState.Unchecked
        End If
        If PROGRAM_SPS Then
            CHK_Sps.CheckState = CheckState.Checked
        Else : CHK_Sps.CheckState = CheckState.Unchecked
        End If

        If PROGRAM_TRANSPONDERS Then
            CHK_Transponders.CheckState = CheckState.Checked
        Else : CHK_Transponders.CheckState = CheckState.Unchecked
        End If

        chkSound.Checked = SOUND

        chkSingleClick.Checked = SINGLECLICK

        '=================
        ScreenMousePointer = mpHourGlass
        ' The screen-wide wait cursor is set before the port probe, which can take a while.
        Pause((50))

        Call regenerateComPorts()


        ScreenMousePointer = mpDefault
    End Sub

    ''' <summary>
    ''' Public so callers can fill the form before showing it; configF_Load calls it too, and
    ''' FormLoaded turns that second call into a no-op. For the PC list the item data equals the
    ''' row; for both COM lists it is row plus 1.
    ''' </summary>
    Public Sub LoadForm()
        Dim a As Integer
        ''
        If FormLoaded Then Exit Sub
        FormLoaded = True
        ''
        With CMB_IrPcPort
            .Items.Add(("IR (ACT-IR220L+)"))
            SetItemData(CMB_IrPcPort, 0, 0)
            .Items.Add(("NET (TCP/IP)"))
            SetItemData(CMB_IrPcPort, 1, 1)
            .Items.Add(("COM (RS232)"))
            SetItemData(CMB_IrPcPort, 2, 2)
        End With
        With CMB_IrActisysPort
            For a = 1 To 16
                ' Item text is built from the pattern and the number; the number itself goes into
                ' the item data read by the handlers.
                .Items.Add(using1I("COM#:", a))
                SetItemData(CMB_IrActisysPort, a - 1, a)
            Next
        End With
        With CMB_TLPort
            For a = 1 To 16
                .Items.Add(using1I("COM#:", a))
                SetItemData(CMB_TLPort, a - 1, a)
            Next
        End With

        With Me
            ' All captions come from the translation table t by fixed index; the window title
            ' combines AppTitle with t(22), the same text as the title label.
            .Text = Format2(AppTitle, t(22))
            FRA_Setup.Text = t(21)

            '--- labels
            LAB_Title.Text = t(22)
            LAB_IrPcPort.Text = t(31)
            LAB_IrPcPortAddress.Text = t(567)
            LAB_TLPort.Text = t(579)
            LAB_TLPortAddress.Text = t(578)
            LAB_Language.Text = t(19)

            FRA_OneButtonGo.Text = t(2)

            CHK_TimeDate.Text = t(23)
            CHK_Timezones.Text = t(24)
            CHK_Holidays.Text = t(25)
            CHK_Vacations.Text = t(26)
            CHK_Events.Text = t(27)
            CHK_Sps.Text = t(28)
            CHK_Transponders.Text = t(29)
            frmSound.Text = t(30)
            chkSound.Text = t(30)
            frmOther.Text = t(588)
            chkSingleClick.Text = t(589)
            LAB_WeeklyBatteryDepassivation.Text = t(590)
            BUT_EditDepassivation.Text = t(144)
            btnBack.Text = t(18)

        End With
        ''
        FormShown = False
    End Sub

    Private Sub configF_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Does nothing more if a caller already ran LoadForm.
        Call LoadForm()
    End Sub

    Private Sub configF_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing from the title bar while shown goes through Back, so FormShown is cleared and
        ' the result is Cancel.
        If FormShown Then BUT_Back_Click(btnBack, New System.EventArgs)
    End Sub

    Private Sub configF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Lets LoadForm run again for this instance after it is disposed.
        FormLoaded = False
    End Sub

    ''' <summary>
    ''' The port from item data is stored as "COMn:" before the address is checked. The address must
    ''' be 11 characters after trimming, with a dot at index 2, e.g. "0A.0000012F" gives type 10 and
    ''' ID 303. The port is probed the same way as in regenerateComPorts.
    ''' </summary>
    Private Sub CMB_TLPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMB_TLPort.SelectedIndexChanged
        Dim p As Integer
        Dim firmware1, firmware2, firmware3, firmware4 As Byte
        Dim firmwarereturn As Byte

        If RegenerateInProgress Then Exit Sub
        If RegenerateInProgress_TLPort Then Exit Sub 'AS 20070313

        RegenerateInProgress_TLPort = True 'AS 20070313

        MousePointer = mpHourGlass
        Dim S As String
        DoEvents()
        p = GetItemData(CMB_TLPort, CMB_TLPort.SelectedIndex)
        TLPort = p
        Call addReg("TLPORT", "COM" & p & ":")
        '
        S = TXT_TLPortAddress.Text.Trim()
        If S.Length = 11 AndAlso S.Chars(2) = "." Then
            Try
                TLPortType = Int32.Parse(Microsoft.VisualBasic.Left(S, 2), Globalization.NumberStyles.HexNumber)
                ' Eight hex digits always fit Int32 as a bit pattern, so IDs above 7FFFFFFF come
                ' out negative; a non-hex character throws and the box turns red.
                TLPortID = Int32.Parse(Microsoft.VisualBasic.Right(S, 8), Globalization.NumberStyles.HexNumber)
                ' The untrimmed text is stored, while parsing used the trimmed copy.
                Call addReg("TLPORTADDR", TXT_TLPortAddress.Text)
                TXT_TLPortAddress.BackColor = Color.LightYellow
                ' TL_PORT Address handled

                ' BK 0.9 11.03.2004
                If prepare_Communication2(TLPort, False, 5) Then
                    Call domComDll_setPROGINFRARED(0)
                    Call ELS_DEVsetType(TLPortType)
                    Call ELS_DEVsetNum(TLPortID)
                    Call domComDll_setMAXCONNECTIONRETRIES(1)
                    firmwarereturn = ELS_P_PDAgetDeviceFirmware(firmware1, firmware2, firmware4, firmware3)
                    If firmwarereturn = 1 Then
                        TXT_TLPortAddress.BackColor = Color.LightGreen
                        CMB_TLPort.BackColor = Color.LightGreen
                    Else
                        CMB_TLPort.BackColor = Color.LightYellow
                    End If
                Else
                    CMB_TLPort.BackColor = Color.Red
                End If

                ' Restores PROGINFRARED and closes the port after the probe, as in
                ' regenerateComPorts.
                Call domComDll_setPROGINFRARED(1)
                Call cleanup_Communication()
            Catch ex As Exception
                TXT_TLPortAddress.BackColor = Color.Red 'INVALID
            End Try
        Else
            TXT_TLPortAddress.BackColor = Color.Red 'INVALID
        End If
        MousePointer = mpDefault
        RegenerateInProgress_TLPort = False 'AS 20070313
    End Sub


    Private Sub TXT_TLPortAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT_TLPortAddress.TextChanged
        ' Each edit reruns the TL handler and rewrites TLPORT; partial text fails the length check
        ' and turns red without a probe.
        Call CMB_TLPort_SelectedIndexChanged(TXT_TLPortAddress, New System.EventArgs)
    End Sub

End Class
