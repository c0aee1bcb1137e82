' Shows timezones 1 to 31 in a tree, each with a child line per weekday listing three time ranges
' read through ELS_DBreadTim, plus a fixed timezone 32 entry. Double-clicking the tree or pressing
' the edit button opens editTimezonesF on the selected timezone, and the tree is rebuilt only when
' that dialog returns OK. FormLoaded makes Loadform run once per instance until disposal.
' FormShown stops repeated Shown events from rebuilding the list, and it is cleared by the Back
' handler, which closing also goes through.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class timezonesF
	Inherits System.Windows.Forms.Form
	
	Dim FormShown As Boolean
	Dim FormLoaded As Boolean
	
	Dim FrmMousePtr As Integer
	
	''' <summary>
	''' Applies the chosen cursor to the form and its direct child controls; any value other than
	''' the three known constants raises error 5.
	''' </summary>
	Private Property MousePointer() As Integer
		Get
			MousePointer = FrmMousePtr
		End Get
		Set(ByVal value As Integer)
			FrmMousePtr = value
			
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
			
			' Failures while setting child cursors are ignored so the form cursor still takes
			' effect.
			Try
				Dim obj As System.Windows.Forms.Control
				For Each obj In Me.Controls
					obj.Cursor = Me.Cursor
				Next obj
			Catch ex As Exception
			End Try
			
			Pause(20)
		End Set
	End Property
	
	Private Sub BUT_Back_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_Back.Click
		
		FormShown = False
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub
	
	Private Sub BUT_EditTimezones_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TRE_Timezones.DoubleClick, BUT_EditTimezones.Click
		Dim LV As Byte
		Dim tmp As String
		
		' The first four characters give the timezone whether a timezone node or one of its day
		' nodes is selected: "TZ07-3" gives "TZ07", so the result is 7. The "T32" nodes and any
		' other name fall to Case Else and open timezone 1.
		tmp = Mid(TRE_Timezones.SelectedNode.Name, 1, 4)
		Select Case tmp
			Case "TZ01"
				LV = 1
			Case "TZ02"
				LV = 2
			Case "TZ03"
				LV = 3
			Case "TZ04"
				LV = 4
			Case "TZ05"
				LV = 5
			Case "TZ06"
				LV = 6
			Case "TZ07"
				LV = 7
			Case "TZ08"
				LV = 8
			Case "TZ09"
				LV = 9
			Case "TZ10"
				LV = 10
			Case "TZ11"
				LV = 11
			Case "TZ12"
				LV = 12
			Case "TZ13"
				LV = 13
			Case "TZ14"
				LV = 14
			Case "TZ15"
				LV = 15
			Case "TZ16"
				LV = 16
			Case "TZ17"
				LV = 17
			Case "TZ18"
				LV = 18
			Case "TZ19"
				LV = 19
			Case "TZ20"
				LV = 20
			Case "TZ21"
				LV = 21
			Case "TZ22"
				LV = 22
			Case "TZ23"
				LV = 23
			Case "TZ24"
				LV = 24
			Case "TZ25"
				LV = 25
			Case "TZ26"
				LV = 26
			Case "TZ27"
				LV = 27
			Case "TZ28"
				LV = 28
			Case "TZ29"
				LV = 29
			Case "TZ30"
				LV = 30
			Case "TZ31"
				LV = 31
			Case Else
				LV = 1
		End Select
		editTimezonesF.LoadForm()
		MousePointer = mpDefault
		editTimezonesF.selectTZ(LV)
		If editTimezonesF.ShowDialog() = Windows.Forms.DialogResult.OK Then
			show_timezones()
		End If
		editTimezonesF.Dispose()
		
		' Setting TopMost on and then off again brings this form back to the front after the
		' dialog closes.
		Pause(50)
		Me.TopMost = True
		Pause(50)
		Me.TopMost = False
	End Sub
	
	Private Sub timezonesFM_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		
		If FormShown Then
			Exit Sub
		End If
		FormShown = True
		Call show_timezones()
	End Sub
	
	Sub Loadform()
		If FormLoaded Then
			Exit Sub
		End If
		FormLoaded = True
		
		Me.Text = Format2(AppTitle, t(6))
		BUT_Back.Text = t(18)
		LAB_Title.Text = t(6)
		BUT_EditTimezones.Text = t(191) '"Edit timezones"
	End Sub
	
	Private Sub timezonesFM_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call Loadform()
	End Sub
	
	Private Sub timezonesF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Closing while shown runs the Back handler, so the result is Cancel and FormShown is
		' cleared.
		If FormShown Then
			Call BUT_Back_Click(BUT_Back, New EventArgs())
		End If
	End Sub
	
	Private Sub timezonesF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Clearing the flag lets Loadform set the texts again if the form is loaded after
		' disposal.
		FormLoaded = False
	End Sub
	
	Sub show_timezones()
		Dim text As String
		Dim TZnr, LV As Byte
		Dim TZindex As String
		Dim DByte As Byte
		Dim DayNr As Byte
		Dim t_str1 As Byte
		Dim TZdays(0 To 6) As String
		Dim m As String
		
		' The 84-character buffer holds 7 days × 3 ranges × 4 bytes.
		m = Space(84)
		TZdays(0) = t(121) & ": " '"Monday"
		TZdays(1) = t(122) & ": " '"Tuesday"
		TZdays(2) = t(123) & ": " '"Wednesday"
		TZdays(3) = t(124) & ": " '"Thursday"
		TZdays(4) = t(125) & ": " '"Friday"
		TZdays(5) = t(126) & ": " '"Saturday"
		TZdays(6) = t(127) & ": " '"Sunday"
		
		' The tree is hidden while its nodes are cleared and rebuilt.
		MousePointer = mpHourGlass
		TRE_Timezones.Visible = False
		TRE_Timezones.Nodes.Clear()
		
		For TZnr = 1 To 31 'all timezones
			' Keys are zero-padded to two digits, so 7 becomes "TZ07".
			TZindex = "TZ" & VB.Right("00" & CStr(TZnr), 2)
			TRE_Timezones.Nodes.Add(TZindex, t(7) & " " & CStr(TZnr), 0)
			
			' Day lines are added only when the read returns a positive value; otherwise the
			' timezone node has no children.
			If ELS_DBreadTim(TZnr, m) > 0 Then
				' LV is a 1-based byte offset into m that advances by 4 per range and by 12 per
				' day.
				LV = 1
				
				For DayNr = 0 To 6 'all days of a week
					
					text = ""
					For t_str1 = 1 To 3
						' The four bytes are start hour, start minute, end hour and end minute,
						' and 255 prints as "--". For example, bytes 8, 0, 17, 30 give
						' "08:00-17:30".
						DByte = dllMID(m, LV)
						LV = LV + 1
						If DByte <> 255 Then
							text = text & VB.Right("00" & CStr(DByte), 2) & ":"
						Else
							text = text & "--" & ":"
						End If
						DByte = dllMID(m, LV)
						LV = LV + 1
						If DByte <> 255 Then
							text = text & VB.Right("00" & CStr(DByte), 2)
						Else
							text = text & "--"
						End If
						text = text & "-"
						DByte = dllMID(m, LV)
						LV = LV + 1
						If DByte <> 255 Then
							text = text & VB.Right("00" & CStr(DByte), 2) & ":"
						Else
							text = text & "--" & ":"
						End If
						DByte = dllMID(m, LV)
						LV = LV + 1
						If DByte <> 255 Then
							text = text & VB.Right("00" & CStr(DByte), 2)
						Else
							text = text & "--"
						End If
						If t_str1 < 3 Then text = text & "  "
					Next t_str1
					TRE_Timezones.Nodes.Find(TZindex, True)(0).Nodes.Add(TZindex & "-" & CStr(DayNr), TZdays(DayNr) & text, 2)
				Next
			End If
		Next
		
		' Timezone 32 is built from fixed texts instead of stored data and uses image 1.
		TRE_Timezones.Nodes.Add("T32", t(7) & " 32", 1)
		TRE_Timezones.Nodes.Find("T32", True)(0).Nodes.Add("T32", t(129), 2)
		TRE_Timezones.Nodes.Find("T32", True)(0).Nodes.Add("T32", t(128), 2)
		
		TRE_Timezones.Visible = True
		TRE_Timezones.Focus()
		MousePointer = mpDefault
	End Sub

	Private Sub TRE_Timezones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TRE_Timezones.KeyDown
		If e.KeyCode = Keys.Delete Then
		End If
	End Sub
End Class
