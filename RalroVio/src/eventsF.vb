' Shows the event logs stored for a set of devices. LoadEventFiles builds a two-level tree: one
' node per device type, with one child per device. A tree click or a context-menu choice is queued
' on TimerMenuAction and then run by DoMenuAction, which leads to show_Evts and show_Evt; these
' decode the chosen device's 10-character event records into six list columns.
' BUT_ReadInEventsNow_Click reads fresh event blocks from the connected device into the store and
' rebuilds the tree. The flags lastDeviceName, EVT_NeedsUpdate, TAB_busy and decodinginprogress
' stop repeated decoding, needless rebuilds and menu actions while the list is being filled.
Option Strict Off
Option Explicit On
Friend Class eventsF
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Event text for each event code. Codes are Bytes, so indices 0 to 255 cover every code;
	''' preload_eventStrings fills the array before each decode.
	''' </summary>
	Private eventStr(255) As String
	''' <summary>
	''' Sentinel for "no device shown yet". It has no dot, so it never equals a "TT.NNNNNNNN" key
	''' built by show_Evt or show_Evts; resetting to it forces the next selection to decode again.
	''' </summary>
	Private lastDeviceName As String = "dfgfdgdfgd"
	''' <summary>
	''' Device handed to seek_Device when reading events, and the device whose node LoadEventFiles
	''' reselects after a rebuild.
	''' </summary>
	Private EVT_CURRENT_DEVICE_NUMBER As Integer
	Private EVT_CURRENT_DEVICE_TYPE As Byte
	Private TAB_busy As Boolean ' prevent re-entrant call by MenuAction
	Private FORM_busy As Boolean ' prevent re-entrant call by myBatt_Click
	''' <summary>
	''' LoadEventFiles returns at once while this is False and clears it after each rebuild.
	''' </summary>
	Friend EVT_NeedsUpdate As Boolean ' true, when TimeSlotList was entered
	''' <summary>
	''' Backing value for MousePointer; holds one of the mp constants.
	''' </summary>
	Private FrmMousePtr As Integer
	''' <summary>
	''' Last percentage drawn by StatusBar. Starting at -1, which no rounded percentage equals,
	''' makes the first call always draw.
	''' </summary>
	Private last_v As Integer = -1
	''' <summary>
	''' Set by the first Shown event and cleared by btnBack_Click, so the tree loads once per
	''' showing of the form.
	''' </summary>
	Private FormShown As Boolean
	''' <summary>
	''' Set once LoadForm has built the texts, menus and columns; cleared on Disposed so a new
	''' instance repeats that setup.
	''' </summary>
	Private FormLoaded As Boolean
 	''' <summary>
 	''' Image indices for tree nodes. The battery codes written in BUT_ReadInEventsNow_Click are
 	''' ICON_ELSP (1) plus 0 to 6, so they range from 1 to 7.
 	''' </summary>
 	Private Enum ICON_IDX
		ICON_ARROW = 0
		ICON_ELSP
		ICON_ACM
		ICON_PRO
		ICON_BAT
		ICON_GUARD
	End Enum

	''' <summary>
	''' True while show_Evt fills the list; TimerMenuAction_Tick holds queued menu actions back
	''' until it is False again.
	''' </summary>
	Private decodinginprogress As Boolean = False

	''' <summary>
	''' Setting a value picks the matching cursor, copies it to every child control and then pauses
	''' 20 ms. Any value other than the three mp constants raises run-time error 5 before anything
	''' changes.
	''' </summary>
	Private Property MousePointer() As Integer
		Get
			Return FrmMousePtr
		End Get
		Set(ByVal Value As Integer)
			FrmMousePtr = Value
			Select Case FrmMousePtr
				Case mpDefault 'default
					Cursor = System.Windows.Forms.Cursors.Default
				Case mpHourGlass 'hourglass
					Cursor = System.Windows.Forms.Cursors.WaitCursor
				Case mpArrowHourGlass 'Appstarting
					Cursor = System.Windows.Forms.Cursors.AppStarting
				Case Else
					Err.Raise(5)
			End Select
			' Errors while copying the cursor to child controls are swallowed, so one failing
			' control cannot abort the cursor change.
			Try
				Dim sometimenext As Control
				For Each sometimenext In Controls
					sometimenext.Cursor = Cursor
				Next
			Catch
			End Try
			Pause(20)
		End Set
	End Property

	''' <summary>
	''' Empties the name, list and tree and returns Cancel as the dialog result. Clearing FormShown
	''' lets the next Shown event load the tree again; resetting lastDeviceName makes the next click
	''' decode again.
	''' </summary>
	Private Sub btnBack_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
		TXT_DeviceName.Text = ""
		lastDeviceName = "dfgfdgdfgd"
		EventList.Items.Clear()
		DeviceTree.Nodes.Clear()
		FormShown = False
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Public Sub SET_EVT_NeedsUpdate(ByVal NeedsUpdate As Boolean)
		EVT_NeedsUpdate = NeedsUpdate
	End Sub

	''' <summary>
	''' Reads every event from the current device into the store, then refreshes the tree. Steps run
	''' in this order: demo check, open communication, seek the device, branch on device type, then
	''' rebuild and offer to show the events. Every exit taken after communication is opened calls
	''' cleanup_Communication and restores the cursor.
	''' </summary>
	Private Sub BUT_ReadInEventsNow_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_ReadInEventsNow.Click
		Dim zusatz As Byte
		Dim showEvents As Boolean

		If DEMO_MODE Then
			If LG_GR Then
				MsgBox1("ELSmobile im DEMO-Modus ohne gültige Lizenznummer.!", MsgBoxStyle.Exclamation)
			Else
				MsgBox1("ELSmobile in DEMO-Mode without valid license number.!", MsgBoxStyle.Exclamation)
			End If
			Exit Sub
		End If

		StatusBar(0)
		MousePointer = mpHourGlass
		If Not prepare_Communication(ActisysComPort) Then
			MousePointer = mpDefault
			Exit Sub
		End If
		' The device is chosen by EVT_CURRENT_DEVICE_TYPE and EVT_CURRENT_DEVICE_NUMBER.
		seek_Device(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER, True)

		Dim SpaceForEvents As Integer
		Dim i As Integer
		Dim o As Short
		Dim teststr As String
		Dim retval As Byte

		Select Case EVT_CURRENT_DEVICE_TYPE
			Case 21, 50, 52, 54
					' Reads at most 375 blocks (o = 0 to 374), each written to the store with its
					' block number. A return of 1 aborts with a message, and a return of 0 ends
					' reading after that block is written.
					For o = 0 To 374 ' 3740 max
						teststr = New String(dllChr(0), 100)
						retval = ELS_P_PDAgetEvents((o), teststr)

						If retval = 1 Then
							MsgBox1(t(45), MsgBoxStyle.Critical)
							cleanup_Communication()
							' The same all-zero call that follows the loop is made here, so every
							' path through this branch ends with it.
							Call ELS_DBwriteEvents(0, 0, 0, CStr(0), 0)
							MousePointer = mpDefault
							Exit Sub
						End If
						Call ELS_DBwriteEvents(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER, o, Mid(teststr, 1, 80), retval)
						' The block with retval 0 has already been passed to ELS_DBwriteEvents
						' above. Exit For skips only the progress update, and the zero call is
						' made again after the loop.
						If retval = 0 Then
							Call ELS_DBwriteEvents(0, 0, 0, CStr(0), 0)
							Exit For
						End If
						' Progress is updated every 20 blocks. 0.00267 * o approaches 1 near o =
						' 374; for example, o = 200 gives 0.534, drawn as 53%.
						If o Mod 20 = 0 Then
							StatusBar(0.00267 * o)
						End If
					Next
					Call ELS_DBwriteEvents(0, 0, 0, CStr(0), 0)
					cleanup_Communication()
					MousePointer = mpDefault
					showEvents = True

			Case 33, 34
				' Position of the device in the device table. A value of 200 or more means the
				' device was not found, so the battery icon update is skipped but events are still
				' read.
				i = ELS_DBfindELSdeviceID(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER)

				If i < 200 Then
					Dim stypid As Byte
					Dim s_devAdr As Integer
					Dim s_name As String
					Dim extm As String
					Dim s_func As Byte
					Dim s_bat As Byte
					Dim s_thr As Byte
					Dim s_volt As Byte
					Dim s_res As Byte

					s_name = New String(dllChr(0), 41)
					extm = New String(dllChr(0), 21)
					If ELS_DBgetELSdevice(i, stypid, s_devAdr, s_name, extm) = 1 Then
						' s_func 1 to 3 selects icon codes 5 to 7. Otherwise s_bat picks one of
						' four levels: s_bat = 80 gives 1, 60 gives 2, 30 gives 3 and 10 gives 4.
						' If the battery read fails, zusatz keeps its initial 0.
						If PROTECTOR_getBattery(s_func, s_bat, s_thr, s_volt, s_res) > 0 Then
							Select Case s_func
								Case 1
									zusatz = ICON_IDX.ICON_ELSP + 4
								Case 2
									zusatz = ICON_IDX.ICON_ELSP + 5
								Case 3
									zusatz = ICON_IDX.ICON_ELSP + 6
								Case Else
									' the icon shows the decrease of the battery voltage in four steps
									If s_bat >= 75 Then zusatz = ICON_IDX.ICON_ELSP
									If s_bat >= 50 And s_bat < 75 Then zusatz = ICON_IDX.ICON_ELSP + 1
									If s_bat >= 25 And s_bat < 50 Then zusatz = ICON_IDX.ICON_ELSP + 2
									If s_bat >= 0 And s_bat < 25 Then zusatz = ICON_IDX.ICON_ELSP + 3
							End Select
						End If
					End If
					' The code is placed at position 20 of the 21-character extended field, and
					' the record is written back to the table.
					dllSetMID(extm, 20, zusatz)
					Call ELS_DBsetELSdevice(i, stypid, s_devAdr, s_name, extm)
				End If
				' Reads up to 200 blocks of 100 characters with the same error, end and store
				' rules as the first branch. The progress factor 0.005 * o reaches 0.995 at o =
				' 199.
				For o = 0 To 199
					teststr = New String(dllChr(0), 100)
					retval = PROTECTOR_getEventsBlockwise(teststr, CByte(o))
					If retval = 1 Then
						MsgBox1(t(45), MsgBoxStyle.Critical)
						cleanup_Communication()
						Call ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
						MousePointer = mpDefault
						Exit Sub
					End If
					Call ELS_DBwriteProtectorEvents(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER, o, Mid(teststr, 1, 100), retval)
					If retval = 0 Then Exit For
					If o Mod 20 = 0 Then
						StatusBar(0.005 * o)
					End If
				Next
				' Disconnect is tried up to three times and stops at the first call that returns
				' 1.
				If PROTECTOR_disconnect() <> 1 Then
					If PROTECTOR_disconnect() <> 1 Then
						PROTECTOR_disconnect()
					End If
				End If
				Call ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
				cleanup_Communication()
					MousePointer = mpDefault
					showEvents = True

			' Same sequence as the 33/34 branch: battery icon update, block read, disconnect,
			' closing all-zero write.
			Case 64, 65, 73, 75, 77, 79 ' all 5.xx-devices except ELS-Timer
				i = ELS_DBfindELSdeviceID(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER)

				If i < 200 Then
					Dim stypid As Byte
					Dim s_devAdr As Integer
					Dim s_name As String
					Dim extm As String
					Dim s_func As Byte
					Dim s_bat As Byte
					Dim s_thr As Byte
					Dim s_volt As Byte
					Dim s_res As Byte

					s_name = New String(dllChr(0), 41)
					extm = New String(dllChr(0), 21)
					If ELS_DBgetELSdevice(i, stypid, s_devAdr, s_name, extm) = 1 Then
						If PROTECTOR_getBattery(s_func, s_bat, s_thr, s_volt, s_res) > 0 Then
							Select Case s_func
								Case 1
									zusatz = ICON_IDX.ICON_ELSP + 4
								Case 2
									zusatz = ICON_IDX.ICON_ELSP + 5
								Case 3
									zusatz = ICON_IDX.ICON_ELSP + 6
								Case Else
									' the icon shows the decrease of the battery voltage in four steps
									If s_bat >= 75 Then zusatz = ICON_IDX.ICON_ELSP
									If s_bat >= 50 And s_bat < 75 Then zusatz = ICON_IDX.ICON_ELSP + 1
									If s_bat >= 25 And s_bat < 50 Then zusatz = ICON_IDX.ICON_ELSP + 2
									If s_bat >= 0 And s_bat < 25 Then zusatz = ICON_IDX.ICON_ELSP + 3
							End Select
						End If
					End If
					dllSetMID(extm, 20, zusatz)
					Call ELS_DBsetELSdevice(i, stypid, s_devAdr, s_name, extm)
				End If

				For o = 0 To 199
					teststr = New String(dllChr(0), 100)
					retval = PROTECTOR_getEventsBlockwise(teststr, CByte(o))
					If retval = 1 Then
						MsgBox1(t(45), MsgBoxStyle.Critical)
						cleanup_Communication()
						Call ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
						MousePointer = mpDefault
						Exit Sub
					End If
					Call ELS_DBwriteProtectorEvents(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER, o, Mid(teststr, 1, 100), retval)
					If retval = 0 Then Exit For
					If o Mod 20 = 0 Then
						StatusBar(0.005 * o)
					End If
				Next o
				If PROTECTOR_disconnect() <> 1 Then
					If PROTECTOR_disconnect() <> 1 Then
						PROTECTOR_disconnect()
					End If
				End If
				Call ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
				cleanup_Communication()
				MousePointer = mpDefault
				showEvents = True

			' Unsupported device type: communication is released, a warning is shown and nothing
			' is written to the store.
			Case Else
				cleanup_Communication()
				MousePointer = mpDefault
				MsgBox1(t(77), MsgBoxStyle.Exclamation)
				DoEvents()
				Exit Sub
		End Select

		' After a successful read, the view is reset and EVT_NeedsUpdate is forced so
		' LoadEventFiles rebuilds the tree from the new data instead of returning early.
		TXT_DeviceName.Text = ""
		lastDeviceName = "dfgfdgdfgd"
		EventList.Visible = False
		EventList.Items.Clear()

		EVT_NeedsUpdate = True
		LoadEventFiles()
		StatusBar(1)

		EventList.Items.Clear()
		EventList.Visible = True

		' All three reading branches set showEvents, so the question always appears here. Yes
		' decodes the current device with an empty name, which makes show_Evt look the name up
		' itself.
		If showEvents Then
			If MsgBox1(t(58), MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then
				DoEvents()
				show_Evt(EVT_CURRENT_DEVICE_TYPE, EVT_CURRENT_DEVICE_NUMBER, "")
			Else
				DoEvents()
			End If
		Else
			DoEvents()
		End If
	End Sub

	''' <summary>
	''' Shown can fire on each showing of the same instance, and FormShown limits the work to once
	''' until btnBack_Click clears it. StatusBar(1) followed by StatusBar(0) makes sure 0% is really
	''' drawn, because StatusBar skips a value equal to the last one.
	''' </summary>
	Private Sub eventsF_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		If FormShown Then Exit Sub

		FormShown = True
		StatusBar(1)
		StatusBar(0)
		LoadEventFiles()
	End Sub

	''' <summary>
	''' Applies the saved form settings on every call. Texts, menus and columns are built only on
	''' the first call per instance; later calls only reapply the list-view settings.
	''' </summary>
	Sub LoadForm()
		LoadFormSettings(Me)
		If FormLoaded Then
			LoadListViewSettings(Me, EventList)
			Exit Sub
		End If
		FormLoaded = True
		DoEvents()

		Me.Text = Format2(AppTitle, t(15))
		LAB_Title.Text = t(15)
		btnBack.Text = t(18)
		BUT_ReadInEventsNow.Text = t(43)

		InitPopupMenu()

		lblStatus.Text = ""
		StatusBar(0)

		' Six columns are created in the order show_Evt fills them: row counter, date and time,
		' plan or side marker, transponder name or code, event text, extra info.
		EVT_NeedsUpdate = True
		EventList.Clear()
		EventList.Columns.Clear()

		EventList.Columns.Add(t(572), 60, HorizontalAlignment.Left)
		EventList.Columns.Add(t(571), 60, HorizontalAlignment.Left)
		EventList.Columns.Add(t(573), 60, HorizontalAlignment.Left)
		EventList.Columns.Add(t(14), 60, HorizontalAlignment.Left)
		EventList.Columns.Add(t(574), 60, HorizontalAlignment.Left)
		EventList.Columns.Add(t(575), 60, HorizontalAlignment.Left)

		' Default widths, set before LoadListViewSettings is applied.
		EventList.Columns(0).Width = 48
		EventList.Columns(1).Width = 140
		EventList.Columns(2).Width = 25
		EventList.Columns(3).Width = 96
		EventList.Columns(4).Width = 190
		EventList.Columns(5).Width = 60

		EventList.FullRowSelect = True
		EventList.HideSelection = False
		LoadListViewSettings(Me, EventList)
		EventList.HeaderStyle = ColumnHeaderStyle.Nonclickable
	End Sub

	Private Sub eventsF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LoadForm()
	End Sub

	''' <summary>
	''' Saves the layout. If the form was shown, it then runs btnBack_Click's reset, so a reopened
	''' instance starts empty and reloads on Shown.
	''' </summary>
	Private Sub eventsF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		SaveFormSettings(Me)
		SaveListViewSettings(Me, EventList)
		If FormShown Then btnBack_Click(btnBack, New System.EventArgs) ' simulate backclick
	End Sub

	Private Sub eventsF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
		FormLoaded = False
	End Sub

	''' <summary>
	''' Adds the menu items and names each non-separator item "CMSI" plus its running count
	''' formatted by str0 with width 2. The ItemClicked handlers read the number back from position
	''' 5 of the name.
	''' </summary>
	Public Sub InitPopupMenu()
		' cmsDevices
		With cmsDevices
			.Items.Add(t(68)) 'show events
			.Items.Add(New ToolStripSeparator)
			.Items.Add(t(145)) 'delete events
			Dim i1 As Integer
			Dim cnt1 As Integer = 0
			' Separators are skipped, so "delete events" gets count 2 despite the separator before
			' it; that matches DoMenuAction's codes, show = 1 and delete = 2.
			For i1 = 0 To .Items.Count - 1
				If TypeOf .Items(i1) Is ToolStripSeparator Then Continue For
				cnt1 += 1
				.Items(i1).Name = "CMSI" & str0(cnt1, 2)
			Next i1
		End With

		' cmsEvents
		With cmsEvents
			.Items.Add(t(486)) 'export events
			Dim i2 As Integer
			Dim cnt2 As Integer = 0
			For i2 = 0 To .Items.Count - 1
				If TypeOf .Items(i2) Is ToolStripSeparator Then Continue For
				cnt2 += 1
				.Items(i2).Name = "CMSI" & str0(cnt2, 2)
			Next i2
		End With
	End Sub


	''' <summary>
	''' Turns a fraction into a whole percent; for example, 0.534 becomes 53. Values above the bar's
	''' Maximum and repeats of the last drawn value are ignored. Each change is repainted at once
	''' and followed by DoEvents, so the bar moves during long loops.
	''' </summary>
	Public Sub StatusBar(ByRef pcnt As Single)
		Dim pcnt2 As Integer
		Dim txt As String

		pcnt2 = Math.Round(100 * pcnt, 0)
		txt = CStr(pcnt2) & "%"
		If pcnt2 <= pbStatus.Maximum Then
			If last_v = pcnt2 Then Exit Sub
			last_v = pcnt2
			lblStatus.Text = txt
			pbStatus.Value = pcnt2
			pbStatus.Refresh()
			DoEvents()
		End If
	End Sub

	''' <summary>
	''' Decodes every stored event of one device into EventList. Blocks of 100 characters are
	''' fetched by number until a fetch returns less than 1; the return value is the count of
	''' 10-character events in that block. Every branch adds exactly two middle cells before the
	''' event text and info, so each row has six cells. An empty xname means the name is looked up
	''' here.
	''' </summary>
	Public Sub show_Evt(ByVal devType As Byte, ByVal DevNum As Integer, ByVal xname As String)

		'Input:    ELS-Systemdaten
		'Output:   Listbox, Statusmeldungen

		Dim anz As Integer
		Dim Loopi As Integer
		Dim pEv As String
		Dim rcount As Integer
		Dim xEvCode As Byte
		Dim xEvdate_DAY As Byte
		Dim xEvdate_MONTH As Byte
		Dim xEvdate_YEAR As Byte
		Dim xEvtime_HOUR As Byte
		Dim xEvtime_MINUTE As Byte
		Dim xEvtime_SECOND As Byte
		Dim xEvdata_TYP As Byte
		Dim xEvdata_NUM As Integer
		Dim ersatz_typ As Byte
		Dim ersatz_num As Integer

		Dim extmem As String

		Dim Info As String
		Dim xTXT As String
		Dim xTXT2 As String
		Dim EvCodeSTR As String
		Dim Evt As String
		Dim numstr As String
		Dim dt As String
		Dim j As Integer
		Dim k As Integer
		Dim devid As Integer
		Dim bwred_low_flag As Boolean

		Dim tnr As Byte
		Dim dnr As Integer

		Dim ppp As String
		Dim retval As Byte
		Dim lvItem As ListViewItem


		' Blocks TimerMenuAction_Tick until decoding ends. lastDeviceName records the device so
		' show_Evts does not decode it again on the next click.
		decodinginprogress = True
		lastDeviceName = hex0(devType, 2) & "." & hex0(DevNum, 8)
		BUT_ReadInEventsNow.Visible = False
		EventList.Items.Clear()
		DoEvents()

		EventList.Visible = True
		' The placeholder row is added before BeginUpdate so it is visible while decoding. It
		' stays first and is removed with RemoveAt(0) at the end.
		EventList.Items.Add("decoding...")
		MousePointer = mpHourGlass
		Pause(20)
		EventList.BeginUpdate()
		' The name comes from the 40-character device-table name, or is the "TT.NNNNNNNN" hex code
		' when the device is not in the table. If the record read fails, xname stays empty.
		If xname = "" Then
			Dim stypid As Byte
			Dim s_devAdr As Integer
			Dim s_name As String
			Dim extm As String
			Dim s_pos As Integer
			Dim s_thr As Byte
			Dim functionstatus As String

			s_name = New String(dllChr(0), 41)
			extm = New String(dllChr(0), 21)
			s_pos = ELS_DBfindELSdeviceID(devType, DevNum)
			If s_pos < 200 Then
				If ELS_DBgetELSdevice(s_pos, stypid, s_devAdr, s_name, extm) > 0 Then
					xname = RTrim(Mid(s_name, 1, 40))
				End If
			Else
				xname = hex0(devType, 2) & "." & hex0(DevNum, 8)
			End If
		End If
		TXT_DeviceName.Text = t(15) & ": " & xname

		Select Case devType
			Case 21, 50, 52, 54

				' All three branches load the same event-text table before decoding.
				preload_eventStrings(21)
				For Loopi = 0 To 500 ' max. 5000 Events per device...
					pEv = New String(dllChr(0), 100)
					retval = ELS_getEvents(devType, DevNum, Loopi, pEv)
					If retval < 1 Then Exit For
					For j = 0 To retval - 1
						' Event j occupies characters j*10+1 to j*10+10 of the block; for example,
						' j = 2 covers characters 21 to 30.
						Evt = Mid(pEv, j * 10 + 1, 10)
						Info = ""
						Call ELS_P_decodeEvent(Evt, xEvCode, xEvdate_DAY, xEvdate_MONTH, xEvdate_YEAR,
						                       xEvtime_HOUR, xEvtime_MINUTE, xEvtime_SECOND, xEvdata_TYP, xEvdata_NUM)
						rcount += 1
						lvItem = New ListViewItem(str0(rcount, 4))
						With lvItem
							' Date and time are shown as day.month.20year, three spaces, then
							' hh:mm:ss; the year arrives as two digits.
							.SubItems.Add(str0(xEvdate_DAY, 2) + "." + str0(xEvdate_MONTH, 2) + ".20" + str0(xEvdate_YEAR, 2) + "   " + str0(xEvtime_HOUR, 2) + ":" + str0(xEvtime_MINUTE, 2) + ":" + str0(xEvtime_SECOND, 2))
							' For code 212, the type byte and number form ten hex digits, and only
							' the first four are examined. Digits 0, 1 and 3 each add a state text
							' for entries 1 to 4, and any other digit adds nothing. For example,
							' digits 1, 0, 3, 2 describe entries 1 to 3 only.
							If xEvCode = 212 Then
								Info = hex0(xEvdata_TYP, 2) + hex0(xEvdata_NUM, 8)
								xTXT2 = ""
								For k = 1 To 4
									Select Case Mid(Info, k, 1)
										Case "0"
											xTXT2 = xTXT2 & t(166) & " [" & k & "]: " & t(169) & "; "
										Case "1"
											xTXT2 = xTXT2 & t(166) & " [" & k & "]: " & t(167) & "; "
										Case "3"
											xTXT2 = xTXT2 & t(166) & " [" & k & "]: " & t(168) & "; "
									End Select
								Next k
								Info = xTXT2
								.SubItems.Add("")
								.SubItems.Add("")
							Else
								' A type byte of 255 means no transponder, so both middle cells
								' stay empty.
								If xEvdata_TYP < 255 Then
									Select Case devType
										Case 50, 52, 54
											Dim timeplannr As Byte

											' The upper two bits give time plan 0 to 3 and the
											' lower six bits the real type. For example, 133
											' (&H85) gives plan 2 and type 5.
											timeplannr = xEvdata_TYP \ 64 'calculate TimePlanNr from xEvDataTyp
											xEvdata_TYP = xEvdata_TYP And &H3F 'set it to 0 to 63

											Dim idx4 As Integer

											' An index of 3000 or more means the transponder is
											' not in the table, so its hex code is shown instead
											' of a name.
											idx4 = ELS_DBfindTransponderID(xEvdata_TYP, xEvdata_NUM)
											.SubItems.Add(CStr(timeplannr))
											If idx4 < 3000 Then
												Dim s_name As String
												Dim s_memo As String
												Dim extm As String

												Dim stypid As Byte
												Dim snr As Integer
												Dim DevNameS As String
												Dim DevNameP As String
												Dim DevNameA As String

												s_name = New String(dllChr(0), 21)
												s_memo = New String(dllChr(0), 21)
												extm = New String(dllChr(0), 21)
												If ELS_DBgetTransponder(idx4, xEvdata_TYP, xEvdata_NUM, s_name, s_memo, extm) = 1 Then
													DevNameS = RTrim(Mid(s_name, 1, 20))
													DevNameP = RTrim(Mid(s_memo, 1, 20))

													' Name and memo are joined with ", " only when the
													' memo is not blank.
													If DevNameP = "" Then
														DevNameA = DevNameS
													Else
														DevNameA = DevNameS & ", " & DevNameP
													End If
													.SubItems.Add(DevNameA)
												Else
													.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
												End If
											Else
												.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
											End If
										' Type 21: no time-plan split; the type byte is used as it
										' is and the plan cell stays empty.
										Case Else
											Dim idx4 As Integer

											.SubItems.Add("")
											idx4 = ELS_DBfindTransponderID(xEvdata_TYP, xEvdata_NUM)
											If idx4 < 3000 Then
												Dim s_name As String
												Dim s_memo As String
												Dim extm As String

												Dim stypid As Byte
												Dim snr As Integer
												Dim DevNameS As String
												Dim DevNameP As String
												Dim DevNameA As String

												s_name = New String(dllChr(0), 21)
												s_memo = New String(dllChr(0), 21)
												extm = New String(dllChr(0), 21)
												If ELS_DBgetTransponder(idx4, xEvdata_TYP, xEvdata_NUM, s_name, s_memo, extm) = 1 Then
													DevNameS = RTrim(Mid(s_name, 1, 20))
													DevNameP = RTrim(Mid(s_memo, 1, 20))
													If DevNameP = "" Then
														DevNameA = DevNameS
													Else
														DevNameA = DevNameS & ", " & DevNameP
													End If
													.SubItems.Add(DevNameA)
												Else
													' Transponder code is not in our database and will be displayed in letters
													.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
													' Only in this case is the hex code also copied into
													' Info, with a "->" prefix.
													Info = "->" + hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8)
												End If
											Else
												.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
											End If
									End Select
								Else
									.SubItems.Add("")
									.SubItems.Add("")
								End If
							End If
							' xEvCode is a Byte, so it always indexes inside eventStr.
							xTXT = eventStr(xEvCode)
							.SubItems.Add(xTXT)
							If Info <> "" Then
								.SubItems.Add(Info)
							Else
								.SubItems.Add("")
							End If
						End With
						EventList.Items.Add(lvItem)
					Next j
					' Progress is updated every 10 blocks and measured against 374 blocks.
					If Loopi Mod 10 = 0 Then
						StatusBar(CSng(Loopi / 374)) ' absolute possible nr. of entries
					End If
				Next Loopi

			' Codes 100, 198, 231 to 234 and 236 carry no transponder. Their data go to Info or
			' are dropped, and both middle cells stay empty.
			Case 33, 34

				preload_eventStrings(21)
				For Loopi = 0 To 200 ' max. 2000 Events per device...
					pEv = New String(dllChr(0), 100)
					retval = ELS_getProtectorEvents(devType, DevNum, Loopi, pEv)
					If retval < 1 Then Exit For
					For j = 0 To retval - 1
						Evt = Mid(pEv, j * 10 + 1, 10)
						Info = ""
						Call ELS_P_decodeEvent(Evt, xEvCode, xEvdate_DAY, xEvdate_MONTH, xEvdate_YEAR,
						                       xEvtime_HOUR, xEvtime_MINUTE, xEvtime_SECOND, xEvdata_TYP, xEvdata_NUM)
						rcount += 1
						lvItem = New ListViewItem(str0(rcount, 4))
						With lvItem
							.SubItems.Add(str0(xEvdate_DAY, 2) + "." + str0(xEvdate_MONTH, 2) + ".20" + str0(xEvdate_YEAR, 2) + "   " + str0(xEvtime_HOUR, 2) + ":" + str0(xEvtime_MINUTE, 2) + ":" + str0(xEvtime_SECOND, 2))
							Select Case xEvCode
								Case 100
									.SubItems.Add("")
									.SubItems.Add("")
									Info = hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8)
								Case 198
									.SubItems.Add("")
									.SubItems.Add("")
									' Only the low byte of the number selects the marker: 0, 1 and
									' 2 get their own symbol, and 3 to 255 all give "<-->".
									Select Case xEvdata_NUM And 255
										Case 0
											Info = "<++>"
										Case 1
											Info = "<+>"
										Case 2
											Info = "<->"
										Case Else
											Info = "<-->"
									End Select
								Case 231, 232, 233, 234
									.SubItems.Add("")
									.SubItems.Add("")
								Case 236
									.SubItems.Add("")
									.SubItems.Add("")
									Select Case xEvdata_NUM
										Case 1
											Info = t(496) & ": " & t(498)
										Case 2
											Info = t(496) & ": " & t(499)
										Case Else
											Info = t(496) & ": " & t(497)
									End Select
								' Other codes split the type byte as in the 50/52/54 branch, but
								' the time plan is not shown.
								Case Else
									If xEvdata_TYP < 255 Then
										Dim timeplannr As Byte

										timeplannr = xEvdata_TYP \ 64 'calculate TimePlanNr from xEvDataTyp
										xEvdata_TYP = xEvdata_TYP And &H3F 'set it to 0 to 63

										Dim idx4 As Integer

										idx4 = ELS_DBfindTransponderID(xEvdata_TYP, xEvdata_NUM)
										.SubItems.Add("")
										If idx4 < 3000 Then
											Dim s_name As String
											Dim s_memo As String
											Dim extm As String

											Dim stypid As Byte
											Dim snr As Integer
											Dim DevNameS As String
											Dim DevNameP As String
											Dim DevNameA As String

											s_name = New String(dllChr(0), 21)
											s_memo = New String(dllChr(0), 21)
											extm = New String(dllChr(0), 21)
											If ELS_DBgetTransponder(idx4, xEvdata_TYP, xEvdata_NUM, s_name, s_memo, extm) = 1 Then
												DevNameS = RTrim(Mid(s_name, 1, 20))
												DevNameP = RTrim(Mid(s_memo, 1, 20))
												If DevNameP = "" Then
													DevNameA = DevNameS
												Else
													DevNameA = DevNameS & ", " & DevNameP
												End If
												.SubItems.Add(DevNameA)
											Else
												.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
											End If
										Else
											.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
										End If
									Else
										.SubItems.Add("")
										.SubItems.Add("")
									End If
							End Select
							xTXT = eventStr(xEvCode)
							.SubItems.Add(xTXT)
							If Info <> "" Then
								.SubItems.Add(Info)
							Else
								.SubItems.Add("")
							End If
						End With
						EventList.Items.Add(lvItem)
					Next j

					' Progress is updated every second block and measured against 200 blocks.
					If Loopi Mod 2 = 0 Then
						StatusBar(CSng(Loopi / 200))
					End If
				Next Loopi

			Case 64, 65, 73, 75, 77, 79
				preload_eventStrings(21)
				For Loopi = 0 To 200 ' max. 2000 Events per device...
					pEv = New String(dllChr(0), 100)
					retval = ELS_getProtectorEvents(devType, DevNum, Loopi, pEv)
					If retval < 1 Then Exit For
					For j = 0 To retval - 1
						Evt = Mid(pEv, j * 10 + 1, 10)
						Info = ""
						Call ELS_P_decodeEvent(Evt, xEvCode, xEvdate_DAY, xEvdate_MONTH, xEvdate_YEAR,
						                       xEvtime_HOUR, xEvtime_MINUTE, xEvtime_SECOND, xEvdata_TYP, xEvdata_NUM)
						rcount += 1
						lvItem = New ListViewItem(str0(rcount, 4))
						With lvItem
							.SubItems.Add(str0(xEvdate_DAY, 2) + "." + str0(xEvdate_MONTH, 2) + ".20" + str0(xEvdate_YEAR, 2) + "   " + str0(xEvtime_HOUR, 2) + ":" + str0(xEvtime_MINUTE, 2) + ":" + str0(xEvtime_SECOND, 2))
							Select Case xEvCode
								Case 100
									.SubItems.Add("")
									.SubItems.Add("")
									Info = hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8)
								Case 198
									.SubItems.Add("")
									.SubItems.Add("")
									Select Case xEvdata_NUM And 255
										Case 0
											Info = "<++>"
										Case 1
											Info = "<+>"
										Case 2
											Info = "<->"
										Case Else
											Info = "<-->"
									End Select
								Case 231, 232, 233, 234
									.SubItems.Add("")
									.SubItems.Add("")
								Case 236
									.SubItems.Add("")
									.SubItems.Add("")
									Select Case xEvdata_NUM
										Case 1
											Info = t(496) & ": " & t(498)
										Case 2
											Info = t(496) & ": " & t(499)
										Case Else
											Info = t(496) & ": " & t(497)
									End Select
								Case Else
									If xEvdata_TYP < 255 Then
										Dim timeplannr As Byte

										timeplannr = xEvdata_TYP \ 64 'calculate TimePlanNr from xEvDataTyp
										xEvdata_TYP = xEvdata_TYP And &H3F 'set it to 0 to 63

										Dim idx4 As Integer

										idx4 = ELS_DBfindTransponderID(xEvdata_TYP, xEvdata_NUM)
										' For types 77 and 79, the time-plan bits become a side
										' marker: 1 gives "B" and any other value gives "A".
										If devType = 77 Or devType = 79 Then
											Dim xtyp As String
											If timeplannr = 1 Then
												xtyp = "B"
											Else
												xtyp = "A"
											End If
											.SubItems.Add(xtyp)
											If idx4 < 3000 Then
												Dim s_name As String
												Dim s_memo As String
												Dim extm As String
												Dim stypid As Byte
												Dim snr As Integer
												Dim DevNameS As String
												Dim DevNameP As String
												Dim DevNameA As String

												s_name = New String(dllChr(0), 21)
												s_memo = New String(dllChr(0), 21)
												extm = New String(dllChr(0), 21)
												If ELS_DBgetTransponder(idx4, xEvdata_TYP, xEvdata_NUM, s_name, s_memo, extm) = 1 Then
													DevNameS = RTrim(Mid(s_name, 1, 20))
													DevNameP = RTrim(Mid(s_memo, 1, 20))
													If DevNameP = "" Then
														DevNameA = DevNameS
													Else
														DevNameA = DevNameS & ", " & DevNameP
													End If
													.SubItems.Add(DevNameA)
												Else
													.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
												End If
											Else
												.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
											End If
										Else
											.SubItems.Add("")
											If idx4 < 3000 Then
												Dim s_name As String
												Dim s_memo As String
												Dim extm As String
												Dim stypid As Byte
												Dim snr As Integer
												Dim DevNameS As String
												Dim DevNameP As String
												Dim DevNameA As String

												s_name = New String(dllChr(0), 21)
												s_memo = New String(dllChr(0), 21)
												extm = New String(dllChr(0), 21)
												If ELS_DBgetTransponder(idx4, xEvdata_TYP, xEvdata_NUM, s_name, s_memo, extm) = 1 Then
													DevNameS = RTrim(Mid(s_name, 1, 20))
													DevNameP = RTrim(Mid(s_memo, 1, 20))
													If DevNameP = "" Then
														DevNameA = DevNameS
													Else
														DevNameA = DevNameS & ", " & DevNameP
													End If
													.SubItems.Add(DevNameA)
												Else
													.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
												End If
											Else
												.SubItems.Add(hex0(xEvdata_TYP, 2) + "." + hex0(xEvdata_NUM, 8))
											End If
										End If
									Else
										.SubItems.Add("")
										.SubItems.Add("")
									End If
							End Select
							xTXT = eventStr(xEvCode)
							.SubItems.Add(xTXT)
							If Info <> "" Then
								.SubItems.Add(Info)
							Else
								.SubItems.Add("")
							End If
						End With
						EventList.Items.Add(lvItem)
					Next

					If Loopi Mod 2 = 0 Then
						StatusBar(CSng(Loopi / 200))
					End If
				Next
		End Select
		' Ends at 100% and restores the read button. Focusing the last row scrolls the list to the
		' last decoded event.
		StatusBar(1)
		BUT_ReadInEventsNow.Visible = True
		' Removes the "decoding..." placeholder, which is still the first item.
		EventList.Items.RemoveAt(0)
		Dim cc As Integer
		cc = EventList.Items.Count
		If cc > 0 Then
			cc = cc - 1
			EventList.Items(cc).EnsureVisible()
			EventList.Items(cc).Focused = True
		End If
		EventList.EndUpdate()
		MousePointer = mpDefault
		' From here on, TimerMenuAction_Tick may run queued menu actions.
		decodinginprogress = False

		xSetFocus(EventList)
	End Sub

	''' <summary>
	''' Deletes all stored events of the device behind a tree index, after asking the user. The
	''' index is list number times ten plus entry: 23 means list 2, entry 4, whose five bytes start
	''' at 5*4-4 = 16 (one type byte, then four number bytes). An entry past the list's length
	''' returns without asking.
	''' </summary>
	Private Sub del_Evts(ByVal Index As Integer)

		Dim DevNumStr As String
		Dim TempStr As String
		Dim EvDevNrStr As String

		Dim EvTNr As Byte
		Dim EvDevNr As Integer

		Dim EvtsDev As Byte
		Dim ind As Integer
		Dim s_len As Integer
		Dim i As Integer
		Dim s_pos As Integer

		Dim Thelper As String
		Dim retnr As Byte

		EvtsDev = CByte(Index \ 10)
		ind = Index Mod 10 + 1

		Thelper = New String(dllChr(0), 50)
		retnr = ELS_getEventsDeviceList(EvtsDev, Thelper)
		If retnr < ind Then Exit Sub

		s_pos = ind * 5 - 4
		TempStr = hex0(dllMID(Thelper, s_pos), 2)
		EvDevNrStr = hex0(dllMID(Thelper, s_pos + 1), 2) + hex0(dllMID(Thelper, s_pos + 2), 2) + hex0(dllMID(Thelper, s_pos + 3), 2) + hex0(dllMID(Thelper, s_pos + 4), 2)

		DevNumStr = DeviceTree.SelectedNode.Text

		EvTNr = valHexStrB(TempStr)
		EvDevNr = valHexStrI(EvDevNrStr)
		Dim text1 As String
		' Format2 combines the "TT.NNNNNNNN" code with the selected node's text for the
		' confirmation message.
		text1 = Format2(hex0(EvTNr, 2) + "." + hex0(EvDevNr, 8), DevNumStr)
		If MsgBox1(text1 & vbCrLf & t(69), MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.No Then Exit Sub

		' After deletion, the tree is rebuilt and the sentinel reset, so no stale selection
		' remains.
		Call ELS_delEvents(EvTNr, EvDevNr)
		EVT_NeedsUpdate = True
		TXT_DeviceName.Text = ""
		lastDeviceName = "dfgfdgdfgd"
		LoadEventFiles()
	End Sub

	''' <summary>
	''' The item number is passed through the timer's Interval as number + 1, so it is never 0. Tick
	''' subtracts 1 again; for example, "delete events" gives Interval 3 and action 2.
	''' </summary>
	Private Sub cmsDevices_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsDevices.ItemClicked
		Dim result As Integer
		result = valI(Mid(e.ClickedItem.Name, 5))

		TimerMenuAction.Interval = result + 1
		TimerMenuAction.Enabled = True
	End Sub

	''' <summary>
	''' Event-list items are offset by 100. "export events" gives Interval 102 and action 101, which
	''' DoMenuAction maps back to 1.
	''' </summary>
	Private Sub cmsEvents_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsEvents.ItemClicked
		Dim result As Integer
		result = valI(Mid(e.ClickedItem.Name, 5))

		TimerMenuAction.Interval = 100 + result + 1
		TimerMenuAction.Enabled = True
	End Sub

	''' <summary>
	''' Codes above 100 come from cmsEvents. Codes 1 and 2 come from cmsDevices, a tree click or the
	''' Delete key, and these need a selected device node.
	''' </summary>
	Private Sub DoMenuAction(ByVal intMenuResult As Integer)

		Dim NodeIdxStr As String
		Dim selNodeIdx As Integer

		If intMenuResult > 100 Then
			intMenuResult = intMenuResult - 100
		Else
			If DeviceTree Is Nothing Then Exit Sub
			If DeviceTree.SelectedNode Is Nothing Then Exit Sub
			If DeviceTree.SelectedNode.Parent Is Nothing Then Exit Sub
			NodeIdxStr = DeviceTree.SelectedNode.Name
			' Device node names are "IDX_" plus a three-digit index, so Mid from position 5
			' yields the index. Type nodes have no parent and are rejected above.
			selNodeIdx = valI(Mid(NodeIdxStr, 5))
			Select Case intMenuResult
				Case 1 ' view events from selected ELS Device
					Call show_Evts(selNodeIdx)
				Case 2 ' delete events for selected ELS Device
					Call del_Evts(selNodeIdx)
			End Select
			Exit Sub
		End If

		' handle context menues with counting from 101....
		If EventList.Items.Count = 0 Then Exit Sub
		' Export is ignored while the list is empty.
		Select Case intMenuResult
			Case 1 ' export events
				Call Export_Events()
		End Select
	End Sub

	''' <summary>
	''' Decodes the tree index the same way as del_Evts. Returns at once when the device equals
	''' lastDeviceName, so repeated clicks on the shown node do not decode again. The node text is
	''' passed as the name, so show_Evt skips its own lookup.
	''' </summary>
	Private Sub show_Evts(ByVal Index As Integer)
		Dim EvtsDev As Byte
		Dim DevNumStr As String
		Dim TempStr As String
		Dim EvTNr As Byte
		Dim devID As Integer
		Dim EvDevNr As Integer
		Dim s_pos As Integer
		Dim ind As Integer
		Dim devNr As Integer

		' And 255 keeps the list number in Byte range before CByte.
		EvtsDev = CByte(Index \ 10 And 255)
		ind = Index Mod 10 + 1

		Dim Thelper As String
		Dim retnr As Byte
		Dim res As MsgBoxResult

		Thelper = New String(dllChr(0), 50)
		retnr = ELS_getEventsDeviceList(EvtsDev, Thelper)
		If retnr < ind Then Exit Sub

		s_pos = 5 * ind - 4
		TempStr = hex0(dllMID(Thelper, s_pos), 2)
		DevNumStr = hex0(dllMID(Thelper, s_pos + 1), 2) + hex0(dllMID(Thelper, s_pos + 2), 2) + hex0(dllMID(Thelper, s_pos + 3), 2) + hex0(dllMID(Thelper, s_pos + 4), 2)

		If TempStr + "." + DevNumStr = lastDeviceName Then Exit Sub
		lastDeviceName = TempStr + "." + DevNumStr

		EvTNr = valHexStrB(TempStr)
		EvDevNr = valHexStrI(DevNumStr)

		Dim TXT_DevName As String = DeviceTree.SelectedNode.Text
		show_Evt(EvTNr, EvDevNr, TXT_DevName)
	End Sub

	''' <summary>
	''' Rebuilds DeviceTree from the stored device lists. Each type found gets a node keyed "TYP_"
	''' plus its hex type, and each device gets a child keyed "IDX_" plus its index, tagged with
	''' "TT.NNNNNNNN". The rebuild runs only when EVT_NeedsUpdate is set and no rebuild is already
	''' running, and it clears both flags at the end. Afterwards the node of the current device, if
	''' listed, is selected.
	''' </summary>
	Friend Sub LoadEventFiles()

		'Input:  ELS-System-Daten
		'Output: Menü


		Dim i As Byte
		Dim j As Integer

		Dim TypID As Byte 'Typenindex

		Dim Thelper As String
		Dim retnr As Byte
		Dim devNumHex As String

		Dim DevID As Integer
		Dim entryPos As Integer

		Const COUNT_TYPES As Short = 20 ' currently max. 20 different Types

		Dim xTXT_TYP As String
		Dim xTXT_DEV As String
		Dim xTXT_IDX As String
		Dim Icon_ID_Value As Integer
		Dim DevNumStr As String

		If Not EVT_NeedsUpdate Then Exit Sub 'data need not be updated
		If TAB_busy Then Exit Sub
		TAB_busy = True 'prevent re-entrant call by MenuAction

		MousePointer = mpHourGlass

		TXT_DeviceName.Text = ""
		lastDeviceName = "dfgfdgdfgd"

		EventList.Items.Clear()
		DeviceTree.Nodes.Clear()
		' Mono's TreeView keeps a cleared node as SelectedNode; a click or Del would act on it.
		DeviceTree.SelectedNode = Nothing

		' Scans lists 0 to 19 and stops at the first list that returns no entries.
		For i = 0 To COUNT_TYPES - 1 'create list of all possible ELS-Leuchten

			' The 50-character buffer holds ten five-byte entries.
			Thelper = New String(dllChr(0), 50)
			retnr = ELS_getEventsDeviceList(i, Thelper)

			If retnr = 0 Then Exit For

			Dim typeHex As String

			For j = 0 To retnr - 1
				' Entry j starts at 5*j+1; for example, j = 3 starts at 16. The entry holds one
				' type byte, then four number bytes that become eight hex digits in order.
				entryPos = 5 * j + 1

				'Sub-menu
				typeHex = hex0(dllMID(Thelper, entryPos), 2)
				devNumHex = hex0(dllMID(Thelper, entryPos + 1), 2) +
				                                  hex0(dllMID(Thelper, entryPos + 2), 2) +
				                                  hex0(dllMID(Thelper, entryPos + 3), 2) +
				                                  hex0(dllMID(Thelper, entryPos + 4), 2)
				TypID = valHexStrB(typeHex)
				' The type decides the icon and label. Unknown types get icon -1 and a label
				' quoting the hex type.
				Select Case TypID
					Case 21
						Icon_ID_Value = ICON_IDX.ICON_ELSP
						xTXT_DEV = "ELS-P"
					Case 33
						Icon_ID_Value = ICON_IDX.ICON_GUARD
						xTXT_DEV = t(582)
					Case 34
						Icon_ID_Value = ICON_IDX.ICON_GUARD
						xTXT_DEV = t(583) & " - " & t(492)
					Case 50, 52, 54
						Icon_ID_Value = ICON_IDX.ICON_ACM
						xTXT_DEV = "AccessManager"
					Case 64
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(494)
					Case 65
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(495)
					Case 73
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(510)
					Case 75
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(511) & " - " & t(492)
					Case 77
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(512) & " - " & t(491)
					Case 79
						Icon_ID_Value = ICON_IDX.ICON_PRO
						xTXT_DEV = t(513) & " - " & t(493)
					Case Else
						Icon_ID_Value = -1
						xTXT_DEV = "<Unknown device type: " + AddChr34(typeHex) + ">"
				End Select
				DevID = ELS_DBfindELSdeviceID(TypID, valHexStrI(devNumHex))
				xTXT_TYP = "TYP_" + typeHex
				' The node name holds list number times ten plus entry, the index that
				' DoMenuAction later parses and show_Evts/del_Evts split by ten.
				xTXT_IDX = "IDX_" + str0(i * 10 + j, 3)
				' The type node is created on the first device of that type; later devices of the
				' same type reuse it.
				If Not DeviceTree.Nodes.ContainsKey(xTXT_TYP) Then
					DeviceTree.Nodes.Add(xTXT_TYP, typeHex & " - " & xTXT_DEV, Icon_ID_Value)
					DeviceTree.Nodes(xTXT_TYP).SelectedImageIndex = DeviceTree.Nodes(xTXT_TYP).ImageIndex
				End If
				' The child shows the stored device name when the device is in the table and its
				' record reads, otherwise the hex code.
				If DevID < 200 Then
					Dim stypid As Byte
					Dim s_devAdr As Integer
					Dim s_name As String
					Dim s_memo As String

					s_name = New String(dllChr(0), 41)
					s_memo = New String(dllChr(0), 21)
					If ELS_DBgetELSdevice(DevID, stypid, s_devAdr, s_name, s_memo) > 0 Then
						DeviceTree.Nodes.Find(xTXT_TYP, False)(0).Nodes.Add(xTXT_IDX, RTrim(Mid(s_name, 1, 40)), Icon_ID_Value)
					Else
						DeviceTree.Nodes.Find(xTXT_TYP, False)(0).Nodes.Add(xTXT_IDX, typeHex & "." & devNumHex, Icon_ID_Value)
					End If
				Else
					DeviceTree.Nodes.Find(xTXT_TYP, False)(0).Nodes.Add(xTXT_IDX, typeHex & "." & devNumHex, Icon_ID_Value)
				End If
				' The Tag keeps the hex code for the reselection below, whatever text the node
				' shows.
				DeviceTree.Nodes.Item(xTXT_TYP).Nodes(xTXT_IDX).Tag = typeHex & "." & devNumHex
			Next j
		Next i
		' Reselects the device last set as current. Only a single matching type node is searched,
		' and the first child whose Tag matches is selected.
		Dim devtypMatches() As TreeNode
		xTXT_TYP = "TYP_" + hex0(EVT_CURRENT_DEVICE_TYPE, 2)
		devtypMatches = DeviceTree.Nodes.Find(xTXT_TYP, False)
		If devtypMatches.Length = 1 Then
			Dim starthier As String = hex0(EVT_CURRENT_DEVICE_TYPE, 2) & "." & hex0(EVT_CURRENT_DEVICE_NUMBER, 8)
			For j = 0 To devtypMatches(0).Nodes.Count - 1
				DevNumStr = CStr(devtypMatches(0).Nodes(j).Tag)
				If DevNumStr = starthier Then
					devtypMatches(0).Nodes(j).EnsureVisible()
					DeviceTree.SelectedNode = devtypMatches(0).Nodes(j)
					DoEvents()
					Exit For
				End If
			Next
		End If
		MousePointer = mpDefault
		EVT_NeedsUpdate = False
		TAB_busy = False
	End Sub

	''' <summary>
	''' Fills eventStr only for the value 21; any other value leaves the table unchanged.
	''' </summary>
	Private Sub preload_eventStrings(ByVal devType As Integer)
		Dim i As Integer
		Select Case devType
			Case 21
				eventStr(0) = t(215)
				eventStr(1) = t(216)
				eventStr(2) = t(217)
				eventStr(3) = t(218)
				eventStr(4) = t(219)
				eventStr(5) = t(220)
				eventStr(6) = t(221)
				eventStr(7) = t(222)
				eventStr(8) = t(223)
				eventStr(9) = t(224)
				eventStr(10) = t(225)
				eventStr(11) = t(226)
				eventStr(12) = t(227)
				eventStr(13) = t(228)
				eventStr(14) = t(229)
				eventStr(15) = t(230)
				eventStr(16) = t(231)
				eventStr(17) = t(232)
				eventStr(18) = t(233)
				eventStr(19) = t(234)
				eventStr(20) = t(235)
				eventStr(21) = t(236)
				eventStr(22) = t(237)
				eventStr(23) = t(238)
				eventStr(24) = t(239)
				eventStr(25) = t(240)
				eventStr(26) = t(241)
				eventStr(27) = t(242)
				eventStr(28) = t(243)
				eventStr(29) = t(244)
				eventStr(30) = t(245)
				eventStr(31) = t(246)
				eventStr(32) = t(247)
				eventStr(33) = t(248)
				eventStr(34) = t(249)
				eventStr(35) = t(250)
				eventStr(36) = t(251)
				eventStr(37) = t(252)
				eventStr(38) = t(253)
				eventStr(39) = t(254)
				eventStr(40) = t(255)
				eventStr(41) = t(256)
				eventStr(42) = t(257)
				eventStr(43) = t(258)
				eventStr(44) = t(259)
				eventStr(45) = t(260)
				eventStr(46) = t(261)
				eventStr(47) = t(262)
				eventStr(48) = t(263)
				eventStr(49) = t(264)
				eventStr(50) = t(265)
				eventStr(51) = t(266)
				eventStr(52) = t(267)
				eventStr(53) = t(268)
				eventStr(54) = t(269)
				eventStr(55) = t(270)
				eventStr(56) = t(271)
				eventStr(57) = t(272)
				eventStr(58) = t(273)
				eventStr(59) = t(274)
				eventStr(60) = t(275)
				eventStr(61) = t(276)
				eventStr(62) = t(277)
				eventStr(63) = t(278)
				eventStr(64) = t(279)
				eventStr(65) = t(280)
				eventStr(66) = t(281)
				eventStr(67) = t(282)
				eventStr(68) = t(283)
				eventStr(69) = t(284)
				eventStr(70) = t(285)
				eventStr(71) = t(286)
				eventStr(72) = t(287)
				eventStr(73) = t(288)
				eventStr(74) = t(289)
				eventStr(75) = t(290)
				eventStr(76) = t(291)
				eventStr(77) = t(292)
				eventStr(78) = t(293)
				eventStr(79) = t(294)
				eventStr(80) = t(295)
				eventStr(81) = t(296)
				eventStr(82) = t(297)
				eventStr(83) = t(298)
				eventStr(84) = t(299)
				eventStr(85) = t(300)
				eventStr(86) = t(301)
				eventStr(87) = t(302)
				eventStr(88) = t(303)
				eventStr(89) = t(304)
				eventStr(90) = t(305)
				eventStr(91) = t(306)
				eventStr(92) = t(307)
				eventStr(93) = t(308)
				eventStr(94) = t(309)
				eventStr(95) = t(310)
				eventStr(96) = t(311)
				eventStr(97) = t(312)
				eventStr(98) = t(313)
				eventStr(99) = t(314)
				eventStr(100) = t(315)
				eventStr(101) = t(316)
				eventStr(102) = t(317)
				eventStr(103) = t(318)
				eventStr(104) = t(319)
				eventStr(105) = t(320)
				eventStr(106) = t(321)
				eventStr(107) = t(322)
				eventStr(108) = t(323)
				eventStr(109) = t(324)
				eventStr(110) = t(325)
				eventStr(111) = t(326)
				eventStr(112) = t(327)
				eventStr(113) = t(328)
				eventStr(114) = t(329)
				eventStr(115) = t(330)
				eventStr(116) = t(331)
				eventStr(117) = t(332)
				eventStr(118) = t(333)
				eventStr(119) = t(334)
				eventStr(120) = t(335)
				eventStr(121) = t(336)
				eventStr(122) = t(337)
				eventStr(123) = t(338)
				eventStr(124) = t(339)
				eventStr(125) = t(340)
				eventStr(126) = t(341)
				eventStr(127) = t(342)
				eventStr(128) = t(343)
				eventStr(129) = t(344)
				eventStr(130) = t(345)
				eventStr(131) = t(346)
				eventStr(132) = t(347)
				eventStr(133) = t(348)
				eventStr(134) = t(349)
				eventStr(135) = t(350)
				eventStr(136) = t(351)
				eventStr(137) = t(352)
				eventStr(138) = t(353)
				eventStr(139) = t(354)
				eventStr(140) = t(355)
				eventStr(141) = t(356)
				eventStr(142) = t(357)
				eventStr(143) = t(358)
				eventStr(144) = t(359)
				eventStr(145) = t(360)
				eventStr(146) = t(361)
				eventStr(147) = t(362)
				eventStr(148) = t(363)
				eventStr(149) = t(364)
				eventStr(150) = t(365)
				eventStr(151) = t(366)
				eventStr(152) = t(367)
				eventStr(153) = t(368)
				eventStr(154) = t(369)
				eventStr(155) = t(370)
				eventStr(156) = t(371)
				eventStr(157) = t(372)
				eventStr(158) = t(373)
				eventStr(159) = t(374)
				eventStr(160) = t(375)
				eventStr(161) = t(376)
				eventStr(162) = t(377)
				eventStr(163) = t(378)
				eventStr(164) = t(379)
				eventStr(165) = t(380)
				eventStr(166) = t(381)
				eventStr(167) = t(382)
				eventStr(168) = t(383)
				eventStr(169) = t(384)
				eventStr(170) = t(385)
				eventStr(171) = t(386)
				eventStr(172) = t(387)
				eventStr(173) = t(388)
				eventStr(174) = t(389)
				eventStr(175) = t(390)
				eventStr(176) = t(391)
				eventStr(177) = t(392)
				eventStr(178) = t(393)
				eventStr(179) = t(394)
				eventStr(180) = t(395)
				eventStr(181) = t(396)
				eventStr(182) = t(397)
				eventStr(183) = t(398)
				eventStr(184) = t(399)
				eventStr(185) = t(400)
				eventStr(186) = t(401)
				eventStr(187) = t(402)
				eventStr(188) = t(403)
				eventStr(189) = t(404)
				eventStr(190) = t(405)
				eventStr(191) = t(406)
				eventStr(192) = t(407)
				eventStr(193) = t(408)
				eventStr(194) = t(409)
				eventStr(195) = t(410)
				eventStr(196) = t(411)
				eventStr(197) = t(412)
				eventStr(198) = t(413)
				eventStr(199) = t(414)
				eventStr(200) = t(415)
				eventStr(201) = t(416)
				eventStr(202) = t(417)
				eventStr(203) = t(418)
				eventStr(204) = t(419)
				eventStr(205) = t(420)
				eventStr(206) = t(421)
				eventStr(207) = t(422)
				eventStr(208) = t(423)
				eventStr(209) = t(424)
				eventStr(210) = t(425)
				eventStr(211) = t(426)
				eventStr(212) = t(427)
				eventStr(213) = t(428)
				eventStr(214) = t(429)
				eventStr(215) = t(430)
				eventStr(216) = t(431)
				eventStr(217) = t(432)
				eventStr(218) = t(433)
				eventStr(219) = t(434)
				eventStr(220) = t(435)
				eventStr(221) = t(436)
				eventStr(222) = t(437)
				eventStr(223) = t(438)
				eventStr(224) = t(439)
				eventStr(225) = t(440)
				eventStr(226) = t(441)
				eventStr(227) = t(442)
				eventStr(228) = t(443)
				eventStr(229) = t(444)
				eventStr(230) = t(445)
				eventStr(231) = t(446)
				eventStr(232) = t(447)
				eventStr(233) = t(448)
				eventStr(234) = t(449)
				eventStr(235) = t(450)
				eventStr(236) = t(451)
				eventStr(237) = t(452)
				eventStr(238) = t(453)
				eventStr(239) = t(454)
				eventStr(240) = t(455)
				eventStr(241) = t(456)
				eventStr(242) = t(457)
				eventStr(243) = t(458)
				eventStr(244) = t(459)
				eventStr(245) = t(460)
				eventStr(246) = t(461)
				eventStr(247) = t(462)
				eventStr(248) = t(463)
				eventStr(249) = t(464)
				eventStr(250) = t(465)
				eventStr(251) = t(466)
				eventStr(252) = t(467)
				eventStr(253) = t(468)
				eventStr(254) = t(469)
				eventStr(255) = t(470)

				' Any blank entry raises run-time error 5, so decoding never runs with an empty
				' event text.
				For i = 0 To 255
					If Trim(eventStr(i)) = "" Then Err.Raise(5)
				Next i
		End Select

	End Sub

	''' <summary>
	''' Returns the chosen path, or "" when the dialog is cancelled, because FileName is cleared
	''' before the dialog opens. The user is asked before an existing file is replaced.
	''' </summary>
	Private Function GetFileToSave() As String
		' Opens a ShowSave Dialog-Box and returns the user selection
		DIA_ExportSave.Title = "Save As"
		DIA_ExportSave.DefaultExt = "csv"
		DIA_ExportSave.InitialDirectory = ELS_MOBILE.WorkingDir
		DIA_ExportSave.FileName = ""


		If LG_GR Then
			DIA_ExportSave.Filter = "CSV Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*"
		Else
			DIA_ExportSave.Filter = "CSV files (*.csv)|*.csv|All Files (*.*)|*.*"
		End If

		DIA_ExportSave.FilterIndex = 0
		DIA_ExportSave.OverwritePrompt = True

		DIA_ExportSave.ShowDialog()
		GetFileToSave = DIA_ExportSave.FileName
	End Function

	''' <summary>
	''' Writes three header lines (device text, device code, blank), then the column titles, then
	''' one line per list row. Every cell is wrapped in double quotes and cells are separated by
	''' semicolons. Cells of column 3 get a leading apostrophe inside their quotes.
	''' </summary>
	Private Sub Export_Events()
		' Export the event protocol data to a file in CSV format
		Dim listindex As Integer
		Dim columnindex As Integer
		Dim oFileNumber As Integer
		Dim columnnumber As Integer
		Dim linewrite As String

		Dim FileName As String


		FileName = GetFileToSave()

		If FileName = "" Then
			Exit Sub 'cancel button pressed
		End If

		MousePointer = mpHourGlass

		Try
			' FreeFile returns 1 or more, so a nonzero number in the Catch block means a file
			' number was obtained and can be closed.
			oFileNumber = FreeFile()


			FileOpen(oFileNumber, FileName, OpenMode.Output)

			PrintLine(oFileNumber, TXT_DeviceName.Text)
			PrintLine(oFileNumber, t(12) & ": " & lastDeviceName)
			PrintLine(oFileNumber, "")
			columnnumber = EventList.Columns.Count

			' columnindex is still 0 here, so this line quotes the first column title.
			linewrite = """" & Trim(EventList.Columns(columnindex).Text) & """"
			For columnindex = 1 To columnnumber - 1
				linewrite = linewrite & ";""" & Trim(EventList.Columns(columnindex).Text) & """"
			Next columnindex
			PrintLine(oFileNumber, linewrite)

			For listindex = 0 To EventList.Items.Count - 1
				linewrite = """" & Trim(EventList.Items(listindex).Text) & """"
				For columnindex = 1 To columnnumber - 1
					If columnindex <> 3 Then
						linewrite = linewrite & ";""" & Trim(EventList.Items(listindex).SubItems(columnindex).Text) & """"
					Else
						linewrite = linewrite & ";""'" & Trim(EventList.Items(listindex).SubItems(columnindex).Text) & """"
					End If
				Next columnindex
				PrintLine(oFileNumber, linewrite)
			Next listindex

			FileClose(oFileNumber)
		Catch excep As System.Exception
			If oFileNumber <> 0 Then FileClose(oFileNumber)
			MsgBox1(t(487) & vbCrLf & vbCrLf & FileName & vbCrLf & t(587) & ": " & Err.Number & " - " & excep.Message, MsgBoxStyle.Critical)
		End Try

		MousePointer = mpDefault
	End Sub


	''' <summary>
	''' Interval carries the action code. While decoding, the timer stays enabled and the action
	''' runs on a later tick.
	''' </summary>
	Private Sub TimerMenuAction_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMenuAction.Tick
		' we need to wait 300 ms after the last click, otherwise the application hangs.
		' I believe the menus give back the focus to the two views asynchronously, so we
		' have to wait for this. We could also implement this by overriding WndProc....
		' Execute the menu action only, if the user is not busy with decoding the events
		If decodinginprogress Then
			Exit Sub
		Else
			TimerMenuAction.Enabled = False
			DoMenuAction(TimerMenuAction.Interval - 1)
		End If
	End Sub


	''' <summary>
	''' Every node click queues action 1 (show events) with Interval 2. DoMenuAction's parent check
	''' ignores clicks on type nodes.
	''' </summary>
	Private Sub DeviceTree_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles DeviceTree.NodeMouseClick
		TimerMenuAction.Interval = 2
		TimerMenuAction.Enabled = True
	End Sub

	''' <summary>
	''' The Delete key calls DoMenuAction at once, without the timer delay, so it is still limited
	''' to a selected device node.
	''' </summary>
	Private Sub DeviceTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceTree.KeyDown
		If e.KeyCode = Keys.Delete Then
			DoMenuAction(2) ' delete events for selected ELS Device
		End If
	End Sub

	Private Sub DeviceTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles DeviceTree.AfterSelect
	End Sub

End Class
