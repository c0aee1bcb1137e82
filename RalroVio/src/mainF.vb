' Builds the main menu form: on load it works out the language, checks that the communication
' library loads, opens and version-checks the database, and either registers a serial number or
' starts demo mode before reading access flags and settings. After that, three picture/label pairs
' (plus F8, F9 and F10) open the configuration, PC connection and management dialogs, and each of
' these blocks re-entry while its dialog is open. Closing goes through a shared sequence:
' FormClosing cancels the request and starts TimerExit, the tick sets Unloading and calls
' Form_OKClick, and that method tears down and closes again, which FormClosing then lets through.
' The MousePointer property drives the cursor for the form and all its controls, and FormClosing
' reads it to refuse closing while busy.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic

Public Class mainF
    '-----------------------------------------------------------------------------------
    Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------------
    Private lastComPort As String
    ''' <summary>
    ''' True while the to-do list fills the form; Form_OKClick then restores the list instead of
    ''' shutting down.
    ''' </summary>
    Private isToDoListMaximized As Boolean
    ''' <summary>
    ''' When True, Form_OKClick asks for confirmation before shutting down; the Exit button sets it
    ''' and the management shutdown path clears it.
    ''' </summary>
    Private AskForExit As Boolean
    '-----------------------------------------------------------------------------------
    'variables for mouse cursor
    Private FrmMousePtr As Integer
    ''' <summary>
    ''' Backing field and property in the classic cursor-constant style; only mpDefault, mpHourGlass
    ''' and mpArrowHourGlass are accepted.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            ' The raw value is stored before validation, so an unknown value is still recorded
            ' even though Err.Raise(5) stops the cursor change.
            FrmMousePtr = Value
            ' Each accepted constant maps to one WinForms cursor; any other value raises run-time
            ' error 5 (invalid procedure call).
            Select Case FrmMousePtr
                Case mpDefault : Me.Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass : Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass : Me.Cursor = System.Windows.Forms.Cursors.AppStarting
                Case Else : Err.Raise(5)
            End Select
            ' Child controls keep their own cursor, so each top-level control is set explicitly;
            ' errors from individual controls are swallowed so a single failure does not abort the
            ' change.
            Dim ctl As System.Windows.Forms.Control
            Try
                For Each ctl In Controls
                    ctl.Cursor = Me.Cursor
                Next ctl
            Catch
            End Try
            ' DoEvents lets the new cursor paint before the slow work that callers start right
            ' after setting it.
            DoEvents()
        End Set
    End Property
    '-----------------------------------------------------------------------------------
    Private Sub LAB_Management_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles LAB_Management.DoubleClick
        ' Label double-clicks are routed to the picture's handler for the current mode, so the
        ' guard in whichever handler is called lets the action through.
        If SINGLECLICK Then PIC_Management_Click(PIC_Management, New System.EventArgs()) Else PIC_Management_DoubleClick(PIC_Management, New System.EventArgs())
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub LAB_OneButtonGo_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles LAB_OneButtonGo.DoubleClick
        If SINGLECLICK Then PIC_OneButtonGo_Click(PIC_OneButtonGo, New System.EventArgs()) Else PIC_OneButtonGo_DoubleClick(PIC_OneButtonGo, New System.EventArgs())
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub LAB_PcConnection_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles LAB_PcConnection.DoubleClick
        If SINGLECLICK Then PIC_PcConnection_Click(PIC_PcConnection, New System.EventArgs()) Else PIC_PcConnection_DoubleClick(PIC_PcConnection, New System.EventArgs())
    End Sub
    '-----------------------------------------------------------------------------------
    'Clicking an image or its caption will execute the same procedures
    Private Sub PIC_Management_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_Management.Click
        ' Only one of the Click/DoubleClick pair acts, chosen by the SINGLECLICK setting read from
        ' the registry in mainF_Load.
        If Not SINGLECLICK Then Exit Sub
        ' Static flag guarding against re-entry: the MousePointer setter calls DoEvents, so a
        ' second click can be dispatched while Management_Show is still running.
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            Management_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    'Clicking an image or its caption will execute the same procedures
    Private Sub PIC_Management_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_Management.DoubleClick
        If SINGLECLICK Then Exit Sub
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            Management_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Management_Show()
        '---
        PIC_Management.Image = PIC_Management2.Image : PIC_Management.Refresh()
        '---
        MousePointer = mpHourGlass : Sleep(200)

        ' The management dialog is opened only after checkPassword succeeds; on failure only the
        ' cursor is reset before the image is restored.
        If checkPassword() Then
            '---
            ELS_MOBILE.PasswordOK = True
            '---
            managementF.LoadForm() : MousePointer = mpDefault
            ' ShowDialog blocks until the dialog closes; the form is disposed at once so the next
            ' call to LoadForm starts fresh.
            managementF.ShowDialog() : Pause(50)
            managementF.Dispose()
            ' Unloading set on return from the dialog means the whole application must end here
            ' rather than return to the menu.
            If Unloading Then
                Pause(150) 'Because forms are not unloaded wait with close that close is not interfered
                ' AskForExit is cleared so no confirmation is asked; FormClosing sees Unloading
                ' and lets the close through at once, bypassing the TimerExit path.
                AskForExit = False : Me.Close()
                Application.Exit() : Exit Sub
            End If
            ' The to-do list is rebuilt only when ReloadToDoList asks for it, because show_ToDo
            ' scans all 200 device slots.
            If ReloadToDoList Then show_ToDo()
        Else
            MousePointer = mpDefault
        End If
        ' PIC_Management2 holds both images: Image is the pressed look set on entry, InitialImage
        ' the normal look restored here.
        PIC_Management.Image = PIC_Management2.InitialImage
        ' Briefly forcing TopMost raises the menu form above other windows after the modal dialog
        ' closes.
        TopMost = True : Pause(50) : TopMost = False 'Ensure that mainF will be shown on top
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        '---
        MousePointer = mpHourGlass
        '---
        infoF.LoadForm() : MousePointer = mpDefault
        ' Same modal pattern as the other dialogs: load, show, short pause, then dispose.
        infoF.ShowDialog() : Pause(50)
        infoF.Dispose()
        TopMost = True : Pause(50) : TopMost = False 'Ensure that mainF will be shown on top
        '---
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub BUT_Exit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Goes through Me.Close, so the confirmation question is asked in Form_OKClick after the
        ' timer fires.
        AskForExit = True : Me.Close()
    End Sub

    ''' <summary>
    ''' The shortcut keys match the captions set in mainF_Load; F9 performs the same admin check as
    ''' the picture handlers before opening the PC connection dialog.
    ''' </summary>
    Private Sub mainF_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then OneButtonGo_Show() : Exit Sub
        ' The re-entry guards in the click handlers are not applied on the keyboard path.
        If e.KeyCode = Keys.F9 Then CheckIsAdmin() : PcConnection_Show() : Exit Sub
        If e.KeyCode = Keys.F10 Then Management_Show() : Exit Sub
    End Sub

    ''' <summary>
    ''' The to-do list is filled only once the form is on screen, after all of mainF_Load has
    ''' finished.
    ''' </summary>
    Private Sub mainF_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        show_ToDo()
    End Sub

    ''' <summary>
    ''' Any failed step jumps to Error_Routine, which closes the form and exits the application; a
    ''' normal run reaches Exit Sub just before that label.
    ''' </summary>
    Private Sub mainF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim answer As Integer
        Dim BUF As String
        Dim RetVal As String
        Dim RetValI As Integer
        Dim InputData As Boolean
        Dim NUMERICVERSION As Byte, SUBVERSION As Byte
        Dim BUILD As Byte, RELEASE As Byte, RESERVED As Byte
        Dim strBuf As String
        Dim hModule As Integer
        Dim IsObex As Integer
        '-------------------------------------------------------------
        'Display main menu
        Me.Text = "SOLTEDOR ELSmobile V" & Mid$(hex0(69, 2), 1, 1) & "." & Mid$(hex0(69, 2), 2, 1) & " R3"
        '-------------------------------------------------------------
        'Check if language is set in registry
        '-------------------------------------------------------------
        BUF = readReg("LANGUAGE")
        ' The registry stores the language's display name, which is mapped to the two-letter code
        ' used for loading texts; an unrecognised or missing value is treated as a first run.
        Select Case BUF
            Case "Deutsch" : LANGUAGE = "GR"
            Case "English" : LANGUAGE = "UK"
            Case "Italiano" : LANGUAGE = "IT"
            Case "Polska" : LANGUAGE = "PL"
            Case "Nederlands" : LANGUAGE = "NL"
            Case "Francais" : LANGUAGE = "FR"
            Case "Espanol" : LANGUAGE = "SP"
            ' First run: the registry keys are created, default connection settings are written,
            ' and the user chooses a language in languageF, which must set LANGUAGE.
            Case Else
                '-------------------------------------------------------------
                'Error setup reg parameters
                '-------------------------------------------------------------
                If Not (CreateNewUserKey("Software", "SOLTEDOR Sicherheitstechnik")) Then GoTo Error_Routine
                If Not (CreateNewUserKey("Software\SOLTEDOR Sicherheitstechnik", "ELSmobile")) Then GoTo Error_Routine
                '-------------------------------------------------------------
                'Destination configuration
                addReg("PC_COMPORT", "NET (TCP/IP)")
                ' These defaults are written only on this path, so existing settings are never
                ' overwritten.
                addReg("PC_COMPORTADDR", "localhost")
                addReg("ACTISYS_COMPORT", "COM1:")
                addReg("TLPORT", "COM1:")
                addReg("TLPORTADDR", "33.FFFFFFFF")
                '-------------------------------------------------------------
                'Get language from user
                LANGUAGE = ""
                ' LANGUAGE is cleared first so that closing languageF without a choice leaves it
                ' empty and aborts startup.
                MousePointer = mpHourGlass
                languageF.LoadForm()
                MousePointer = mpDefault
                languageF.ShowDialog() : Sleep(50)
                If LANGUAGE = "" Then GoTo Error_Routine
        End Select
        LG_GR = (LANGUAGE = "GR")
        '-------------------------------------------------------------
        If Not LoadTextFile(WorkingDir & "ELSmobile.lg", LANGUAGE) Then GoTo Error_Routine
        '-------------------------------------------------------------
        'FORCE SPLASH SCREEN TO BE SHOWN
        '-------------------------------------------------------------
        splashF.Show() : splashF.BringToFront() : Sleep(1000)
        '-------------------------------------------------------------
        'CHECK IF SOLTEDOR COM LIBRARY IS AVAILABLE
        '-------------------------------------------------------------
        hModule = LoadLibrary(WorkingDir & "soltedorComDll32.dll")
        ' LoadLibrary returns 0 when the DLL cannot be loaded; this message is hard-coded in both
        ' languages because it may come before translated texts are usable.
        If hModule = 0 Then
            If LG_GR = True Then
                MsgBox1("Datei: ""soltedorComDll32.dll"" konnte nicht geladen werden.!" & vbCrLf & "Bitte führen Sie die ELSmobile-Installation nochmals durch.", MsgBoxStyle.Critical, "")
            Else
                MsgBox1("Could not load the SOLTEDOR library (soltedorComDll32.dll)" & vbCrLf & "Please run setup again!", MsgBoxStyle.Critical, "")
            End If
            GoTo Error_Routine
        End If
        '-------------------------------------------------------------
        'Open database
        '-------------------------------------------------------------
        MousePointer = mpHourGlass
        ' The database is opened before any DB_ or ELS_ call below reads from it.
        DLL_OpenDatabase(WorkingDir)
        MousePointer = mpDefault
        '-------------------------------------------------------------
        'Write DLL info
        '-------------------------------------------------------------
        strBuf = New String(dllChr(0), 30)
        ' strBuf is preallocated with 30 dllChr(0) characters so the library has a buffer of known
        ' length to write its info string into.
        PDA_log("APP: ELSmobile version:       V4.5 R3 ©2008-2014 SOLTEDOR")
        ' The buffer and its length are both passed so the library can fill the string in place.
        soltedorComDll_info(strBuf, strBuf.Length)
        PDA_log("APP: ELSmobile LIB version:   " & strBuf)
        '-------------------------------------------------------------
        'Check version before 4.45 R1
        '-------------------------------------------------------------
        RetValI = DB_GetVersion()
        ' A stored version of &H45 skips the check; for example &H43 is neither equal nor lower
        ' than &H41, so it also passes unchanged, while &H40 triggers the prompt.
        If RetValI <> &H45 Then  '- larger then DB_VERSION for now
            If RetValI < &H41 Then
                With My.Application.Info.Version
                    If LG_GR = True Then
                        RetVal = "Die ELSmobile Datenbank-Version konnte nicht festgestellt werden." & vbCrLf
                        RetVal = RetVal & using2I("Die Datenbank wurde mit einer Version < V#.# erzeugt.", .Major, .Minor) & vbCrLf
                        RetVal = RetVal & "Um sicherzustellen daß nur gültige Daten in der Datenbank sind," & vbCrLf
                        RetVal = RetVal & "wird die Datenbank jetzt überprüft und alle ungültigen Einträge werden entfernt." & vbCrLf & vbCrLf
                        RetVal = RetVal & "Fortfahren mit Überprüfung.?"
                    Else
                        RetVal = "ELSmobile Database Version could not be determinated." & vbCrLf
                        RetVal = RetVal & using2I("Database has been created with an version < V#.#.", .Major, .Minor) & vbCrLf
                        RetVal = RetVal & "To ensure that there is only valid data in the database," & vbCrLf
                        RetVal = RetVal & "the database will be checked now and all invalid entries will be removed." & vbCrLf & vbCrLf
                        RetVal = RetVal & "Proceed with check.?"
                    End If
                End With
                ' DefaultButton2 makes No the default; any answer other than Yes aborts startup
                ' without touching the database.
                answer = MsgBox1(RetVal, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
                If answer <> MsgBoxResult.Yes Then GoTo Error_Routine
                MousePointer = mpHourGlass
                ' Check_Database returns False on failure, and startup is aborted before the
                ' version is updated.
                InputData = Check_Database()
                MousePointer = mpDefault
                If Not InputData Then GoTo Error_Routine
                If LG_GR Then
                    RetVal = "Die Datenbank wurde erfolgreich überprüft."
                Else
                    RetVal = "Check database successfully done."
                End If
                MsgBox1(RetVal, MsgBoxStyle.Information, "")
                ' The version is stamped as &H41 only after a successful check, so the prompt is
                ' not shown again at the next start.
                DB_SetVersion(&H41)
            End If
        End If
        '-------------------------------------------------------------
        PasswordOK = False
        ' DEMO_MODE is true when PDA_PDAAUTHDONE returns 0; the serial prompt is shown only in
        ' that case.
        DEMO_MODE = PDA_PDAAUTHDONE() = 0
        ' The input box offers "DEMO" as default: keeping it starts demo mode with generated data,
        ' and anything else is decoded as a serial number.
        If DEMO_MODE Then
            '-------------------------------------------------------------
            RetVal = InputBox$(t(66), AppTitle, "DEMO")
            ' Demo mode generates sample data and changes the caption; DEMO_MODE stays True, which
            ' later blocks the PC connection dialog and skips the admin check and the port check.
            If RetVal = "DEMO" Then
                'START DEMO MODE
                create_demo_data()
                Me.Text = Format2("SOLTEDOR ELSmobile", "DEMO")
            Else
                'NORMAL SERIAL PROCEDURE
                InputData = decodeSerialNumber(RetVal, NUMERICVERSION, BUILD, RELEASE, RESERVED, SUBVERSION)
                ' Cancelling the input box returns an empty string, which ends the program without
                ' a message; any other undecodable entry shows t(56) first.
                If Not InputData Then
                    ' DEMO_MODE is still True on this path, so the test depends only on whether
                    ' the input was empty.
                    If (DEMO_MODE) AndAlso (RetVal = "") Then '- we are in DEMO_MODE yet and cancelled input dlg
                        GoTo Error_Routine
                    Else
                        MsgBox1(t(56), MsgBoxStyle.Critical, "")
                        GoTo Error_Routine
                    End If
                Else
                    ' The decoded version byte must carry the application's Major in its high
                    ' nibble and Minor in its low nibble; for example, with version 3.2 only a
                    ' byte of &H32 is accepted (&H32 And &HF0 = &H30 = 3 * 16, &H32 And &HF = 2).
                    If ((NUMERICVERSION And &HF0) = My.Application.Info.Version.Major * 16) And ((NUMERICVERSION And &HF) = My.Application.Info.Version.Minor) Then
                        'valid serial for THIS version: check it !
                        If ELS_setPDAserial(BUILD, RELEASE, RESERVED, SUBVERSION, NUMERICVERSION) <> 1 Then
                            'Error checking license
                            MsgBox1(t(56), MsgBoxStyle.Critical, "")
                            GoTo Error_Routine
                        End If
                        ' After a serial is accepted the password is reset to empty and the
                        ' session runs in full mode.
                        setPassword("")
                        DEMO_MODE = False
                    Else
                        MsgBox1(t(506), MsgBoxStyle.Critical, "")
                        GoTo Error_Routine
                    End If
                End If
            End If
        Else
            If ELS4PDA_DEBUG Then displayPDASerials()
        End If
        '-------------------------------------------------------------
        'Write buttons' captions
        LAB_OneButtonGo.Text = t(2) & " [F8]"
        ' The F-key hints in the captions match the keys handled in mainF_KeyUp.
        LAB_PcConnection.Text = t(3) & " [F9]"
        LAB_Management.Text = t(4) & " [F10]"
        btnExit.Text = t(5)
        '-------------------------------------------------------------
        'SET PCCLIENT MODE SUSPEND: for synching time/date/timezones 15.07.2011
        PDA_suspendPCclient()
        '-------------------------------------------------------------
        'Hide splash window
        splashF.Hide() : DoEvents()
        '-------------------------------------------------------------
        'Check if ObexServer is active
        '-------------------------------------------------------------
        If Not DEMO_MODE Then
            ' A nonzero result means the port is busy; either answer closes the database and ends
            ' the program, and only the Yes branch also shows t(20).
            IsObex = IsObexActive()
            ' Each outcome writes a numbered log entry so the cause of the shutdown can be found
            ' in the log.
            If IsObex <> 0 Then
                'Microsoft ActiveSync makes trouble with opening IR.DLL
                'ELSmobile ran generally without error before the sync of ActiveSync.
                'PROBLEM (ERROR 0002 ON THE PROTOCOL FILE)

                'Die IR (Infrarot) Schnittstelle wird vom Microsoft ActiveSync verwendet!

                answer = MsgBox1(t(50), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "")
                ' Logged before the answer is examined, so the busy-port case is recorded in every
                ' branch.
                PDA_log("APP: IR port cannot be opened due to com port busy error [0002]")
                ' With a Yes/No box only these two results are possible, so both branches end at
                ' Error_Routine.
                If answer = MsgBoxResult.Yes Then
                    PDA_log("APP: User opened beam settings. Application will be shut down! [0003]")
                    splashF.Show() : splashF.BringToFront() : splashF.Refresh()
                    MousePointer = mpHourGlass
                    DLL_CloseDatabase()
                    MousePointer = mpDefault
                    MsgBox1(t(20), MsgBoxStyle.OkOnly, "")
                    GoTo Error_Routine
                ElseIf answer = MsgBoxResult.No Then
                    ' The database is closed on both exits from this check because it was opened
                    ' earlier in mainF_Load.
                    PDA_log("APP: User did not open beam settings!? [0004]")
                    PDA_log("APP: IF YOU STILL ENCOUNTER PROBLEMS OPENING THE IR PORT TRY RESETTING YOUR PDA! [0005]")
                    splashF.Show() : splashF.BringToFront() : splashF.Refresh()
                    MousePointer = mpHourGlass
                    DLL_CloseDatabase()
                    MousePointer = mpDefault
                    GoTo Error_Routine
                End If
            End If
        End If
        '-------------------------------------------------------------
        'Read access authorisation parameters
        '----------------------------------------------------------
        PROGRAM_TIMEANDDATE = False
        ' All flags are cleared first so that a flag stays False unless its program parameter is
        ' positive; indices 0 to 6 are read in non-sequential order.
        PROGRAM_TIMEZONES = False
        PROGRAM_HOLIDAYS = False
        PROGRAM_VACATIONS = False
        READ_EVENTS = False
        PROGRAM_SPS = False
        PROGRAM_TRANSPONDERS = False
        ACTIVESYNC = False
        PCINFRARED = False
        '---
        If DB_GetProgParam(2) > 0 Then PROGRAM_TIMEANDDATE = True
        ' Each DB_GetProgParam index maps to one capability; any value above zero enables it.
        If DB_GetProgParam(3) > 0 Then PROGRAM_TIMEZONES = True
        If DB_GetProgParam(0) > 0 Then PROGRAM_HOLIDAYS = True
        If DB_GetProgParam(5) > 0 Then PROGRAM_VACATIONS = True
        If DB_GetProgParam(6) > 0 Then READ_EVENTS = True
        If DB_GetProgParam(1) > 0 Then PROGRAM_SPS = True
        If DB_GetProgParam(4) > 0 Then PROGRAM_TRANSPONDERS = True
        '-------------------------------------------------------------
        SOUND = (readReg("SOUND") = "TRUE")
        ' Chooses whether the menu pictures act on single click or double click; the Click and
        ' DoubleClick handlers check this flag.
        SINGLECLICK = (readReg("SINGLECLICK") = "TRUE")
        '-------------------------------------------------------------
        'Empty list box with the pending jobs
        isToDoListMaximized = False
        ' Sets the to-do list to its normal small size before the form is shown.
        regenerateComPortsINVISIBLE()
        Exit Sub
' Shared exit for every startup failure; Application.Exit ends the message loop, so the program
' stops even though the close request goes through FormClosing.
Error_Routine:
        ' Exit Sub keeps execution from falling back into the rest of the load sequence.
        Me.Close() : Application.Exit() : Exit Sub
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub mainF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Once Unloading is set, the close proceeds without further checks; this is the second
        ' pass after Form_OKClick, or the management shutdown path.
        If Unloading Then Exit Sub
        ' A cursor value above mpDefault means an operation is still running, so the close is
        ' refused with a beep.
        If MousePointer > mpDefault Then Beep() : e.Cancel = True : Exit Sub
        ' The close is cancelled and restarted later: TimerExit_Tick disables the timer, sets
        ' Unloading and calls Form_OKClick, which calls Me.Close again and now passes the check
        ' above.
        TimerExit.Enabled = True : e.Cancel = True
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Form_OKClick()
        ' While the to-do list is maximized, a close request only shrinks it; Unloading is reset
        ' so later closes take the normal path.
        If isToDoListMaximized Then
            LST_ToDo_MinMax() : Unloading = False
        Else
            ' Declining the confirmation resets Unloading, which leaves the form open and keeps
            ' later close requests from passing FormClosing unchecked.
            If AskForExit Then
                ' Only an explicit Yes continues to shutdown.
                If MsgBox1(t(63), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") <> MsgBoxResult.Yes Then Unloading = False : Exit Sub
            End If
            '-----------------------------------------------------------------------------------
            'IO-Protokoll
            soltedorComDll_closeIr()
            '-----------------------------------------------------------------------------------
            PDA_log("APP: User shut down Application [0006]")
            ' The menu is hidden and the splash screen shown because closing the database can take
            ' some time.
            Me.Hide() : MousePointer = mpHourGlass : splashF.LAB_Loading.Text = ".........." 'Hide MainMenu
            splashF.Show() : splashF.BringToFront() : splashF.Refresh() : DoEvents()
            '-----------------------------------------------------------------------------------
            'Close Main Database and Archive Database
            '-----------------------------------------------------------------------------------
            If ELS4PDA_DEBUG Then
                ' In debug builds the user can choose not to save the database; otherwise it is
                ' always closed, which saves it.
                If MsgBox1("SAVE DATABASE.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    DLL_CloseDatabase()
                End If
            Else
                ' The close comes after the IR port is closed and the log entry is written.
                DLL_CloseDatabase()
            End If
            '-----------------------------------------------------------------------------------
            splashF.Hide() : MousePointer = mpDefault : Me.Close() : Exit Sub
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub PIC_OneButtonGo_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_OneButtonGo.Click
        ' Same single-click gate and static re-entry guard as the management picture.
        If Not SINGLECLICK Then Exit Sub
        ' The guard is reset after OneButtonGo_Show returns, so the dialog can be opened again
        ' after it closes.
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            OneButtonGo_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub PIC_OneButtonGo_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_OneButtonGo.DoubleClick
        ' Active only in double-click mode; the matching Click handler acts in single-click mode.
        If SINGLECLICK Then Exit Sub
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            OneButtonGo_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub OneButtonGo_Show()
        ' Pressed image, busy cursor, modal dialog, then normal image and a raise to the top: the
        ' same pattern as Management_Show but without a password.
        PIC_OneButtonGo.Image = PIC_OneButtonGo2.Image : PIC_OneButtonGo.Refresh()
        MousePointer = mpHourGlass : Pause(200)
        obgconfigF.LoadForm() : MousePointer = mpDefault
        obgconfigF.ShowDialog() : Pause(50)
        obgconfigF.Dispose()
        PIC_OneButtonGo.Image = PIC_OneButtonGo2.InitialImage
        TopMost = True : Pause(50) : TopMost = False 'Ensure that mainF will be shown on top
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub CheckIsAdmin()
        ' In demo mode the date/time write setting is left untouched; the PC connection dialog
        ' refuses to open in that mode anyway.
        If DEMO_MODE Then Exit Sub
        ' IsUserAnAdmin checks whether the current user has administrator rights, and
        ' SetWriteDateTime receives that result.
        If IsUserAnAdmin() Then
            SetWriteDateTime(True)
        Else
            SetWriteDateTime(False)
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub PIC_PcConnection_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_PcConnection.Click
        ' The admin check runs before every opening of the dialog, so a change in user rights is
        ' picked up each time.
        If Not SINGLECLICK Then Exit Sub
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            ' CheckIsAdmin must come before PcConnection_Show because the dialog depends on the
            ' write setting it sets.
            CheckIsAdmin()
            PcConnection_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub PIC_PcConnection_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles PIC_PcConnection.DoubleClick
        If SINGLECLICK Then Exit Sub
        Static inProgress As Boolean
        If inProgress Then
        Else
            inProgress = True
            CheckIsAdmin()
            PcConnection_Show()
            inProgress = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub PcConnection_Show()
        ' The pressed image is set even in demo mode and is restored on both exit paths.
        PIC_PcConnection.Image = PIC_PcConnection2.Image : PIC_PcConnection.Refresh()
        MousePointer = mpHourGlass : Pause(200)
        ' Demo mode blocks the PC connection with a hard-coded message and returns without loading
        ' pcclientF.
        If DEMO_MODE Then
            Dim RetVal As String
            If LG_GR Then
                RetVal = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                RetVal = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(RetVal, MsgBoxStyle.Exclamation, "")
            PIC_PcConnection.Image = PIC_PcConnection2.InitialImage
            MousePointer = mpDefault
            Exit Sub
        End If
        ' The cursor is reset before ShowDialog because the modal dialog blocks until the user
        ' closes it.
        pcclientF.LoadForm() : MousePointer = mpDefault
        pcclientF.ShowDialog() : Pause(50)
        pcclientF.Dispose()
        ' The to-do list is rebuilt after the dialog because the connection can change the device
        ' flags it shows.
        show_ToDo()
        PIC_PcConnection.Image = PIC_PcConnection2.InitialImage
        TopMost = True : Pause(50) : TopMost = False 'Ensure that mainF will be shown on top
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub show_ToDo()
        ' Scans all 200 device slots and lists each device whose flag 1 is set, showing its
        ' description or, for entries without one, its magic number in hex.
        Dim item As String
        Dim magicnum As Integer
        Dim objecttype As Byte
        Dim descr As String, filesize As String
        Dim i As Integer
        '---
        MousePointer = mpHourGlass
        ' The list is hidden while being refilled and shown again only if at least one entry was
        ' added.
        LST_ToDo.Visible = False
        ' The list is cleared every time, so repeated calls do not duplicate entries.
        LST_ToDo.Items.Clear()
        '---
        For i = 0 To 199
            ' Both strings are preallocated with dllChr(0) characters, 21 and 41 long, so the DLL
            ' has buffers to write size and description into; they are recreated each pass so no
            ' leftover text carries over.
            filesize = New String(dllChr(0), 21)
            descr = New String(dllChr(0), 41)
            'if it is an enabled object type list
            If ELS_DBgetELSdevice(i, objecttype, magicnum, descr, filesize) = 1 Then
                'if it is enabled
                If ELS_DBreadFlag(i, 1) Then
                    'if it is a file
                    If dllMID(descr, 1) <> &HFF Then
                        ' A description whose first character code is not &HFF is shown with
                        ' trailing spaces removed.
                        item = RTrim(descr) : LST_ToDo.Items.Add(item)
                    Else
                        ' A first character of &HFF marks an entry without a description, so the
                        ' magic number is shown instead, formatted by hex0 to eight digits inside
                        ' "<0x...>".
                        item = "<0x" & hex0(magicnum, 8) & ">" : LST_ToDo.Items.Add(item)
                    End If
                End If
            End If
        Next i
        '---
        If LST_ToDo.Items.Count > 0 Then LST_ToDo.Visible = True
        ' Without any enabled device the list stays hidden and the menu keeps its normal layout.
        MousePointer = mpDefault
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub LST_ToDo_MinMax()
        ' Toggles between the normal layout and a full-size to-do list; the same flag decides in
        ' Form_OKClick whether a close request only shrinks the list.
        If isToDoListMaximized Then
            isToDoListMaximized = False
            LAB_Management.Visible = True
            LAB_OneButtonGo.Visible = True
            LAB_PcConnection.Visible = True
            btnInfo.Visible = True
            btnExit.Visible = True
            PIC_OneButtonGo.Visible = True
            PIC_PcConnection.Visible = True
            PIC_Management.Visible = True
            ' Normal layout: a short list (top 103, height 43) shown below the menu controls.
            LST_ToDo.Top = 103 : LST_ToDo.Height = 43
        Else
            ' Maximized layout: every menu control is hidden so that the list can cover the form.
            isToDoListMaximized = True
            LAB_Management.Visible = False
            LAB_OneButtonGo.Visible = False
            LAB_PcConnection.Visible = False
            btnInfo.Visible = False
            btnExit.Visible = False
            PIC_OneButtonGo.Visible = False
            PIC_PcConnection.Visible = False
            PIC_Management.Visible = False
            ' The list moves to top 6 and grows to height 265 to fill the space the menu controls
            ' vacated.
            LST_ToDo.Top = 6 : LST_ToDo.Height = 265
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub TimerExit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerExit.Tick
        '---
        TimerExit.Enabled = False : Unloading = True
        '---
        Form_OKClick()
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub mainF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Adjusts Panel21's height based on Panel13's current height each time the form is
        ' resized.
        Dim dif As Integer
        'ensure that image is not on the middle beetween LOGO panel and menu panel
        dif = (Panel13.Height - 6 + 4) Mod 13
        ' Panel21 takes the remainder of (Panel13.Height - 2) divided by 13, a value between 0 and
        ' 12 for any normal height; for example, a height of 100 gives 98 Mod 13 = 7.
        Panel21.Height = dif
    End Sub
    '-----------------------------------------------------------------------------------
End Class
