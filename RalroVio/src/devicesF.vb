''' <summary>
''' Lists the device records stored in the device database, keeps the user's selection across
''' refreshes, and reads or re-reads a device over the communication port. btnAddDevice_Click
''' prepares the port and locates a device into CURRENT_DEVICE_TYPE and CURRENT_DEVICE_NUMBER. It
''' then dispatches by type code to GO_FOR_ELSP_AND_AM, GO_FOR_GUARDIAN or GO_FOR_PROTECTOR. Each of
''' these creates or updates the device record, can import the device's authorisations as
''' transponder links, and offers the edit dialog before rebuilding the list with show_Devices. Each
''' list item carries its database index in its Name, and every context-menu action parses that
''' index back. The clicked menu number travels through TimerMenuAction into DoMenuAction, which
''' double-click and the Delete key also call directly.
''' </summary>
Friend Class devicesF
    ' ---------------------------------------------------------------------------------------
    ' This form is being used to display all available ELS devices.
    ' ---------------------------------------------------------------------------------------

    Private CURRENT_DEVICE_NUMBER As Integer
    ''' <summary>
    ''' Together with CURRENT_DEVICE_NUMBER above, holds the device found by the last seek_Device
    ''' call in btnAddDevice_Click or btnRFConfig_Click. The GO_FOR_ routines read both to find or
    ''' create the database record, and compare them with a second seek before importing
    ''' authorisations.
    ''' </summary>
    Private CURRENT_DEVICE_TYPE As Byte
    ''' <summary>
    ''' Backing value of the MousePointer property; it holds only the mp constants accepted by the
    ''' setter.
    ''' </summary>
    Private FrmMousePtr As Integer
    ''' <summary>
    ''' Set by the first Shown event so the list is built once per showing. btnBack_Click clears it
    ''' so that the next showing builds the list again.
    ''' </summary>
    Private FormShown As Boolean
    ''' <summary>
    ''' Guard that makes LoadForm run only once, although both the Load event and callers may invoke
    ''' it. devicesF_Disposed clears it again.
    ''' </summary>
    Private FormLoaded As Boolean

    ''' <summary>
    ''' Image indices passed to lvDevices.Items.Add. show_Devices chooses one from the device type
    ''' code and uses -1 for unknown types, which shows no image.
    ''' </summary>
    Private Enum ICON_IDX
        ICON_ELSP = 0
        ICON_ACM = 1
        ICON_PRO = 2
        ICON_BAT = 3
        ICON_GUARD = 4
    End Enum

    ''' <summary>
    ''' Lets other code read the type code of the device located by the last seek in this form.
    ''' </summary>
    ReadOnly Property GetCurrentDeviceTyp() As Byte
        Get
            GetCurrentDeviceTyp = CURRENT_DEVICE_TYPE
        End Get
    End Property

    ''' <summary>
    ''' Setting this changes the cursor of the form and of its child controls together. Reading it
    ''' returns the last value set, not the cursor actually shown.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(ByVal Value As Integer)
            Dim lCtlControl As System.Windows.Forms.Control
            FrmMousePtr = Value
            ' Only mpDefault, mpHourGlass and mpArrowHourGlass are accepted. Any other value
            ' raises error 5 before FrmMousePtr's cursor is applied to the controls, although
            ' FrmMousePtr has already been stored.
            Select Case FrmMousePtr
                Case mpDefault
                    Me.Cursor = Cursors.Default ' Default
                Case mpHourGlass
                    Me.Cursor = Cursors.WaitCursor ' Wait
                Case mpArrowHourGlass
                    Me.Cursor = Cursors.AppStarting ' Wait
                Case Else
                    Err.Raise(5) ' Invalid procedure call.
            End Select
            ' Copies the form cursor to each direct child of Me.Controls so the wait cursor also
            ' shows over the list and buttons. Exceptions raised while iterating are swallowed, so
            ' a cursor change never aborts the caller.
            Try
                For Each lCtlControl In Me.Controls
                    lCtlControl.Cursor = Me.Cursor
                Next
            Catch exNotThere As Exception

            End Try
            Pause(20)
        End Set
    End Property


    ''' <summary>
    ''' Clears the list and the FormShown flag, so the next time the form is shown devicesF_Shown
    ''' rebuilds the list from the database. Setting DialogResult to OK closes a modally shown form.
    ''' </summary>
    Private Sub btnBack_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        lvDevices.Items.Clear()
        FormShown = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ' -----------------------------------------------------------------------------------
    ' Device handling.
    ' -----------------------------------------------------------------------------------
    Private Sub btnAddDevice_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDevice.Click
        Dim lString As String
        ' In demo mode the device cannot be read at all. The message is chosen by LG_GR, and the
        ' handler returns before the port is touched.
        If DEMO_MODE Then
            If LG_GR Then
                lString = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                lString = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(lString, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "")
            Exit Sub
        End If
        ' The wait cursor stays on until the cleanExit label resets it on every path, including
        ' the failure paths that jump there.
        MousePointer = mpHourGlass
        PDA_log("DEV: user wants to add a device [0035]")
        ' Each failure path closes the IR link with domComDll_closeIr and jumps past
        ' cleanup_Communication. Only the successful path that reaches the type dispatch calls
        ' cleanup_Communication.
        If Not prepare_Communication(ActisysComPort) Then
            MsgBox1(t(586), MsgBoxStyle.Exclamation, "")
            domComDll_closeIr()
            GoTo cleanExit
        End If
        ' After a successful seek, CURRENT_DEVICE_TYPE and CURRENT_DEVICE_NUMBER are read to pick
        ' the handler. The GO_FOR_ routines then use them as the database key.
        If Not seek_Device(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, True) Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            domComDll_closeIr()
            GoTo cleanExit
        End If
        ' The case groups match the icon mapping in show_Devices, the description cases in
        ' DoMenuAction and the type checks in btnRFConfig_Click. A new type code has to be added
        ' to each of them to be handled consistently. ELS_P_DEVICE_TYPE and codes 50, 52 and 54
        ' share one routine.
        Select Case CURRENT_DEVICE_TYPE
            Case ELS_P_DEVICE_TYPE
                GO_FOR_ELSP_AND_AM()
            Case 33, 34
                GO_FOR_GUARDIAN()
            Case 50, 52, 54
                GO_FOR_ELSP_AND_AM()
            Case 64, 65, 73, 75, 77, 79
                GO_FOR_PROTECTOR()
            Case Else
                MsgBox1("<Unknown device type: " & hex0(CURRENT_DEVICE_TYPE, 2) & ">", MsgBoxStyle.Exclamation, "")
        End Select
        ' Reached only after a handler has run or after the unknown-type message; the failure
        ' paths above bypass it.
        cleanup_Communication()
cleanExit:
        MousePointer = mpDefault
    End Sub

    ''' <summary>
    ''' Opens the radio configuration dialog, but only for a device whose type supports it. The
    ''' device must first be found on the port, exactly as when adding a device.
    ''' </summary>
    Private Sub btnRFConfig_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnRFConfig.Click
        Dim F As rfioconfigF
        Dim lString As String
        If DEMO_MODE Then
            If LG_GR Then
                lString = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                lString = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            MsgBox1(lString, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "")
            Exit Sub
        End If
        ' Unlike btnAddDevice_Click, each early exit restores the default cursor itself instead of
        ' jumping to a shared label.
        MousePointer = mpHourGlass
        If Not prepare_Communication(ActisysComPort) Then
            MsgBox1(t(586), MsgBoxStyle.Exclamation, "")
            domComDll_closeIr()
            MousePointer = mpDefault
            Exit Sub
        End If
        If Not seek_Device(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, True) Then
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "")
            domComDll_closeIr()
            MousePointer = mpDefault
            Exit Sub
        End If

        ' Only type codes 34, 75 and 79 open rfioconfigF. Communication is cleaned up before the
        ' dialog opens, so the dialog starts with the port released. The dialog is disposed after
        ' the pause that follows it closes.
        Select Case CURRENT_DEVICE_TYPE
            Case 34, 75, 79
                cleanup_Communication()
                F = New rfioconfigF
                F.ShowDialog()
                Pause(100)
                F.Dispose() : F = Nothing
                MousePointer = mpDefault
                Exit Sub
        End Select

        ' Any other type code ends here. The message shows the type as two hex digits and the
        ' number as eight hex digits, and the IR link is closed without calling
        ' cleanup_Communication.
        If LG_GR Then
            lString = USINGX.using2S("Gerät: #.#", hex0(CURRENT_DEVICE_TYPE, 2), hex0(CURRENT_DEVICE_NUMBER, 8)) & vbCrLf & ""
            lString = lString & "Keine RF-NetManager-Konfiguration mit diesem Gerät möglich.!"
        Else
            lString = USINGX.using2S("Device: #.#", hex0(CURRENT_DEVICE_TYPE, 2), hex0(CURRENT_DEVICE_NUMBER, 8)) & vbCrLf & ""
            lString = lString & "RF-NetManager-Configuration with this device is not possible.!"
        End If
        MsgBox1(lString, MsgBoxStyle.Exclamation, "")
        domComDll_closeIr()
        MousePointer = mpDefault
    End Sub

    ''' <summary>
    ''' serviceF is prepared with LoadForm under a wait cursor, and the cursor is reset before the
    ''' modal dialog opens so the user does not see a wait cursor inside it.
    ''' </summary>
    Private Sub btnService_Click(ByVal Sender As System.Object, ByVal e As EventArgs) Handles btnService.Click
        MousePointer = mpHourGlass
        serviceF.LoadForm()
        MousePointer = mpDefault
        serviceF.ShowDialog()
        Pause(50)
        serviceF.Dispose()
        ' Setting TopMost on and off again raises this form back to the front after the service
        ' dialog has been disposed.
        Me.TopMost = True
        Pause(50)
        Me.TopMost = False
    End Sub

    ' -----------------------------------------------------------------------------------
    ' Create the Context menu.
    ' -----------------------------------------------------------------------------------
    Sub InitPopupMenu()
        ' The item order is fixed. cmsDevices_Opening writes to Items(0), Items(1) and Items(11)
        ' by position, and DoMenuAction relies on the numbers built into the item names below.
        ' Inserting or moving an item shifts both.
        Dim I, lCnt As Integer
        With cmsDevices
            .Items.Add("--.--------")
            .Items.Add("-----------")
            .Items.Add(New ToolStripSeparator)
            .Items.Add(t(143)) ' Show Info
            .Items.Add(t(144)) ' Parameters
            .Items.Add(New ToolStripSeparator)
            .Items.Add(t(145)) ' Remove
            .Items.Add(New ToolStripSeparator)
            .Items.Add(t(150)) ' Add to todo
            .Items.Add(t(151)) ' Remove from todo
            .Items.Add(New ToolStripSeparator)
            .Items.Add(t(15)) ' Events
            ' Initial popup menu item configuration.
            .Items(0).Enabled = False ' Device ID
            ' Items 0 and 1 only display the selected device's ID and name, so they are disabled
            ' and cannot be clicked.
            .Items(1).Enabled = False ' Device name

            For I = 0 To .Items.Count - 1
                If TypeOf .Items(I) Is System.Windows.Forms.ToolStripSeparator Then GoTo skipIt
                lCnt = lCnt + 1
                .Items(I).Name = "CMSI" & str0(lCnt, 2)
skipIt:
            Next I
        End With
    End Sub

    ''' <summary>
    ''' Shown can fire again after the form is hidden and shown. The FormShown guard builds the list
    ''' only once until btnBack_Click clears it.
    ''' </summary>
    Private Sub devicesF_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If FormShown Then Exit Sub
        FormShown = True
        show_Devices()
    End Sub

    ''' <summary>
    ''' Public, so callers can prepare the form before showing it. The Load event also calls it, and
    ''' the FormLoaded flag prevents the setup below from running twice, which would otherwise add
    ''' the menu items and the list column a second time.
    ''' </summary>
    Public Sub LoadForm()
        If FormLoaded Then Exit Sub
        FormLoaded = True
        ' Processes pending window messages before the form's texts, menu and list column are set
        ' up.
        DoEvents()
        ' -----------------------------------------------------------------------------------
        ' Set language specific form items.
        ' -----------------------------------------------------------------------------------
        Me.Text = Format2(AppTitle, t(11)) ' Devices
        lblTitle.Text = t(11) ' Devices
        btnBack.Text = t(18) ' back
        ' -----------------------------------------------------------------------------------
        ' Setup the popup menu.
        ' -----------------------------------------------------------------------------------
        Call InitPopupMenu()
        ' A single column holds the device name, and HeaderStyle Nonclickable prevents clicks on
        ' the header.
        lvDevices.Columns.Add(t(53), lvDevices.Width - 20)
        lvDevices.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Service report
        btnService.Visible = True
        ' The radio configuration button appears only when ELS4PDA_RFCONFIG is set; otherwise it
        ' keeps the visibility set in the designer.
        If ELS4PDA_RFCONFIG Then
            btnRFConfig.Visible = True
        End If
        Dim ms As String
        ' ELS4PDA_SERVICE selects the "+" wording of the service tooltip. The button caption is
        ' set to the short label only in the other case, so with the flag set the caption stays as
        ' designed.
        If ELS4PDA_SERVICE Then
            If LG_GR Then
                ms = " Servicebericht (SB+) "
            Else
                ms = " Service report (SR+) "
            End If
        Else
            If LG_GR Then
                ms = " Servicebericht (SB) "
                btnService.Text = "SB"
            Else
                ms = " Servicereport (SR) "
                btnService.Text = "SR"
            End If
        End If
        ToolTip1.SetToolTip(btnService, ms)

        If LG_GR Then
            ms = " Gerät hinzufügen... "
        Else
            ms = " Add device... "
        End If
        ToolTip1.SetToolTip(btnAddDevice, ms)
    End Sub

    ''' <summary>
    ''' Load runs LoadForm, so the form is set up even if no caller invoked LoadForm before showing
    ''' it.
    ''' </summary>
    Private Sub devicesF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    ''' <summary>
    ''' When the window is closed other than by the back button, FormShown is still True. Running
    ''' the back handler then clears the list and resets the flag just as the button would.
    ''' </summary>
    Private Sub devicesF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If FormShown Then
            btnBack_Click(btnBack, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Resetting the guard lets LoadForm run its full setup again after the form has been disposed
    ''' and is used once more.
    ''' </summary>
    Private Sub devicesF_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        FormLoaded = False
    End Sub

    ''' <summary>
    ''' Rebuilds lvDevices from database slots 0 to 199 and tries to keep the previous selection,
    ''' first by item name and then by position. It also updates the count label. The GO_FOR_
    ''' routines and DoMenuAction call it after every change, and on their failure paths, so the
    ''' list always reflects the database.
    ''' </summary>
    Public Sub show_Devices()
        Dim sFName As String
        Dim lFIdx As Integer
        Dim lDevType As Byte
        Dim logListElements As Boolean
        Dim lResultOK As Boolean
        Dim lRec As System.IO.StreamWriter
        Dim lIdx, lIconIDX As Integer
        Dim state As String
        Dim retain_name, sTemp As String
        Dim retain_idx, lFirstIdx As Integer

        MousePointer = mpHourGlass
        retain_name = ""
        retain_idx = 0
        lResultOK = False
        ' The selected item's Name encodes its database slot, so the same device can be selected
        ' again after the rebuild even if other entries were added or removed. The list index is
        ' kept as a fallback.
        If lvDevices.SelectedItems.Count > 0 Then
            retain_name = lvDevices.SelectedItems.Item(0).Name
            retain_idx = lvDevices.SelectedIndices.Item(0)
        End If

        ' Hiding the list and calling BeginUpdate keeps it from redrawing on each of up to 200
        ' additions. EndUpdate and Visible below undo both.
        lvDevices.Visible = False
        lvDevices.Items.Clear()
        lvDevices.BeginUpdate()

        logListElements = False
        lRec = Nothing
        If logListElements Then
            lRec = New System.IO.StreamWriter(WorkingDir & "ELSmobile_DUMP.CSV")
            lRec.WriteLine("Index;Type;ID;Description")
        End If
        ' Each slot from 0 to 199 is queried. Empty slots are skipped, so the item positions in
        ' the list do not equal the slot numbers.
        For lIdx = 0 To 199
            ' Fresh NUL-filled buffers of 41 and 21 characters are built on every pass and handed
            ' to ELS_DBgetELSdevice for the name and the state.
            sFName = New String(dllChr(0), 40 + 1)
            state = New String(dllChr(0), 20 + 1)
            ' A return value of 1 marks an occupied slot. Only then are the type, number, name and
            ' state used.
            If ELS_DBgetELSdevice(lIdx, lDevType, lFIdx, sFName, state) = 1 Then
                Select Case lDevType
                    Case ELS_P_DEVICE_TYPE
                        lIconIDX = ICON_IDX.ICON_ELSP
                    Case 33, 34
                        lIconIDX = ICON_IDX.ICON_GUARD
                    Case 50, 52, 54
                        lIconIDX = ICON_IDX.ICON_ACM
                    Case 64, 65, 73, 75, 77, 79
                        lIconIDX = ICON_IDX.ICON_PRO
                    Case Else
                        lIconIDX = -1
                End Select
                ' Only the first 40 characters of the name buffer form the name, with trailing
                ' spaces trimmed.
                sTemp = RTrim(Mid$(sFName, 1, 40))
                ' A name whose first character has code 255 is not displayed. The entry is shown
                ' by its device number instead, for example "<0x" followed by eight hex digits and
                ' ">".
                If dllMID(sTemp, 1) <> 255 Then
                    ' A FFFFFFFFFFFFFFFF device replaces the device list at the beginning of the DB file. This device entry 
                    ' may be shown by some Windows programs and confuse users.
                    lvDevices.Items.Add(sTemp, lIconIDX)
                    If logListElements Then
                        lRec.WriteLine("" & lIdx & ";" & hex0(lDevType, 2) & ";" & hex0(lFIdx, 8) & ";" & sTemp)
                    End If
                Else
                    lvDevices.Items.Add("<0x" & hex0(lFIdx, 8) & ">", lIconIDX)
                    If logListElements Then
                        lRec.WriteLine("" & lIdx & ";" & hex0(lDevType, 2) & ";" & hex0(lFIdx, 8) & ";n/a")
                    End If
                End If
                ' Stores the slot as "DBID" followed by str0 of the slot. cmsDevices_Opening and
                ' DoMenuAction read the digits from position 5 onward to get the slot back, so
                ' this prefix must stay four characters long.
                lvDevices.Items.Item(lvDevices.Items.Count - 1).Name = "DBID" & str0(lIdx, 3)
                ' The previous selection is found again by name. lResultOK records the match so
                ' that the positional fallback below is skipped.
                If lvDevices.Items.Item(lvDevices.Items.Count - 1).Name = retain_name Then
                    lvDevices.Items.Item(retain_name).Selected = True
                    lvDevices.Items.Item(retain_name).EnsureVisible()
                    lResultOK = True
                End If
            End If
        Next
        ' If the old device has gone, for example after a removal, the item at the old position is
        ' selected, limited to the last item. With retain_idx 5 and only 5 items left, Math.Min(4,
        ' 5) selects index 4. An empty list leaves nothing selected.
        If Not lResultOK Then
            If lvDevices.Items.Count > 0 Then
                lFirstIdx = Math.Min(lvDevices.Items.Count - 1, retain_idx)
                lvDevices.Items.Item(lFirstIdx).Selected = True
                lvDevices.Items.Item(lFirstIdx).EnsureVisible()
            End If
        End If
        If logListElements Then
            lRec.Close()
        End If
        ' Shows the number of listed devices in brackets, for example "(12)".
        txtDevCnt.Text = "(" & lvDevices.Items.Count & ")" & ""
        lvDevices.EndUpdate()
        lvDevices.Visible = True
        MousePointer = mpDefault

    End Sub

    ' -----------------------------------------------------------------------------------
    ' Open PopupMenu.
    ' -----------------------------------------------------------------------------------
    Private Sub cmsDevices_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsDevices.Opening
        ' Fills the two header items with the selected device's ID and name and enables the Events
        ' item only when an event list contains this device. The menu is cancelled when nothing is
        ' selected or the slot can no longer be read.
        Dim lFNm As String
        Dim sFNm As String
        Dim newType As Byte
        Dim lResult As Integer
        Dim currentAuthoriser As Byte
        Dim lFIdx As Integer
        Dim foundIt As Boolean
        Dim sTemp As String
        Dim state As String
        Dim lIdx As Integer

        If lvDevices.SelectedItems.Count = 0 Then
            e.Cancel = True ' Do not show anything.
            Exit Sub
        End If
        ' Recovers the database slot from the item name set in show_Devices by dropping the
        ' four-character "DBID" prefix.
        lIdx = valI(Mid(lvDevices.SelectedItems.Item(0).Name, 5))
        lFNm = New String(dllChr(0), 40 + 1)
        state = New String(dllChr(0), 20 + 1)
        ' The slot may have been emptied since the list was built. Any result other than 1 cancels
        ' the menu instead of showing stale data.
        If ELS_DBgetELSdevice(lIdx, newType, lFIdx, lFNm, state) <> 1 Then
            e.Cancel = True ' Do not show anything.
            Exit Sub
        End If
        ' ------------------------------------------------------------------------------
        ' Setup the popup menu item (Order is defined upon initalisation).
        ' ------------------------------------------------------------------------------
        ' Department No, Serial No.
        cmsDevices.Items(0).Text = hex0(newType, 2) & "." & hex0(lFIdx, 8)
        ' Device name.
        sFNm = RTrim(lFNm)
        ' Long names are cut to 27 characters plus "...", so the header never exceeds 30
        ' characters. A 35-character name shows its first 27 characters followed by the dots.
        If Len(sFNm) > 30 Then
            cmsDevices.Items(1).Text = Mid(sFNm, 1, 27) & "..."
        Else
            cmsDevices.Items(1).Text = sFNm
        End If
        ' foundIt stays False unless a matching type and number pair appears in one of the event
        ' device lists below.
        currentAuthoriser = 0
        foundIt = False
        ' Up to 20 lists are checked. A result of 0 ends the search early, and the existing
        ' comment treats that as no event database.
        For currentAuthoriser = 0 To 19
            sTemp = New String(dllChr(0), 5 * 10 + 1)
            ' Each list comes back in a 51-character buffer of 5-byte records, one byte of type
            ' followed by four bytes of number. lResult gives the number of records, which the
            ' buffer size limits to 10.
            lResult = ELS_getEventsDeviceList(currentAuthoriser, sTemp)
            If lResult = 0 Then Exit For ' User has no event database.
            ' -----------------------------------------------------------------------------------
            ' Check Authoriser.
            ' -----------------------------------------------------------------------------------
            Dim j As Integer
            Dim lIdx1 As Integer
            Dim lTmp As Byte
            Dim lNr As Integer
            ' Record j starts at position 5*j+1. For j = 2 the type byte is at position 11 and the
            ' number occupies positions 12 to 15, which binStr2Long converts.
            For j = 0 To lResult - 1
                ' Authoriser type.
                lIdx1 = 5 * j + 1
                lTmp = dllMID(sTemp, lIdx1)
                If lTmp = newType Then ' right type
                    ' Authoriser number.
                    lNr = binStr2Long(Mid(sTemp, lIdx1 + 1, 4))
                    ' A record matches only when both the type and the number equal the selected
                    ' device. Leaving the inner loop sets up the exit from the outer loop as well.
                    If lNr = lFIdx Then ' right number
                        foundIt = True
                        Exit For
                    End If
                End If
            Next
            If foundIt Then Exit For
        Next
        ' Items(11) is the Events entry; the separators count as items, which puts it at index 11.
        cmsDevices.Items(11).Enabled = foundIt
    End Sub

    ' -----------------------------------------------------------------------------------
    ' Run selected menu action. Execute the items top.
    ' -----------------------------------------------------------------------------------
    Private Sub cmsDevices_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsDevices.ItemClicked
        ' Only the item number is taken here, from the name digits after "CMSI". The action itself
        ' runs later from TimerMenuAction_Tick, after this click handler has returned.
        Dim cValue As Integer
        cValue = valI(Mid(e.ClickedItem.Name, 5))
        ' A Timer interval must be greater than zero, so the item number is stored plus one.
        ' TimerMenuAction_Tick subtracts it again, so item 3 becomes an interval of 4 milliseconds
        ' and action 3.
        TimerMenuAction.Interval = cValue + 1
        TimerMenuAction.Enabled = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs menu action 3 to 8 on the selected list item, using the numbers given to the menu items
    ''' in InitPopupMenu. The double-click and Delete key handlers call it directly with 4 and 5.
    ''' Any other number does nothing.
    ''' </summary>
    Private Sub DoMenuAction(ByVal intMenuResult As Integer)
        Dim lTxt As String
        Dim lFNm As String
        Dim lFType, lTmp As Byte
        Dim lPos As Byte
        Dim lResult As Integer
        Dim lNr2, lNr4 As Integer
        Dim lFVers As Integer
        Dim lSNo As Integer
        Dim lIdx As Integer
        Dim lDlgResult As System.Windows.Forms.DialogResult
        Dim state, sTemp1, sTemp2 As String
        ' Without a selected item there is no database slot to act on, so every action is ignored.
        If lvDevices.SelectedItems.Count = 0 Then Exit Sub
        lIdx = valI(Mid(lvDevices.SelectedItems.Item(0).Name, 5))
        lFNm = New String(dllChr(0), 40 + 1)
        state = New String(dllChr(0), 20 + 1)
        Select Case intMenuResult
            Case 3 ' show description

                If ELS_DBgetELSdevice(lIdx, lFType, lFVers, lFNm, state) = 1 Then
                    lTxt = t(12) & ": " & hex0(lFType, 2) & "." & hex0(lFVers, 8) & vbCrLf & t(160) & " "
                    If ELS_DBreadFlag(lIdx, DBFLAG_COMPLETE) Then
                        lTxt = lTxt & t(161)
                    Else
                        lTxt = lTxt & t(162)
                    End If
                    lTxt = lTxt & vbCrLf & "" & t(33) & ": "
                    Select Case lFType
                        Case ELS_P_DEVICE_TYPE
                            ' For ELS_P_DEVICE_TYPE devices, state byte 1 is the value
                            ' GO_FOR_ELSP_AND_AM stored from ELS_P_PDAgetEEPROMtype. Values 3 and
                            ' anything other than 63 both select t(163).
                            Select Case dllMID(state, 1)
                                Case 3
                                    lTxt = lTxt & t(163)
                                Case 63
                                    lTxt = lTxt & t(164)
                                Case Else
                                    lTxt = lTxt & t(163)
                            End Select
                            If lFType = ELS_P_DEVICE_TYPE Then
                                ' lPos 2 to 5 walk over the four nibbles of state bytes 3 and 4,
                                ' high nibble first. GO_FOR_ELSP_AND_AM packs these bytes as
                                ' lDBcast/lPBcast and lUBatt/lEOM, so the displayed slots 1 to 4
                                ' are those four values in that order.
                                For lPos = 2 To 5
                                    If lPos Mod 2 = 0 Then
                                        ' An even lPos takes the high nibble of byte lPos\2+2 and
                                        ' an odd lPos the low nibble of byte (lPos\2)+2. For a
                                        ' byte 3 value of &H31, lPos 2 yields 3, shown as t(168),
                                        ' and lPos 3 yields 1, shown as t(167).
                                        lTmp = (AscW(Mid$(state, lPos \ 2 + 2, 1)) And 240) \ 16
                                    Else
                                        lTmp = AscW(Mid$(state, lPos \ 2 + 2, 1)) And 15
                                    End If
                                    lTxt = lTxt & vbCrLf & "" & t(166) & " [" & lPos - 1 & "]: "
                                    Select Case lTmp
                                        Case 0
                                            lTxt = lTxt & t(169) ' on request by PDA
                                        Case 1
                                            lTxt = lTxt & t(167)
                                        Case 3
                                            lTxt = lTxt & t(168)
                                        Case Else
                                            lTxt = lTxt & hex0(lTmp, 2)
                                    End Select
                                Next
                            End If
                        ' The inner Select picks the text for code 33 or 34. The outer case
                        ' already restricts lFType to these two values.
                        Case 33, 34
                            Select Case lFType
                                Case 33
                                    lTxt = lTxt & t(582) & " - " & t(165)
                                Case 34
                                    lTxt = lTxt & t(583) & " - " & t(492)
                            End Select
                        Case 50
                            lTxt = lTxt & "DOM AccessManager V1"
                        Case 52
                            lTxt = lTxt & "DOM AccessManager V2"
                        Case 54 ' DOM AM V3
                            lTxt = lTxt & "DOM AccessManager V3"
                            If ELS4PDA_DEBUG Then
                                ' These bytes follow the layout stored for ACCESS_MANAGER_3 in
                                ' GO_FOR_ELSP_AND_AM: bytes 16 to 18 hold the serial number high
                                ' byte first, and bytes 19 and 20 hold the second ID. Bytes &H12,
                                ' &H34, &H56 give &H123456.
                                lSNo = dllMID(state, 16) * 65536 + dllMID(state, 17) * 256 + dllMID(state, 18)
                                lNr4 = dllMID(state, 19) * 256 + dllMID(state, 20)
                                If LG_GR Then
                                    sTemp1 = "Geräte-ID: "
                                Else
                                    sTemp1 = "DEVICE-ID: "
                                End If
                                ' The all-&HFF filler written for a new record yields &HFFFFFF
                                ' here and is shown as a dash; the same applies to &HFFFF for the
                                ' second ID.
                                If lSNo < &HFFFFFF Then ' Serial No.
                                    lTxt = lTxt & vbNewLine & sTemp1 & Hex(lSNo) & vbCrLf & ""
                                Else
                                    lTxt = lTxt & vbNewLine & sTemp1 & "-" & vbCrLf & ""
                                End If
                                If LG_GR Then
                                    sTemp1 = "Bereich-ID: "
                                Else
                                    sTemp1 = "AREA-ID: "
                                End If
                                If lNr4 < &HFFFF Then
                                    lTxt = lTxt & sTemp1 & Hex(lNr4) & vbCrLf & "" ' A No. is calculated from the AM SNo.
                                Else
                                    lTxt = lTxt & sTemp1 & "-" & vbCrLf & ""
                                End If
                            End If
                        ' The state layout here matches the one written by GO_FOR_GUARDIAN and
                        ' GO_FOR_PROTECTOR. Byte 1 is filled from PROTECTOR_getDBMode and byte 20
                        ' from Protector_GetBattLevel.
                        Case 64, 65, 73, 75, 77, 79
                            Select Case lFType
                                Case 64
                                    lTxt = lTxt & t(494) ' DOM Guardian (DG')
                                Case 65
                                    lTxt = lTxt & t(495) ' DOM Radar/Detector (RDM')
                                Case 73
                                    lTxt = lTxt & t(510) & " - " & t(165) ' DOM TR8
                                Case 75
                                    lTxt = lTxt & t(511) & " - " & t(492) ' DOM RFTRP Module
                                Case 77
                                    lTxt = lTxt & t(512) & " - " & t(491) ' DOM ELS NETMODULE
                                Case 79
                                    lTxt = lTxt & t(513) & " - " & t(493) ' DOM RF TRANSPONDER MODULE - mobile
                            End Select
                            lTxt = lTxt & vbCrLf & ""
                            ' State byte 1 values 0, 1 and 2 select one of three mode texts. Any
                            ' other value, including the &HFF filler, shows a dash.
                            Select Case dllMID(state, 1)
                                Case 0
                                    lTxt = lTxt & t(496) & ": " & t(497) & vbCrLf & "" ' Mode: Key KI
                                Case 1
                                    lTxt = lTxt & t(496) & ": " & t(498) & vbCrLf & "" ' Mode: Event
                                Case 2
                                    lTxt = lTxt & t(496) & ": " & t(499) & vbCrLf & "" ' Mode: Key KA
                                Case Else
                                    lTxt = lTxt & t(496) & ": -" & vbCrLf
                            End Select
                            ' Codes 1 to 7 are those produced by Protector_GetBattLevel: 1 to 4
                            ' are capacity bands and 5 to 7 are warning levels. The value 0 that
                            ' Protector_GetBattLevel returns on a failed battery read, like any
                            ' unknown code, shows a dash.
                            Select Case dllMID(state, 20)
                                Case 1
                                    lTxt = lTxt & t(508) & ": > 75%" & vbCrLf & ""
                                Case 2
                                    lTxt = lTxt & t(508) & ": > 50%" & vbCrLf & ""
                                Case 3
                                    lTxt = lTxt & t(508) & ": > 25%" & vbCrLf & ""
                                Case 4
                                    lTxt = lTxt & t(508) & ": < 25%" & vbCrLf & "" ' Battery
                                Case 5
                                    lTxt = lTxt & t(509) & " 1!" & vbCrLf & "" ' Battery warning
                                Case 6
                                    lTxt = lTxt & t(509) & " 2!" & vbCrLf & "" ' Battery warning
                                Case 7
                                    lTxt = lTxt & t(509) & " 3!" & vbCrLf & "" ' Battery warning
                                Case Else
                                    lTxt = lTxt & t(508) & ": -" & vbCrLf
                            End Select
                            If ELS4PDA_DEBUG Then
                                ' In debug builds, further bytes are decoded as big-endian
                                ' numbers: bytes 2 to 4, bytes 5 to 7 and bytes 8 to 9. Values
                                ' with every byte equal to &HFF are shown as a dash, as for the
                                ' access manager above.
                                lFVers = dllMID(state, 2) * 65536 + dllMID(state, 3) * 256 + dllMID(state, 4)
                                If LG_GR Then
                                    sTemp1 = "Objekt-ID: "
                                Else
                                    sTemp1 = "OBJECT-ID: "
                                End If
                                If lFVers < &HFFFFFF Then
                                    lTxt = lTxt & sTemp1 & Hex(lFVers) & vbCrLf & "" ' Row - in this case: Object-ID.
                                Else
                                    lTxt = lTxt & sTemp1 & "-" & vbCrLf & "" ' Row as - in this case: Object-ID.
                                End If
                                lSNo = dllMID(state, 5) * 65536 + dllMID(state, 6) * 256 + dllMID(state, 7)
                                lNr4 = dllMID(state, 8) * 256 + dllMID(state, 9)
                                ' Bytes 13 to 16 are joined as eight hex digits and converted by
                                ' valHexStrI. A result of -1 is shown as a dash instead of a
                                ' number.
                                sTemp2 = hex0(dllMID(state, 13), 2) & hex0(dllMID(state, 14), 2) & hex0(dllMID(state, 15), 2) & hex0(dllMID(state, 16), 2)
                                lNr2 = valHexStrI(sTemp2)
                                If LG_GR Then
                                    sTemp1 = "Geräte-ID: "
                                Else
                                    sTemp1 = "DEVICE-ID: "
                                End If
                                If lSNo < &HFFFFFF Then ' Serial No.
                                    lTxt = lTxt & sTemp1 & Hex(lSNo) & vbCrLf & "" ' Object-Serial No.
                                Else
                                    lTxt = lTxt & sTemp1 & "-" & vbCrLf & "" ' Serial No. of e.g. AccessManager.
                                End If
                                If LG_GR Then
                                    sTemp1 = "Bereich-ID: "
                                Else
                                    sTemp1 = "AREA-ID: "
                                End If
                                If lNr4 < &HFFFF Then
                                    lTxt = lTxt & sTemp1 & Hex(lNr4) & vbCrLf & "" ' A No. is calculated from the AM SNo.
                                Else
                                    lTxt = lTxt & sTemp1 & "-" & vbCrLf & "" ' No. as - in this case: No. of e.g. AccessManager.
                                End If
                                If LG_GR Then
                                    sTemp1 = "Objekt-PWD: "
                                Else
                                    sTemp1 = "Object-PWD: "
                                End If
                                If lNr2 <> -1 Then
                                    lTxt = lTxt & sTemp1 & Hex(lNr2) & vbCrLf & ""
                                Else
                                    lTxt = lTxt & sTemp1 & "-" & vbCrLf & ""
                                End If
                            End If
                    End Select

                    MsgBox1(lTxt, MsgBoxStyle.Information, "")
                End If
            Case 4 ' Edit-Device
                ' ------------------------------------------------------------------------------
                ' Open edit-dialogue and show it window modal.
                ' ------------------------------------------------------------------------------
                MousePointer = mpHourGlass
                ' The edit dialog receives the slot as a Byte; slots never exceed 199, so
                ' CInt2Byte keeps the value. The list is rebuilt only when the dialog returns OK.
                editDevicesF.LoadForm()
                editDevicesF.set_devID2edit(CInt2Byte(lIdx)) ' set access key of the device in the DB
                MousePointer = mpDefault
                lDlgResult = editDevicesF.ShowDialog()
                Pause(50)
                editDevicesF.Dispose()
                If lDlgResult = System.Windows.Forms.DialogResult.OK Then
                    show_Devices()
                End If
            ' Removal asks for confirmation and shows the device ID and t(153). If the slot can no
            ' longer be read, nothing happens.
            Case 5 ' remove-Device
                If ELS_DBgetELSdevice(lIdx, lFType, lFVers, lFNm, state) = 1 Then
                    lTxt = hex0(lFType, 2) & "." & hex0(lFVers, 8) & vbNewLine & vbNewLine & t(153)
                    lResult = MsgBox1(lTxt, MsgBoxStyle.YesNo, t(145))
                    If lResult = MsgBoxResult.Yes Then
                        ELS_DBdeleteELSdeviceID(lIdx)
                        show_Devices()
                        ReloadToDoList = True
                    End If
                End If
            ' Actions 6 and 7 only set or clear DBFLAG_COMPLETE on the slot and raise
            ' ReloadToDoList. The device list itself does not show this flag, so it is not
            ' rebuilt.
            Case 6 ' add to todo
                ELS_DBsetFlag(lIdx, DBFLAG_COMPLETE)
                ReloadToDoList = True
            Case 7 ' remove from todo
                ELS_DBremoveFlag(lIdx, DBFLAG_COMPLETE)
                ReloadToDoList = True
            ' Opens the event form for this device. eventsF is loaded, marked for update, given
            ' its event files and filtered to the device's type, number and name before being
            ' shown modally.
            Case 8
                If ELS_DBgetELSdevice(lIdx, lFType, lFVers, lFNm, state) <> 1 Then Exit Sub
                MousePointer = mpHourGlass
                eventsF.LoadForm()
                eventsF.Tag = "evt"
                eventsF.EVT_NeedsUpdate = True
                eventsF.LoadEventFiles()
                eventsF.show_Evt(lFType, lFVers, lFNm)
                MousePointer = mpDefault
                eventsF.ShowDialog()
                eventsF.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Handles ELS_P_DEVICE_TYPE devices and type codes 50, 52 and 54. It writes the device record,
    ''' offers to replace the stored authorisations with those read from the device, then offers the
    ''' edit dialog and rebuilds the list. Failures show a message, rebuild the list and leave
    ''' early.
    ''' </summary>
    Private Function GO_FOR_ELSP_AND_AM() As Boolean
        ' ------------------------------------------------------------------------------
        ' The DOM ACCESS MANAGER V2 uses the same state as ELSP Devices !!!
        ' ------------------------------------------------------------------------------
        Dim I As Byte
        Dim lFNm As String
        Dim newFKey, lNo As Integer
        Dim lCnt As Byte
        Dim lFType As Byte
        Dim lItems, lItemCnt As Integer
        Dim lSNo As Integer
        Dim newState As String
        Dim lReaders As String
        Dim lTxt As String
        GO_FOR_ELSP_AND_AM = False ' if true items have been changed.
        ' NUL-filled name and state buffers of 41 and 21 characters. lTxt is a 6-character buffer
        ' for AM_getReader, of which the first 5 characters of each reader are kept.
        lFNm = New String(dllChr(0), 40 + 1)
        newState = New String(dllChr(0), 20 + 1)
        lTxt = New String(dllChr(0), 6)
        lReaders = ""
        Dim lItem As Integer
        Dim lnewItem As Byte
        Dim lStart, lCmd, lProc, lTime As Byte
        Dim lLim As Short
        Dim lAName2, lAName0, lII, lUBatt, lEOM, lMin, lRes, lDIF As Byte
        Dim lAName1 As Integer
        Dim lDBcast, lPBcast As Byte
        Dim lPar8, lExitCode9, lEOM1, lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 As Byte
        Dim ConfigDone As Boolean
        Dim lResult As Byte
        Dim newDev As Boolean
        Dim lDlgResult As System.Windows.Forms.DialogResult
        MousePointer = mpHourGlass
        newDev = False
        ' A result of 200 means no slot holds this type and number. ELS_DBnewDevice then allocates
        ' one, and a second 200 is reported with the database-full message.
        newFKey = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
        If newFKey = 200 Then
            newFKey = ELS_DBnewDevice(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
            If newFKey = 200 Then
                MousePointer = mpDefault
                MsgBox1(t(115), MsgBoxStyle.Critical, "") ' The database file is full.
                show_Devices()
                Exit Function
            End If
            ' ACCESS_MANAGER_3 skips the EEPROM query. For every other type, an EEPROM type of 0
            ' is reported as a failure and ends the routine before anything is written.
            If CURRENT_DEVICE_TYPE <> ACCESS_MANAGER_3 Then
                lII = ELS_P_PDAgetEEPROMtype()
                If lII = 0 Then
                    MsgBox1(t(116), MsgBoxStyle.Critical, "") ' EEPROM failure.
                    show_Devices()
                    Exit Function
                End If
            End If
            ' If the configuration cannot be read, the routine continues with lDIF 1 and all other
            ' values 0 instead of failing, and logs the problem.
            If ELS_P_PDAgetConfiguration(lII, lDIF, lDBcast, lPBcast, lUBatt, lEOM) <> 1 Then
                PDA_log("REA: could not read IO configuration (firmware conflict?)")
                lDIF = 1
                lDBcast = 0
                lPBcast = 0
                lUBatt = 0
                lEOM = 0
            End If
            If CURRENT_DEVICE_TYPE <> ELS_P_DEVICE_TYPE Then
                ' ------------------------------------------------------------------------------
                ' Process AM's.
                ' ------------------------------------------------------------------------------
                ' Collect the authorised devices connect to the AM.
                ' ------------------------------------------------------------------------------
                For I = 1 To 3
                    ' Reads up to three readers. A result of 2 ends the list early, 1 appends the
                    ' reader's first 5 characters and counts it, and any other result aborts with
                    ' the communication-failure message.
                    Select Case AM_getReader(I, lTxt)
                        Case 2
                            Exit For
                        Case 1
                            lReaders = lReaders & Mid$(lTxt, 1, 5)
                            lCnt = lCnt + 1
                        Case Else ' Communication Failure
                            MsgBox1(t(45), MsgBoxStyle.Exclamation, "")
                            show_Devices()
                            Exit Function
                    End Select
                Next
                If CURRENT_DEVICE_TYPE <> ACCESS_MANAGER_3 Then
                    ' Layout for the other access manager types: EEPROM type, reader count, then 5
                    ' characters per reader. With two readers this gives 12 characters; the
                    ' padding added when saving fills the rest with zeros.
                    newState = dllChr(lII) & dllChr(lCnt) & lReaders
                Else
                    ' Layout for ACCESS_MANAGER_3: the readers occupy 15 characters padded with
                    ' &HFF, followed by 5 &HFF characters. The serial and ID bytes 16 to 20 are
                    ' filled only when an existing record is updated below.
                    newState = Mid$((lReaders & New String(dllChr(&HFF), 15)), 1, 15) & New String(dllChr(&HFF), 5)
                End If
            Else
                ' Layout for ELS_P_DEVICE_TYPE: EEPROM type and lDIF, then two bytes that each
                ' pack two values into nibbles. lDBcast 2 with lPBcast 1 gives 2*16+1 = 33, which
                ' DoMenuAction splits back into display slots 1 and 2.
                newState = dllChr(lII) & _
                    dllChr(lDIF) & _
                    dllChr(lDBcast * 16 + lPBcast) & _
                    dllChr(lUBatt * 16 + lEOM)
            End If
            ' The default name is the type and number in hex joined with t(52). Padding with 40
            ' NUL characters keeps the buffer at least as long as the 40 characters read back by
            ' show_Devices.
            lFNm = hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & t(52) & New String(dllChr(0), 40)
            ' The state is padded with 20 NULs so that a short state, such as the 4-byte ELS_P
            ' layout, still yields 20 bytes in which the unused tail is zero.
            ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState & New String(dllChr(0), 20))
            newDev = True
            PlaySoundFile(WorkingDir & "notify.wav", False, True)
            ' ConfigDone records whether the user agreed, in answer to t(182) for a new device, to
            ' import the authorisations below.
            ConfigDone = (MsgBox1(t(182), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes)
        Else ' device does exist
            ' The existing record is read first so that its stored name is kept. Only the state is
            ' rebuilt from the device and written back. If the read fails, nothing is written and
            ' only the import question follows.
            If ELS_DBgetELSdevice(newFKey, lFType, CURRENT_DEVICE_NUMBER, lFNm, newState) = 1 Then
                If CURRENT_DEVICE_TYPE <> ACCESS_MANAGER_3 Then
                    lII = ELS_P_PDAgetEEPROMtype()
                    If lII = 0 Then
                        MsgBox1(t(116), MsgBoxStyle.Critical, "")
                        show_Devices()
                        Exit Function
                    End If
                End If
                If ELS_P_PDAgetConfiguration(lII, lDIF, lDBcast, lPBcast, lUBatt, lEOM) <> 1 Then
                    PDA_log("REA: could not read IO configuration (firmware conflict?)")
                    lDIF = 1
                    lDBcast = 0
                    lPBcast = 0
                    lUBatt = 0
                    lEOM = 0
                End If
                If CURRENT_DEVICE_TYPE <> ELS_P_DEVICE_TYPE Then
                    ' ------------------------------------------------------------------------------
                    ' Process AM's.
                    ' ------------------------------------------------------------------------------
                    ' Collect the authorised devices connect to the AM.
                    ' ------------------------------------------------------------------------------
                    For I = 1 To 3
                        Select Case AM_getReader(I, lTxt)
                            Case 2
                                Exit For
                            Case 1
                                lReaders = lReaders & Mid$(lTxt, 1, 5)
                                lCnt = lCnt + 1
                            Case Else ' Communication Failure
                                MsgBox1(t(45), MsgBoxStyle.Exclamation, "")
                                show_Devices()
                                Exit Function
                        End Select
                    Next
                    If CURRENT_DEVICE_TYPE <> ACCESS_MANAGER_3 Then
                        newState = dllChr(lII) & dllChr(lCnt) & lReaders
                    Else
                        ' For an existing ACCESS_MANAGER_3 record, the IDs are read and stored
                        ' after the 15 reader characters, high byte first. A serial number of
                        ' &H123456 becomes bytes &H12, &H34, &H56, and a second ID of &H0102
                        ' becomes &H01, &H02.
                        If AM3_getIDs(lSNo, lNo) = 0 Then
                            MsgBox1(t(45), MsgBoxStyle.Exclamation, "") ' Communication Failure
                            show_Devices()
                            Exit Function
                        End If
                        ' only set SNo and occupied authorisations, devices connected.
                        newState = Mid$((lReaders & New String(dllChr(&HFF), 15)), 1, 15) & _
                            dllChr(lSNo \ 65536 And &HFF) & _
                            dllChr(lSNo \ 256 And &HFF) & _
                            dllChr(lSNo And &HFF) & _
                            dllChr(lNo \ 256 And &HFF) & _
                            dllChr(lNo And &HFF)
                    End If
                Else
                    newState = dllChr(lII) & _
                        dllChr(lDIF) & _
                        dllChr(lDBcast * 16 + lPBcast) & _
                        dllChr(lUBatt * 16 + lEOM)
                End If
                ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState & New String(dllChr(0), 20))
                ' ELSE Device is not in DB
            End If
            ' An existing device asks t(183) instead of t(182), but the import that follows is the
            ' same.
            ConfigDone = (MsgBox1(t(183), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes)
        End If
        ' ------------------------------------------------------------------------------
        ' Get the Authorisations.
        ' ------------------------------------------------------------------------------
        If ConfigDone Then
            ' For an existing device, the old device-to-transponder links are deleted first, so
            ' the import replaces them instead of adding to them.
            If Not newDev Then ELS_DBdelLocDev(newFKey) ' Delete Authorisations
            ' Authorisations arrive in blocks. lLim counts the blocks requested, and each call
            ' returns how many entries the block holds. lStart starts at 1 only to enter the loop,
            ' and a return value of 0 ends it.
            lLim = 0
            lStart = 1
            lItem = 0
            Do While lStart
                ' Collect the state information.
                ' --------------------------------------------------------------------------
                lStart = ELS_P_PDAgetAuthorisations(lLim)
                lLim = lLim + 1
                ' A block is never expected to hold more than 5 entries. A larger count aborts the
                ' import with t(117) and the 1-based block number, keeping the links already
                ' written.
                If lStart > 5 Then
                    MsgBox1(t(117) & " " & lLim & "!", MsgBoxStyle.Critical, "")
                    show_Devices()
                    Exit Function
                End If
                ' ----------------------------------------------------------------------
                ' Convert PDA Data --> DB Data
                ' ----------------------------------------------------------------------
                For lItemCnt = 1 To lStart ' an P-PDA message
                    ' Each call yields one authorisation. The transponder is identified by lAName2
                    ' and lAName1, and lLoc0 to lLoc3 are the values stored in the link to the
                    ' device.
                    lResult = ELS_P_PDApopAuthorisation( _
                        lAName2, lAName1, lAName0, _
                        lCmd, lProc, lTime, _
                        lnewItem, lPar8, _
                        lExitCode9, lRes, lMin, _
                        lEOM1, _
                        lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 _
                        )
                    ' ----------------------------------------------------------------------
                    ' Create Item with specified language.
                    ' ----------------------------------------------------------------------
                    lItem = ELS_DBfindTransponderID(lAName2, lAName1)
                    ' 3000 means the transponder is not yet in the database. A new record is
                    ' allocated, and a second 3000 reports the database as full.
                    If lItem = 3000 Then
                        lItem = ELS_DBnewTransponder(lAName2, lAName1)
                        If lItem = 3000 Then
                            MsgBox1(t(115), MsgBoxStyle.Critical, "") ' The database file is full.
                            show_Devices()
                            Exit Function
                        End If
                        ' Only a new transponder gets a record. Its default name is its type and
                        ' number in hex, and its data is 12 bytes built from the popped values
                        ' followed by 8 zero bytes. An existing transponder keeps its stored data.
                        ELS_DBsetTransponder(lItem, lAName2, lAName1, _
                            hex0(lAName2, 2) & "." & hex0(lAName1, 8) & Space(20), _
                            Space(20), _
                            dllChr(lCmd) & dllChr(lProc) & dllChr(lTime) & _
                            dllChr(lnewItem) & dllChr(lPar8) & dllChr(lExitCode9) & _
                            dllChr(lRes) & dllChr(lMin) & dllChr(lEOM1) & dllChr(lII1) & _
                            dllChr(lDBcast1) & dllChr(lAName0) & New String(dllChr(0), 8) _
                            )
                    End If
                    ' Every entry, new or existing transponder, is linked to the device slot, and
                    ' lItems counts the links for the summary message.
                    ELS_DBwriteLOC(newFKey, lItem, lLoc0, lLoc1, lLoc2, lLoc3)
                    lItems = lItems + 1
                Next
            Loop
            ' The summary shows t(88), the device ID and the number of authorisations written.
            MsgBox1("" & t(88) & vbNewLine & "" & t(12) & ": " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & vbNewLine & "" & lItems & " " & t(13), MsgBoxStyle.Information, "")
        End If
        ' In every case, whether or not authorisations were imported, the user is offered the edit
        ' dialog for the device slot. The list is rebuilt afterwards either way.
        If MsgBox1(t(159), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then
            MousePointer = mpHourGlass
            editDevicesF.LoadForm()
            editDevicesF.set_devID2edit(CInt2Byte(newFKey)) ' set access key of the device in the DB
            MousePointer = mpDefault
            lDlgResult = editDevicesF.ShowDialog()
            Pause(50)
            editDevicesF.Dispose()
            show_Devices()
        Else
            show_Devices()
        End If
    End Function


    ''' <summary>
    ''' Handles type codes 33 and 34 through the PROTECTOR_ calls. It follows the same steps as
    ''' GO_FOR_PROTECTOR, with two differences: for a new device the battery value can go into the
    ''' secondary record, and the old authorisations are deleted only after the device has been
    ''' verified again.
    ''' </summary>
    Private Sub GO_FOR_GUARDIAN()
        ' ------------------------------------------------------------------------------
        ' The DOM GUARDIAN
        ' ------------------------------------------------------------------------------
        Dim lFNm As String
        Dim newFKey, lNr4 As Integer
        Dim lFType, lSeekType As Byte
        Dim lItems, lItemCnt As Integer
        Dim lAreaCode, lStartCode, lFuncCode, lFWVer, lHWVer, lDevMode, lUBatt, lACK As Byte
        Dim lFirmType, lFirmFunc, lFirmVer, lFirmMode As Byte
        Dim newState As String
        Dim lItem As Integer
        Dim lnewItem As Byte
        Dim lStart, lCmd, lProc, lTime As Byte
        Dim lLim As Short
        Dim lAName2, lAName0, lMin, lRes As Byte
        Dim lAName1 As Integer
        Dim lPar8, lExitCode9, lEOM1, lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 As Byte
        Dim ConfigDone As Boolean
        Dim lResult As Byte
        Dim newDev As Boolean
        Dim lDlgResult As System.Windows.Forms.DialogResult
        ' Parameters, database mode and firmware are all read before the database is touched. Any
        ' of the three returning 0 aborts with t(77) and writes nothing.
        MousePointer = mpHourGlass
        ' ------------------------------------------------------------------------------
        ' Find the device in the database.
        ' ------------------------------------------------------------------------------
        If PROTECTOR_getParameters(lAreaCode, lStartCode, lFuncCode, lFWVer, lHWVer, lDevMode, lUBatt) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        If PROTECTOR_getDBMode(lACK) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        If PROTECTOR_getDeviceFirmware(lFirmType, lFirmFunc, lFirmVer, lFirmMode) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        newDev = False
        ' Find or allocate the device slot, with the same 200 convention as GO_FOR_ELSP_AND_AM.
        newFKey = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
        lFNm = New String(dllChr(0), 40 + 1)
        ' The 21-character state starts as all &HFF. Only the positions set below are replaced, so
        ' the bytes in between keep the &HFF filler that DoMenuAction shows as a dash.
        newState = New String(dllChr(255), 20 + 1)
        If newFKey = 200 Then
            newFKey = ELS_DBnewDevice(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
            If newFKey = 200 Then
                MousePointer = mpDefault
                MsgBox1(t(115), MsgBoxStyle.Critical, "") ' Database is full.
                show_Devices()
                Exit Sub
            End If
            lFNm = hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & t(52) & New String(dllChr(0), 40)
            ' Byte 1 holds the database mode, bytes 10 to 12 the area, start and function codes,
            ' bytes 17 to 19 the firmware and hardware versions and the device mode, and byte 20
            ' the battery level code. DoMenuAction reads bytes 1 and 20 from this layout.
            dllSetMID(newState, 1, lACK)
            dllSetMID(newState, 10, lAreaCode)
            dllSetMID(newState, 11, lStartCode)
            dllSetMID(newState, 12, lFuncCode)
            dllSetMID(newState, 17, lFWVer)
            dllSetMID(newState, 18, lHWVer)
            dllSetMID(newState, 19, lDevMode)
            dllSetMID(newState, 20, Protector_GetBattLevel)
            ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState)
            ' lTxtAr(0) is passed as the buffer to ELS_DBgetELSdevice2 and ELS_DBsetELSdevice2.
            ' Between the two calls, byte 0 is set to the firmware mode.
            Dim lTxtAr(10 - 1) As Byte
            ELS_DBgetELSdevice2(newFKey, lTxtAr(0))
            lTxtAr(0) = lFirmMode
            ' Only function codes 3 and 4 store lUBatt in byte 2 of the secondary record; all
            ' others store 0. The existing-device branch below changes only byte 0.
            Select Case lFuncCode
                Case 3, 4
                    lTxtAr(2) = lUBatt
                Case Else
                    lTxtAr(2) = 0
            End Select
            ELS_DBsetELSdevice2(newFKey, lTxtAr(0))
            newDev = True
            PlaySoundFile(WorkingDir & "notify.wav", False, True)
            ' Disconnect is tried up to three times and stops as soon as a call returns 1. The
            ' code continues even if all three attempts fail.
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            ConfigDone = (MsgBox1(t(182), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes)
        Else ' device does exist
            ' As for new devices, except that the stored name is kept and the state read from the
            ' database is updated in place, so positions not written below keep their previous
            ' values.
            If ELS_DBgetELSdevice(newFKey, lFType, CURRENT_DEVICE_NUMBER, lFNm, newState) = 1 Then
                dllSetMID(newState, 1, lACK)
                dllSetMID(newState, 10, lAreaCode)
                dllSetMID(newState, 11, lStartCode)
                dllSetMID(newState, 12, lFuncCode)
                dllSetMID(newState, 17, lFWVer)
                dllSetMID(newState, 18, lHWVer)
                dllSetMID(newState, 19, lDevMode)
                dllSetMID(newState, 20, Protector_GetBattLevel)
                ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState)
                Dim lTxtAr(10 - 1) As Byte
                ELS_DBgetELSdevice2(newFKey, lTxtAr(0))
                lTxtAr(0) = lFirmMode
                ELS_DBsetELSdevice2(newFKey, lTxtAr(0))
            End If
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            ConfigDone = (MsgBox1(t(183), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes)
        End If
        ' ------------------------------------------------------------------------------
        ' Get the Authorisations.
        ' ------------------------------------------------------------------------------
        If ConfigDone Then
            ' After the disconnect the device has to be found again. The type and number it
            ' reports are then compared with those found at the start, so authorisations are never
            ' imported from a different device.
            If Not seek_Device(lSeekType, lNr4, True) Then
                statusF.PowerOff()
                MousePointer = mpDefault
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
                show_Devices()
                Exit Sub
            End If
            statusF.PowerOff()
            MousePointer = mpHourGlass
            Refresh()
            DoEvents()

            ' A different device answered the second seek. The import is abandoned before any
            ' stored links are deleted.
            If (CURRENT_DEVICE_TYPE <> lSeekType) Or (CURRENT_DEVICE_NUMBER <> lNr4) Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
                MousePointer = mpDefault
                show_Devices()
                Exit Sub
            End If
            ' Deleting here, after the identity check, leaves the old links intact whenever the
            ' device cannot be reached again.
            If Not newDev Then ELS_DBdelLocDev(newFKey) ' Delete Authorisations
            ' Same block protocol as in GO_FOR_ELSP_AND_AM, with blocks fetched by
            ' PROTECTOR_getAuthorisations.
            lLim = 0
            lStart = 1
            lItem = 0
            Do While lStart
                ' Collect the state information.
                ' --------------------------------------------------------------------------
                lStart = PROTECTOR_getAuthorisations(lLim)
                lLim = lLim + 1
                If lStart > 5 Then
                    MsgBox1(t(117) & " " & lLim & "!", MsgBoxStyle.Critical, "")
                    show_Devices()
                    Exit Sub
                End If
                ' ----------------------------------------------------------------------
                ' Convert PDA Data --> DB Data
                ' ----------------------------------------------------------------------
                For lItemCnt = 1 To lStart ' an P-PDA message
                    lResult = ELS_P_PDApopAuthorisation( _
                        lAName2, lAName1, lAName0, _
                        lCmd, lProc, lTime, _
                        lnewItem, lPar8, _
                        lExitCode9, lRes, lMin, _
                        lEOM1, _
                        lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 _
                        )
                    ' ----------------------------------------------------------------------
                    ' Create Item with specified language.
                    ' ----------------------------------------------------------------------
                    lItem = ELS_DBfindTransponderID(lAName2, lAName1)
                    If lItem = 3000 Then
                        lItem = ELS_DBnewTransponder(lAName2, lAName1)
                        If lItem = 3000 Then
                            MsgBox1(t(115), MsgBoxStyle.Critical, "") ' The database file is full.
                            show_Devices()
                            Exit Sub
                        End If
                        ELS_DBsetTransponder(lItem, lAName2, lAName1, _
                            hex0(lAName2, 2) & "." & hex0(lAName1, 8) & Space(20), _
                            Space(20), _
                            dllChr(lCmd) & dllChr(lProc) & dllChr(lTime) & _
                            dllChr(lnewItem) & dllChr(lPar8) & dllChr(lExitCode9) & _
                            dllChr(lRes) & dllChr(lMin) & dllChr(lEOM1) & dllChr(lII1) & _
                            dllChr(lDBcast1) & dllChr(lAName0) & New String(dllChr(0), 8) _
                            )
                    End If
                    ELS_DBwriteLOC(newFKey, lItem, lLoc0, lLoc1, lLoc2, lLoc3)
                    lItems = lItems + 1
                Next
            Loop
            ' Disconnect with up to three attempts once all blocks have been read, before the
            ' summary is shown.
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            MsgBox1("" & t(88) & vbNewLine & "" & t(12) & ": " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & vbNewLine & "" & lItems & " " & t(13), MsgBoxStyle.Information, "")
        End If
        ' ------------------------------------------------------------------------------
        If MsgBox1(t(159), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then
            MousePointer = mpHourGlass
            editDevicesF.LoadForm()
            editDevicesF.set_devID2edit(CInt2Byte(newFKey)) ' set access key of the device in the DB
            MousePointer = mpDefault
            lDlgResult = editDevicesF.ShowDialog()
            Pause(50)
            editDevicesF.Dispose()
            show_Devices()
        Else
            show_Devices()
        End If
    End Sub


    ''' <summary>
    ''' Handles type codes 64, 65, 73, 75, 77 and 79. It works like GO_FOR_GUARDIAN except that for
    ''' a new device only byte 0 of the secondary record is set, and the stored links are deleted
    ''' before the device is sought again.
    ''' </summary>
    Private Sub GO_FOR_PROTECTOR()
        ' ------------------------------------------------------------------------------
        ' The DOM PROTECTOR.
        ' ------------------------------------------------------------------------------
        Dim lFNm As String
        Dim newFKey, lNr4 As Integer
        Dim lFType, lSeekType As Byte
        Dim lItems, lItemCnt As Integer
        Dim lAreaCode, lStartCode, lFuncCode, lFWVer, lHWVer, lDevMode, lUBatt, lACK As Byte
        Dim lFirmType, lFirmFunc, lFirmVer, lFirmMode As Byte
        Dim newState As String
        Dim lItem As Integer
        Dim lnewItem As Byte
        Dim lStart, lCmd, lProc, lTime As Byte
        Dim lLim As Short
        Dim lAName2, lAName0, lMin, lRes As Byte
        Dim lAName1 As Integer
        Dim lPar8, lExitCode9, lEOM1, lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 As Byte
        Dim ConfigDone As Boolean
        Dim lResult As Byte
        Dim newDev As Boolean
        Dim lDlgResult As System.Windows.Forms.DialogResult
        ' Each of the three device reads below must return nonzero. Otherwise the routine reports
        ' t(77), rebuilds the list and ends without touching the database.
        MousePointer = mpHourGlass
        ' ------------------------------------------------------------------------------
        ' Find the device in the database.
        ' ------------------------------------------------------------------------------
        If PROTECTOR_getParameters(lAreaCode, lStartCode, lFuncCode, lFWVer, lHWVer, lDevMode, lUBatt) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        If PROTECTOR_getDBMode(lACK) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        If PROTECTOR_getDeviceFirmware(lFirmType, lFirmFunc, lFirmVer, lFirmMode) = 0 Then
            MousePointer = mpDefault
            MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
            show_Devices()
            Exit Sub
        End If
        newDev = False
        newFKey = ELS_DBfindELSdeviceID(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
        lFNm = New String(dllChr(0), 40 + 1)
        ' The state starts as 21 characters of &HFF, and the same byte positions as in
        ' GO_FOR_GUARDIAN are then filled.
        newState = New String(dllChr(255), 20 + 1)
        If newFKey = 200 Then
            newFKey = ELS_DBnewDevice(CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER)
            If newFKey = 200 Then
                MousePointer = mpDefault
                MsgBox1(t(115), MsgBoxStyle.Critical, "") ' Database full.
                show_Devices()
                Exit Sub
            End If
            lFNm = hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & t(52) & New String(dllChr(0), 40)
            ' The layout is identical to GO_FOR_GUARDIAN; byte 20 comes from
            ' Protector_GetBattLevel, which DoMenuAction decodes.
            dllSetMID(newState, 1, lACK)
            dllSetMID(newState, 10, lAreaCode)
            dllSetMID(newState, 11, lStartCode)
            dllSetMID(newState, 12, lFuncCode)
            dllSetMID(newState, 17, lFWVer)
            dllSetMID(newState, 18, lHWVer)
            dllSetMID(newState, 19, lDevMode)
            dllSetMID(newState, 20, Protector_GetBattLevel)
            ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState)
            ' Only byte 0 of the secondary record, the firmware mode, is changed; no battery value
            ' is stored here.
            Dim lTxtAr(10 - 1) As Byte
            ELS_DBgetELSdevice2(newFKey, lTxtAr(0))
            lTxtAr(0) = lFirmMode
            ELS_DBsetELSdevice2(newFKey, lTxtAr(0))
            newDev = True
            PlaySoundFile(WorkingDir & "notify.wav", False, True)
            ' Up to three disconnect attempts, stopping at the first result of 1.
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            ConfigDone = (MsgBox1(t(182), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes)
        Else ' device does exist
            If ELS_DBgetELSdevice(newFKey, lFType, CURRENT_DEVICE_NUMBER, lFNm, newState) = 1 Then
                dllSetMID(newState, 1, lACK)
                dllSetMID(newState, 10, lAreaCode)
                dllSetMID(newState, 11, lStartCode)
                dllSetMID(newState, 12, lFuncCode)
                dllSetMID(newState, 17, lFWVer)
                dllSetMID(newState, 18, lHWVer)
                dllSetMID(newState, 19, lDevMode)
                dllSetMID(newState, 20, Protector_GetBattLevel)
                ELS_DBsetELSdevice(newFKey, CURRENT_DEVICE_TYPE, CURRENT_DEVICE_NUMBER, lFNm, newState)
                Dim lTxtAr(10 - 1) As Byte
                ELS_DBgetELSdevice2(newFKey, lTxtAr(0))
                lTxtAr(0) = lFirmMode
                ELS_DBsetELSdevice2(newFKey, lTxtAr(0))
            End If
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            ConfigDone = (MsgBox1(t(183), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes)
        End If
        ' ------------------------------------------------------------------------------
        ' Get the Authorisations.
        ' ------------------------------------------------------------------------------
        If ConfigDone Then
            ' Here the old links are removed before the second seek and identity check, so an
            ' abort below leaves the device with no stored links.
            If Not newDev Then ELS_DBdelLocDev(newFKey) ' Delete Authorisations
            ' The device is sought again after the disconnect, and its reported type and number
            ' must equal those found at the start.
            If Not seek_Device(lSeekType, lNr4, True) Then
                statusF.PowerOff()
                MousePointer = mpDefault
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
                show_Devices()
                Exit Sub
            End If
            statusF.PowerOff()
            MousePointer = mpHourGlass
            Refresh()
            DoEvents()

            ' A mismatch ends the import; the links deleted above are not restored.
            If (CURRENT_DEVICE_TYPE <> lSeekType) Or (CURRENT_DEVICE_NUMBER <> lNr4) Then
                MsgBox1(t(77), MsgBoxStyle.Exclamation, "") ' The device could not be addressed.
                MousePointer = mpDefault
                show_Devices()
                Exit Sub
            End If
            ' Blocks of at most 5 entries are read until one reports 0; the link and transponder
            ' handling matches the other two routines.
            lLim = 0
            lStart = 1
            lItem = 0
            Do While lStart
                ' Collect the state information.
                ' --------------------------------------------------------------------------
                lStart = PROTECTOR_getAuthorisations(lLim)
                lLim = lLim + 1
                If lStart > 5 Then
                    MsgBox1(t(117) & " " & lLim & "!", MsgBoxStyle.Critical, "")
                    show_Devices()
                    Exit Sub
                End If
                ' ----------------------------------------------------------------------
                ' Convert PDA Data --> DB Data
                ' ----------------------------------------------------------------------
                For lItemCnt = 1 To lStart ' an P-PDA message
                    lResult = ELS_P_PDApopAuthorisation( _
                        lAName2, lAName1, lAName0, _
                        lCmd, lProc, lTime, _
                        lnewItem, lPar8, _
                        lExitCode9, lRes, lMin, _
                        lEOM1, _
                        lII1, lLoc0, lDBcast1, lLoc1, lLoc2, lLoc3 _
                        )
                    ' ----------------------------------------------------------------------
                    ' Create Item with specified language.
                    ' ----------------------------------------------------------------------
                    lItem = ELS_DBfindTransponderID(lAName2, lAName1)
                    ' 3000 from the lookup means a new transponder, and 3000 again from the
                    ' allocation means the database is full.
                    If lItem = 3000 Then
                        lItem = ELS_DBnewTransponder(lAName2, lAName1)
                        If lItem = 3000 Then
                            MsgBox1(t(115), MsgBoxStyle.Critical, "") ' The database file is full.
                            show_Devices()
                            Exit Sub
                        End If
                        ELS_DBsetTransponder(lItem, lAName2, lAName1, _
                            hex0(lAName2, 2) & "." & hex0(lAName1, 8) & Space(20), _
                            Space(20), _
                            dllChr(lCmd) & dllChr(lProc) & dllChr(lTime) & _
                            dllChr(lnewItem) & dllChr(lPar8) & dllChr(lExitCode9) & _
                            dllChr(lRes) & dllChr(lMin) & dllChr(lEOM1) & dllChr(lII1) & _
                            dllChr(lDBcast1) & dllChr(lAName0) & New String(dllChr(0), 8) _
                            )
                    End If
                    ELS_DBwriteLOC(newFKey, lItem, lLoc0, lLoc1, lLoc2, lLoc3)
                    lItems = lItems + 1
                Next
            Loop
            ' The device is disconnected after the last block, with the usual three attempts.
            If PROTECTOR_disconnect() <> 1 Then
                If PROTECTOR_disconnect() <> 1 Then PROTECTOR_disconnect()
            End If
            MsgBox1("" & t(88) & vbNewLine & "" & t(12) & ": " & hex0(CURRENT_DEVICE_TYPE, 2) & "." & hex0(CURRENT_DEVICE_NUMBER, 8) & vbNewLine & "" & lItems & " " & t(13), MsgBoxStyle.Information, "")
        End If
        ' ------------------------------------------------------------------------------
        If MsgBox1(t(159), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then
            MousePointer = mpHourGlass
            editDevicesF.LoadForm()
            editDevicesF.set_devID2edit(CInt2Byte(newFKey)) ' set access key of the device in the DB
            MousePointer = mpDefault
            lDlgResult = editDevicesF.ShowDialog()
            Pause(50)
            editDevicesF.Dispose()
            show_Devices()
        Else
            show_Devices()
        End If
    End Sub

    ''' <summary>
    ''' Turns the battery reading into the level code stored in state byte 20. 0 means the reading
    ''' failed, 1 to 4 are capacity bands and 5 to 7 are warning states. DoMenuAction shows 0 as a
    ''' dash.
    ''' </summary>
    Private Function Protector_GetBattLevel() As Byte
        Dim funcCode, objCode, hwVol As Byte
        Dim lCapacity, lState As Byte
        Protector_GetBattLevel = 0
        ' A warning state of 1, 2 or 3 takes precedence and maps to 5, 6 or 7 regardless of
        ' capacity. Only other states fall through to the capacity bands.
        If PROTECTOR_getBattery(lState, lCapacity, funcCode, objCode, hwVol) > 0 Then
            Select Case lState
                Case 1 ' BATT_LOW
                    Protector_GetBattLevel = 5
                    Exit Function ' discharging
                Case 2 ' BATT_EMPTY
                    Protector_GetBattLevel = 6
                    Exit Function ' discharging
                Case 3 ' BATT_OFF
                    Protector_GetBattLevel = 7
                    Exit Function ' discharging
            End Select
            ' Band thresholds are inclusive. A capacity of 75 gives 1, 60 gives 2, 25 gives 3 and
            ' 24 gives 4.
            If lCapacity >= 75 Then
                Protector_GetBattLevel = 1 ' > 75
            ElseIf lCapacity >= 50 Then
                Protector_GetBattLevel = 2 ' > 50
            ElseIf lCapacity >= 25 Then
                Protector_GetBattLevel = 3 ' > 25
            Else
                Protector_GetBattLevel = 4 ' < 25
            End If
        End If
    End Function


    ' ------------------------------------------------------------------------------------------------
    ' Context menu action timer.
    ' ------------------------------------------------------------------------------------------------
    Private Sub TimerMenuAction_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMenuAction.Tick
        ' The timer is disabled first so it fires only once per click. The interval minus one
        ' restores the item number stored by cmsDevices_ItemClicked.
        TimerMenuAction.Enabled = False
        DoMenuAction(TimerMenuAction.Interval - 1)
    End Sub
    ' ------------------------------------------------------------------------------------------------
    ' Double click list entry.
    ' ------------------------------------------------------------------------------------------------
    Private Sub lvDevices_DoubleClick(sender As Object, e As System.EventArgs) Handles lvDevices.DoubleClick
        ' A double-click opens the edit dialog for the selected device, the same as menu action 4.
        DoMenuAction(4)
    End Sub

    Private Sub lvDevices_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lvDevices.KeyDown
        ' The Delete key triggers removal with confirmation, the same as menu action 5.
        If e.KeyCode = Keys.Delete Then
            DoMenuAction(5)
        End If
    End Sub
End Class
