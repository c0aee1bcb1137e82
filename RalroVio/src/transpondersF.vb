' Shows the transponder records stored in database slots 0 to 2999 in a list view, and lets the
' user read a new transponder from an attached reader and add it, or show, edit or delete an
' entry. Load runs LoadForm once to set captions, the popup menu and columns, and the first Shown
' event fills the list through show_Transponders. The add button talks to the device, polls for a
' transponder and hands its number and pages to Add_Transponder_Wizard, which checks it, writes a
' new record and refreshes the list. Menu actions pass the slot number in menuID and a timer
' before DoMenuAction runs. MousePointer sets the cursor and also serves as a busy flag.
Imports VB = Microsoft.VisualBasic

Friend Class transpondersF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Image indices for list items, picked in show_Transponders from the stored type and, for type
    ''' 1, from byte 11 of the last text field.
    ''' </summary>
    Private Enum ICON_IDX As Integer
        _HITAG2 = 0
        _HITAG1PC = 1
        _HITAG1PO = 2
        _HITAG1 = 3
        _HITAGS = 4
        _EM1 = 5
        _EM2 = 6
        _DEISTER2 = 7
        _DEISTER3 = 8
    End Enum
    ''' <summary>
    ''' Database slot (0 to 2999) of the entry the next DoMenuAction call works on, decoded from the
    ''' selected item's "DBID&lt;n&gt;" name.
    ''' </summary>
    Dim menuID As Integer

    ''' <summary>
    ''' Makes the Shown handler fill the list only once per showing; BUT_Back_Click clears it so the
    ''' next showing reloads.
    ''' </summary>
    Private FormShown As Boolean = False
    ''' <summary>
    ''' Stops LoadForm from adding menu items and columns a second time; it is cleared only when the
    ''' form is disposed.
    ''' </summary>
    Private FormLoaded As Boolean = False

    Private Sub transpondersF_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Call LoadForm()
    End Sub
    Private Sub transpondersF_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If FormShown = True Then Exit Sub
        FormShown = True

        Call show_Transponders()
    End Sub
    Dim FrmMousePtr As Integer
    ''' <summary>
    ''' Besides setting the cursor, the stored value is read as a busy flag: any value other than
    ''' mpDefault makes the add button and form closing refuse with a beep.
    ''' </summary>
    Private Property MousePointer() As Integer
        Get
            MousePointer = FrmMousePtr
        End Get
        Set(Value As Integer)
            Dim Ctrl As System.Windows.Forms.Control
            FrmMousePtr = Value
            ' Only the three mp* cursor constants are accepted; any other value raises run-time
            ' error 5.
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
                ' Copies the cursor onto each direct child control; nested controls are not
                ' reached, and an exception here is ignored.
                For Each Ctrl In Me.Controls
                    Ctrl.Cursor = Me.Cursor
                Next Ctrl
            Catch ex As Exception
            End Try
            '   Force update
            Pause(20)
        End Set
    End Property
    ''' <summary>
    ''' Setting DialogResult closes the dialog when it is shown modally; clearing FormShown lets the
    ''' next Shown event rebuild the list.
    ''' </summary>
    Private Sub BUT_Back_Click(sender As System.Object, e As System.EventArgs) Handles BUT_Back.Click
        FormShown = False
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs the whole read-in: license and busy checks, device setup, a firmware query as a
    ''' response test, then polling for a transponder until it is passed to the wizard or about two
    ''' seconds pass.
    ''' </summary>
    Private Sub BUT_AddTransponder_Click(sender As System.Object, e As System.EventArgs) Handles BUT_AddTransponder.Click
        Dim deviceType, deviceFunc, devicePutAw22NextRead As Byte
        Dim timeout As Date
        Dim msg As String
        Dim icmd As Byte
        Dim trdType, trdAuthArt As Byte
        Dim trdNum As Integer
        Dim Page1, Page2 As Integer
        Dim pageNo1, pageNo2 As Byte

        ' In demo mode nothing is sent to the device; only a warning in German or English is
        ' shown.
        If DEMO_MODE Then
            If LG_GR Then
                msg = "ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!"
            Else
                msg = "ELSmobile in DEMO-Mode without valid license number.!"
            End If
            Call MsgBox1(msg, MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        ' A click while a previous read-in is still running is refused, because the cursor is not
        ' yet back to mpDefault.
        If MousePointer <> mpDefault Then
            Beep()
            Exit Sub
        End If
        MousePointer = mpHourGlass

        Call PDA_log("DEV: user wants to add a transponder [0076]")
        Call PDA_suspendPCclient()

        ' If the port cannot be prepared, t(581) is shown and no device calls or cleanup follow.
        If Not COMMUNICATIONS.prepare_Communication2(TLPort, False, 3) Then
            Call MsgBox1(t(581), MsgBoxStyle.Exclamation, "")
        Else
            '       User wants to read out transponder from READER

            Call domComDll_setPROGINFRARED(0)
            Call ELS_DEVsetType(TLPortType)
            Call ELS_DEVsetNum(TLPortID)

            ' The device is only polled when this query returns exactly 1; any other result shows
            ' t(581).
            icmd = ELS_P_PDAgetDeviceFirmware(deviceType, deviceFunc, devicePutAw22NextRead, 0)
            If icmd <> 1 Then
                Call MsgBox1(t(581), MsgBoxStyle.Exclamation, "")
            Else
                '   Wait until device is "ready"...
                Call AM_PDAgetTransponder(trdType, trdNum, trdAuthArt)
                If trdNum = 0 Then
                    Call MsgBox1(t(576), MsgBoxStyle.Information, "")
                Else
                    Call Pause(100)
                End If

                '   Lesen der übertragenen transponderdaten (mit Timeout von 2 sek...)
                timeout = Now()
                ' Each pass asks for a transponder, and the loop ends as soon as the wizard has
                ' been called; failed page reads simply retry on the next pass, 100 ms later.
                While True
                    If AM_PDAgetTransponder(trdType, trdNum, trdAuthArt) = 1 Then
                        If trdNum <> 0 Then
                            '       data received
                            If trdType = 0 Then
                                pageNo1 = 4
                                pageNo2 = 5
                            ElseIf trdType = 12 Then
                                Page1 = -3
                                pageNo2 = 8
                            Else
                                pageNo1 = 32
                                pageNo2 = 33
                            End If

                            ' Types 0 and 1 need both page reads to return 1 before the wizard
                            ' runs; all types other than 0, 1 and 12 go to the wizard at once with
                            ' Page1 -3 and Page2 0.
                            If trdType = 1 Or trdType = 0 Then
                                If AM_PDAreadPage(pageNo1, Page1) = 1 Then
                                    If AM_PDAreadPage(pageNo2, Page2) = 1 Then
                                        Call Add_Transponder_Wizard(trdType, trdNum, ELS_MOBILE.TLPortType, Page1, Page2, "", "", 0, trdAuthArt)
                                        Exit While
                                    End If
                                End If
                            ElseIf trdType = 12 Then
                                If AM_PDAreadPage(pageNo2, Page2) = 1 Then
                                    Call Add_Transponder_Wizard(trdType, trdNum, ELS_MOBILE.TLPortType, Page1, Page2, "", "", 0, trdAuthArt)
                                    Exit While
                                End If
                            Else
                                Page1 = -3
                                Page2 = 0
                                Call Add_Transponder_Wizard(trdType, trdNum, ELS_MOBILE.TLPortType, Page1, Page2, "", "", 0, trdAuthArt)
                                Exit While
                            End If
                        End If
                    End If
                    ' Seconds is the whole-second part of the elapsed time, so the loop gives up
                    ' once at least 2 seconds have passed, showing t(577) and logging.
                    If Now.Subtract(timeout).Seconds > 1 Then
                        Call MsgBox1(t(577), MsgBoxStyle.Exclamation, "")
                        Call PDA_log("REA: Could not read-in transponder from AccessManager [0081]")
                        Exit While
                    End If
                    Call Pause(100)
                End While
            End If

            Call domComDll_setPROGINFRARED(1)       '   INFRARED schalten
            Call COMMUNICATIONS.cleanup_Communication()
        End If

        ' The cursor is reset here on every path, which also clears the busy flag after the wizard
        ' returns.
        MousePointer = mpDefault
    End Sub
    ''' <summary>
    ''' Closing is refused while busy; otherwise a still-shown form goes through the Back handler so
    ''' FormShown is reset the same way as with the button.
    ''' </summary>
    Private Sub transpondersF_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If MousePointer <> mpDefault Then
            Beep()
            e.Cancel = True
        Else
            If FormShown = True Then
                Call BUT_Back_Click(BUT_Back, New System.EventArgs())
            End If
        End If
    End Sub
    Private Sub transpondersF_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        FormLoaded = False
    End Sub
    ''' <summary>
    ''' Builds two disabled header lines, which Opening later fills with the ID and the name, and
    ''' three actions. Non-separator items are numbered 1 to 5 in order after the "CMSI" prefix, so
    ''' the info, edit and delete items carry 3, 4 and 5, the same indices DoMenuAction uses.
    ''' </summary>
    Public Sub InitPopupMenu()
        Dim idx As Integer
        Dim ID As Integer
        With Me.cmsTransponder
            .Items.Add("--.--------")
            .Items.Add("-----------")
            .Items.Add(New System.Windows.Forms.ToolStripSeparator)
            .Items.Add(t(143))
            .Items.Add(t(144))
            .Items.Add(New System.Windows.Forms.ToolStripSeparator)
            .Items.Add(t(145))

            .Items.Item(0).Enabled = False
            .Items.Item(1).Enabled = False

            For idx = 0 To .Items.Count - 1
                If TypeOf .Items(idx) Is System.Windows.Forms.ToolStripSeparator Then Continue For
                ID += 1
                .Items(idx).Name = "CMSI" & str0(ID, 2)
            Next idx
        End With
    End Sub
    ''' <summary>
    ''' Only the first call does anything, so calling it from Load and from other code is harmless.
    ''' </summary>
    Public Sub LoadForm()
        If FormLoaded = True Then Exit Sub
        FormLoaded = True

        DoEvents()

        Me.Text = Format2(AppTitle, t(13))
        Me.lblTitle.Text = t(13)
        Me.BUT_Back.Text = t(18)

        Call InitPopupMenu()

        '   Add headers to listview
        Me.lvTransponders.Columns.Add(t(14), 120)                       ' "ID-Nummer"
        ' The name column takes the list width minus 140, leaving 20 pixels beyond the 120-pixel
        ' ID column.
        Me.lvTransponders.Columns.Add(t(53), lvTransponders.Width - 140)      ' "Name/Vorname"
        Me.lvTransponders.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    End Sub
    ''' <summary>
    ''' Rebuilds the list from every readable database slot and keeps the selection. It first looks
    ''' for the previously selected item by name and otherwise falls back to its old index, clamped
    ''' to the new list.
    ''' </summary>
    Public Sub show_Transponders()
        Dim txtBezeichnung, txtName, txtVorname As String
        Dim iconID As Integer
        Dim cnt As Integer
        Dim trdID As Integer
        Dim selectedID As String
        Dim selectedIDx As Integer
        Dim bFound As Boolean
        Dim trdType As Byte

        ' The three text fields are pre-sized to 21 characters of dllChr(0) before being passed to
        ' the database call.
        txtBezeichnung = New String(dllChr(0), 21)
        txtName = New String(dllChr(0), 21)
        txtVorname = New String(dllChr(0), 21)

        MousePointer = mpHourGlass

        selectedID = ""
        selectedIDx = 0
        bFound = False

        If Me.lvTransponders.SelectedItems.Count > 0 Then
            selectedID = Me.lvTransponders.SelectedItems.Item(0).Name
            selectedIDx = Me.lvTransponders.SelectedIndices.Item(0)
        End If

        ' The list is hidden while it is cleared and refilled, and shown again after the selection
        ' is restored.
        Me.lvTransponders.Visible = False
        Me.lvTransponders.Items.Clear()

        For cnt = 0 To 2999
            ' Slots whose read does not return 1 are skipped, so the list has gaps in slot numbers
            ' but never an empty row.
            If ELS_DBgetTransponder(cnt, trdType, trdID, txtBezeichnung, txtName, txtVorname) <> 1 Then Continue For

            Select Case trdType
                Case 0 : iconID = ICON_IDX._HITAG2
                ' Type 1 is split by byte 11 of the last text field: 128 selects _HITAG1PO, 64
                ' selects _HITAG1PC, anything else plain _HITAG1. These are the function values
                ' the wizard stores.
                Case 1 : If dllMID(txtVorname, 11) = 128 Then
                        iconID = ICON_IDX._HITAG1PO
                    ElseIf dllMID(txtVorname, 11) = 64 Then
                        iconID = ICON_IDX._HITAG1PC
                    Else
                        iconID = ICON_IDX._HITAG1
                    End If
                Case 12 : iconID = ICON_IDX._HITAGS
                Case 42 : iconID = ICON_IDX._EM1
                Case 43 : iconID = ICON_IDX._EM2
                Case 2 : iconID = ICON_IDX._DEISTER2
                Case 3 : iconID = ICON_IDX._DEISTER3
                ' An image index of -1 shows the item without an icon.
                Case Else : iconID = -1
            End Select

            Dim lvItem As New System.Windows.Forms.ListViewItem(hex0(trdType, 2) & "." & hex0(trdID, 8), iconID)
            ' The key "DBID" plus the slot number is what the menu handlers decode with Mid(name,
            ' 5) to get menuID back, e.g. "DBID17" gives slot 17.
            lvItem.Name = "DBID" & cnt

            ' A first byte of 255 leaves the name column empty; otherwise NameVorname builds it
            ' from the first two text fields, limited by 20.
            If dllMID(txtBezeichnung, 1) < 255 Then
                lvItem.SubItems.Add(NameVorname(txtBezeichnung, txtName, 20))
            Else
                lvItem.SubItems.Add("")
            End If

            lvTransponders.Items.Add(lvItem)

            If lvItem.Name = selectedID Then
                ' Items.Item(selectedID) looks the item up by its Name key.
                Me.lvTransponders.Items.Item(selectedID).EnsureVisible()
                Me.lvTransponders.Items.Item(selectedID).Selected = True
                Me.lvTransponders.Items.Item(selectedID).Focused = True
                bFound = True
            End If
        Next cnt

        '   Set last selected item if was not found in re-loading transponder list
        If bFound = False Then
            If Me.lvTransponders.Items.Count > 0 Then
                ' Example: if the item at index 7 was deleted and 5 items remain, Min(4, 7)
                ' selects index 4, the new last item.
                selectedIDx = Math.Min(Me.lvTransponders.Items.Count - 1, selectedIDx)
                Me.lvTransponders.Items.Item(selectedIDx).EnsureVisible()
                Me.lvTransponders.Items.Item(selectedIDx).Selected = True
                Me.lvTransponders.Items.Item(selectedIDx).Focused = True
            End If
        End If

        Me.lvTransponders.Visible = True

        Me.TXT_TrdCnt.Text = "(" & Me.lvTransponders.Items.Count & ")"

        MousePointer = mpDefault
    End Sub
    ''' <summary>
    ''' Turns an 8-character page string into a serial-number label, or returns "" when the string
    ''' does not fit, so the caller falls back to its type.number text. A string starting with "43"
    ''' is returned unchanged.
    ''' </summary>
    Public Function Build_HR_LfdNr(pageX As String) As String
        Dim LfdNrResult, trdTypeChar As String
        Dim trdType As Byte
        Dim LfdNr As Integer

        If Mid(pageX, 1, 1) = "4" AndAlso Mid(pageX, 2, 1) = "3" Then Return pageX

        ' Character 1 is read as a hex type digit (accepted range 1 to 15), character 2 as a
        ' letter code, and characters 3 to 8 as a decimal serial (accepted range 1 to 999999).
        trdType = valHexStrB(Mid(pageX, 1, 1))
        trdTypeChar = Mid(pageX, 2, 1)
        LfdNr = valI(Mid(pageX, 3))

        If trdType < 1 Or trdType > 15 Then Return ""
        If LfdNr < 1 Or LfdNr > 999999 Then Return ""

        '   Lfd-Nummer: Aufbau
        '   vv nnnn
        '   Prefix: 2 stellen   (nur bei der Produktion veränderlich -> gleich 01)
        '   Nummer: nnnn (6-stellig)

        Dim lfdnr6 As String = str0(LfdNr, 6)
        Dim lfdPRF, lfdNR4 As String

        lfdPRF = Mid(lfdnr6, 1, 2)
        lfdNR4 = Mid(lfdnr6, 3)

        ' Letters A and B map to fixed two-letter codes, C to F are doubled, and any other letter
        ' rejects the string.
        Select Case trdTypeChar
            Case "A" : trdTypeChar = "AM"
            Case "B" : trdTypeChar = "HR"
            Case "C", "D", "E", "F" : trdTypeChar = trdTypeChar & trdTypeChar
            Case Else : Return ""
        End Select

        ' Example: "1B012345" gives type 1, letter B and serial 12345; lfdnr6 "012345" splits into
        ' prefix "01" and "2345", so the result is "01" & "1" & "HR" & "2345" = "011HR2345".
        Return lfdPRF & hex0(trdType, 1) & trdTypeChar & lfdNR4
    End Function
    ''' <summary>
    ''' Checks a transponder just read, stores it as a new record with default properties or
    ''' recognizes it as already stored, and offers the edit dialog. It returns True only on
    ''' reaching the end; rejected keys, a full database or an unlisted device type return False.
    ''' </summary>
    Private Function Add_Transponder_Wizard(ByVal trdType As Byte, ByVal trdNum As Integer, ByVal devType As Byte, ByVal Page1 As Integer, ByVal Page2 As Integer, ByVal IDtransponderSurname As String, ByVal IDtransponderFirstname As String, ByVal IDtransponderFunction As Byte, ByVal trdAuthArt As Byte) As Boolean
        Dim txtVorname, msg, dummy40x As String
        Dim trdAuthData() As Byte
        Dim trdID As Integer
        Dim ret As System.Windows.Forms.DialogResult
        Dim ret2 As System.Windows.Forms.DialogResult

        txtVorname = New String(dllChr(0), 21)
        msg = New String(dllChr(0), 21)
        dummy40x = New String(dllChr(0), 21)

        Add_Transponder_Wizard = False

        PlaySoundFile(WorkingDir & "notify.wav", False, True)

        ReDim trdAuthData(3)

        '   Spezielle prüfung: bei HITAG1 S/O Schlüssel!
        If trdType = 1 Then
            trdAuthArt = 0

            Select Case VB.Right("00000000" & Hex(Page1), 8)
                Case "02FFFF00"
                    Call MsgBox1(t(202), MsgBoxStyle.Critical, "[!]")
                    MousePointer = mpDefault
                    Exit Function
                Case "03FFFF01"
                    Call MsgBox1(t(201), MsgBoxStyle.Critical, "[!]")
                    MousePointer = mpDefault
                    Exit Function
                Case "0747509E"
                    Call MsgBox1(t(580), MsgBoxStyle.Critical, "[!]")
                    MousePointer = mpDefault
                    Exit Function
            End Select

            ' Page1 is unpacked into four bytes by dllMIDInt, positions 3 down to 0. If the first
            ' is 5 and the low 8 bits of the sum of the first three equal the fourth, the key is
            ' refused: bytes 5, 16, 32 sum to 53, so a fourth byte of 53 is rejected.
            trdAuthData(0) = dllMIDInt(Page1, 3)
            trdAuthData(1) = dllMIDInt(Page1, 2)
            trdAuthData(2) = dllMIDInt(Page1, 1)
            trdAuthData(3) = dllMIDInt(Page1, 0)
            If trdAuthData(0) = 5 Then
                Dim checksumTest As Integer
                checksumTest = (CInt(trdAuthData(0)) + trdAuthData(1) + trdAuthData(2)) And &HFF
                If checksumTest = trdAuthData(3) Then
                    Call MsgBox1(t(205), MsgBoxStyle.Critical, "[!]")
                    MousePointer = mpDefault
                    Exit Function
                End If
            End If
        End If

        ' 3000, one past the last slot show_Transponders scans, means the lookup found nothing,
        ' and from ELS_DBnewTransponder it means no slot could be created.
        trdID = ELS_DBfindTransponderID(trdType, trdNum)
        If trdID = 3000 Then
            '   Transponder noch NICHT in DB eingetragen, oder als gelöscht aufgezeichnet
            trdID = ELS_DBnewTransponder(trdType, trdNum)
            If trdID = 3000 Then
                MousePointer = mpDefault
                Call MsgBox1(t(115), MsgBoxStyle.Critical, "[!]")
                Exit Function
            End If

            '   Transponder-Standard-Eigenschaften festlegen.(bei Autorisieren KEINE Standardeigenschaften angeben)
            Select Case devType
                ' Only these device types get default properties; any other type is logged and the
                ' function exits before the record is written.
                Case 21, 49, 50, 51, 52, 53, 54
                    If trdType = 1 Or trdType = 0 Then
                        '   TRANSPONDERLESEEINHEIT (Accessmanager, Deister Leseeinheit, etc..)
                        '   Lfd-Nummer-Teil in Page2

                        Dim pageX As String = VB.Right("00000000" & Hex(Page1), 8)
                        ' The function byte is taken from Page1: two patterns give 128 or 64 with
                        ' their label text, and any other value gives 0. These are the values the
                        ' list icons and the info dialog read back from byte 11.
                        Select Case pageX
                            Case "04010005" : msg = t(198) : IDtransponderFunction = 128
                            Case "04020006" : msg = t(199) : IDtransponderFunction = 64
                            Case "FFFFFFFD" : msg = t(52) : IDtransponderFunction = 0
                            Case Else : msg = t(52) : IDtransponderFunction = 0
                        End Select

                        txtVorname = Build_HR_LfdNr(hex0(Page2, 8))
                        If txtVorname = "" Then txtVorname = hex0(trdType, 2) & "." & hex0(trdNum, 8)
                    ElseIf trdType = 12 Then
                        msg = t(52)
                        txtVorname = Build_HR_LfdNr(hex0(Page2, 8))
                        If txtVorname = "" Then txtVorname = hex0(trdType, 2) & "." & hex0(trdNum, 8)
                        IDtransponderFunction = 0
                    ElseIf trdType = 2 OrElse trdType = 3 Then
                        msg = t(52)
                        txtVorname = hex0(trdNum, 8)
                        ' For types 2 and 3 a hex number starting with "43" is shown as its first
                        ' four hex characters, a dash, and the last four as decimal: &H43011234
                        ' becomes "4301-" followed by 4660 formatted by str0 to 5 places.
                        If Mid(txtVorname, 1, 2) = "43" Then txtVorname = Mid(txtVorname, 1, 4) & "-" & str0(valHexStrI(Mid(txtVorname, 5)), 5)

                        If txtVorname = "" Then txtVorname = hex0(trdType, 2) & "." & hex0(trdNum, 8)
                        IDtransponderFunction = 0
                    Else
                        msg = t(52)
                        txtVorname = VB.Right("00" & Hex(trdType), 2) & "." & VB.Right("00000000" & Hex(trdNum), 8)
                        IDtransponderFunction = 0
                    End If
                    ' Property bytes for the new record: byte 11 holds IDtransponderFunction and
                    ' byte 12 trdAuthArt, the positions show_Transponders and DoMenuAction read
                    ' from the last text field, with bytes 1 to 10 making up the two timestamps
                    ' shown in the info dialog.
                    dummy40x = dllChr(1) & dllChr(1) & dllChr(0) & dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(99) & dllChr(23) & dllChr(50) & dllChr(IDtransponderFunction) & dllChr(trdAuthArt) & New String(dllChr(0), 20)

                Case Else
                    '   wrong device types...
                    Call PDA_log("REA: User tried to read-in a transponder...FAILD due to unknown device type [0093]")
                    Exit Function
            End Select


            ' Both texts are right-trimmed and padded with 20 dllChr(0) characters before being
            ' written to the slot.
            Call ELS_DBsetTransponder(trdID, trdType, trdNum, RTrim(txtVorname) & New String(dllChr(0), 20), RTrim(msg) & New String(dllChr(0), 20), dummy40x)

            Call ELS_DBdelLocTrd(trdID)

            '   Transponder in DB eingetragen
            If MsgBox1(t(203), vbYesNo, "[?]") = vbYes Then
                '       Namen und Vornamen des Transponderbesitzers abfragen
                edittranspondersF.LoadForm()
                edittranspondersF.set_trdID2edit(trdType, trdNum)
                ret = edittranspondersF.ShowDialog()
                Call Pause(50)
                edittranspondersF.Dispose()
                Call show_Transponders()
            Else
                Call show_Transponders()
            End If
        Else
            '       Transponder bereits VORHANDEN
            If MsgBox1(t(204), vbYesNo, "[?]") = vbYes Then
                edittranspondersF.LoadForm()
                edittranspondersF.set_trdID2edit(trdType, trdNum)
                ret2 = edittranspondersF.ShowDialog()

                Call Pause(50)
                edittranspondersF.Dispose()

                If ret2 = System.Windows.Forms.DialogResult.OK = True Then
                    Call show_Transponders()
                End If
            End If
        End If

        Add_Transponder_Wizard = True
    End Function
    ''' <summary>
    ''' Runs a menu action on slot menuID: 3 shows info, 4 edits, 5 deletes. Each action first
    ''' re-reads the slot and does nothing if that read does not return 1.
    ''' </summary>
    Private Sub DoMenuAction(ByVal Index As Integer)
        Dim trdData As String
        Dim ckID As String
        Dim Memo As String
        Dim txtBezeichnung As String
        Dim txtName As String
        Dim txtVorname As String
        Dim msg As String
        Dim trdID As Integer
        Dim trdType As Byte

        txtBezeichnung = New String(dllChr(0), 21)
        txtName = New String(dllChr(0), 21)
        txtVorname = New String(dllChr(0), 21)

        Select Case Index
            Case 3      '   show transponder info

                If ELS_DBgetTransponder(menuID, trdType, trdID, txtBezeichnung, txtName, txtVorname) = 1 Then
                    '   GUELTIGKEIT
                    Select Case dllMID(txtVorname, 12)
                        Case 0 : Memo = t(131)
                        Case 1 : Memo = t(132)
                        Case 255 : Memo = t(133)
                        Case Else : Memo = t(61)
                    End Select

                    ' Every type branch sets Memo, so the text shown comes from here: types 0 and
                    ' 12 derive it from byte 12 (type 12 with its own texts), and the others use
                    ' t(61).
                    Select Case trdType
                        Case 0
                            trdData = t(139)
                            Select Case dllMID(txtVorname, 12)
                                Case 0 : Memo = t(131)
                                Case 1 : Memo = t(132)
                                Case 255 : Memo = t(133)
                                Case Else : Memo = t(61)
                            End Select
                        Case 1 : trdData = t(138) : Memo = t(61)
                        Case 12
                            trdData = t(471)
                            Select Case dllMID(txtVorname, 12)
                                Case 0 : Memo = t(472)
                                Case 1 : Memo = t(473)
                                Case 255 : Memo = t(133)
                                Case Else : Memo = t(61)
                            End Select
                        Case 42 : trdData = t(141) : Memo = t(61)
                        Case 43 : trdData = t(142) : Memo = t(61)
                        Case 2 : trdData = t(140) : Memo = t(61)
                        Case 3 : trdData = t(140) : Memo = t(61)
                        Case Else : trdData = "<Unknown transponder type: " & AddChr34(hex0(trdType, 2)) & ">" : Memo = t(61)
                    End Select

                    ' Byte 11 is the function value the wizard stores: 0, 128 and 64 get texts,
                    ' and any other value is shown as two hex digits.
                    Select Case dllMID(txtVorname, 11)
                        Case 0 : ckID = t(197)
                        Case 128 : ckID = t(198)
                        Case 64 : ckID = t(199)
                        Case Else : ckID = hex0(dllMID(txtVorname, 11), 2)
                    End Select

                    ' The two timestamps are built from bytes 1 to 5 and 6 to 10 as b1.b2.20b3
                    ' b4:b5. Right("00" & n, 2) keeps the last two decimal digits, so 7 shows as
                    ' "07" and 123 as "23".
                    msg = t(14) & ": " & VB.Right("00" & Hex(trdType), 2) & "." & VB.Right("00000000" & Hex(trdID), 8) & ControlChars.NewLine & t(195) & ": " & trdData & ControlChars.NewLine & t(40) & ": " & Memo & ControlChars.NewLine & t(196) & ": " & ckID & ControlChars.NewLine & t(134) & ": " & ControlChars.NewLine & t(41) & " " & VB.Right("00" & dllMID(txtVorname, 1), 2) & "." & VB.Right("00" & dllMID(txtVorname, 2), 2) & ".20" & VB.Right("00" & dllMID(txtVorname, 3), 2) & " " & VB.Right("00" & dllMID(txtVorname, 4), 2) & ":" & VB.Right("00" & dllMID(txtVorname, 5), 2) & ControlChars.NewLine & t(42) & " " & VB.Right("00" & dllMID(txtVorname, 6), 2) & "." & VB.Right("00" & dllMID(txtVorname, 7), 2) & ".20" & VB.Right("00" & dllMID(txtVorname, 8), 2) & " " & VB.Right("00" & dllMID(txtVorname, 9), 2) & ":" & VB.Right("00" & dllMID(txtVorname, 10), 2)
                    Call MsgBox1(msg, MsgBoxStyle.Information, t(143))
                End If
            Case 4      '   edit transponder
                If ELS_DBgetTransponder(menuID, trdType, trdID, txtBezeichnung, txtName, txtVorname) = 1 Then
                    edittranspondersF.LoadForm()
                    ' The number read from the slot is passed as the ID to edit, the same way the
                    ' wizard passes trdNum.
                    edittranspondersF.set_trdID2edit(trdType, trdID)
                    Dim ret As System.Windows.Forms.DialogResult = edittranspondersF.ShowDialog
                    Call Pause(50)
                    edittranspondersF.Dispose()
                    If ret = System.Windows.Forms.DialogResult.OK = True Then
                        Call show_Transponders()
                    End If
                End If
            Case 5      '   delete transponder
                If ELS_DBgetTransponder(menuID, trdType, trdID, txtBezeichnung, txtName, txtVorname) = 1 Then
                    msg = VB.Right("00" & Hex(trdType), 2) & "." & VB.Right("00000000" & Hex(trdID), 8) & ControlChars.NewLine
                    msg = msg & ControlChars.NewLine
                    msg = msg & t(193)

                    ' Deletion needs a Yes answer; the slot is then removed by its index menuID,
                    ' and the list is rebuilt.
                    Dim ret As Integer = MsgBox1(msg, mbs_4, t(145))
                    If ret = MsgBoxResult.Yes = True Then
                        Call ELS_DBdeleteTransponderID(menuID)
                        Call show_Transponders()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The clicked item's number after "CMSI" is stored as the timer interval plus one, so the
    ''' action runs from the timer after the menu has closed. For example, the delete item numbered
    ''' 5 gives an interval of 6, and the Tick handler calls DoMenuAction(5).
    ''' </summary>
    Private Sub cmsTransponder_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsTransponder.ItemClicked
        Dim istart As Integer
        istart = valI(Mid(e.ClickedItem.Name, 5))

        With Me.TIM_MenuAction
            .Interval = istart + 1
            .Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' The menu does not open without a selection or when the slot cannot be read. Otherwise menuID
    ''' is set and the two header lines show the ID and a shortened name.
    ''' </summary>
    Private Sub cmsTransponder_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsTransponder.Opening
        If Me.lvTransponders.SelectedItems.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim trdBez, trdName, trdVorname As String
        Dim ErgText As String
        Dim trdName1, trdVorname1 As String
        Dim trdType As Byte
        Dim trdID As Integer

        trdBez = New String(dllChr(0), 21)
        trdName = New String(dllChr(0), 21)
        trdVorname = New String(dllChr(0), 21)

        menuID = valI(Mid(Me.lvTransponders.SelectedItems.Item(0).Name, 5))

        If ELS_DBgetTransponder(menuID, trdType, trdID, trdBez, trdName, trdVorname) <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim ListItems As System.Windows.Forms.ToolStripItemCollection
        ListItems = Me.cmsTransponder.Items

        ListItems.Item(0).Text = hex0(trdType, 2) & "." & hex0(trdID, 8)

        ' The first two text fields are joined as "name, first name", with the comma left out when
        ' the second field is empty.
        trdName1 = RTrim(trdBez)
        trdVorname1 = RTrim(trdName)

        ' If the two parts together are longer than 18 characters, the text is cut to 17 and "..."
        ' is added. For example, two 10-character parts give 20 > 18, so the result is 17
        ' characters plus "...", which is 20.
        If Len(trdName1 & trdVorname1) > 18 Then
            If Len(trdVorname1) > 0 Then
                ErgText = Mid(trdName1 & ", " & trdVorname1, 1, 17) & "..."
            Else
                ErgText = Mid(trdName1, 1, 17) & "..."
            End If
        Else
            If Len(trdVorname1) > 0 Then
                ErgText = Mid(trdName1 & ", " & trdVorname1, 1, 20)
            Else
                ErgText = Mid(trdName1, 1, 20)
            End If
        End If
        ListItems.Item(1).Text = ErgText
    End Sub
    Private Sub TIM_MenuAction_Tick(sender As System.Object, e As System.EventArgs) Handles TIM_MenuAction.Tick
        ' The timer is switched off first so that each click runs its action only once.
        TIM_MenuAction.Enabled = False
        Call DoMenuAction(TIM_MenuAction.Interval - 1)
    End Sub
    ''' <summary>
    ''' A double-click edits the selected entry directly, without going through the menu or the
    ''' timer.
    ''' </summary>
    Private Sub lvTransponders_DoubleClick(sender As Object, e As System.EventArgs) Handles lvTransponders.DoubleClick
        menuID = valI(Mid(Me.lvTransponders.SelectedItems.Item(0).Name, 5))
        Call DoMenuAction(4)            'edit transponder with ID = menuItem
    End Sub
    Private Sub lvTransponders_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lvTransponders.KeyDown
        ' The Delete key runs the same confirmed delete as the menu, but only when an item is
        ' selected.
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            If Me.lvTransponders.SelectedItems.Count = 0 Then Exit Sub
            menuID = valI(Mid(Me.lvTransponders.SelectedItems.Item(0).Name, 5))
            Call DoMenuAction(5)            'delete transponder with ID = menuItem
        End If
    End Sub
End Class
