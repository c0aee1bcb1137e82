' A Windows Forms dialog for editing one transponder record: its first and last name, its validity
' window, and which device slots grant it access. set_trdID2edit looks up the record index in
' ID2edit2, then show_dev fills the access and no-access list boxes and show_trd fills the name,
' type, serial and date fields. Moving items between the lists only changes the lists and clears
' dataSaved2. BUT_Save_Click writes the name and rounded dates, then a location entry for every
' listed device. Closing always passes through BUT_Back_Click, which offers to save and sets
' DialogResult from savedinthissession.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class edittranspondersF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set on the first Shown event and cleared by BUT_Back_Click, so the back logic runs once even
    ''' when both FormClosing and the button click reach it.
    ''' </summary>
    Private FormShown As Boolean
    ''' <summary>
    ''' Makes LoadForm run once; it is cleared again only in the Disposed handler.
    ''' </summary>
    Private FormLoaded As Boolean
    Dim trdID As Integer
    Dim trdType As Byte
    ''' <summary>
    ''' Database index of the transponder being edited, from ELS_DBfindTransponderID; every
    ''' transponder and location call in this form uses it as the key.
    ''' </summary>
    Dim ID2edit2 As Integer
    ''' <summary>
    ''' False as soon as a name, date or list membership changes, and True after loading or saving;
    ''' BUT_Back_Click asks to save while it is False, and ChangeTimezone refuses to run.
    ''' </summary>
    Dim dataSaved2 As Boolean
    ''' <summary>
    ''' Guard flag for BUT_Save_Click: it blocks re-entry, and it makes the date pickers'
    ''' ValueChanged handlers ignore the values that the save itself writes back.
    ''' </summary>
    Dim saving As Boolean = False
    ''' <summary>
    ''' Set only once a save has passed the date check; BUT_Back_Click turns it into DialogResult
    ''' OK, otherwise Cancel.
    ''' </summary>
    Dim savedinthissession As Boolean = False
    '
    ' ---- mouse pointer
    '
    Dim FrmMousePtr As Integer
    '
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal iPtr As Integer)
            FrmMousePtr = iPtr

            ' Only the three mp constants are accepted; any other value raises VB error 5.
            Select Case FrmMousePtr
                Case mpDefault : Me.Cursor = Cursors.Default
                Case mpHourGlass : Me.Cursor = Cursors.WaitCursor
                Case mpArrowHourGlass : Me.Cursor = Cursors.AppStarting
                Case Else : Err.Raise(5)
            End Select

            Dim control As System.Windows.Forms.Control
            Try
                ' Me.Controls holds only the direct children, so nested controls get the new
                ' cursor only if they take it from their parent; any exception from the loop is
                ' swallowed.
                For Each control In Me.Controls
                    control.Cursor = Me.Cursor
                Next control
            Catch ex As Exception
            End Try

            Pause(20)
        End Set
    End Property
    '
    ' ---------- set id to edit
    '
    Public Sub set_trdID2edit(ByVal trdType As Byte, ByVal trdID As Integer)
        Me.trdID = trdID
        Me.trdType = trdType
        ' The type and ID pair is turned into the record index that show_dev and show_trd read
        ' through ID2edit2.
        ID2edit2 = DLL_DECLARES.ELS_DBfindTransponderID(trdType, trdID)

        show_dev()
        show_trd()
        ' Filling the text boxes and date pickers in show_trd raises their change handlers, which
        ' clear dataSaved2 and enable Save; resetting both here makes a freshly loaded record
        ' count as unchanged.
        dataSaved2 = True
        BUT_Save.Enabled = False
    End Sub
    '
    ' ################################ FORM_LOAD
    '
    Private Sub edittranspondersF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub
    '
    ' #################################### FORM SHOW
    '
    Private Sub edittranspondersF_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        ' Shown runs its body once per FormShown cycle; each new showing also resets
        ' savedinthissession so an earlier save does not yield OK.
        If FormShown Then Exit Sub
        FormShown = True
        savedinthissession = False
    End Sub

    '
    ' ################################## FORM LOAD
    '
    Public Sub LoadForm()
        ' Captions all come from the t() text table by index.
        If FormLoaded Then Exit Sub
        FormLoaded = True

        API_DECLARES.DoEvents()

        '
        ' ---- labels
        '
        Me.Text = Format2(ELS_MOBILE.AppTitle, t(13))
        Me.btnBack.Text = t(18)
        Me.BUT_Save.Text = t(176)
        LAB_Access.Text = t(178)
        LAB_NoAccess.Text = t(179)

        LAB_SerialNumber.Text = t(55)
        LAB_TrdType.Text = t(34)
        LAB_Firstname.Text = t(59)
        LAB_Lastname.Text = t(60)
        TXT_Valid.Text = t(134)
        TXT_From.Text = t(41)
        TXT_To.Text = t(42)
        MI_AccessList_ChangeTimezone.Text = t(149)
        MI_AccessList_DeselectAll.Text = t(147)
        MI_NoAccessList_DeselectAll.Text = t(147)
        MI_AccessList_SelectAll.Text = t(146)
        MI_NoAccessList_SelectAll.Text = t(146)
        MI_AccessList_ShowDetails.Text = t(148)
    End Sub
    '
    ' ################################## FORM CLOSING
    '
    Private Sub edittranspondersF_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing with the window's close box still goes through the back logic, so the
        ' unsaved-changes prompt appears; BUT_Back_Click clears FormShown, so this is a no-op when
        ' the button itself started the close.
        If FormShown Then
            BUT_Back_Click(btnBack, New System.EventArgs())
        End If
    End Sub
    '
    ' ################################## back button
    '
    Private Sub BUT_Back_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBack.Click
        ' Already left: Mono raises FormClosing, which runs this handler, before the button's Click.
        If Not FormShown Then Exit Sub
        '
        ' ---- nicht gespeicherte Änderungen?
        '
        If Not dataSaved2 Then
            ' On Yes the save runs synchronously; if it rejects the dates it returns early, and
            ' the dialog still closes below.
            If MsgBox1(t(188), MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then
                BUT_Save_Click(BUT_Save, New System.EventArgs())
            End If
        End If

        FormShown = False
        If savedinthissession = True Then
            ' Setting DialogResult on a modal form closes it, so this handler ends the dialog.
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    '
    ' #################################### Form DISPOSED
    '
    Private Sub edittranspondersF_Disposed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Disposed
        FormLoaded = False
    End Sub
    '
    ' ###################################### Form RESIZE
    '
    Private Sub edittranspondersF_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' The space left after a 55-pixel margin is split evenly between the two list panels, for
        ' example a width of 455 gives 200 each; integer division drops any odd pixel.
        Dim w As Integer = (FRA_Devices.Width - 55) \ 2

        Panel8.Width = w
        Panel4.Width = w

    End Sub
    '
    ' --------------------- show transponder
    '
    Private Sub show_trd()
        ' Fixed-length buffers filled with dllChr(0), handed to the DLL call to be filled in.
        Dim trd_fname As String = New String(dllChr(0), 21)
        Dim trd_lname As String = New String(dllChr(0), 21)
        Dim accesstimes As String = New String(dllChr(0), 21)
        Dim trdTp As Byte
        Dim trdID As Integer

        ' A return of 0 leaves every field as it was.
        If ELS_DBgetTransponder(ID2edit2, trdTp, trdID, trd_lname, trd_fname, accesstimes) = 0 Then Exit Sub

        ' The serial is shown as the type code and the ID in hex, joined by a dot.
        TXT_SerialNumber.Text = hex0(trdTp, 2) & "." & hex0(trdID, 8)

        ' Codes 2 and 3 share one label; any code not listed shows its hex value in quotes
        ' instead.
        Select Case trdTp
            Case 0 : TXT_TrdType.Text = t(139)
            Case 1 : TXT_TrdType.Text = t(138)
            Case &HC : TXT_TrdType.Text = t(471)
            Case &H2A : TXT_TrdType.Text = t(141)
            Case &H2B : TXT_TrdType.Text = t(142)
            Case 2 : TXT_TrdType.Text = t(140)
            Case 3 : TXT_TrdType.Text = t(140)
            Case Else : TXT_TrdType.Text = "<Unknown transponder type: " & AddChr34(hex0(trdTp, 2)) & ">"
        End Select

        ' Only the first 20 characters of each name buffer are shown, with trailing spaces
        ' trimmed.
        TXT_Firstname.Text = RTrim(Mid(trd_fname, 1, 20))
        TXT_Lastname.Text = RTrim(Mid(trd_lname, 1, 20))

        Try
            ' Bytes 1 to 5 of accesstimes hold day, month, year minus 2000, hour and minute of the
            ' start; for example 15, 6, 24, 8, 30 becomes 15 June 2024 08:30. Bytes that form no
            ' valid date, such as a zero month, throw and fall back to today.
            DTP_from.Value = New Date(dllMID(accesstimes, 3) + 2000, dllMID(accesstimes, 2), dllMID(accesstimes, 1), dllMID(accesstimes, 4), dllMID(accesstimes, 5), 0)
        Catch ex As Exception
            DTP_from.Value = Now.Date
        End Try

        Try
            ' Bytes 6 to 10 hold the end in the same order; an invalid end falls back to 31
            ' December 2099 23:50, which is the latest minute the save's table allows.
            DTP_to.Value = New Date(dllMID(accesstimes, 8) + 2000, dllMID(accesstimes, 7), dllMID(accesstimes, 6), dllMID(accesstimes, 9), dllMID(accesstimes, 10), 0)
        Catch ex As Exception
            DTP_to.Value = New Date(2099, 12, 31, 23, 50, 0)
        End Try
    End Sub
    '
    ' -------------------------- show devices
    '
    Public Sub show_dev()
        Dim dev_name As String = New String(dllChr(0), 41)
        Dim dev_SN As Integer
        Dim dev_type As Byte

        Dim dev_accesstimes As String = New String(dllChr(0), 21)
        Dim trd_fname As String = New String(dllChr(0), 21)
        Dim timezreadLOC As Byte
        Dim firstdayLOC As Byte
        Dim lastdayLOC As Byte

        Dim accesstimes As String = New String(dllChr(0), 21)
        Dim trd_lname As String = New String(dllChr(0), 21)
        Dim trd_SN As Integer
        Dim trdType As Byte
        Dim block_open_close As Byte
        Dim n As Integer

        ' The transponder is read only for its type, which decides which devices are listed at
        ' all.
        If ELS_DBgetTransponder(ID2edit2, trdType, trd_SN, trd_lname, trd_fname, accesstimes) = 0 Then Exit Sub
        '
        ' ---- read devices
        '
        MousePointer = mpHourGlass
        ' The lists are hidden while they refill and shown again afterwards.
        LST_Access.Visible = False
        LST_NoAccess.Visible = False

        LST_Access.Items.Clear()
        LST_NoAccess.Items.Clear()

        ' Device slots 0 to 199 are scanned; each list item carries its slot number as item data,
        ' which the save and the menu handlers use as the device key.
        For n = 0 To 199
            If ELS_DBgetELSdevice(n, dev_type, dev_SN, dev_name, dev_accesstimes) = 1 Then
                ' Devices that do not suit this transponder type appear in neither list, so the
                ' save never writes location entries for them.
                If Check_If_Device_And_Transponder_Go_Together(dev_type, trdType) = 0 Then Continue For
                '
                ' ---- read timezone, first day and last day
                '
                If ELS_DBreadLOC(n, ID2edit2, timezreadLOC, firstdayLOC, lastdayLOC, block_open_close) = 1 Then
                    '
                    ' ---- put in tz name
                    '
                    LST_Access.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(RTrim(Mid(dev_name, 1, 40)) & " [" & timezreadLOC & "]", n))
                Else
                    '
                    ' ---- put in device name
                    '
                    LST_NoAccess.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(RTrim(dev_name), n))
                End If

            End If
        Next n

        LST_Access.Visible = True
        LST_NoAccess.Visible = True

        ' The headings show the item counts; BUT_Add and BUT_Remove refresh them the same way.
        LAB_Access.Text = t(178) & " (" & LST_Access.Items.Count & ")"
        LAB_NoAccess.Text = t(179) & " (" & LST_NoAccess.Items.Count & ")"

        MousePointer = mpDefault
    End Sub
    '
    ' ----------------- select all
    '
    Private Sub MI_AccessList_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_SelectAll.Click
        Dim i As Integer

        ' The list is hidden during the loop and shown again after it.
        LST_Access.Visible = False

        For i = 0 To LST_Access.Items.Count - 1
            LST_Access.SetSelected(i, True)
        Next

        LST_Access.Visible = True
    End Sub
    '
    ' ----------------- deselect all
    '
    Private Sub MI_AccessList_DeselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_DeselectAll.Click
        Dim i As Integer

        LST_Access.Visible = False

        For i = 0 To LST_Access.Items.Count - 1
            LST_Access.SetSelected(i, False)
        Next

        LST_Access.Visible = True
    End Sub
    '
    ' ------------------------------------------------------- show details
    '
    Private Sub MI_AccessList_ShowDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_ShowDetails.Click
        Dim timezreadLOC As Byte
        Dim firstdayLOC As Byte
        Dim lastdayLOC As Byte
        Dim ds As String
        Dim t2 As String
        Dim trd_SN As Integer
        Dim trdType As Byte

        Dim SerNumLoc As Byte
        Dim trd_lname As String
        Dim trd_fname As String
        Dim accesstimes As String
        Dim i As Integer

        ' SelectedIndex gives the first selected item; the context menu enables this entry only
        ' when there is a selection. A missing location entry shows message t(57) and stops.
        If ELS_DBreadLOC(Compatibility.VB6.GetItemData(LST_Access, LST_Access.SelectedIndex), ID2edit2, timezreadLOC, firstdayLOC, lastdayLOC, SerNumLoc) <> 1 Then
            Call MsgBox1(t(57), MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
            Exit Sub
        End If

        ds = ""
        ' The three location bytes are joined into one 24-character string of binary digits.
        t2 = Bin8(firstdayLOC) & Bin8(lastdayLOC) & Bin8(SerNumLoc)

        ' Position i is reported as number 25 - i, so the last character becomes <1> and the first
        ' <24>, and the numbers come out in ascending order.
        For i = 24 To 1 Step -1
            If Mid(t2, i, 1) = "1" Then
                ds = ds & "<" & (25 - i) & "> "
            End If
        Next i

        ' With no bit set, text t(62) is shown instead of an empty list.
        If ds = "" Then ds = t(62)

        trd_lname = New String(dllChr(0), 21)
        trd_fname = New String(dllChr(0), 21)
        accesstimes = New String(dllChr(0), 21)

        If ELS_DBgetTransponder(ID2edit2, trdType, trd_SN, trd_lname, trd_fname, accesstimes) <> 1 Then
            trd_lname = t(62)
        Else
            ' Byte 11 of the transponder's access data picks the label: 0, &H80 and &H40 each have
            ' their own text, and every other value gets t(62).
            Select Case dllMID(accesstimes, 11)
                Case 0 : trd_lname = t(197)
                Case &H80 : trd_lname = t(198)
                Case &H40 : trd_lname = t(199)
                Case Else : trd_lname = t(62)
            End Select
        End If

        ' The raw three bytes are also shown as two-digit hex each, next to the decoded number
        ' list.
        Call MsgBox1(t(7) & ": " & timezreadLOC & vbCrLf & t(154) & ": " & vbCrLf & ds & " [" & VB.Right("00" & Hex(firstdayLOC), 2) & VB.Right("00" & Hex(lastdayLOC), 2) & VB.Right("00" & Hex(SerNumLoc), 2) & "]" & vbCrLf & t(196) & ": " & trd_lname, MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "[!]")
    End Sub
    '
    ' ------------------------ change timezone
    '
    Private Sub MI_AccessList_ChangeTimezone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_AccessList_ChangeTimezone.Click
        Dim n As Integer
        Dim cnt As Integer
        Dim i As Integer
        Dim timezwriteLOC As Byte
        Dim timezreadLOC As Byte
        Dim firstdayLOC As Byte
        Dim lastdayLOC As Byte
        Dim block_open_close As Byte

        ' This handler writes straight to the database and then reloads both lists through
        ' show_dev, which would throw away any list moves that have not been saved, so it refuses
        ' while data is unsaved.
        If dataSaved2 = False Then
            Call MsgBox1(t(57), MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
            Exit Sub
        End If

        If timezonesDialogF.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        timezwriteLOC = timezonesDialogF.TZ

        ' Only zones 1 to 32 are accepted.
        If timezwriteLOC < 1 Or timezwriteLOC > 32 Then
            Call MsgBox1(t(56), MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
            Exit Sub
        End If

        cnt = 0

        For i = 0 To LST_Access.Items.Count - 1
            If LST_Access.GetSelected(i) = True Then
                n = Compatibility.VB6.GetItemData(LST_Access, i)
                ' Only selected devices that already have an entry are rewritten; the day bytes
                ' and the fourth byte are kept, only the zone changes, and cnt counts the
                ' rewrites.
                If ELS_DBreadLOC(n, ID2edit2, timezreadLOC, firstdayLOC, lastdayLOC, block_open_close) = 1 Then
                    ELS_DBwriteLOC(n, ID2edit2, timezwriteLOC, firstdayLOC, lastdayLOC, block_open_close)
                    cnt = cnt + 1
                End If
            End If
        Next

        ' Reloading puts the new zone into the bracketed names.
        show_dev()

        Call MsgBox1(t(181) & " " & timezwriteLOC & vbCrLf & t(200) & " " & cnt, MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "[!]")
    End Sub
    '
    ' ------------------------------------------------------------------ SelectAll
    '
    Private Sub MI_NoAccessList_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_NoAccessList_SelectAll.Click
        Dim i As Integer

        LST_NoAccess.Visible = False

        For i = 0 To LST_NoAccess.Items.Count - 1
            LST_NoAccess.SetSelected(i, True)
        Next

        LST_NoAccess.Visible = True
    End Sub
    '
    ' ---------------------------------------------------------------------------- DeselectAll
    '
    Private Sub MI_NoAccessList_DeselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_NoAccessList_DeselectAll.Click
        Dim i As Integer

        LST_NoAccess.Visible = False

        For i = 0 To LST_NoAccess.Items.Count - 1
            LST_NoAccess.SetSelected(i, False)
        Next

        LST_NoAccess.Visible = True
    End Sub
    '
    ' ------------------------------------------------------------ transponder freigeben
    '
    Private Sub BUT_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Add.Click
        Dim i As Integer

        ' An empty no-access list leaves everything unchanged, including the saved state.
        If LST_NoAccess.Items.Count < 1 Then Exit Sub

        MousePointer = mpHourGlass
        LST_Access.Visible = False
        LST_NoAccess.Visible = False


        ' The list is walked from its end: RemoveAt then leaves the items still to check, and
        ' their selection (which Mono's ListBox does not shift), where they were. LST_Access is
        ' sorted, so added items land by name, not at the end.
        For i = LST_NoAccess.Items.Count - 1 To 0 Step -1
            If LST_NoAccess.GetSelected(i) = True Then
                ' The display text and the slot number travel together, so the save still finds
                ' the device.
                LST_Access.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Compatibility.VB6.GetItemString(LST_NoAccess, i), Compatibility.VB6.GetItemData(LST_NoAccess, i)))
                LST_NoAccess.Items.RemoveAt(i)
            End If
        Next

        LST_Access.Visible = True
        LST_NoAccess.Visible = True
        LAB_Access.Text = t(178) & " (" & LST_Access.Items.Count & ")"
        LAB_NoAccess.Text = t(179) & " (" & LST_NoAccess.Items.Count & ")"

        MousePointer = mpDefault

        ' Nothing is written yet; the database changes only when the data is saved.
        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub

    '
    ' ------------------------------------------------------------ transponder sperren
    '
    Private Sub BUT_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Remove.Click
        Dim i As Integer

        If LST_Access.Items.Count < 1 Then Exit Sub

        MousePointer = mpHourGlass
        LST_Access.Visible = False
        LST_NoAccess.Visible = False

        ' Walked from the end for the same reason as in BUT_Add, so RemoveAt does not move items
        ' still to be checked.
        For i = LST_Access.Items.Count - 1 To 0 Step -1
            If LST_Access.GetSelected(i) = True Then
                LST_NoAccess.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Compatibility.VB6.GetItemString(LST_Access, i), Compatibility.VB6.GetItemData(LST_Access, i)))
                LST_Access.Items.RemoveAt(i)
            End If
        Next

        LST_Access.Visible = True
        LST_NoAccess.Visible = True
        LAB_Access.Text = t(178) & " (" & LST_Access.Items.Count & ")"
        LAB_NoAccess.Text = t(179) & " (" & LST_NoAccess.Items.Count & ")"

        MousePointer = mpDefault

        ' As in BUT_Add, the move is stored only by a later save.
        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub
    '
    ' ------------------------------------------------------------------------------ SAVE DATA
    '
    Private Sub BUT_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BUT_Save.Click
        ' Blocks a second entry while a save is already running.
        If saving Then Exit Sub
        saving = True

        ' Marked as saved up front; the date-order check below sets it back if the save is
        ' rejected.
        dataSaved2 = True
        BUT_Save.Enabled = False

        Dim dev_name As String
        Dim dev_SN As Integer
        Dim dev_serial As Integer
        Dim dev_type As Byte

        Dim trd_fname As String = New String(dllChr(0), 21)
        Dim trd_lname As String = New String(dllChr(0), 21)
        Dim accesstimes As String = New String(dllChr(0), 21)
        Dim trdTp As Byte
        Dim trdID As Integer
        Dim cnt_unchanged As Integer = 0
        Dim cnt_added As Integer = 0
        Dim cnt_none As Integer = 0
        Dim n As Integer
        Dim date_from As Date
        Dim date_to As Date
        Dim min_from As Byte
        Dim min_to As Byte
        Dim from_min As Byte
        Dim to_min As Byte
        Dim from_day As Byte
        Dim to_day As Byte
        Dim from_month As Byte
        Dim to_month As Byte
        Dim from_year As Byte
        Dim to_year As Byte
        Dim from_hour As Byte
        Dim to_hour As Byte
        Dim newtime As Byte

        dev_name = New String(dllChr(0), 41)
        accesstimes = New String(dllChr(0), 21)
        MousePointer = mpHourGlass

        date_from = DTP_from.Value
        date_to = DTP_to.Value

        ' The minutes a stored time may have; only indexes 0 to 7 are used.
        Dim mintab(8) As Byte
        mintab(0) = 0
        mintab(1) = 10
        mintab(2) = 15
        mintab(3) = 20
        mintab(4) = 30
        mintab(5) = 40
        mintab(6) = 45
        mintab(7) = 50
        '
        ' ---- minuten aufnorden
        '
        If date_from.Minute > 0 Then
            For n = 1 To 7
                If date_from.Minute <= mintab(n) Then
                    min_from = mintab(n)
                    Exit For
                End If
            Next
            If n = 8 Then
                min_from = mintab(7)
            End If
        Else
            min_from = 0
        End If

        ' The end minute rounds down to the last table value not above it, for example 44 becomes
        ' 40 and 59 becomes 50.
        For n = 0 To 6
            If date_to.Minute < mintab(n + 1) Then
                min_to = mintab(n)
                Exit For
            Else
                min_to = mintab(n + 1)
            End If
        Next
        '
        ' ----  new date/time entries
        '
        from_day = CByte(date_from.Day)
        from_month = CByte(date_from.Month)
        ' Years are stored as offsets from 2000; the check below accepts only 2000 to 2099.
        If date_from.Year >= 2000 Then
            from_year = CByte(date_from.Year - 2000)
        Else
            from_year = CByte(date_from.Year)
        End If
        from_hour = CByte(date_from.Hour)
        from_min = min_from
        ' For an out-of-range start year the start year byte is set to 0 and the whole branch
        ' below is skipped, so the end bytes stay 0 and the pickers are not rounded.
        If from_year > 99 Then
            Call MsgBox1(t(56) & vbCrLf & from_year & " != 2000...2099", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
            from_year = 0
        Else
            to_day = CByte(date_to.Day)
            to_month = CByte(date_to.Month)
            If date_to.Year >= 2000 Then
                to_year = CByte(date_to.Year - 2000)
            Else
                to_year = CByte(date_to.Year)
            End If
            to_hour = CByte(date_to.Hour)
            to_min = min_to
            ' An end year past 2099 is clamped to offset 99 after the warning.
            If to_year > 99 Then
                Call MsgBox1(t(56) & vbCrLf & to_year & " != 2000...2099", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
                to_year = 99
            End If
            '
            ' ---- corrected entry?
            '
            If date_from.Minute <> min_from Or date_to.Minute <> min_to Then
                Call MsgBox1(t(507) & vbCrLf & t(41) & " " & VB.Right("00" & from_day, 2) & "." & VB.Right("00" & from_month, 2) & ".20" & VB.Right("00" & from_year, 2) & " " & VB.Right("00" & from_hour, 2) & ":" & VB.Right("00" & from_min, 2) & vbCrLf & t(42) & " " & VB.Right("00" & to_day, 2) & "." & VB.Right("00" & to_month, 2) & ".20" & VB.Right("00" & to_year, 2) & " " & VB.Right("00" & to_hour, 2) & ":" & VB.Right("00" & to_min, 2), MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "[!]")
            End If

            ' The rounded times go back into the pickers, while saving keeps their ValueChanged
            ' handlers from clearing dataSaved2. They are then read back, so the order check
            ' compares the rounded values.
            DTP_from.Value = New Date(date_from.Year, date_from.Month, date_from.Day, date_from.Hour, min_from, 0)
            DTP_to.Value = New Date(date_to.Year, date_to.Month, date_to.Day, date_to.Hour, min_to, 0)

            date_from = DTP_from.Value
            date_to = DTP_to.Value
        End If
        '
        ' ---- error: from > to
        '
        If date_from.Ticks > date_to.Ticks Then
            Call MsgBox1(t(56) & vbCrLf & VB.Right("00" & to_day, 2) & "." & VB.Right("00" & to_month, 2) & ".20" & VB.Right("00" & to_year, 2) & " < " & VB.Right("00" & from_day, 2) & "." & VB.Right("00" & from_month, 2) & ".20" & VB.Right("00" & from_year, 2) & " !", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "[!]")
            dataSaved2 = False
            BUT_Save.Enabled = True
            MousePointer = mpDefault
            saving = False
            Exit Sub
        End If
        savedinthissession = True
        '
        ' --- first: get old man
        '
        newtime = &HFF

        ' The current record is read so its type, ID and bytes from 11 on are kept; only the first
        ' ten bytes are rebuilt, in the order show_trd decodes them.
        If DLL_DECLARES.ELS_DBgetTransponder(ID2edit2, trdTp, trdID, trd_lname, trd_fname, accesstimes) = 1 Then
            newtime = dllMID(accesstimes, 12)
            accesstimes = dllChr(from_day) & dllChr(from_month) & dllChr(from_year) & dllChr(from_hour) & dllChr(from_min) & dllChr(to_day) & dllChr(to_month) & dllChr(to_year) & dllChr(to_hour) & dllChr(to_min) & Mid(accesstimes, 11)

            ' --- write transponder to data base
            '
            ELS_DBsetTransponder(ID2edit2, trdTp, trdID, RTrim(TXT_Lastname.Text) & New String(dllChr(0), 20), RTrim(TXT_Firstname.Text) & New String(dllChr(0), 20), accesstimes)
            PDA_log("TRD-CONF: transponder gets new name: " & RTrim(TXT_Lastname.Text) & ", " & RTrim(TXT_Firstname.Text) & " [0112]")
        End If

        ' For each access item the item data is the device slot; the accesstimes buffer is reused
        ' here for the device read, after the transponder has been written.
        For n = 0 To LST_Access.Items.Count - 1

            dev_SN = Compatibility.VB6.GetItemData(LST_Access, n)

            If DLL_DECLARES.ELS_DBgetELSdevice(dev_SN, dev_type, dev_serial, dev_name, accesstimes) = 1 Then

                Dim timezreadLOC As Byte

                Dim firstdayLOC As Byte
                Dim lastdayLOC As Byte
                Dim SerNumLoc As Byte

                '
                ' --- read location
                '
                If ELS_DBreadLOC(dev_SN, ID2edit2, _
                        timezreadLOC, _
                        firstdayLOC, _
                        lastdayLOC, _
                        SerNumLoc) = 1 Then
                    ' An existing entry is left alone, so its zone and day bytes survive.
                    cnt_unchanged = cnt_unchanged + 1
                Else
                    ' A device newly granted access gets zone 32 and zero day bytes.
                    ELS_DBwriteLOC(dev_SN, ID2edit2, 32, 0, 0, 0)
                    cnt_added = cnt_added + 1
                End If

            End If

        Next n
        '
        ' --- delete transponders
        '
        For n = 0 To LST_NoAccess.Items.Count - 1

            dev_SN = Compatibility.VB6.GetItemData(LST_NoAccess, n)

            If DLL_DECLARES.ELS_DBgetELSdevice(dev_SN, dev_type, dev_serial, dev_name, accesstimes) = 1 Then

                ' Every no-access device that still exists gets &HFF, whether or not it had an
                ' entry, so cnt_none counts all of them.
                DLL_DECLARES.ELS_DBwriteLOC(dev_SN, ID2edit2, &HFF, 0, 0, 0)
                cnt_none = cnt_none + 1
            End If

        Next n

        PDA_log("DEV-CONF: " & cnt_added & " transponders have been added (access) [0113]")
        PDA_log("DEV-CONF: " & cnt_unchanged & " transponders stay unchanged (access) [0114]")
        PDA_log("DEV-CONF: " & cnt_none & " transponders without locking plan (no access) [0115]")

        MousePointer = mpDefault
        ' saving is cleared before the reload, and both lists and fields are then read back from
        ' the database.
        saving = False
        Me.show_trd()
        Me.show_dev()
    End Sub

    Private Sub TXT_Firstname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXT_Firstname.TextChanged
        ' Any name edit marks the record unsaved and enables Save.
        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub TXT_Lastname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXT_Lastname.TextChanged
        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub DTP_from_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_from.ValueChanged
        ' Changes written during the save's rounding step are ignored; user changes mark the
        ' record unsaved.
        If saving Then Exit Sub

        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub

    Private Sub DTP_to_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_to.ValueChanged
        If saving Then Exit Sub

        dataSaved2 = False
        BUT_Save.Enabled = True
    End Sub
    '
    ' ----------------------------------------------------------------------------------- Kontextmenü, wenn Access List geöffnet wird
    '
    Private Sub ContextMenuAccessList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuAccessList.Opening
        ' Without a selection, details and time-zone change are disabled, because both act on
        ' selected items; select and deselect depend only on whether the list has items.
        If LST_Access.SelectedIndex = -1 Then

            MI_AccessList_ShowDetails.Enabled = False
            MI_AccessList_ChangeTimezone.Enabled = False

            If LST_Access.Items.Count > 0 Then
                MI_AccessList_SelectAll.Enabled = True
                MI_AccessList_DeselectAll.Enabled = True
            Else
                MI_AccessList_SelectAll.Enabled = False
                MI_AccessList_DeselectAll.Enabled = False
            End If

            Exit Sub
        End If

        MI_AccessList_SelectAll.Enabled = True
        MI_AccessList_DeselectAll.Enabled = True

        MI_AccessList_ShowDetails.Enabled = True
        MI_AccessList_ChangeTimezone.Enabled = True
    End Sub
    '
    ' ----------------------------------------------------------------------------------- Kontextmenü, wenn No Access List geöffnet wird
    '
    Private Sub ContextMenuNoAccessList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuNoAccessList.Opening
        ' The no-access menu has only select and deselect, enabled whenever the list has items.
        If LST_NoAccess.Items.Count > 0 Then
            MI_NoAccessList_SelectAll.Enabled = True
            MI_NoAccessList_DeselectAll.Enabled = True
        Else
            MI_NoAccessList_SelectAll.Enabled = False
            MI_NoAccessList_DeselectAll.Enabled = False
        End If
    End Sub
End Class
