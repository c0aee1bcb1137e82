''' <summary>
''' Windows form that runs the PC client mode and shows an animation while it is active. When first
''' shown, it closes the IR port and, unless ACTIVESYNC is set, reopens it on PCcomPort under an
''' hourglass cursor. If that open fails, it shows a message and backs out. A timer steps a
''' three-frame animation and, under ACTIVESYNC, swaps the two labels by TCP connection state. The
''' back button, OK and form closing all go through one stop sequence, and FormShown keeps the start
''' and stop steps from running twice.
''' </summary>
Friend Class pcclientF
        Inherits System.Windows.Forms.Form
        Private picNum As Integer
        Private FormShown As Boolean
        Private FormLoaded As Boolean
        Private FrmMousePtr As Integer
        ''' <summary>
        ''' The setter maps the three known pointer values to cursors and raises error 5 for any
        ''' other value, after FrmMousePtr has already been stored. It then copies the cursor to the
        ''' direct child controls, ignoring any failure, and pauses briefly.
        ''' </summary>
        Private Property MousePointer() As Integer
                Get
                        MousePointer = FrmMousePtr
                End Get
                Set(ByVal Value As Integer)
                        Dim o As System.Windows.Forms.Control
                        FrmMousePtr = Value
                        Select Case FrmMousePtr
                                Case mpDefault
                                        Me.Cursor = System.Windows.Forms.Cursors.Default
                                Case mpHourGlass
                                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                Case mpArrowHourGlass
                                        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
                                Case Else
                                        Err.Raise(5)
                        End Select
                        Try
                                For Each o In Me.Controls
                                        o.Cursor = Me.Cursor
                                Next
                        Catch
                        End Try
                        Pause(20)
                End Set
        End Property
        ''' <summary>
        ''' Stop sequence: suspend the client, close IR, stop the timer and reset the animation to
        ''' frame 1, then cancel the dialog.
        ''' </summary>
        Private Sub BUT_Back_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
                PDA_suspendPCclient()
                domComDll_closeIr()
                TIM_Animation.Enabled = False
                picNum = 1
                PIC_Animation.Image = PIC_Animation2.InitialImage
                PDA_log("user: left PC client mode [0136]")
                ' Cleared before DialogResult is set, so the FormClosing that this can raise does
                ' not call this handler a second time.
                FormShown = False
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Sub
        Private Sub pcclientFM_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
                If FormShown Then Exit Sub
                FormShown = True
                ' Under ACTIVESYNC both labels start hidden and the timer shows one of them.
                ' Otherwise only the connection text shows, and it stays unchanged.
                If ACTIVESYNC Then
                        LAB_PcConnText.Visible = False
                        LAB_ConnectionStatus.Visible = False
                Else
                        LAB_PcConnText.Visible = True
                        LAB_ConnectionStatus.Visible = False
                End If
                ' Closed first so that a port left open is released before it is opened again.
                domComDll_closeIr()
                MousePointer = mpHourGlass
                If ACTIVESYNC = False Then
                        ' Any return value other than 1 counts as a failed open.
                        If domComDll_openIr(PCcomPort) <> 1 Then
                                ScreenMousePointer = mpDefault
                                MousePointer = mpDefault
                                MsgBox1(t(44), MsgBoxStyle.Critical, "")
                                ' FormShown is already True here, so the full stop sequence runs
                                ' and the dialog is cancelled.
                                BUT_Back_Click(btnBack, New System.EventArgs())
                                Exit Sub
                        End If
                End If
                ScreenMousePointer = mpDefault
                MousePointer = mpDefault
                TIM_Animation.Enabled = True
                PDA_log("user: started PC client mode [0007]")
                ' In demo mode the animation and log still run, but the client is never resumed.
                If DEMO_MODE Then Exit Sub
                PDA_resumePCclient()
        End Sub
        ''' <summary>
        ''' Sets the localized texts once per instance. Disposed clears the flag.
        ''' </summary>
        Public Sub LoadForm()
                If FormLoaded Then Exit Sub
                FormLoaded = True
                Me.Text = Format2(AppTitle, t(3))
                LAB_ConnectionStatus.Text = t(568)
                LAB_PcConnText.Text = t(107)
                btnBack.Text = t(18)
                picNum = 1
        End Sub
        Private Sub pcclientF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
                LoadForm()
        End Sub
        Private Sub pcclientF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
                ' Only runs the stop sequence when the start sequence has run and not yet been
                ' undone.
                If FormShown Then
                        BUT_Back_Click(btnBack, New System.EventArgs())
                End If
        End Sub
        Private Sub pcclientF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
                FormLoaded = False
        End Sub
        Private Sub Form_OKClick()
                BUT_Back_Click(btnBack, New System.EventArgs())
        End Sub
        Private Sub TIM_Animation_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TIM_Animation.Tick
                ' Ticks that arrive after the stop sequence are ignored.
                If FormShown = False Then Exit Sub
                If ACTIVESYNC Then
                        If domComDll_getTCP_connected() Then
                                LAB_ConnectionStatus.Visible = False
                                LAB_PcConnText.Visible = True
                        Else
                                LAB_ConnectionStatus.Visible = True
                                LAB_PcConnText.Visible = False
                        End If
                End If
                ' Cycles 1, 2, 3. For example, from 3 picNum becomes 4 and wraps to 1, which shows
                ' InitialImage again.
                picNum = picNum + 1
                If picNum >= 4 Then picNum = 1
                Select Case picNum
                        Case 2
                                PIC_Animation.Image = PIC_Animation2.Image
                        Case 3
                                PIC_Animation.Image = PIC_Animation2.ErrorImage
                        Case Else
                                PIC_Animation.Image = PIC_Animation2.InitialImage
                End Select
        End Sub
End Class
