' A list box that re-raises its events with integer codes: key and mouse handlers pack Shift, Ctrl
' and Alt into a mask of 1, 2 and 4, and selection changes surface as ClickX unless suppressed.
' The background switches between a default color and an edit color as focus comes and goes, and
' mouse movement can pull focus when AutoFocus is on. KeyDown feeds KeyCodeCheck_lst1, where
' Ctrl+A selects every item and Ctrl+Insert or Ctrl+C sends CopyItems the selected text for the
' clipboard. The indexed accessors ignore out-of-range indexes and return a default instead.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices.Marshal
Imports vb = Microsoft.VisualBasic
Imports vbc = Microsoft.VisualBasic.Compatibility.VB6.Support

Public Class ctrl_lst
    Inherits System.Windows.Forms.ListBox
	Public Event ClickX()
	Public Event DblClick()
	Public Event KeyDownX(ByVal KeyCode As Integer, ByVal Shift As Integer)
	Public Event KeyPressX(ByRef KeyAscii As Integer)
	Public Event KeyUpX(ByVal KeyCode As Integer, ByVal Shift As Integer)
	Public Event MouseDownX(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Integer, ByVal Y As Integer)

    Private lstToolTip As String
	Private lst1DefBackColor As System.Drawing.Color
	Private lst1EditBackColor As System.Drawing.Color
	Private lst1HasFocus As Boolean
	Private lst1AutoFocus As Boolean
	Private lst1MultiSelect As Boolean
	''' <summary>
	''' While True, selection changes do not raise ClickX. NoClickOnListIndex sets it, and the
	''' ListIndex and Selected setters clear it only after their own change, so that change stays
	''' silent.
	''' </summary>
	Private NoClickEvent As Boolean
	
	''' <summary>
	''' The static start and duration persist between calls. TIMER_START records them. TIMER_DONE
	''' returns True once the duration has passed or the tick count has gone backward. For example,
	''' started at 1000 with 300, a check at 1250 gives False and one at 1300 gives True. Other
	''' calls return False.
	''' </summary>
	Private Function xTimer_Pause(ByVal msec As Integer, ByVal mode As Integer) As Boolean
		Static xTimer_Start As Integer
		Static xTimer_Elapse As Integer
		Dim xT1 As Integer
		Select Case mode
			Case TIMER_START
				xTimer_Start = GetTickCount()
				xTimer_Elapse = msec
			Case TIMER_DONE
				xT1 = GetTickCount()
				If xTimer_Start > xT1 Or (xT1 - xTimer_Start) >= xTimer_Elapse Then
					xTimer_Elapse = 0
					xTimer_Pause = True
				End If
			Case Else
		End Select
	End Function
	
	''' <summary>
	''' Joins the selected items' text with newlines and adds a final newline. For example, items a,
	''' b, c with a and c selected give a, newline, c, newline. If nothing is selected the clipboard
	''' is cleared. An empty list leaves the clipboard alone.
	''' </summary>
	Private Sub CopyItems()
		Dim xItem As String
		Dim xCursor As System.Windows.Forms.Cursor
		Dim xCount As Integer
		Dim I As Integer
		Dim lst1SelCount As Integer
		Dim TextClip As String
		
		xItem = ""
		xCount = Items.Count
		If ListCount = 0 Then Exit Sub
		lst1SelCount = SelectedItems.Count
		If lst1SelCount = 0 Then
			Clipboard.Clear()
			Exit Sub
		End If
		xCursor = System.Windows.Forms.Cursor.Current
		xTimer_Pause(300, TIMER_START)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting
		TextClip = ""
		For I = 0 To xCount - 1
			If GetSelected(I) Then
				xItem = vbc.GetItemString(Me, I)
				If TextClip = "" Then
					TextClip = xItem
				Else
					TextClip = TextClip + vbNewLine + xItem
				End If
			End If
		Next I
		Clipboard.Clear()
		Clipboard.SetText(TextClip & vbNewLine)
		' Pumps messages until 300 ms have passed since the start, so the busy cursor shows for at
		' least that long before the saved cursor returns.
		Do While Not xTimer_Pause(0, TIMER_DONE)
			System.Windows.Forms.Application.DoEvents()
		Loop 
		System.Windows.Forms.Cursor.Current = xCursor
	End Sub
	
	Private Sub KeyCodeCheck_lst1(ByVal KeyCode As Integer, ByVal Shift As Integer)
		' Blocks reentry, because CopyItems calls DoEvents and a key pressed during its wait would
		' otherwise run this again.
		Static Busy As Boolean
		Dim I As Integer
		
		If Busy Then Exit Sub
		Busy = True
		' Only the Ctrl bit is tested, so Ctrl+Shift combinations also match.
		If (Shift And 2) = 2 Then
			If KeyCode = 65 Then
				' Single-selection modes ignore Ctrl+A.
				Select Case SelectionMode
                    Case System.Windows.Forms.SelectionMode.MultiExtended, System.Windows.Forms.SelectionMode.MultiSimple
                        For I = 0 To Items.Count - 1
							If GetSelected(I) = False Then SetSelected(I, True)
						Next I
					Case Else
				End Select
			ElseIf KeyCode = 45 Or KeyCode = 67 Then
				CopyItems()
			End If
		End If
		Busy = False
		
	End Sub
	
	' ** ctrl_lst  **  source
	Private Sub lst_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.SelectedIndexChanged
		If Not NoClickEvent Then
			RaiseEvent ClickX()
		End If
	End Sub
	
	Private Sub lst_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.DoubleClick
		RaiseEvent DblClick()
	End Sub
	
	Private Sub lst_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus
		'** set focus highlight
		If System.Drawing.ColorTranslator.ToOle(BackColor) <> System.Drawing.ColorTranslator.ToOle(lst1EditBackColor) Then BackColor = lst1EditBackColor
		lst1HasFocus = True
	End Sub
	
	Private Sub lst_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim XShift As Integer
		' Builds the modifier mask; Ctrl+Shift, for example, gives 3.
		If eventArgs.Shift Then XShift = 1
		If eventArgs.Control Then XShift = XShift Or 2
		If eventArgs.Alt Then XShift = XShift Or 4
		' Listeners hear KeyDownX before the built-in Ctrl handling runs, but the arguments are
		' ByVal, so they cannot cancel it.
		RaiseEvent KeyDownX(eventArgs.KeyCode, XShift)
		KeyCodeCheck_lst1(eventArgs.KeyCode, XShift)
	End Sub
	
	Private Sub lst_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
		' A handler may set KeyAscii to 0 to swallow the key; any other change is not written back
		' to KeyChar.
		RaiseEvent KeyPressX(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub lst_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim XShift As Integer
		If eventArgs.Shift Then XShift = 1
		If eventArgs.Control Then XShift = XShift Or 2
		If eventArgs.Alt Then XShift = XShift Or 4
		RaiseEvent KeyUpX(eventArgs.KeyCode, XShift)
	End Sub
	
	Private Sub lst_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
		' The default color is reapplied when focus leaves, so a new BackColorDefault value
		' appears only on the next LostFocus.
		If System.Drawing.ColorTranslator.ToOle(BackColor) <> System.Drawing.ColorTranslator.ToOle(lst1DefBackColor) Then BackColor = lst1DefBackColor
		lst1HasFocus = False
	End Sub
	
    Private Sub lst_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim lbtn As Integer
        ' Each button test checks equality, so a button value that combines several buttons leaves
        ' the mask at 0.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then lbtn = 1
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then lbtn = lbtn Or 2
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Middle Then lbtn = lbtn Or 4
        Dim lShift As Integer
        ' Modifiers are read from the live keyboard state when the event arrives.
        If My.Computer.Keyboard.ShiftKeyDown Then lShift = 1
        If My.Computer.Keyboard.CtrlKeyDown Then lShift = lShift Or 2
        If My.Computer.Keyboard.AltKeyDown Then lShift = lShift Or 4
        RaiseEvent MouseDownX(lbtn, lShift, eventArgs.X, eventArgs.Y)
    End Sub
	
	Private Sub lst_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		Dim Button As Integer = eventArgs.Button \ &H100000
		Dim Shift As Integer = Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		
		'** set focus highlight PUT IT IN MOVE
		If System.Drawing.ColorTranslator.ToOle(MyBase.BackColor) <> System.Drawing.ColorTranslator.ToOle(lst1EditBackColor) Then
			If lst1HasFocus Then
				MyBase.BackColor = lst1EditBackColor
			Else
				If lst1AutoFocus Then
					On Error Resume Next
					Focus()
					On Error GoTo 0
				End If
			End If
		End If
	End Sub
	
	Public Property ToolTipText() As String
		Get
			ToolTipText = lstToolTip
		End Get
        Set(ByVal Value As String)
            lstToolTip = Value
        End Set
    End Property
	Public Property BackColorDefault() As System.Drawing.Color
		Get
			BackColorDefault = lst1DefBackColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
			lst1DefBackColor = Value
		End Set
	End Property
	
	''' <summary>
	''' A new value shows only on the next GotFocus or mouse move.
	''' </summary>
	Public Property EditBackColor() As System.Drawing.Color
		Get
			EditBackColor = lst1EditBackColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
			lst1EditBackColor = Value
		End Set
	End Property
	
	Public Property AutoFocus() As Boolean
		Get
			AutoFocus = lst1AutoFocus
		End Get
		Set(ByVal Value As Boolean)
			lst1AutoFocus = Value
		End Set
	End Property
	
    Public Function AddItem(ByVal xItem As String) As Integer
        Return Items.Add(xItem)
    End Function
    ''' <summary>
    ''' Returns an empty string for an index outside the list.
    ''' </summary>
    Default Public ReadOnly Property List(ByVal xIndex As Integer) As String
        Get
            If xIndex < 0 Or xIndex >= Items.Count Then Return ""
            Return vbc.GetItemString(Me, xIndex)
        End Get
    End Property
	
	Public Property ListIndex() As Integer
		Get
			ListIndex = SelectedIndex
		End Get
		Set(ByVal Value As Integer)
			' -1 is accepted to clear the selection. Any other out-of-range value is ignored and
			' leaves NoClickEvent unchanged.
			If Value < -1 Or Value >= Items.Count Then Exit Property
			SelectedIndex = Value
			NoClickEvent = False
		End Set
	End Property
	
	Public Property ItemData(ByVal xIndex As Integer) As Integer
		Get
			' Out of range, the getter returns 0 and the setter does nothing.
			If xIndex < 0 Or xIndex >= Items.Count Then Exit Property
            Return vbc.GetItemData(Me, xIndex)
		End Get
		Set(ByVal Value As Integer)
			If xIndex < 0 Or xIndex >= Items.Count Then Exit Property
            vbc.SetItemData(Me, xIndex, Value)
		End Set
	End Property
	
	Public ReadOnly Property ListCount() As Integer
		Get
			'** report the number of items in the listbox
			ListCount = Items.Count
		End Get
    End Property
    Public ReadOnly Property SelCount() As Integer
        Get
            Return SelectedItems.Count
        End Get
    End Property
	Public Property Selected(ByVal xIndex As Integer) As Boolean
		Get
			'** report if an item is selected
			If xIndex < 0 Or xIndex >= Items.Count Then Exit Property
			Selected = GetSelected(xIndex)
		End Get
		Set(ByVal Value As Boolean)
			'** set the selection state of an item
			If xIndex < 0 Or xIndex >= Items.Count Then Exit Property
			SetSelected(xIndex, Value)
			NoClickEvent = False
		End Set
	End Property
	
	''' <summary>
	''' Start with xIndex at -1 to scan from the first item. With items 1 and 3 selected, calls
	''' return item 1, then item 3, then an empty string with xIndex reset to -1. A selected item
	''' with empty text returns the same empty string, so test xIndex for -1 to detect the end.
	''' </summary>
	Public Function NextSelected(ByRef xIndex As Integer) As String
		'** return the text of the next selected item
		'** set xindex before calling to start searching
		'** at xIndex+1 automatically.
		Dim cItems As Integer
		
		cItems = Items.Count
		Do 
			xIndex = xIndex + 1
			If xIndex >= cItems Then
				xIndex = -1
				Return ""
			ElseIf GetSelected(xIndex) Then 
                Return vbc.GetItemString(Me, xIndex)
			End If
		Loop 
	End Function
	
	Public Sub Clear()
		'** remove all the items for the listbox
		Items.Clear()
	End Sub
	
	Public Sub NoClickOnListIndex()
		NoClickEvent = True
	End Sub
	
	''' <summary>
	''' The box starts showing the default color and the system window color is kept for editing, so
	''' the edit color appears only once focus arrives.
	''' </summary>
	Public Sub New()
		MyBase.New()
		lstToolTip = ""
		lst1DefBackColor = System.Drawing.ColorTranslator.FromOle(vbWhiteYellow)
		lst1EditBackColor = System.Drawing.SystemColors.Window
		EditBackColor = lst1EditBackColor
		BackColor = lst1DefBackColor
	End Sub
End Class
