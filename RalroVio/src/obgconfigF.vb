''' <summary>
''' Lets the user choose which data categories are flagged for the one-button-go run, and starts
''' that run through the onebuttongoF dialog. Load fills the captions once. Shown decides from a
''' password check whether the seven check boxes can be edited, then reads each flag through
''' DB_GetProgParam into shared PROGRAM_* and READ_EVENTS variables and mirrors them in the boxes.
''' Each box's CheckStateChanged handler writes its state back to its flag, so later edits reach the
''' shared variables. The key picture unlocks the boxes, and the go picture or F8 opens onebuttongoF
''' modally and passes an OK result on to this form.
''' </summary>
Friend Class obgconfigF
    Inherits System.Windows.Forms.Form
    '++ELS4++
    Dim FrmMousePtr As Integer
    ''' <summary>
    ''' Makes LoadForm run its body only once per form instance; the Disposed handler clears it
    ''' again.
    ''' </summary>
    Dim FormLoaded As Boolean
    '--ELS4--

    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            ' The value is stored before it is checked, so an unknown value is kept in FrmMousePtr
            ' while Err.Raise(5) leaves the cursor unchanged.
            FrmMousePtr = Value
            Select Case FrmMousePtr

                Case mpDefault ' Default
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass ' Hourglass
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass ' Arrow and hourglass
                    Me.Cursor = System.Windows.Forms.Cursors.AppStarting

                Case Else
                    ' Raise error
                    Err.Raise(5)
            End Select
            ' Child controls keep their own cursor, so the form's cursor is copied onto each
            ' direct child; controls nested inside containers are not reached, and any exception
            ' in the loop is ignored.
            Dim ctrl As System.Windows.Forms.Control
            Try
                For Each ctrl In Me.Controls
                    ctrl.Cursor = Me.Cursor
                Next ctrl
            Catch
            End Try
            Pause(20)
        End Set
    End Property

    '++ELS4++
    Private Sub obgConfigF_Shown( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles MyBase.Shown

        ' A result above zero from DB_CheckPassword with an eight-character string made from
        ' dllChr(0) unlocks the boxes at once. Otherwise, PasswordOK set earlier by PIC_Key_Click
        ' can still unlock them.
        If (DB_CheckPassword(New String(dllChr(0), 8)) > 0) Then
            'OK
            Enable_Buttons(True)
            PIC_Key.Visible = False
        Else
            If PasswordOK Then
                'Immer noch OK aus Programm heraus
                Enable_Buttons(True)
                PIC_Key.Visible = False
            Else
                'Nicht OK, in Admin-Mode wechseln
                Enable_Buttons(False)
                PIC_Key.Visible = True
            End If
        End If


        ' All seven flags are cleared first, so any flag whose DB_GetProgParam value is zero or
        ' below stays False. The indices map 0 holidays, 1 SPS, 2 time/date, 3 timezones, 4
        ' transponders, 5 vacations and 6 events.
        PROGRAM_TIMEANDDATE = False
        PROGRAM_TIMEZONES = False
        PROGRAM_HOLIDAYS = False
        PROGRAM_VACATIONS = False
        READ_EVENTS = False
        PROGRAM_SPS = False
        PROGRAM_TRANSPONDERS = False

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
        If DB_GetProgParam(6) > 0 Then
            READ_EVENTS = True
        End If
        If DB_GetProgParam(1) > 0 Then
            PROGRAM_SPS = True
        End If
        If DB_GetProgParam(4) > 0 Then
            PROGRAM_TRANSPONDERS = True
        End If



        'Timedate
        If PROGRAM_TIMEANDDATE = True Then
            ' CheckStateChanged fires only when a state really changes, and the handler then
            ' writes back the same value just read, so the flags are not altered here.
            CHK_TimeDate.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_TimeDate.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'Timezones
        If PROGRAM_TIMEZONES = True Then
            CHK_Timezones.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Timezones.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'Holiday
        If PROGRAM_HOLIDAYS = True Then
            CHK_Holidays.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Holidays.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'Vacation
        If PROGRAM_VACATIONS = True Then
            CHK_Vacations.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Vacations.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'Events
        If READ_EVENTS = True Then
            CHK_Events.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Events.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'SPS
        If PROGRAM_SPS = True Then
            CHK_Sps.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Sps.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        'Transponders
        If PROGRAM_TRANSPONDERS = True Then
            CHK_Transponders.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_Transponders.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If


    End Sub


    ''' <summary>
    ''' This is public so callers can fill the captions before the form is shown, and Load calls it
    ''' too. The FormLoaded guard turns every later call into a no-op until disposal.
    ''' </summary>
    Public Sub LoadForm()
        If FormLoaded Then
            Exit Sub
        End If
        FormLoaded = True
        Me.Text = Format2(AppTitle, t(2))
        PIC_Key.Cursor = Cursors.Hand
        PIC_OneButtonGo.Cursor = Cursors.Hand
        btnBack.Text = t(18)
        FRA_OneButtonGo.Text = t(2)
        CHK_TimeDate.Text = t(23)
        CHK_Timezones.Text = t(24)
        CHK_Holidays.Text = t(25)
        CHK_Vacations.Text = t(26)
        CHK_Events.Text = t(27)
        CHK_Sps.Text = t(28)
        CHK_Transponders.Text = t(29)
    End Sub

    Private Sub obgConfigF_Load( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles MyBase.Load

        LoadForm()
    End Sub
    '--ELS4--

    Private Sub obgconfigF_Disposed( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs _
    ) Handles MyBase.Disposed
        ' Clearing the guard lets LoadForm fill the captions again if the form is loaded anew.
        FormLoaded = False
    End Sub


    Private Sub CHK_Timezones_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Timezones.CheckStateChanged

        ' Only Checked counts as True, so Indeterminate also clears the flag; the six sibling
        ' handlers follow the same rule.
        If CHK_Timezones.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_TIMEZONES = True
        Else
            PROGRAM_TIMEZONES = False
        End If

    End Sub


    Private Sub CHK_Holidays_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Holidays.CheckStateChanged

        If CHK_Holidays.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_HOLIDAYS = True
        Else
            PROGRAM_HOLIDAYS = False
        End If

    End Sub


    Private Sub CHK_Vacations_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Vacations.CheckStateChanged

        If CHK_Vacations.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_VACATIONS = True
        Else
            PROGRAM_VACATIONS = False
        End If

    End Sub


    Private Sub CHK_Events_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Events.CheckStateChanged

        If CHK_Events.CheckState = System.Windows.Forms.CheckState.Checked Then
            READ_EVENTS = True
        Else
            READ_EVENTS = False
        End If

    End Sub


    Private Sub CHK_TimeDate_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_TimeDate.CheckStateChanged


        If CHK_TimeDate.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_TIMEANDDATE = True
        Else
            PROGRAM_TIMEANDDATE = False
        End If

    End Sub


    Private Sub CHK_Transponders_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Transponders.CheckStateChanged


        If CHK_Transponders.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_TRANSPONDERS = True
        Else
            PROGRAM_TRANSPONDERS = False
        End If
    End Sub


    Private Sub CHK_Sps_CheckStateChanged( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles CHK_Sps.CheckStateChanged

        If CHK_Sps.CheckState = System.Windows.Forms.CheckState.Checked Then
            PROGRAM_SPS = True
        Else
            PROGRAM_SPS = False
        End If
    End Sub

    Private Sub PIC_Key_Click( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles PIC_Key.Click
        'Password check
        If checkPassword() = True Then
            ' PasswordOK outlives this form, so the next Shown unlocks the boxes even when the
            ' database check fails.
            PasswordOK = True
            Enable_Buttons(True)
            PIC_Key.Visible = False
        End If
    End Sub

    Dim cc As Boolean
    Private Sub PIC_OneButtonGo_Click( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles PIC_OneButtonGo.Click
        ' SINGLECLICK decides which gesture starts the run: this handler returns when it is False
        ' and the double-click handler returns when it is True. ShowDialog inside
        ' OneButtonGo_Start pumps messages, so cc makes a second click during the dialog return
        ' instead of starting a nested run.
        If Not SINGLECLICK Then Exit Sub
        If cc Then Exit Sub
        cc = True
        OneButtonGo_Start()
        cc = False
    End Sub

    Dim dd As Boolean
    Private Sub PIC_OneButtonGo_DoubleClick( _
     ByVal Sender As Object, _
     ByVal e As System.EventArgs _
     ) Handles PIC_OneButtonGo.DoubleClick
        ' This mirrors the click handler with the opposite SINGLECLICK test; dd guards re-entry
        ' the same way cc does.
        If SINGLECLICK Then Exit Sub
        If dd Then Exit Sub
        dd = True
        OneButtonGo_Start()
        dd = False
    End Sub

    Private Sub OneButtonGo_Start()

        ' The second picture's image is shown, and Refresh paints it at once, before the hourglass
        ' and pauses. The demo and cancel paths restore the picture from
        ' PIC_OneButtonGo2.InitialImage.
        PIC_OneButtonGo.Image = PIC_OneButtonGo2.Image
        PIC_OneButtonGo.Refresh()

        '++ELS4++
        MousePointer = mpHourGlass
        '--ELS4--
        Pause(200)

        ' In demo mode without ELS4PDA_DEBUG, a warning in German (when LG_GR) or English is
        ' shown, the picture and cursor are restored, and the dialog is never opened.
        If Not ELS4PDA_DEBUG AndAlso DEMO_MODE Then
            Dim m As String
            If LG_GR Then
                m = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                m = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(m, MsgBoxStyle.Exclamation, "")

            PIC_OneButtonGo.Image = PIC_OneButtonGo2.InitialImage
            MousePointer = mpDefault
            Exit Sub
        End If


        'Open
        '++ELS4++
        onebuttongoF.LoadForm()
        '--ELS4--
        MousePointer = mpDefault
        ' The cursor is reset before the blocking ShowDialog, so the dialog does not open with an
        ' hourglass. Disposing onebuttongoF afterwards means the next access to it through its
        ' type name creates a fresh instance.
        Dim i As System.Windows.Forms.DialogResult = onebuttongoF.ShowDialog
        'OK oder Cancel
        Pause(50)
        onebuttongoF.Dispose()

        ' When this form was itself opened with ShowDialog, setting DialogResult to OK closes it
        ' with that result.
        If i = System.Windows.Forms.DialogResult.OK Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        ' Briefly setting TopMost brings this form back in front after the dialog closes, without
        ' leaving it top-most.
        Me.TopMost = True
        Pause(50)
        Me.TopMost = False

        'cancel
        PIC_OneButtonGo.Image = PIC_OneButtonGo2.InitialImage
        ' None keeps this form open after a cancelled run.
        Me.DialogResult = System.Windows.Forms.DialogResult.None

    End Sub

    ''' <summary>
    ''' Only the seven check boxes are switched; the key and go pictures stay usable while locked.
    ''' </summary>
    Private Sub Enable_Buttons(ByVal enable As Boolean)
        CHK_TimeDate.Enabled = enable
        CHK_Timezones.Enabled = enable
        CHK_Holidays.Enabled = enable
        CHK_Vacations.Enabled = enable
        CHK_Events.Enabled = enable
        CHK_Sps.Enabled = enable
        CHK_Transponders.Enabled = enable
    End Sub


    Private Sub obgconfigF_KeyDown( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs _
        ) Handles MyBase.KeyDown
        ' F8 starts the same run as the picture, whatever SINGLECLICK is set to.
        If e.KeyCode = Keys.F8 Then OneButtonGo_Start()
    End Sub

End Class
