' Management menu form: a large-icon list of nine entries, each opening a modal sub-form. LoadForm
' builds the list once; later calls only cycle the image of the fourth entry through a counter
' that runs 1 to 8. A click, double-click (chosen by SINGLECLICK) or Enter leads to
' LVI_Menu_ShowClicked, which shows a wait cursor, prepares and shows the matching dialog, then
' disposes it. FormLoaded guards against a repeat build and is cleared on Disposed.
Option Explicit On
Imports System.ComponentModel
Imports System.Windows.Forms

Friend Class managementF
    Inherits System.Windows.Forms.Form
    Private FrmMousePtr As Integer
    ''' <summary>
    ''' The setter maps the three pointer codes to cursors, copies the cursor to the form's direct
    ''' child controls while ignoring any failure, then calls Pause(20).
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            Dim frmControl As Control
            FrmMousePtr = Value
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Case mpHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Case mpArrowHourGlass
                    Me.Cursor = System.Windows.Forms.Cursors.AppStarting
                Case Else
                    ' FrmMousePtr already holds the bad value when error 5 is raised, so the
                    ' getter returns it even though the cursor is unchanged.
                    Err.Raise(5)
            End Select
            Try
                For Each frmControl In Me.Controls
                    frmControl.Cursor = Me.Cursor
                Next
            Catch
            End Try
            Pause(20)
        End Set
    End Property
    Private FormShown As Boolean
    Private FormLoaded As Boolean

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it and returns Cancel to the
    ''' caller.
    ''' </summary>
    Private Sub BUT_Back_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles BUT_Back.Click
        FormShown = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Public Sub LoadForm()
        ' After the first build, each call moves the counter on. For example, 2 becomes 3 and
        ' shows "GUARD", and 8 becomes 9, wraps to 1 and shows "PROT", so each image stays for two
        ' calls.
        If FormLoaded Then
            DeviceShowCounter = DeviceShowCounter + 1
            If DeviceShowCounter > 8 Then
                DeviceShowCounter = 1
            End If
            Select Case DeviceShowCounter
                Case 3, 4
                    ' Item 3 is the Devices entry.
                    LVI_Menu.Items.Item(3).ImageKey = "GUARD"
                Case 5, 6
                    LVI_Menu.Items.Item(3).ImageKey = "ELSP"
                Case 7, 8
                    LVI_Menu.Items.Item(3).ImageKey = "ACM"
                Case Else
                    LVI_Menu.Items.Item(3).ImageKey = "PROT"
            End Select
            Exit Sub
        End If
        DeviceShowCounter = 1
        FormLoaded = True
        Me.Text = Format2(AppTitle, t(569))
        LAB_Title.Text = t(569)
        BUT_Back.Text = t(18)
        LVI_Menu.LargeImageList = ILT_Icons
        ' Clearing here stops a second full build, after Disposed has reset FormLoaded, from
        ' adding the nine entries twice.
        If LVI_Menu.Columns.Count > 0 Then
            LVI_Menu.Columns.Clear()
            LVI_Menu.Items.Clear()
        End If
        LVI_Menu.Columns.Add("LVI_Menu", 60)
        ' Item order must match the Select Case indices in LVI_Menu_ShowClicked. Each image index
        ' equals its item index.
        LVI_Menu.Items.Add(t(6), 0) 'Timezones
        LVI_Menu.Items.Add(t(8), 1) 'Vacations
        LVI_Menu.Items.Add(t(9), 2) 'Holidays
        LVI_Menu.Items.Add(t(11), 3) 'Devices
        LVI_Menu.Items.Add(t(13), 4) 'Transponders
        LVI_Menu.Items.Add(t(15), 5) 'Events
        LVI_Menu.Items.Add(t(16), 6) 'Users
        LVI_Menu.Items.Add(t(17), 7) 'System data
        LVI_Menu.Items.Add(t(22), 8) 'Configuration
        LVI_Menu.View = View.LargeIcon
        LVI_Menu.ArrangeIcons(ListViewAlignment.SnapToGrid)
    End Sub

    Private Sub managementF_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Private Sub managementF_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' The Back handler runs only when FormShown is set.
        If FormShown Then BUT_Back_Click(BUT_Back, New EventArgs)
    End Sub

    Private Sub managementF_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        ' This lets the next LoadForm call do a full rebuild instead of only cycling the icon.
        FormLoaded = False
    End Sub

#Region "Resize Form"
    Private Sub LVI_Menu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LVI_Menu.Click
        ' The static flag keeps this handler from being entered again while the dialog it opened
        ' is still running.
        Static _EventCodeLocked As Boolean
        ' SINGLECLICK decides which handler acts. The other handler returns at once.
        If Not SINGLECLICK Then Exit Sub
        If _EventCodeLocked Then Exit Sub
        _EventCodeLocked = True
        LVI_Menu_ShowClicked()
        _EventCodeLocked = False
    End Sub
    Private Sub LVI_Menu_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LVI_Menu.DoubleClick
        Static _EventCodeLocked As Boolean
        If SINGLECLICK Then Exit Sub
        If _EventCodeLocked Then Exit Sub
        _EventCodeLocked = True
        LVI_Menu_ShowClicked()
        _EventCodeLocked = False
    End Sub
    Private Sub LVI_Menu_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LVI_Menu.KeyUp
        ' Enter opens the focused entry directly, without the re-entry flag the mouse handlers
        ' use.
        If e.KeyCode = Keys.Enter Then LVI_Menu_ShowClicked()
    End Sub

    Private Sub LVI_Menu_ShowClicked()
        ' If no item has focus, there is nothing to open, so the form only beeps.
        If LVI_Menu.FocusedItem Is Nothing Then
            Beep()
            Exit Sub
        End If
        ' The wait cursor covers each sub-form's LoadForm and is reset before ShowDialog, so it is
        ' not left on while the dialog is open.
        MousePointer = mpHourGlass
        Select Case LVI_Menu.FocusedItem.Index
            Case 0 'Timezones
                timezonesF.Loadform()
                MousePointer = mpDefault
                timezonesF.ShowDialog()
                timezonesF.Dispose()
            Case 1 'Vacations
                vacationsF.LoadForm()
                MousePointer = mpDefault
                vacationsF.ShowDialog()
                vacationsF.Dispose()
            Case 2 'Holidays
                holidaysF.LoadForm()
                MousePointer = mpDefault
                holidaysF.ShowDialog()
                holidaysF.Dispose()
            Case 3 'Devices
                devicesF.LoadForm()
                MousePointer = mpDefault
                devicesF.ShowDialog()
                devicesF.Dispose()
            Case 4 'transponders
                ' Transponders is the only entry opened without a LoadForm call first.
                MousePointer = mpDefault
                transpondersF.ShowDialog()
                transpondersF.Dispose()
            Case 5 'Events
                eventsF.LoadForm()
                ' Events gets an update flag and the Tag "dev" before it is shown.
                eventsF.SET_EVT_NeedsUpdate(True)
                eventsF.Tag = "dev"
                MousePointer = mpDefault
                eventsF.ShowDialog()
                eventsF.Dispose()
            Case 6 'Users
                userF.LoadForm()
                MousePointer = mpDefault
                userF.ShowDialog()
                userF.Dispose()
            Case 7 'System_data
                systemF.LoadForm()
                MousePointer = mpDefault
                systemF.ShowDialog()
                systemF.Dispose()
            Case 8 ' Config
                configF.LoadForm()
                MousePointer = mpDefault
                configF.ShowDialog()
                configF.Dispose()
            Case Else
                MousePointer = mpDefault
        End Select
        ' When Unloading is set, this menu closes with OK. Otherwise, switching TopMost on and
        ' then off brings the menu back to the front without leaving it topmost.
        If Unloading Then
            Pause(50)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Pause(50)
            TopMost = True
            Pause(50)
            TopMost = False
        End If
    End Sub

#End Region


End Class
