' Extends the TreeView with one delayed click notification, background colors that follow focus,
' drag-and-drop highlighting with auto-scroll, keyboard shortcuts for find and copy, and per-node
' sorting. Mouse clicks, plain right clicks, Enter on a leaf and keyboard-driven selection changes
' all funnel into tv_ClickX, which raises ClickX and can show the popup menu. Three WinForms
' timers poll every 10 ms, and the tick-count helpers xTimer1 to xTimer3 decide when a pending
' click or scroll fires. Shared flags (tvMouseClicked, tvDisableNextSelectClick, tvClickDone,
' tvMouseDown, tvHasFocus) tell AfterSelect where a selection came from. During a drag the node
' under the pointer is selected, and the selection saved at DragEnter is restored when the drag
' leaves or drops.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing

Public Class ctrl_tv
    Inherits TreeView


    ''' <summary>
    ''' Milliseconds AfterSelect waits, through Timer2, before a keyboard-driven selection is
    ''' reported as a click; filled by Get_KeybTimes in New.
    ''' </summary>
    Private KeybWaitValue As Integer
    Private KeyBRepeatValue As Integer
    ''' <summary>
    ''' Last value written through ScreenMousePointer; 0 makes the getter read the current cursor
    ''' instead.
    ''' </summary>
    Private ScrMousePtr As Integer


    ''' <summary>
    ''' Raised by tv_ClickX and DoClick; this is the control's single click notification.
    ''' </summary>
    Public Event ClickX()
    Public Event DblClick()
    ''' <summary>
    ''' The handler reports through findlvF_loaded whether a search is set up; Find_tv keeps that in
    ''' FindNextIsOk for the next F3.
    ''' </summary>
    Public Event xStartFind(ByVal FindNext As Boolean, ByRef findlvF_loaded As Boolean)
    ''' <summary>
    ''' A handler may change Effect and may set DoHighLight to False to refuse the node under the
    ''' pointer, which restores the pre-drag selection.
    ''' </summary>
    Public Event xDragOver(ByVal xNode As TreeNode, ByVal xData As DataObject, ByRef Effect As DragDropEffects, ByRef DoHighLight As Boolean)
    Public Event xDragDrop(ByVal xNode As TreeNode, ByVal xData As DataObject, ByRef Effect As DragDropEffects)

    ''' <summary>
    ''' All three timers tick every 10 ms; the real delays are kept by xTimer1, xTimer2 and xTimer3,
    ''' so each tick only checks whether its wait is over.
    ''' </summary>
    Private WithEvents Timer1 As New System.Windows.Forms.Timer     '   Mouse Click
    Private WithEvents Timer2 As New System.Windows.Forms.Timer     '   select
    Private WithEvents Timer3 As New System.Windows.Forms.Timer     '   drag and drop

    Private tvToolTip As String = ""
    Private tvNodeSorter As TreeViewNodeComparer

    ''' <summary>
    ''' Background while unfocused; applied in New and LostFocus.
    ''' </summary>
    Private tvDefBackColor As Color = System.Drawing.ColorTranslator.FromOle(vbWhiteYellow)
    ''' <summary>
    ''' Background while focused; applied in GotFocus and MouseMove.
    ''' </summary>
    Private tvEditBackColor As Color = System.Drawing.SystemColors.Window

    Private tvMouseX As Integer
    Private tvMouseY As Integer

    Private tvMouseClicked As Boolean               ' mousedown = mousedown and mouseup from the same mouse
    ''' <summary>
    ''' Node under the pointer at mouse down; tv_Click only acts when the pointer is still over a
    ''' node with the same Name.
    ''' </summary>
    Private tvClickedNode As System.Windows.Forms.TreeNode
    Private tvDisableNextSelectClick As Boolean     ' True only if Click-Mode and when an Item has been selected programmatically.
    '-------------------------------------
    Private tvHighLightNode As TreeNode
    ''' <summary>
    ''' Neighbour of the highlighted node that Timer3 scrolls into view; while set, no new scroll is
    ''' scheduled.
    ''' </summary>
    Private tvMakeVisibleNode As TreeNode
    ''' <summary>
    ''' Selection saved at DragEnter and restored by tv_DragLeave; tv_ClickX clears it.
    ''' </summary>
    Private tvSelectedDragNode As TreeNode
    ''' <summary>
    ''' When True, GotFocus and LostFocus leave BackColor alone.
    ''' </summary>
    Private BackColorDisabled As Boolean
    Private tvPopupMenu As ContextMenuStrip
    Private tvSelectedTextX As String
    ''' <summary>
    ''' Re-entry guard for tv_DragOver; tv_DragLeave also clears it.
    ''' </summary>
    Private tvDragOverInUse As Boolean
    '-------------------------------------
    Private tvHasFocus As Boolean
    ''' <summary>
    ''' When True, moving the mouse over the unfocused control takes focus.
    ''' </summary>
    Private tvAutoFocus As Boolean
    Private tvRightButton As Boolean
    ''' <summary>
    ''' Set by tv_ClickX and cleared when a keyboard selection starts Timer2; a pending keyboard
    ''' click fires only while it is False.
    ''' </summary>
    Private tvClickDone As Boolean
    ''' <summary>
    ''' True between MouseDown and MouseUp; a pending keyboard click is held back while it is set.
    ''' </summary>
    Private tvMouseDown As Boolean
    Private tvMouseMoved As Boolean
    Private tvCollapsing As Boolean
    Private tvExpanding As Boolean
    '-------------------------------------
    Public Sub ClearExpand()
        tvExpanding = False
    End Sub

    ''' <summary>
    ''' The expand and collapse flags bracket each expansion so a click arriving in between is not
    ''' reported.
    ''' </summary>
    Private Sub tv_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Me.BeforeExpand
        tvExpanding = True
    End Sub

    Private Sub tv_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterExpand
        tvExpanding = False
    End Sub

    Private Sub tv_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Me.BeforeCollapse
        tvCollapsing = True
    End Sub

    Private Sub tv_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCollapse
        tvCollapsing = False
    End Sub

    Private Sub tv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub

    Private Sub tv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Control characters 0 to 31 are all marked handled, so the base control does no default
        ' processing for them; only Enter (13) does something here.
        Select Case Asc(e.KeyChar)
            Case 0 To 12
                e.Handled = True    ' disable as listview

            Case Keys.Enter
                ' Errors are ignored, for example when no node is selected.
                On Error Resume Next
                If SelectedNode.IsExpanded Then
                    ' Passing True collapses only this node and leaves its children's expansion
                    ' state as it is.
                    SelectedNode.Collapse(True)
                ElseIf SelectedNode.Nodes.Count > 0 Then
                    SelectedNode.Expand()
                Else
                    ' A leaf, or a collapsed node without children, is reported as a click
                    ' followed by a double click.
                    tv_ClickX()
                    RaiseEvent DblClick()
                End If
                On Error GoTo 0
                e.Handled = True

            Case 14 To 31   ' Up Down Right Left etc., until Enter (#13)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Resetting both flags here lets a later keyboard selection fire its delayed click.
    ''' </summary>
    Private Sub tv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        tvMouseDown = False
        tvMouseMoved = False
    End Sub

    ''' <summary>
    ''' Selects a node from code without reporting a click: tvDisableNextSelectClick makes the next
    ''' AfterSelect return before starting Timer2. The early returns keep the flag from being set
    ''' when no new selection takes place.
    ''' </summary>
    Public Sub NodeSelect(ByVal xNode As TreeNode)
        If xNode Is Nothing Then Exit Sub
        If xNode.IsSelected Then Exit Sub

        tvMouseClicked = False
        tvDisableNextSelectClick = True
        SelectedNode = xNode
    End Sub

    ''' <summary>
    ''' Clears the selection only when the given node is the selected one.
    ''' </summary>
    Public Sub NodeUnSelect(ByVal xNode As TreeNode)
        If xNode Is Nothing Then Exit Sub
        If xNode.IsSelected Then SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Suppresses the click for the next selection made from code; a selection made by a mouse
    ''' click still reports, because AfterSelect checks tvMouseClicked first.
    ''' </summary>
    Public Sub DisableNextSelectClick()
        tvDisableNextSelectClick = True
    End Sub

    ''' <summary>
    ''' Central click handler: drops drag state and marks the click done first, so a pending Timer2
    ''' click is cancelled even when nothing is raised. For a plain right click with a popup menu,
    ''' the menu opens at the screen cursor position; tvRightButton is cleared so each right press
    ''' opens it at most once.
    ''' </summary>
    Private Sub tv_ClickX()
        If Not tvHighLightNode Is Nothing Then tvHighLightNode = Nothing
        If Not tvSelectedDragNode Is Nothing Then tvSelectedDragNode = Nothing

        tvClickDone = True
        If Not tvHasFocus Then Exit Sub
        If tvCollapsing Or tvExpanding Then Exit Sub
        Dim xCurPos As POINTAPI
        RaiseEvent ClickX()
        If tvRightButton AndAlso Not tvPopupMenu Is Nothing Then
            GetCursorPos(xCurPos)
            tvRightButton = False
            tvPopupMenu.Show(xCurPos.X, xCurPos.Y)
        End If
    End Sub

    ''' <summary>
    ''' Starts a 40 ms wait. If the click selects a new node, AfterSelect reports it at once and
    ''' clears tvMouseClicked, so the Timer1 tick does nothing. A click on the already selected node
    ''' raises no AfterSelect, and Timer1 reports it after the wait.
    ''' </summary>
    Private Sub tv_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        tvMouseClicked = True
        xTimer1(40, TIMER_START)
        Timer1.Interval = 10
        Timer1.Enabled = True
    End Sub

    Private Sub tv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Handles only a right button press that is still marked down.
        If Not (tvMouseDown And tvRightButton) Then Exit Sub
        Dim NodeX As TreeNode

        NodeX = GetNodeAt(tvMouseX, tvMouseY)
        If NodeX Is Nothing Then Exit Sub
        If tvClickedNode Is Nothing Then Exit Sub
        If NodeX.Name <> tvClickedNode.Name Then Exit Sub
        If SelectedNode Is Nothing Then Exit Sub

        ' Nodes are compared by Name, so two nodes sharing a Name count as the same. Example: a
        ' right press on B while A is selected selects B, and AfterSelect takes over; a right
        ' press on the selected node reports the click (and popup) at once.
        If NodeX.Name = SelectedNode.Name Then
            tv_ClickX()
        Else
            SelectedNode = NodeX
        End If
    End Sub

    ''' <summary>
    ''' Chooses how a new selection is reported. A mouse click reports immediately. A selection made
    ''' from code is skipped once. Anything else, such as arrow keys, restarts Timer2's wait.
    ''' Example: with KeybWaitValue 500 and Down pressed three times 100 ms apart, each AfterSelect
    ''' restarts the wait, so one ClickX fires 500 ms after the last key.
    ''' </summary>
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterSelect
        ' The mouse-move block clears tvMouseDown during a drag selection, and otherwise takes
        ' focus for a selection made by hovering.
        If tvMouseMoved Then

            tvMouseMoved = False
            If tvMouseDown Then   ' is Down
                tvMouseDown = False
            Else
                If Not tvHasFocus Then
                    On Error Resume Next
                    Focus()
                    On Error GoTo 0
                End If
            End If
        End If

        If tvMouseClicked Then
            tvMouseClicked = False
            tv_ClickX()
            Exit Sub
        End If

        If tvDisableNextSelectClick Then
            tvDisableNextSelectClick = False
            Exit Sub
        End If

        tvClickDone = False
        xTimer2(KeybWaitValue, TIMER_START)
        Timer2.Interval = 10
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Set to True when the owner manages BackColor itself.
    ''' </summary>
    Public Property DisableBackColorAutoSet() As Boolean
        Get
            Return BackColorDisabled
        End Get
        Set(ByVal Value As Boolean)
            BackColorDisabled = Value
        End Set
    End Property

    Private Sub tv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If Not BackColorDisabled Then
            ' Compares the OLE color numbers rather than the Color structures, so BackColor is
            ' written only when the value differs.
            If System.Drawing.ColorTranslator.ToOle(BackColor) <> System.Drawing.ColorTranslator.ToOle(tvEditBackColor) Then BackColor = tvEditBackColor
        End If

        tvMouseDown = False
        tvHasFocus = True
    End Sub

    Private Sub tv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Not BackColorDisabled Then
            If System.Drawing.ColorTranslator.ToOle(BackColor) <> System.Drawing.ColorTranslator.ToOle(tvDefBackColor) Then BackColor = tvDefBackColor
        End If

        ' A keyboard selection still waiting on Timer2 is reported now. This must run before
        ' tvHasFocus is cleared below, or tv_ClickX would return without raising.
        If Timer2.Enabled Then  ' select
            If Not tvClickDone Then
                If Not tvMouseDown Then
                    tv_ClickX()
                End If
            End If
        End If

        tvMouseDown = False
        tvMouseMoved = False
        tvHasFocus = False
    End Sub

    Private Sub tv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' control keys
        Dim Shift As Integer
        ' Modifier mask: Shift 1, Ctrl 2, Alt 4. Example: Ctrl+Shift gives 3, which
        ' KeyCodeCheck_tv treats as a control key because bit 2 is set.
        If e.Shift Then Shift = 1
        If e.Control Then Shift = Shift Or 2
        If e.Alt Then Shift = Shift Or 4
        KeyCodeCheck_tv(e.KeyCode, Shift, True)
    End Sub

    Private Sub tv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Same 1/2/4 layout as the modifier mask: left, right, middle.
        Dim lButton As Integer
        If e.Button = MouseButtons.Left Then
            lButton = 1
        End If

        If e.Button = MouseButtons.Right Then
            lButton = lButton Or 2
        End If

        If e.Button = MouseButtons.Middle Then
            lButton = lButton Or 4
        End If

        Dim Shift As Integer
        If My.Computer.Keyboard.ShiftKeyDown Then Shift = 1
        If My.Computer.Keyboard.CtrlKeyDown Then Shift = Shift Or 2
        If My.Computer.Keyboard.AltKeyDown Then Shift = Shift Or 4

        If Not SelectedNode Is Nothing Then tvSelectedTextX = SelectedNode.Text


        ' A plain right click only: Ctrl plus the right button gives Shift = 2, so no popup is
        ' shown.
        tvRightButton = (lButton = 2 And Shift = 0)

        tvMouseDown = True
        tvMouseMoved = False
        tvMouseX = e.X
        tvMouseY = e.Y

        ' Kept so tv_Click can check that the button is released over the same node.
        tvClickedNode = GetNodeAt(tvMouseX, tvMouseY)
        If tvRightButton Then
            ' Focus is taken so that the tvHasFocus check in tv_ClickX lets the popup open.
            If Not tvHasFocus Then
                On Error Resume Next
                Focus()
                On Error GoTo 0
            End If
        End If
    End Sub

    Private Sub tv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' The position is kept for tv_Click, which looks up the node under the pointer.
        tvMouseX = e.X
        tvMouseY = e.Y

        tvMouseMoved = True

        If System.Drawing.ColorTranslator.ToOle(BackColor) <> System.Drawing.ColorTranslator.ToOle(tvEditBackColor) Then
            If tvHasFocus Then
                BackColor = tvEditBackColor
            ElseIf tvAutoFocus Then
                On Error Resume Next
                Focus()
                On Error GoTo 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Menu opened by tv_ClickX after a plain right click; Nothing turns the popup off.
    ''' </summary>
    Public Property PopupMenu() As ContextMenuStrip
        Get
            Return tvPopupMenu
        End Get
        Set(ByVal Value As ContextMenuStrip)
            tvPopupMenu = Value
        End Set
    End Property

    '-----------------------------------------------------------------------
    '   Timer 
    '-----------------------------------------------------------------------
    'mode = 1 ... set Start Time and the time to wait (msec)
    '       2 ... read Start Time and compare it with the current time
    '           returns True when the time has elapsed
    '           or when the clock has been reset.
    'NOTE: timer can only cover short times below 2,000,000,000 msec;
    '      for normal applications this should be no problem

    Private tvTimerStart1 As Integer
    Private tvTimerMsec1 As Integer

    ''' <summary>
    ''' Start stores the tick count and the wait; Done returns True once the elapsed ticks reach the
    ''' wait, or when the count has dropped below the start. Example: start 1000 with 40 ms gives
    ''' False at 1030 and True at 1040. A True result sets the wait to 0, so later Done calls stay
    ''' True until the next Start.
    ''' </summary>
    Private Function PauseTimer(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        Dim xTime As Integer
        Dim xRet As Boolean
        Select Case mode
            Case TIMER_START
                tvTimerStart1 = GetTickCount()
                tvTimerMsec1 = msec
            Case TIMER_DONE
                xTime = GetTickCount()
                If tvTimerStart1 > xTime Or xTime - tvTimerStart1 >= tvTimerMsec1 Then
                    tvTimerMsec1 = 0
                    xRet = True
                End If
        End Select
        PauseTimer = xRet
    End Function

    Private xTimerStart1 As Integer
    Private xTimerMsec1 As Integer

    ''' <summary>
    ''' Same logic as PauseTimer with its own state, used by Timer1 for mouse clicks; the separate
    ''' fields keep the three waits from disturbing one another.
    ''' </summary>
    Private Function xTimer1(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        Dim xTime As Integer
        Dim xRet As Boolean
        Select Case mode
            Case TIMER_START
                xTimerStart1 = GetTickCount()
                xTimerMsec1 = msec
            Case TIMER_DONE
                xTime = GetTickCount()
                If xTimerStart1 > xTime Or xTime - xTimerStart1 >= xTimerMsec1 Then
                    xTimerMsec1 = 0
                    xRet = True
                End If
        End Select
        xTimer1 = xRet
    End Function

    Private xTimerStart2 As Integer
    Private xTimerMsec2 As Integer

    ''' <summary>
    ''' Same logic, used by Timer2 for keyboard-driven selection.
    ''' </summary>
    Private Function xTimer2(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        Dim xTime As Integer
        Dim xRet As Boolean
        Select Case mode
            Case TIMER_START
                xTimerStart2 = GetTickCount()
                xTimerMsec2 = msec
            Case TIMER_DONE
                xTime = GetTickCount()
                If xTimerStart2 > xTime Or xTime - xTimerStart2 >= xTimerMsec2 Then
                    xTimerMsec2 = 0
                    xRet = True
                End If
        End Select
        xTimer2 = xRet
    End Function

    Private xTimerStart3 As Integer
    Private xTimerMsec3 As Integer

    ''' <summary>
    ''' Same logic, used by Timer3 for scrolling during a drag.
    ''' </summary>
    Private Function xTimer3(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        Dim xTime As Integer
        Dim xRet As Boolean
        Select Case mode
            Case TIMER_START
                xTimerStart3 = GetTickCount()
                xTimerMsec3 = msec
            Case TIMER_DONE
                xTime = GetTickCount()
                If xTimerStart3 > xTime Or xTime - xTimerStart3 >= xTimerMsec3 Then
                    xTimerMsec3 = 0
                    xRet = True
                End If
        End Select
        xTimer3 = xRet
    End Function

    Private Sub tv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        On Error GoTo ErrorHandler
        ' Only a drop on a node accepted during DragOver is passed on; any error ends the handler
        ' quietly.
        If Not tvHighLightNode Is Nothing Then

            Dim xNode As TreeNode = tvHighLightNode
            Dim xData As DataObject = e.Data
            RaiseEvent xDragDrop(xNode, xData, e.Effect)
            xData = Nothing
            xNode = Nothing
            '-------------------------------------
            tvHighLightNode = Nothing
            ' Restores the selection saved at DragEnter and releases the DragOver guard.
            tv_DragLeave(Me, New System.EventArgs)
        End If
L99:
        Exit Sub
ErrorHandler:
        Resume L99
    End Sub

    Private Sub tv_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        On Error Resume Next
        ' Saves the current selection so a drag that only passes over nodes can put it back.
        tvSelectedDragNode = SelectedNode
    End Sub

    Private Sub tv_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave
        On Error Resume Next
        If Not tvSelectedDragNode Is Nothing Then
            ' The restore is flagged so AfterSelect does not report it as a click; errors, such as
            ' no current selection, are ignored.
            If Not SelectedNode.Equals(tvSelectedDragNode) Then
                tvDisableNextSelectClick = True
                SelectedNode = tvSelectedDragNode
            End If
        End If

        tvDragOverInUse = False
    End Sub

    Private Sub tv_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub

    Private Sub tv_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        Dim HighLight As Boolean
        Dim xControl As Control
        Dim xX As Integer
        Dim xY As Integer

        ' DragOver events are ignored while one is still being processed.
        If tvDragOverInUse Then Exit Sub
        tvDragOverInUse = True

        ' Drag coordinates are screen-based, so the control's offset is built up by adding each
        ' parent's Left and Top plus the border sizes of any Form.
        xControl = Parent
        xX = Location.X
        xY = Location.Y
        Do While Not xControl Is Nothing
            xX = xX + xControl.Left
            xY = xY + xControl.Top
            If TypeOf xControl Is Form Then
                ' Only the leading border is added. Example: a form 816 wide with a client width
                ' of 800 adds 8 to X.
                xX = xX + (DirectCast(xControl, Form).Width - DirectCast(xControl, Form).ClientRectangle.Width) \ 2
                ' Adds the title bar and top border. Example: a form 639 high with a client height
                ' of 600 and border widths as above adds 39 - 8 = 31 to Y.
                xY = xY + (DirectCast(xControl, Form).Height - DirectCast(xControl, Form).ClientRectangle.Height) - (DirectCast(xControl, Form).Width - DirectCast(xControl, Form).ClientRectangle.Width) \ 2
            End If
            xControl = xControl.Parent
        Loop

        tvHighLightNode = GetNodeAt(e.X - xX, e.Y - xY)

        If Not tvHighLightNode Is Nothing Then
            ' Moving the selection with the pointer shows the drop target; the flag keeps
            ' AfterSelect from reporting a click.
            If SelectedNode Is Nothing OrElse Not SelectedNode.Equals(tvHighLightNode) Then
                tvDisableNextSelectClick = True
                SelectedNode = tvHighLightNode
            End If
            HighLight = True
            Dim xNode As TreeNode = tvHighLightNode
            Dim xData As DataObject = e.Data
            ' The handler may change Effect and may clear HighLight to refuse the node.
            RaiseEvent xDragOver(xNode, xData, e.Effect, HighLight)
            xData = Nothing
            xNode = Nothing
            If HighLight Then
                ' Only one scroll is pending at a time.
                If tvMakeVisibleNode Is Nothing Then
                    '-------------------------------------
                    '       make the Node visible as soon as the 
                    '       timer is ready
                    tvMakeVisibleNode = GetPreviousNode(tvHighLightNode)
                    ' The row above is preferred only when it is hidden, so hovering at the top
                    ' edge scrolls up; otherwise the row below is used.
                    If Not tvMakeVisibleNode Is Nothing AndAlso tvMakeVisibleNode.IsVisible Then tvMakeVisibleNode = Nothing
                    If tvMakeVisibleNode Is Nothing Then tvMakeVisibleNode = GetNextNode(tvHighLightNode)
                    If Not tvMakeVisibleNode Is Nothing Then
                        ' The neighbour is scrolled into view after 130 ms, so hovering near an
                        ' edge scrolls the tree step by step.
                        xTimer3(130, TIMER_START)
                        Timer3.Interval = 10
                        Timer3.Enabled = True
                    End If
                End If
            Else
                If Not tvHighLightNode Is Nothing Then
                    tv_DragLeave(Me, New System.EventArgs)
                    tvHighLightNode = Nothing
                End If
            End If
        Else
            If Not tvHighLightNode Is Nothing Then
                tv_DragLeave(Me, New System.EventArgs)
                tvHighLightNode = Nothing
            End If
        End If
        tvDragOverInUse = False
    End Sub

    ''' <summary>
    ''' Returns the row shown above the node. With no earlier sibling it is the parent, or Nothing
    ''' for the first root. With an expanded earlier sibling it is that sibling's last child, going
    ''' only one level deep.
    ''' </summary>
    Private Function GetPreviousNode(ByVal xNode As TreeNode) As TreeNode
        If xNode.PrevNode Is Nothing Then
            If xNode.Parent Is Nothing Then Exit Function
            GetPreviousNode = xNode.Parent

        ElseIf Not xNode.PrevNode.IsExpanded Then
            GetPreviousNode = xNode.PrevNode

        ElseIf Not xNode.PrevNode.LastNode Is Nothing Then
            GetPreviousNode = xNode.PrevNode.LastNode

        Else
            GetPreviousNode = xNode.PrevNode

        End If
    End Function

    ''' <summary>
    ''' Returns the row shown below the node: its first child when expanded, else its next sibling,
    ''' else the parent's next sibling (one level up only), else Nothing.
    ''' </summary>
    Private Function GetNextNode(ByVal xNode As TreeNode) As TreeNode
        If xNode.IsExpanded AndAlso Not xNode.FirstNode Is Nothing Then
            GetNextNode = xNode.FirstNode
        ElseIf xNode.NextNode Is Nothing Then
            If xNode.Parent Is Nothing OrElse xNode.Parent.NextNode Is Nothing Then
                Exit Function
            End If
            GetNextNode = xNode.Parent.NextNode
        Else
            GetNextNode = xNode.NextNode
        End If
    End Function

    ''' <summary>
    ''' Another name for the base ImageList property.
    ''' </summary>
    Public Property SmallIcons() As ImageList
        Get
            Return ImageList
        End Get
        Set(ByVal Value As ImageList)
            ImageList = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the text.
    ''' </summary>
    Public Property ToolTipText() As String
        Get
            ToolTipText = tvToolTip
        End Get
        Set(ByVal Value As String)
            tvToolTip = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter only stores the color; it takes effect at the next LostFocus.
    ''' </summary>
    Public Property BackColorDefault() As Color
        Get
            BackColorDefault = tvDefBackColor
        End Get
        Set(ByVal Value As Color)
            tvDefBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the color; it takes effect at the next GotFocus or MouseMove.
    ''' </summary>
    Public Property EditBackColor() As Color
        Get
            Return tvEditBackColor
        End Get
        Set(ByVal Value As Color)
            tvEditBackColor = Value
        End Set
    End Property


    Public Property AutoFocus() As Boolean
        Get
            Return tvAutoFocus
        End Get
        Set(ByVal Value As Boolean)
            tvAutoFocus = Value
        End Set
    End Property
    ''' <summary>
    ''' Number of rows that fit fully in the control.
    ''' </summary>
    Public ReadOnly Property PageCount() As Integer
        Get
            Return VisibleCount
        End Get
    End Property

    ''' <summary>
    ''' Raises ClickX for the current selection without the focus, expand or popup handling of
    ''' tv_ClickX.
    ''' </summary>
    Public Sub DoClick()
        If SelectedNode Is Nothing Then Exit Sub
        RaiseEvent ClickX()
    End Sub



    Public Function NodeExists(ByVal tvlvKey As String) As Boolean
        NodeExists = Not FindNode(tvlvKey) Is Nothing
    End Function

    ''' <summary>
    ''' Searches the whole tree by node Name and returns the first match. With no match, indexing
    ''' the empty array fails, and the handler returns Nothing.
    ''' </summary>
    Public Function FindNode(ByVal tvlvKey As String) As TreeNode
        Dim tvNodeX As TreeNode = Nothing
        On Error GoTo ErrorHandler
        tvNodeX = Nodes.Find(tvlvKey, True)(0)
L99:
        FindNode = tvNodeX
        Exit Function
ErrorHandler:
        Resume L99

    End Function


    ''' <summary>
    ''' Maps cursors to the numbers 0 (default), 11 (wait) and 13 (app starting); any other cursor
    ''' reads as 0 unless a positive value has been stored.
    ''' </summary>
    Private Property ScreenMousePointer() As Integer
        Get
            If ScrMousePtr > 0 Then
                ScreenMousePointer = ScrMousePtr
            ElseIf Cursor.Current Is Nothing Then : ScreenMousePointer = 0
            ElseIf Cursor.Current Is Cursors.Default Then : ScreenMousePointer = 0
            ElseIf Cursor.Current Is Cursors.WaitCursor Then : ScreenMousePointer = 11
            ElseIf Cursor.Current Is Cursors.AppStarting Then : ScreenMousePointer = 13
            Else : ScreenMousePointer = 0
            End If

        End Get
        Set(ByVal Value As Integer)
            ScrMousePtr = Value

            Select Case ScrMousePtr
                Case 0
                    Cursor.Current = Cursors.Default
                Case 11
                    Cursor.Current = Cursors.WaitCursor
                Case 13
                    Cursor.Current = Cursors.AppStarting
                Case Else
                    ' Any other number raises error 5, invalid procedure call or argument.
                    Err.Raise(5)
            End Select
        End Set
    End Property

    '-----------------------------------------------------------------------
    '   Standard Functions
    '-----------------------------------------------------------------------

    Private Sub Copy_tv1(ByVal tv As TreeView, ByVal untereinander As Boolean)
        ' Copies the root nodes' text to the clipboard: line-separated when untereinander is True,
        ' tab-separated otherwise. An empty tree only clears the clipboard. The app-starting
        ' cursor is shown for at least 300 ms, then the previous cursor is restored.
        Dim xString As String = ""
        Dim xStr As String
        Dim i As Integer
        Dim iCount As Integer
        Dim iPtr As Integer
        Dim sep As String

        iCount = tv.Nodes.Count
        If iCount = 0 Then
            Clipboard.Clear()
            Exit Sub
        End If

        iPtr = ScreenMousePointer
        PauseTimer(300, TIMER_START)
        ScreenMousePointer = 13
        If untereinander Then
            sep = vbCrLf
        Else
            sep = vbTab
        End If
        ' With a single root node, the selected node's text (or the root's text when nothing is
        ' selected) is copied without a line break.
        If iCount = 1 Then
            If SelectedNode Is Nothing Then
                xStr = Nodes(0).Text
            Else
                xStr = SelectedNode.Text
            End If
            Clipboard.Clear()
            Clipboard.SetText(xStr)
        Else
            ' Example: roots "A" and "B" give "A", sep, "B", CRLF.
            For i = 0 To Nodes.Count - 1
                xStr = Nodes(i).Text
                If xString = "" Then
                    xString = xStr
                Else
                    xString = xString & sep & xStr
                End If
            Next
            Clipboard.Clear()
            Clipboard.SetText(xString & vbCrLf)
        End If


        ' Events keep running while the minimum 300 ms passes.
        Do While Not PauseTimer(0, TIMER_DONE)
            Application.DoEvents()
        Loop

        ScreenMousePointer = iPtr
    End Sub

    ''' <summary>
    ''' Clears the selection through the node's own TreeView; does nothing when nothing is selected.
    ''' </summary>
    Private Sub UnSelect_tv()
        Dim nodeX As TreeNode


        nodeX = SelectedNode
        If nodeX Is Nothing Then Exit Sub
        If Not nodeX.IsSelected Then Exit Sub

        nodeX.TreeView.SelectedNode = Nothing
    End Sub

    '-----------------------------------------------------------------------
    '   Special Functions: Sort and Find
    '-----------------------------------------------------------------------

    Private findF_Active As Boolean
    ''' <summary>
    ''' True after the last xStartFind handler reported a loaded search, so F3 then asks for the
    ''' next match.
    ''' </summary>
    Private FindNextIsOk As Boolean

    ''' <summary>
    ''' findF_Active blocks re-entry while the handler runs; an empty tree starts no search.
    ''' </summary>
    Private Sub Find_tv(ByVal FindNext As Boolean)
        If findF_Active Or Nodes.Count = 0 Then Exit Sub

        findF_Active = True
        Dim FindlvF_loaded As Boolean
        RaiseEvent xStartFind(FindNext, FindlvF_loaded)
        FindNextIsOk = FindlvF_loaded
        findF_Active = False
    End Sub

    Private f_KeyCodeCheck_isrunning As Boolean
    ''' <summary>
    ''' Shortcut dispatcher, guarded against re-entry. With no modifier, F3 (114) repeats the
    ''' search. With Ctrl in the mask, F (70) starts a new search, U (85) copies line by line, and C
    ''' (67) or Insert (45) copy tab-separated.
    ''' </summary>
    Private Sub KeyCodeCheck_tv(ByVal KeyCode As Integer, ByVal Shift As Integer, ByVal DisplaySearch As Boolean)
        If f_KeyCodeCheck_isrunning Then Exit Sub
        f_KeyCodeCheck_isrunning = True

        If Shift = 0 Then                           ' only shift Keys
            If KeyCode = 114 Then
                ' F3 -------------------
                If DisplaySearch Then Find_tv(FindNextIsOk)
            End If
            '----------------------------------------------------------------------------------

        ElseIf (Shift And 2) = 2 Then               ' control Keys
            If KeyCode = 70 Then
                ' Control + F-------------------
                If DisplaySearch Then Find_tv(False)
            ElseIf KeyCode = 85 Then
                ' Control + U -----------------
                Copy_tv1(Me, True)
            ElseIf KeyCode = 45 Or KeyCode = 67 Then
                ' Control + C Or Insert -------
                Copy_tv1(Me, False)
            End If
        End If


        f_KeyCodeCheck_isrunning = False
    End Sub

    ''' <summary>
    ''' With DoSort True, a comparer is installed if none is set; its Order and SortNode are then
    ''' set, and Sort runs for that node. With DoSort False, the sorter is removed and nothing is
    ''' sorted.
    ''' </summary>
    Private Sub SortNode(ByVal xNode As TreeNode, ByVal Order As SortOrder, ByVal DoSort As Boolean)
        If DoSort Then
            If TreeViewNodeSorter Is Nothing Then
                tvNodeSorter = New TreeViewNodeComparer
                TreeViewNodeSorter = tvNodeSorter  ' will do the sorting.sorts the whole tree.
            End If
        Else
            If Not TreeViewNodeSorter Is Nothing Then    ' treeview is sorted
                TreeViewNodeSorter = Nothing    ' SetSort = nothing
                tvNodeSorter = Nothing
            End If
            Exit Sub
        End If
        tvNodeSorter.Order = Order
        tvNodeSorter.SortNode = xNode
        Sort()      ' sort the selected node

    End Sub

    '-----------------------------------------------------------------------
    '   Public Standard Functions
    '-----------------------------------------------------------------------


    Default Public WriteOnly Property NodeSorted(ByVal xNode As TreeNode, Optional ByVal Order As SortOrder = SortOrder.Ascending) As Boolean
        Set(ByVal Value As Boolean)
            ' Example: tv(node) = True sorts ascending, tv(node, SortOrder.Descending) = True
            ' sorts descending, and tv(node) = False removes the sorter.
            SortNode(xNode, Order, Value)
        End Set
    End Property

    '-----------------------------------------------------------------------
    '   Timers
    '-----------------------------------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' process the click event
        If xTimer1(0, TIMER_DONE) Then
            ' The timer stops once the 40 ms wait ends; the click is reported only if AfterSelect
            ' has not already handled it.
            Timer1.Enabled = False
            If tvMouseClicked Then
                tv_ClickX()
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' process the select event
        If xTimer2(0, TIMER_DONE) Then
            ' A key selection is reported only if no click came in between and the mouse is not
            ' held down.
            Timer2.Enabled = False
            If Not tvClickDone Then
                If Not tvMouseDown Then
                    tv_ClickX()
                End If
            End If
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If xTimer3(0, TIMER_DONE) Then
            Timer3.Enabled = False
            ' Scrolls the neighbour chosen in tv_DragOver into view and clears it, so the next
            ' DragOver can schedule another scroll.
            If Not tvMakeVisibleNode Is Nothing Then
                tvMakeVisibleNode.EnsureVisible()
                tvMakeVisibleNode = Nothing
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        BackColor = tvDefBackColor
        EditBackColor = tvEditBackColor
        ' Fills the keyboard wait used by Timer2 for keyboard-driven selection.
        Get_KeybTimes(KeybWaitValue, KeyBRepeatValue)
    End Sub
End Class
