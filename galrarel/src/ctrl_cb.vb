' A ComboBox subclass with VB6-style members (AddItem, List, ListIndex, ItemData, ListCount,
' Clear) and VB6-style events (ClickX and the key events). The back colour is EditBackColor while
' the box has focus and BackColorDefault otherwise; GotFocus, LostFocus and MouseMove keep it that
' way through the cb1HasFocus flag. NoClickOnListIndex arms a flag that suppresses ClickX for the
' next ListIndex assignment.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class ctrl_cb
  Inherits System.Windows.Forms.ComboBox

    Private cbToolTip As String

    Private cb1DefBackColor As System.Drawing.Color
    Private cb1EditBackColor As System.Drawing.Color
    ''' <summary>
    ''' Set by GotFocus and cleared by LostFocus. MouseMove reads it to choose between restoring the
    ''' edit colour and taking focus.
    ''' </summary>
    Private cb1HasFocus As Boolean
	Private cb1AutoFocus As Boolean
	
	
Public Event ClickX()
Public Event KeyDownX(ByVal KeyCode As Integer, ByVal Shift As Integer)
Public Event KeyPressX(ByRef KeyAscii As Integer)
Public Event KeyUpX(ByVal KeyCode As Integer, ByVal Shift As Integer)
	
	Private Sub cb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.SelectedIndexChanged
		' SelectedIndexChanged fires synchronously inside the ListIndex setter, so a flag set by
		' NoClickOnListIndex is still set here and suppresses ClickX. The setter clears it
		' afterwards.
		If NoClickEvent Then Exit Sub
		RaiseEvent ClickX()
	End Sub
	
	Private Sub cb_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
		' Colours are compared by their OLE values rather than as Color structures, so a named
		' colour and an ARGB colour of the same shade count as equal and BackColor is not
		' reassigned.
		If System.Drawing.ColorTranslator.ToOle(Me.BackColor) <> System.Drawing.ColorTranslator.ToOle(cb1EditBackColor) Then Me.BackColor = cb1EditBackColor
		cb1HasFocus = True
	End Sub
	
	Private Sub cb_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Builds a VB6-style shift mask with 1 for Shift, 2 for Ctrl and 4 for Alt, so Ctrl+Alt
		' gives 6.
		Dim Shift As Integer
		If e.Shift Then Shift = 1
		If e.Control Then Shift = Shift Or 2
		If e.Alt Then Shift = Shift Or 4
		RaiseEvent KeyDownX(e.KeyCode, Shift)
	End Sub
	
	Private Sub cb_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		RaiseEvent KeyPressX(KeyAscii)
		' Handlers may change KeyAscii ByRef, but only 0 has an effect here: it marks the key as
		' handled, so the character is swallowed. Other values are not written back to e.KeyChar.
		If KeyAscii = 0 Then e.Handled = True
	End Sub
	
	Private Sub cb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim Shift As Integer
		If e.Shift Then Shift = 1
		If e.Control Then Shift = Shift Or 2
		If e.Alt Then Shift = Shift Or 4
		RaiseEvent KeyUpX(e.KeyCode, Shift)
	End Sub
	
	Private Sub cb_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
		If System.Drawing.ColorTranslator.ToOle(Me.BackColor) <> System.Drawing.ColorTranslator.ToOle(cb1DefBackColor) Then Me.BackColor = cb1DefBackColor
		cb1HasFocus = False
	End Sub

	Private Sub cb_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		' While focused, mouse movement restores the edit colour. When not focused and AutoFocus
		' is on, hovering takes focus, and any error from Focus is ignored.
		If cb1HasFocus Then
			With Me
				If System.Drawing.ColorTranslator.ToOle(.BackColor) <> System.Drawing.ColorTranslator.ToOle(cb1EditBackColor) Then
					.BackColor = cb1EditBackColor
				End If
			End With
		ElseIf cb1AutoFocus Then 
			' eine list bei doppel-Clock rutscht unter mauz durch? Doch kein Focus
			On Error Resume Next
			Me.Focus()
			On Error GoTo 0
		End If
	End Sub
	
    Public Property ToolTipText() As String
        Get
            ToolTipText = cbToolTip
        End Get
        Set(ByVal Value As String)
            cbToolTip = Value
        End Set
    End Property
    Public Property BackColorDefault() As System.Drawing.Color
        Get
            BackColorDefault = cb1DefBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            cb1DefBackColor = Value
        End Set
	End Property
	
    Public Property EditBackColor() As System.Drawing.Color
        Get
            EditBackColor = cb1EditBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            cb1EditBackColor = Value
        End Set
	End Property
	
    Public Property AutoFocus() As Boolean
        Get
            AutoFocus = cb1AutoFocus
        End Get
        Set(ByVal Value As Boolean)
            cb1AutoFocus = Value
        End Set
	End Property
	
	
	' '' NEUE MEM-FUNKTIONEN
	
	
    Public Function AddItem(ByVal xItem As String, Optional ByVal Index As Integer = -1) As Integer
        ' An Index of -1 appends and returns the position reported by Items.Add, which in a sorted
        ' list is the sorted position. Any other Index is passed to Items.Insert and returned
        ' unchanged, and Items.Insert throws if Index is out of range.
        If Index = -1 Then
            AddItem = Items.Add(xItem)
        Else
            Items.Insert(Index, xItem)
			
            AddItem = Index
        End If
    End Function
	
    Default Public ReadOnly Property List(ByVal xIndex As Integer) As String
        Get
            ' An out-of-range index yields "" instead of an exception. GetItemString comes from
            ' the VB6 compatibility library.
            If xIndex < 0 Or xIndex >= Items.Count Then
                List = ""
            Else
                List = GetItemString(Me, xIndex)
            End If
        End Get
    End Property


    Private NoClickEvent As Boolean
    Public Property ListIndex() As Integer
        Get
            ListIndex = SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            ' -1 is accepted and clears the selection. Other out-of-range values are ignored
            ' without resetting NoClickEvent, so an armed suppression flag stays set until a later
            ' assignment succeeds.
            If Value < -1 Or Value >= Items.Count Then Exit Property
            SelectedIndex = Value
            NoClickEvent = False
        End Set
    End Property
    Public Property ItemData(ByVal xIndex As Integer) As Integer
        Get
            ' Out-of-range reads return 0 and out-of-range writes are ignored. The values are
            ' stored through the VB6 compatibility GetItemData and SetItemData helpers.
            If xIndex < 0 Or xIndex >= Items.Count Then
                ItemData = 0
            Else
                ItemData = GetItemData(Me, xIndex)
            End If
        End Get
        Set(ByVal Value As Integer)
            If xIndex < 0 Or xIndex >= Items.Count Then Exit Property
            SetItemData(Me, xIndex, Value)
        End Set
    End Property
    Public ReadOnly Property ListCount() As Integer
        Get
            ListCount = Items.Count
        End Get
    End Property
    Public Sub Clear()
        Items.Clear()
    End Sub

    Public Sub NoClickOnListIndex()
        NoClickEvent = True
    End Sub


    Public Sub New()
        MyBase.New()

        cbToolTip = ""


        ' The default colour comes from the vbWhiteYellow OLE value and the edit colour from the
        ' system Window colour. The control starts in the unfocused colour.
        cb1DefBackColor = System.Drawing.ColorTranslator.FromOle(vbWhiteYellow)

        cb1EditBackColor = System.Drawing.SystemColors.Window
		EditBackColor = cb1EditBackColor
		BackColor = cb1DefBackColor
	End Sub

End Class
