Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class systemF
	Inherits System.Windows.Forms.Form
	Dim FormShown As Boolean
    Dim FormLoaded As Boolean
    Dim AuthRunning As Boolean

    REM -----------------------------------------------------------
    REM ###################################
    REM ### VB_MOUSEPOINTER-EMULATION     #
    REM ###################################
    REM /////////////////////////////////////////////////////////////////////
    REM FORM MOUSEPOINTER SUB/FUNCTIONS
    REM /////////////////////////////////////////////////////////////////////
    REM =========================
    REM Notes on the MousePointer / Cursor settings for forms
    REM =========================
    REM Top Level Forms do only need changing of the Form.Cursor
    REM Every child form hosting Activex controls do not change automatically
    REM === BUT WE DO NOT HAVE ACTIVEX CONTROLS ===
    REM Conclusion: add the control loop to every routine changing the Form.Cursor
    REM => ready for First run



    REM -----------------------------------------------------------
    Dim FrmMousePtr As Integer ' As Integer  / Must be declared as Integer inside this form


    REM -----------------------------------------------------------
    REM /// Set the mousepointer values
    REM /// constants: Default = 0  AppStarting=13  WaitCursor=11  HourGlass=11
    REM ----------------------------------------------------------- Set form mouserointer
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault ' default
                    Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass ' hourglass / waitcursor
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass ' appstarting
                    Cursor = System.Windows.Forms.Cursors.AppStarting
                Case Else
                    ' Only 0, 11 and 13 are accepted; any other value raises run-time error 5
                    ' after FrmMousePtr has already been stored.
                    Err.Raise(5)
            End Select
            Try
                Dim CTL As System.Windows.Forms.Control
                ' Only direct children of the form get the cursor, and the Try drops any error
                ' from this loop.
                For Each CTL In Controls
                    CTL.Cursor = Cursor
                Next CTL
            Catch
            End Try
            Pause(20)
        End Set
    End Property

    REM -----------------------------------------------------------
    REM Leave the form
    REM -----------------------------------------------------------
    Private Sub BUT_Back_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs)
        REM Optimizing the unload procedure
        REM it disappears from screen much faster this way
        FormShown = False
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    REM -----------------------------------------------------------
    REM Form load/shown/closing/disposed events and loadform procedure
    REM The application form count relies on the form events
    REM -----------------------------------------------------------
    Private Sub systemF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub
    Private Sub systemF_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown can fire more than once; only the first sets the flag.
        If FormShown Then Exit Sub
        FormShown = True
    End Sub
    Private Sub systemF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The back handler clears FormShown, so closing runs it only once.
        If FormShown Then BUT_Back_Click(btnBack, New System.EventArgs())
    End Sub
    Private Sub systemF_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        FormLoaded = False
    End Sub
	
	Public Sub LoadForm()
		
		
        ' LoadForm is Public and may run before the Load event. The flag keeps the texts set once
        ' per instance, and Disposed clears it.
        If FormLoaded Then Exit Sub 
		FormLoaded = True
		DoEvents()
		
		Text = Format2((AppTitle), t(17))
        btnBack.Text = t(18)
		LAB_Title.Text = t(17)
        BUT_AuthElsp.Text = t(108) '' Authentify PDA against ELSP"
        BUT_AuthProtector.Text = t(109) '' Authentify PDA aginst DOM Protector"
        BUT_CleanPda.Text = t(110) '' Clean PDA / Wipe out database"
        'REM ADD 1.0.0.5
        BUT_BackUp.Text = t(111) '' Backup to memory card"
        BUT_Restore.Text = t(112) '' Restore from memory card"

        'TEMPORARY
        BUT_TestProtector.Text = t(489) '' TEST PROTECTOR """
        
    End Sub
    'call with authenticates one ELSp-m with another
    'used to load the parameters of the first one in the second one
    Private Sub BUT_AuthElsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_AuthElsp.Click
        ' AuthRunning is shared by both authorize buttons, so a second click on either is ignored
        ' while one runs. Every exit path below clears it again.
        If AuthRunning Then Exit Sub
        AuthRunning = True
        Dim correct As Boolean
        Dim i As Byte
        Call PDA_suspendPCclient()
        ' Demo mode refuses authorization before the infrared port is touched.
        If DEMO_MODE Then
            Call PDA_log("AUT: [!]PDA has no valid serial [0094]")
            MsgBox1(t(70), MsgBoxStyle.Critical, "[!]")
            AuthRunning = False
            Exit Sub
        End If
        ' The port is closed first so the open below always starts from a closed port.
        Call domComDll_closeIr()
        Call domComDll_openIr(ActisysComPort)
        ' A result of 0 means the port did not open. The port is closed again and the flag cleared
        ' before leaving.
        If domComDll_isIrPortOpen() = 0 Then
            Call PDA_log("AUTH: [!]Infrared port not open! [0095]")
            Call PDA_log("AUTH: [!]READ-IN aborted! [0096]")
            '********************************************************************************
            MsgBox1(t(71), MsgBoxStyle.Critical, "[!]")
            '********************************************************************************
            domComDll_closeIr()
            AuthRunning = False
            Exit Sub
        End If
        '===========================================================
        'REM ==== PDA AUTH =====
        correct = False
        ' Each round sends ELS_P_PDAauthorize five times, 500 ms apart (about 2.5 s). The user
        ' then ends the loop by answering Yes, or No followed by Cancel. No followed by Retry
        ' sends the five requests again.
        Do '######## REAUTHENTIFACION LOOP #################################
            For i = 1 To 5
                Call ELS_P_PDAauthorize()
                Call Sleep(500)
            Next i
            If MsgBox1(t(119), MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.No Then
                If MsgBox1(t(118), MsgBoxStyle.RetryCancel, "[?]") = MsgBoxResult.Cancel Then correct = True
            Else
                correct = True
            End If
        Loop Until correct = True '##############################################
        '===========================================================
        Call domComDll_closeIr()
        AuthRunning = False
    End Sub
    ''' <summary> makes test of DOM protector </summary>
    Private Sub BUT_AuthProtector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_AuthProtector.Click
        ' Same guard as the ELS-P authorization; it must be cleared on every return path or both
        ' buttons stay dead.
        If AuthRunning Then Exit Sub
        AuthRunning = True
        Call PDA_suspendPCclient()
        If DEMO_MODE Then
            Call PDA_log("AUT: [!]PDA has no valid serial [0094]")
            MsgBox1(t(70), MsgBoxStyle.Critical, "[!]")
            AuthRunning = False
            Exit Sub
        End If
        Call domComDll_closeIr()
        prepare_Communication((ActisysComPort))
        ' prepare_Communication is expected to leave the port open; 0 here aborts as in the ELS-P
        ' case.
        If domComDll_isIrPortOpen() = 0 Then
            Call PDA_log("AUTH: [!]Infrared port not open! [0095]")
            Call PDA_log("AUTH: [!]READ-IN aborted! [0096]")
            '********************************************************************************
            MsgBox1(t(71), MsgBoxStyle.Critical, "[!]")
            '********************************************************************************
            domComDll_closeIr()
            AuthRunning = False
            Exit Sub
        End If
        '===========================================================
        'REM ==== PDA AUTH =====
        statusF.PowerOn()
        '******************************************************************************** RMV "Waiting for DOM ELS-P module "
        statusF.AddMsg(t(105)) 'Waiting for DOM Protector
        '********************************************************************************
        statusF.AddMsg(t(73)) 'Searching for compound
        statusF.Refresh()
        ' AndAlso makes the second PROTECTOR_Connect run only when the first returns 0, so this is
        ' one retry. The attempt is aborted only when both calls return 0.
        If PROTECTOR_Connect() = 0 AndAlso PROTECTOR_Connect() = 0 Then
            Call domComDll_closeIr()
            statusF.PowerOff()
            MsgBox1(t(477), MsgBoxStyle.Exclamation, "")
            AuthRunning = False
            Exit Sub
        End If
        ' Only a result above 0 counts as success; 0 or a negative value shows the failure
        ' message.
        If PROTECTOR_PDAauthorize() > 0 Then
            statusF.PowerOff()
            MsgBox1(t(478), MsgBoxStyle.OkOnly, "")
        Else
            statusF.PowerOff()
            MsgBox1(t(477), MsgBoxStyle.Exclamation, "")
        End If
        '===========================================================
        Call domComDll_closeIr()
        AuthRunning = False

    End Sub

    

    
    REM -----------------------------------------------------------
    REM BACKUP/RESTORE
    REM 2006-20-01
    REM -----------------------------------------------------------
    REM ############################################################
    REM ### BACKUP
    REM ############################################################
    Private Sub BUT_BackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_BackUp.Click

        ' The dialog keeps its FileName between clicks, so this default applies only the first
        ' time.
        If SaveFileDialog1.FileName.Equals("") Then SaveFileDialog1.FileName = WorkingDir & "test.db"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MousePointer = mpHourGlass
            splashF.Show()
            splashF.Refresh()
            ' The database is closed before its file is copied. It is not reopened here, and
            ' Unloading is set before the form closes.
            Call DLL_CloseDatabase()
            ' The third argument overwrites an existing file of the same name on the card without
            ' asking.
            Dim msg As String = t(20), style As MsgBoxStyle = MsgBoxStyle.Information + MsgBoxStyle.OkOnly
            Try
                System.IO.File.Copy(WorkingDir & "ELSmobile.db", SaveFileDialog1.FileName, True)
            Catch ex As Exception
                msg = ex.Message : style = MsgBoxStyle.Critical
            End Try
            MousePointer = mpDefault
            Unloading = True
            MsgBox1(msg, style, "[!]")
            '----------------------- BE CAREFUL:: INSIDE THE USER FORM
            DialogResult = Windows.Forms.DialogResult.OK 'hide systemF
        End If

    End Sub
    REM ############################################################
    REM ### RESTORE
    REM ############################################################
    Private Sub BUT_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Restore.Click

        ' Same first-time default as for the backup dialog.
        If OpenFileDialog1.FileName.Equals("") Then OpenFileDialog1.FileName = WorkingDir & "test.db"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MousePointer = mpHourGlass
            splashF.Show()
            splashF.Refresh()
            ' Close before the live database file is overwritten below.
            Call DLL_CloseDatabase()
            ' The chosen file replaces the working database with no further confirmation; the old
            ' contents are lost.
            Dim msg As String = t(20), style As MsgBoxStyle = MsgBoxStyle.Information + MsgBoxStyle.OkOnly
            Try
                System.IO.File.Copy(OpenFileDialog1.FileName, WorkingDir & "ELSmobile.db", True)
            Catch ex As Exception
                msg = ex.Message : style = MsgBoxStyle.Critical
            End Try
            MousePointer = mpDefault
            Unloading = True
            MsgBox1(msg, style, "[!]")
            '----------------------- BE CAREFUL:: INSIDE THE USER FORM
            DialogResult = Windows.Forms.DialogResult.OK 'hide systemF
        End If

    End Sub


    REM -----------------------------------------------------------
    REM DO A DATABASE CLEAN * WIPEOUT OUT
    REM -----------------------------------------------------------
    Private Sub BUT_CleanPda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_CleanPda.Click
        Dim Rslt As Integer
        Rslt = MsgBox1(t(114), MsgBoxStyle.YesNo, "[?]") ' Delete all data
        ' Rslt is reused, so the second question is asked only after a Yes. The wipe runs only
        ' when both answers are Yes.
        If Rslt = MsgBoxResult.Yes Then Rslt = MsgBox1(t(482), MsgBoxStyle.YesNo, "[?]") 'now you can´t read data out of lab equipment
        If Rslt = MsgBoxResult.Yes Then
            MousePointer = mpHourGlass
            Pause(20) 'importent to
            '---------------------
            DB_resetDBToDefault()
            ' This must follow DB_resetDBToDefault; the reset is applied first, then the version.
            DB_SetVersion(69)
            MsgBox1(t(20), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "[!]")
            splashF.Show()
            splashF.Refresh()
            Call DLL_CloseDatabase()

            MousePointer = mpDefault
            Unloading = True
            '----------------------- BE CAREFUL:: INSIDE THE USER FORM 
            DialogResult = Windows.Forms.DialogResult.OK 'hide systemF
        End If
    End Sub

End Class
