' Extends the WinForms ListView with VB6-style events (ClickX, DblClick, KeyDownX, KeyPressX,
' MouseDownX), column sorting with header icons, Ctrl shortcuts for select, find and copy,
' dragging of the selected item names, and back colors that depend on focus. Mouse, keyboard and
' selection handlers update shared flags such as lvRightButton, lvMouseDown, lvClickDone and
' DisableNextSelectionChanged, then route into lv_ClickX, which raises ClickX and restarts the
' click timer. A focused-item change made without a click raises ClickX later through Timer_Keyb,
' and only if no click has come in the meantime. Before code here changes a selection, it sets
' DisableNextSelectionChanged, so ItemSelectionChanged skips that one change.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Runtime.InteropServices

Public Class ctrl_lv

    Inherits System.Windows.Forms.ListView

    Event ClickX()
    Event DblClick()
    ''' <summary>
    ''' Shift is a bit mask: 1 for Shift, 2 for Ctrl and 4 for Alt, as built in lv_KeyDown.
    ''' </summary>
    Event KeyDownX(ByVal KeyCode As Integer, ByVal Shift As Integer)
    ''' <summary>
    ''' A handler that sets KeyAscii to 0 marks the key as handled. Any other value it writes is not
    ''' passed back to the control.
    ''' </summary>
    Event KeyPressX(ByRef KeyAscii As Integer)
    ''' <summary>
    ''' mButton uses bit 1 for left, 2 for right and 4 for middle. Shift uses the same bits as
    ''' KeyDownX.
    ''' </summary>
    Event MouseDownX(ByVal mButton As Integer, ByVal Shift As Integer, ByVal X As Integer, ByVal Y As Integer)
    ''' <summary>
    ''' SortOk starts as True. A handler sets it to False to stop the control's own sort for that
    ''' column click.
    ''' </summary>
    Event ColumnClickX(ByRef SortOk As Boolean)
    ''' <summary>
    ''' The value a handler returns in findlvF_loaded is stored in FindNextIsOk. The next plain F3
    ''' then passes it as FindNext.
    ''' </summary>
    Event xStartFind(ByVal FindNext As Boolean, ByRef findlvF_loaded As Boolean)
    ''' <summary>
    ''' DragIsOk starts as False. The drag begins only if a handler sets it to True.
    ''' </summary>
    Event xStartDrag(ByRef DragIsOk As Boolean)


    ''' <summary>
    ''' Polled every 10 ms after a focused-item change. It fires the deferred ClickX once the
    ''' xTimer_Keyb deadline has passed.
    ''' </summary>
    Private WithEvents Timer_Keyb As New System.Windows.Forms.Timer
    ''' <summary>
    ''' One-shot timer that starts the find from the message loop, after ShowFindWindow has
    ''' returned.
    ''' </summary>
    Private WithEvents Timer_Search As New System.Windows.Forms.Timer

    Private lvToolTip As String = ""
    Private lvColumnSorter As ListViewItemComparer
    ''' <summary>
    ''' The drag payload built in lv_OLEStartDrag. A new one is built for each drag.
    ''' </summary>
    Private xData As DataObject

    ''' <summary>
    ''' lvDefBackColor is the back color while the control lacks focus. lvEditBackColor is the color
    ''' while it has focus. Only the focus and mouse handlers apply them.
    ''' </summary>
    Private lvDefBackColor As System.Drawing.Color = ColorTranslator.FromOle(vbWhiteYellow)
    Private lvEditBackColor As Drawing.Color = Drawing.SystemColors.Window
    Private lvKey As String
    ''' <summary>
    ''' Filled in New by ConstsAndFunctions.Get_KeybTimes. KeybWaitTime plus 30 is the delay before
    ''' a keyboard selection raises ClickX.
    ''' </summary>
    Private KeybWaitTime As Integer
    Private KeybRepeatTime As Integer
    ''' <summary>
    ''' The last width that FitColumnWidth0 or FitColumnWidth1 computed, in pixels.
    ''' </summary>
    Private lvFitColumnWidth As Integer
    Private lvLastSortColumn As Integer
    ''' <summary>
    ''' -1 means no drag decision has been made yet for the current left-button press. 0 means no
    ''' drag. 2 means a drag was started. The field starts at 0, so a drag needs at least one
    ''' earlier mouse move without the left button held.
    ''' </summary>
    Private DragAllowedEffects As Integer
    Private MouseX As Integer
    Private MouseY As Integer
    Private lvHasFocus As Boolean
    Private lvAutoFocus As Boolean
    ''' <summary>
    ''' Set by every raised click and cleared when the focused item changes. Timer_Keyb_Tick reads
    ''' it to avoid raising a second ClickX for the same change.
    ''' </summary>
    Private lvClickDone As Boolean
    Private lvMouseDown As Boolean
    Private lvRightButton As Boolean
    ''' <summary>
    ''' A copy of lvRightButton taken just before ClickX is raised, so that handlers can read it
    ''' through RightButton.
    ''' </summary>
    Private lvRightButtonBefore As Boolean
    Private lvDisplayFind As Boolean = True
    Private lvSearchNext As Boolean
    Private findF_Active As Boolean
    Private FindNextIsOk As Boolean
    Private BackColorDisabled As Boolean
    ''' <summary>
    ''' One-shot flag. It makes ItemSelectionChanged ignore the next selection change, which comes
    ''' from code here rather than from the user.
    ''' </summary>
    Private DisableNextSelectionChanged As Boolean
    Private lvShiftOnMouseDown As Boolean
    ''' <summary>
    ''' Set when the mouse selects a non-focused item in multi-select mode, as in a rubber-band
    ''' drag. MouseUp reads it and clears it.
    ''' </summary>
    Private MouseRectangleSelected As Boolean
    Private lvAllowDrag As Boolean


    ''' <summary>
    ''' lvRightButton is copied to lvRightButtonBefore before the event is raised, then cleared, so
    ''' a right-button press affects only this one click. The 200 ms click timer then lets MouseUp
    ''' skip a rubber-band click that follows too closely.
    ''' </summary>
    Private Sub lv_ClickX()
        lvClickDone = True
        lvRightButtonBefore = lvRightButton
        RaiseEvent ClickX()
        If lvRightButton Then lvRightButton = False
        xTimer_Click(200, TIMER_START) 'KEYB
    End Sub


    ''' <summary>
    ''' RaiseClick is True only for the Enter key. In that case ClickX comes before DblClick, as a
    ''' mouse double-click would already have raised Click.
    ''' </summary>
    Private Sub lv_DoubleClickX(ByVal RaiseClick As Boolean)
        If RaiseClick Then
            lvClickDone = True
            RaiseEvent ClickX()
        End If
        RaiseEvent DblClick()
    End Sub


    ''' <summary>
    ''' Each deselection sets DisableNextSelectionChanged first, so the handler does not start a
    ''' deferred click for it.
    ''' </summary>
    Public Sub UnSelectAll()
        Dim xItem As ListViewItem = Nothing
        Do
            ' Deselecting an item removes it from SelectedItems, so index 0 always holds the next
            ' item to clear. The count is read again on each pass.
            If SelectCount < 1 Then
                If xItem IsNot Nothing Then
                    xItem = Nothing
                End If
                Exit Do
            End If
            xItem = SelectedItems(0)
            If xItem.Selected Then
                DisableNextSelectionChanged = True
                xItem.Selected = False
            End If
        Loop
    End Sub


    ''' <summary>
    ''' Visits every item and selects only the unselected ones. Each change is flagged so that
    ''' ItemSelectionChanged ignores it.
    ''' </summary>
    Public Sub SelectAll()
        Dim xItem As ListViewItem = Nothing
        For i As Integer = 0 To Count - 1
            xItem = Items(i)
            If xItem.Selected = False Then
                DisableNextSelectionChanged = True
                xItem.Selected = True
            End If
        Next i
        If xItem IsNot Nothing Then
            xItem = Nothing
        End If
    End Sub


    Public Property lKey() As String
        Get
            Return lvKey
        End Get
        Set(ByVal Value As String)
            lvKey = Value
        End Set
    End Property


    Public ReadOnly Property PageCount() As Integer
        Get
            If TopItem Is Nothing Then Return 0 ' the rows that fit the client area below the top row's top
            ' Example: a client height of 200, a top row starting at 25 and a row height of 17
            ' give (200 - 25) \ 17 = 10 rows.
            Return (ClientSize.Height - TopItem.Bounds.Top) \ TopItem.Bounds.Height
        End Get
    End Property


    ''' <summary>
    ''' Prefers the focused item. If no item has focus, the first selected item is returned and
    ''' given focus as a side effect; any error from that is ignored. Returns Nothing for an empty
    ''' list, or when there is no focused and no selected item.
    ''' </summary>
    Public ReadOnly Property SelectedItem() As ListViewItem
        Get
            Dim xItem As ListViewItem
            If Count = 0 Then Return Nothing
            xItem = FocusedItem
            If xItem Is Nothing Then
                If SelectCount > 0 Then
                    xItem = SelectedItems(0)
                    If xItem.Focused = False Then
                        On Error Resume Next
                        xItem.Focused = True
                        On Error GoTo 0
                    End If
                End If
            End If
            Return xItem
        End Get
    End Property


    ''' <summary>
    ''' The caller starts xindex at 0. Each call returns SelectedItems(xindex) and advances it. With
    ''' 2 selected items the calls return item 0, then item 1, then Nothing, with xindex left at 2.
    ''' </summary>
    Public Function Get_NextSelected(ByRef xindex As Integer) As ListViewItem
        Dim xC As Integer = SelectCount
        If xC = 0 Then Return Nothing
        If xindex >= xC Then Return Nothing
        Get_NextSelected = SelectedItems(xindex)
        xindex += 1
    End Function


    ''' <summary>
    ''' The caller starts xindex at -1, and the index is advanced before it is read. At the end
    ''' xindex goes back to -1, so the same loop can run again. With 2 selected items the calls
    ''' return item 0, then item 1, then Nothing.
    ''' </summary>
    Public Function Get_NextSelected0(ByRef xindex As Integer) As ListViewItem
        Dim xC As Integer = SelectCount
        If xC = 0 Then Return Nothing
        xindex += 1
        If xindex >= xC Then
            xindex = -1
            Return Nothing
        End If
        Get_NextSelected0 = SelectedItems(xindex)
    End Function


    Public Overloads Property ToolTipText() As String
        Get
            Return lvToolTip
        End Get
        Set(ByVal Value As String)
            lvToolTip = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting an equal color does nothing. A new color is not shown until the next focus change or
    ''' mouse move.
    ''' </summary>
    Public Property BackColorDefault() As System.Drawing.Color
        Get
            Return lvDefBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If Value.Equals(lvDefBackColor) Then Exit Property
            lvDefBackColor = Value
        End Set
    End Property


    Public Property EditBackColor() As Drawing.Color
        Get
            Return lvEditBackColor
        End Get
        Set(ByVal Value As Drawing.Color)
            If Value.Equals(lvEditBackColor) Then Exit Property
            lvEditBackColor = Value
        End Set
    End Property


    Public Property AutoFocus() As Boolean
        Get
            Return lvAutoFocus
        End Get
        Set(ByVal Value As Boolean)
            lvAutoFocus = Value
        End Set
    End Property


    Public Property Icons() As ImageList
        Get
            Return LargeImageList
        End Get
        Set(ByVal Value As ImageList)
            LargeImageList = Value
        End Set
    End Property


    Public Property SmallIcons() As ImageList
        Get
            Return SmallImageList
        End Get
        Set(ByVal Value As ImageList)
            SmallImageList = Value
        End Set
    End Property


    Public ReadOnly Property ColumnHeaders() As ListView.ColumnHeaderCollection
        Get
            Return Columns
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            Return Items.Count
        End Get
    End Property


    Public ReadOnly Property ListItems() As ListView.ListViewItemCollection
        Get
            Return Items
        End Get
    End Property


    ''' <summary>
    ''' Write-only default indexer. An item index out of range, or a SubItemIndex below 1 (index 0
    ''' is the item's own text), is ignored. Missing subitems are padded with empty strings.
    ''' Example: an item with only its text (count 1) set at index 3 gets three blank subitems, and
    ''' then index 3 gets the value.
    ''' </summary>
    Default Public WriteOnly Property xSubItems(ByVal ItemIndex As Integer, ByVal SubItemIndex As Integer) As String
        Set(ByVal Value As String)
            If ItemIndex < 0 Then Exit Property
            If ItemIndex >= Items.Count Then Exit Property
            If SubItemIndex < 1 Then Exit Property
            Do While Items(ItemIndex).SubItems.Count <= SubItemIndex
                Items(ItemIndex).SubItems.Add("")
            Loop
            Items(ItemIndex).SubItems(SubItemIndex).Text = Value
        End Set
    End Property


    Public ReadOnly Property SelectCount() As Integer
        Get
            Return SelectedItems.Count
        End Get
    End Property


    ''' <summary>
    ''' Example with MaxItemsInText 2 and delimiter "," for A, B, C: after A, j is 1. After B, j is
    ''' 2, giving "A, B". At C, j is 3, above 2, so the result is "A, B, ...". An empty first text
    ''' leaves xTxt empty, so the next item is treated as the first one.
    ''' </summary>
    Public Function SelectedItemsString(ByVal MaxItemsInText As Integer, ByVal xDelimiter As String) As String
        Dim xTxt As String = ""
        Dim xCount As Integer
        Dim i As Integer, j As Integer
        xCount = SelectCount
        If xCount = 0 Then Return ""
        For i = 0 To xCount - 1
            If xTxt = "" Then
                xTxt = SelectedItems(i).Text
                j = 1
            Else
                j += 1
                If j > MaxItemsInText Then
                    xTxt &= xDelimiter & " ..."
                    Exit For
                Else
                    xTxt &= (xDelimiter & " " & SelectedItems(i).Text)
                End If
            End If
        Next i
        Return xTxt
    End Function


    ''' <summary>
    ''' True only if the latest ClickX came from a right-button press with no Shift, Ctrl or Alt
    ''' held.
    ''' </summary>
    ReadOnly Property RightButton() As Boolean
        Get
            Return lvRightButtonBefore
        End Get
    End Property


    Public ReadOnly Property CheckCount() As Integer
        Get
            Return CheckedItems.Count
        End Get
    End Property


    ''' <summary>
    ''' Does nothing when no sorter is set. Passing -1 to SetColumnIcon clears the icon of every
    ''' column.
    ''' </summary>
    Private Sub ClearColumnSorter()
        If ListViewItemSorter Is Nothing Then Exit Sub
        ListViewItemSorter = Nothing
        lvColumnSorter = Nothing
        Sorting = Windows.Forms.SortOrder.None
        SetColumnIcon(-1, Windows.Forms.SortOrder.None)
    End Sub


    ''' <summary>
    ''' Ascending uses image 0 of SmallImageList, and any other order uses image 1. Every other
    ''' column that has an icon loses it. Any error ends the loop silently.
    ''' </summary>
    Private Sub SetColumnIcon(ByVal Column As Integer, ByVal Order As Windows.Forms.SortOrder)
        If SmallImageList Is Nothing Then Exit Sub
        On Error GoTo ERR_HDRI
        For i As Integer = 0 To Columns.Count - 1
            If i = Column Then
                If Order = Windows.Forms.SortOrder.Ascending Then
                    Columns(i).ImageIndex = 0
                Else
                    Columns(i).ImageIndex = 1
                End If
            Else
                If Columns(i).ImageIndex <> -1 Then
                    Columns(i).ImageIndex = -1
                    Columns(i).TextAlign = Columns(i).TextAlign
                End If
            End If
        Next
ENDP_HDRI:
        Exit Sub
ERR_HDRI:
        Resume ENDP_HDRI
    End Sub


    ''' <summary>
    ''' Get returns -1 when unsorted. Set takes -1 to clear the sort and ignores other negative
    ''' values or indexes past the last column. Unlike a header click, Set keeps the current Sorting
    ''' order instead of toggling it.
    ''' </summary>
    Public Property SortKey() As Integer
        Get
            If ListViewItemSorter Is Nothing Then Return -1
            Return lvColumnSorter.SortColumn
        End Get
        Set(ByVal Value As Integer)
            If Value = -1 Then
                ClearColumnSorter()
                Exit Property
            End If
            If Value < 0 Then Exit Property
            If Value >= ColumnHeaders.Count Then Exit Property
            If ListViewItemSorter Is Nothing Then
                lvColumnSorter = New ListViewItemComparer
                ListViewItemSorter = lvColumnSorter
            End If
            lvColumnSorter.Order = Sorting 'Keep current setting for sort order
            lvColumnSorter.SortColumn = Value 'Set number of column to be sorted
            Sort()
            SetColumnIcon(Value, lvColumnSorter.Order)
        End Set
    End Property


    ''' <summary>
    ''' On the first sort, or when the order is None, the column sorts ascending. Clicking the same
    ''' column again toggles the order, and a different column starts ascending again. Example:
    ''' column 2 clicked twice gives Ascending then Descending, and column 0 next gives Ascending.
    ''' </summary>
    Private Sub SortColumn(ByVal Column As Integer)
        Dim xFlag As Boolean
        If ListViewItemSorter Is Nothing Then
            lvColumnSorter = New ListViewItemComparer
            ListViewItemSorter = lvColumnSorter
            xFlag = False
        Else
            xFlag = (lvColumnSorter.Order <> Windows.Forms.SortOrder.None)
        End If
        If xFlag Then
            If Column = lvLastSortColumn Then
                If lvColumnSorter.Order = SortOrder.Ascending Then
                    lvColumnSorter.Order = SortOrder.Descending
                Else
                    lvColumnSorter.Order = SortOrder.Ascending
                End If
            Else
                lvColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            lvColumnSorter.Order = SortOrder.Ascending
            xFlag = True
        End If
        lvColumnSorter.SortColumn = Column 'Set number of column to be sorted
        Sort()
        SetColumnIcon(Column, lvColumnSorter.Order)
        lvLastSortColumn = Column
    End Sub


    ''' <summary>
    ''' Items are found by their Name key. The selected item is checked first to avoid the key
    ''' lookup. Without IsMultiSelect the selection is cleared first, so SelectedItem can only come
    ''' from the focused item. Any error ends the method silently.
    ''' </summary>
    Public Sub SelectKeyItem(ByVal FindKey As String, ByVal DoUnSelect As Boolean, ByVal IsMultiSelect As Boolean, ByVal DoEnsureVisible As Boolean)
        Dim ix As Integer
        Dim xC As Integer
        On Error GoTo ERR_FIND
        xC = Items.Count
        If xC = 0 Then Exit Sub
        If IsMultiSelect = False Then UnSelectAll()
        Dim xPageC As Integer = PageCount
        Dim xPageMid As Integer = xPageC \ 2
        Dim yEvenSmall As Integer = IIf(xPageC Mod 2 = 0, 1, 0)
        If SelectedItem IsNot Nothing Then
            If SelectedItem.Name = FindKey Then
                ix = SelectedItem.Index
            Else
                If ItemExists(FindKey) Then
                    ix = Items(FindKey).Index
                Else
                    Exit Sub
                End If
            End If
        Else
            If ItemExists(FindKey) Then
                ix = Items(FindKey).Index
            Else
                Exit Sub
            End If
        End If
        ' The item is changed only when its state differs from the one requested. Selection and
        ' focus follow the same value, and the change is flagged so that no deferred click
        ' follows.
        If Items(ix).Selected = DoUnSelect Then
            DisableNextSelectionChanged = True
            Items(ix).Selected = Not DoUnSelect
            Items(ix).Focused = Not DoUnSelect
        End If
        If DoEnsureVisible = False Then
            Exit Sub
        End If
        ' In Details view the rows above and below the item are brought into view, to place it
        ' near the middle. Example: PageCount 10 gives a middle of 5 and yEvenSmall 1; for ix 50,
        ' rows 46 and 55 are made visible, clamped to the list bounds.
        If View = Windows.Forms.View.Details Then
            Items(ConstsAndFunctions.maxI(ix - (xPageMid - yEvenSmall), 0)).EnsureVisible()
            Items(ConstsAndFunctions.minI(ix + xPageMid, xC - 1)).EnsureVisible()
        Else
            Items(ix).EnsureVisible()
        End If
ENDP_FIND:
        Exit Sub
ERR_FIND:
        Resume ENDP_FIND
    End Sub


    ''' <summary>
    ''' For a missing key, Items(ItemKey) returns Nothing and reading Name raises an error. The
    ''' handler then returns the default False. For a found item the stored Name must also match
    ''' ItemKey under the = operator.
    ''' </summary>
    Public Function ItemExists(ByVal ItemKey As String) As Boolean
        On Error GoTo ERR_ITEM
        ItemExists = (Items(ItemKey).Name = ItemKey)
ENDP_ITEM:
        Exit Function
ERR_ITEM:
        If Err.Number <> 91 Then
        End If
        Resume ENDP_ITEM
    End Function


    Public Function GetFirstVisible() As ListViewItem
        GetFirstVisible = TopItem
    End Function


    ''' <summary>
    ''' Tags only the last column, so it is meant to be called right after a column is added.
    ''' </summary>
    Public Sub SetColumnTag(ByVal xTag As String)
        Dim LastColumn As Integer = Columns.Count - 1
        Columns(LastColumn).Tag = xTag
    End Sub


    ''' <summary>
    ''' Returns an empty string for an index past the last column or a column without a tag.
    ''' </summary>
    Public Function GetColumnTag(ByVal Column As Integer) As String
        If Column < Columns.Count Then
            If Columns(Column).Tag Is Nothing Then
                Return ""
            Else
                Return CStr(Columns(Column).Tag)
            End If
        End If
        Return ""
    End Function


    ''' <summary>
    ''' Returns the first matching column and leaves Column unchanged when none matches. CStr of a
    ''' missing tag gives an empty string, so untagged columns match an empty xTag.
    ''' </summary>
    Public Function GetColumnTagIndex(ByVal xTag As String, ByRef Column As Integer) As Boolean
        For i As Integer = 0 To Columns.Count - 1
            If CStr(Columns(i).Tag) = xTag Then
                Column = i
                Return True
            End If
        Next i
        Return False
    End Function


    ''' <summary>
    ''' Column0 is zero-based. The column gets the control width minus the other columns and a
    ''' further 22, but never less than MinWidthPixel. Example: Width 500 and other columns of 100
    ''' and 150 give 500 - 272 = 228.
    ''' </summary>
    Public Sub FitColumnWidth0(ByVal Column0 As Integer, ByVal MinWidthPixel As Integer)
        Dim xC As Integer = Columns.Count
        Dim w As Integer, i As Integer
        If Column0 >= xC Then Exit Sub
        w = 0
        For i = 0 To xC - 1
            If i <> Column0 Then
                w += Columns(i).Width
            End If
        Next i
        lvFitColumnWidth = ConstsAndFunctions.maxI(MinWidthPixel, Me.Width - (w + 22))
        Columns(Column0).Width = lvFitColumnWidth
    End Sub


    ''' <summary>
    ''' Same fit as FitColumnWidth0, but Column1 is one-based and the minimum is divided by 15.
    ''' Example: MinWidthTwips 1500 gives at least 100.
    ''' </summary>
    Public Sub FitColumnWidth1(ByVal Column1 As Integer, ByVal MinWidthTwips As Integer)
        Dim xC As Integer = Columns.Count
        Dim w As Integer, i As Integer, xMin As Integer
        If Column1 > xC Then Exit Sub
        w = 0
        For i = 1 To xC
            If i <> Column1 Then w += Columns(i - 1).Width
        Next i
        xMin = MinWidthTwips \ 15
        lvFitColumnWidth = ConstsAndFunctions.maxI(xMin, Me.Width - (w + 22))
        Columns(Column1 - 1).Width = lvFitColumnWidth
    End Sub


    Public ReadOnly Property GetFitColumnWidth0() As Integer
        Get
            Return lvFitColumnWidth
        End Get
    End Property


    ''' <summary>
    ''' Multiplies by 15 again, returning the width in the same units as FitColumnWidth1's minimum.
    ''' </summary>
    Public ReadOnly Property GetFitColumnWidth1() As Integer
        Get
            Return lvFitColumnWidth * 15
        End Get
    End Property


    ''' <summary>
    ''' Shift state at the last MouseDown. MouseUp forces it to True after a rubber-band selection.
    ''' </summary>
    Public ReadOnly Property ShiftSelected() As Boolean
        Get
            Return lvShiftOnMouseDown
        End Get
    End Property


    ''' <summary>
    ''' Uses the focused item, or else the single selected item. Selecting here is not flagged, but
    ''' lv_ClickX then sets lvClickDone, so the deferred keyboard click does not repeat it.
    ''' </summary>
    Public Sub DoClick(Optional ByVal DoSelect As Boolean = True)
        Dim xItem As ListViewItem
        xItem = FocusedItem
        If xItem Is Nothing Then
            If SelectCount <> 1 Then Exit Sub
            xItem = SelectedItems(0)
        End If
        If xItem.Selected = False Then
            If DoSelect Then xItem.Selected = True
        End If
        lv_ClickX()
        xItem = Nothing
    End Sub


    ''' <summary>
    ''' Shadows the base Clear. True also removes the columns. The sorter and header icons are reset
    ''' in both cases.
    ''' </summary>
    Public Shadows Sub Clear(ByVal IncludeColumnHeaders As Boolean)
        If IncludeColumnHeaders Then
            MyBase.Clear()
        Else
            Items.Clear()
        End If
        ClearColumnSorter()
    End Sub


    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Me.ColumnClick
        Dim DoSort As Boolean = True
        RaiseEvent ColumnClickX(DoSort)
        If DoSort Then SortColumn(e.Column)
    End Sub


    ''' <summary>
    ''' Clicks that leave no focused item, as on empty space, raise nothing.
    ''' </summary>
    Private Sub lv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If FocusedItem Is Nothing Then Exit Sub
        lv_ClickX()
    End Sub


    ''' <summary>
    ''' Ignored while the right-button flag from MouseDown is still set.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If lvRightButton Then Exit Sub
        lv_DoubleClickX(False)
    End Sub


    ''' <summary>
    ''' Flagged changes are consumed here. Right-button presses and items already removed from the
    ''' list are ignored. A focused-item change clears lvClickDone and arms a deadline of
    ''' KeybWaitTime + 30 that Timer_Keyb polls, so a click that arrives first prevents the deferred
    ''' ClickX.
    ''' </summary>
    Private Sub lv_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles Me.ItemSelectionChanged
        If DisableNextSelectionChanged Then
            DisableNextSelectionChanged = False
            Exit Sub
        End If
        If lvRightButton Then Exit Sub
        If e.Item.ListView Is Nothing Then Exit Sub
        If e.Item Is FocusedItem Then
            lvClickDone = False
            xTimer_Keyb(KeybWaitTime + 30, TIMER_START)
            Timer_Keyb.Interval = 10 'KEYB
            Timer_Keyb.Enabled = True 'KEYB
        Else
            If MultiSelect Then  ' if item not focused
                If lvMouseDown And e.IsSelected Then
                    '... selection changed by mouse
                    If SelectCount = 1 Then
                        FocusedItem = e.Item
                    End If
                    MouseRectangleSelected = True
                End If
            End If
        End If
    End Sub


    Public Property DisableBackColorAutoSet() As Boolean
        Get
            Return BackColorDisabled
        End Get
        Set(ByVal Value As Boolean)
            BackColorDisabled = Value
        End Set
    End Property


    ''' <summary>
    ''' Comparing OLE values instead of Color objects treats a named color and the same RGB value as
    ''' equal, which avoids needless repaints. lvMouseDown is reset because focus may arrive without
    ''' a matching MouseUp.
    ''' </summary>
    Private Sub lv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If BackColorDisabled = False Then
            If ColorTranslator.ToOle(BackColor) <> ColorTranslator.ToOle(lvEditBackColor) Then
                BackColor = lvEditBackColor
            End If
        End If
        lvMouseDown = False
        lvHasFocus = True
    End Sub


    Private Sub lv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If BackColorDisabled = False Then
            If ColorTranslator.ToOle(BackColor) <> ColorTranslator.ToOle(lvDefBackColor) Then
                BackColor = lvDefBackColor
            End If
        End If
        lvHasFocus = False
    End Sub


    ''' <summary>
    ''' lvRightButton is set only for the right button with no modifier key held. The press position
    ''' is kept as the starting point of the drag threshold.
    ''' </summary>
    Private Sub lv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim mButton As Integer
        Dim Shift As Integer
        If e.Button = Windows.Forms.MouseButtons.Left Then mButton = 1
        If e.Button = Windows.Forms.MouseButtons.Right Then mButton = mButton Or 2
        If e.Button = Windows.Forms.MouseButtons.Middle Then mButton = mButton Or 4
        If My.Computer.Keyboard.ShiftKeyDown Then Shift = 1
        If My.Computer.Keyboard.CtrlKeyDown Then Shift = Shift Or 2
        If My.Computer.Keyboard.AltKeyDown Then Shift = Shift Or 4
        lvRightButton = ((mButton = 2) And (Shift = 0))
        lvMouseDown = True
        lvShiftOnMouseDown = (Shift And 1) = 1
        MouseX = e.X
        MouseY = e.Y
        RaiseEvent MouseDownX(mButton, Shift, e.X, e.Y)
    End Sub


    Public Property AllowDrag() As Boolean
        Get
            Return lvAllowDrag
        End Get
        Set(ByVal Value As Boolean)
            lvAllowDrag = Value
        End Set
    End Property


    ''' <summary>
    ''' If the edit color is missing, a focused control applies it. An unfocused one with AutoFocus
    ''' takes focus instead, and GotFocus then applies the color.
    ''' </summary>
    Private Sub lv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If ColorTranslator.ToOle(BackColor) <> ColorTranslator.ToOle(lvEditBackColor) Then
            If lvHasFocus Then
                BackColor = lvEditBackColor
            Else
                If lvAutoFocus Then
                    On Error Resume Next
                    Me.Focus()
                    On Error GoTo 0
                End If
            End If
        End If
        ' A drag starts only after the left button moves more than 5 pixels on either axis.
        ' xStartDrag is asked once per press. Any move without the left button held resets the
        ' decision to -1.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If (Math.Abs(MouseX - e.X) > 5) Or (Math.Abs(MouseY - e.Y) > 5) Then
                If AllowDrag And Me.AllowDrop Then
                    If DragAllowedEffects = -1 Then
                        Dim DragIsOk As Boolean = False
                        RaiseEvent xStartDrag(DragIsOk)
                        If DragIsOk Then
                            DragAllowedEffects = 2 'DragDropEffects.Move
                            lv_OLEStartDrag()
                        Else
                            DragAllowedEffects = 0 'DragDropEffects.None
                        End If
                    End If
                Else
                    DragAllowedEffects = 0 'DragDropEffects.None
                End If
            End If
        Else
            DragAllowedEffects = -1
        End If

    End Sub


    ''' <summary>
    ''' The payload is a file drop list of the selected items' Name values. DoDragDrop blocks until
    ''' the drop ends. If the target reports Move, the selected items are removed from this list.
    ''' Any error abandons the drag.
    ''' </summary>
    Private Sub lv_OLEStartDrag()
        If (DragAllowedEffects = 0) Or (FocusedItem Is Nothing) Then Exit Sub
        On Error GoTo ERR_OLEDROP
        If xData IsNot Nothing Then xData = Nothing
        xData = New DataObject
        Dim xF As System.Collections.Specialized.StringCollection = New System.Collections.Specialized.StringCollection
        Dim zC As Integer = SelectCount
        For i As Integer = 0 To zC - 1
            xF.Add(SelectedItems(i).Name)
        Next
        xData.SetFileDropList(xF)
        lv_ClickX()
        Dim DoEffect As DragDropEffects = Me.DoDragDrop(xData, DragDropEffects.Move)
        If DoEffect = DragDropEffects.Move Then
            RemoveSelectedItems()
        End If
ENDP_OLEDROP:
        Exit Sub
ERR_OLEDROP:
        Resume ENDP_OLEDROP
    End Sub


    ''' <summary>
    ''' Accepts a move only when the source offers exactly Move, which is what lv_OLEStartDrag
    ''' offers.
    ''' </summary>
    Private Sub lv_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        If e.AllowedEffect = DragDropEffects.Move Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub


    ''' <summary>
    ''' After a rubber-band selection, ClickX is raised only if at least 200 ms have passed since
    ''' the last one. ShiftSelected is then reported as True.
    ''' </summary>
    Private Sub lv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        lvMouseDown = False
        If MouseRectangleSelected Then
            MouseRectangleSelected = False
            If xTimer_Click(0, TIMER_DONE) Then
                lvShiftOnMouseDown = True
                lv_ClickX()
            End If
        End If
    End Sub


    ''' <summary>
    ''' With untereinander each cell goes on its own line; without it, cells are separated by tabs,
    ''' and every row ends with CRLF. A header row is added only when more than one item is selected
    ''' and all items are selected. An empty selection just clears the clipboard.
    ''' </summary>
    Private Sub CopyItems(ByVal untereinander As Boolean)
        Dim j As Integer, IC As Integer
        Dim xItem As ListViewItem
        Dim xC As Integer = Count
        If xC = 0 Then Exit Sub
        Dim lv_Cursor As System.Windows.Forms.Cursor
        Dim xC2 As Integer = SelectCount
        If xC2 = 0 Then
            Clipboard.Clear()
            Exit Sub
        End If
        lv_Cursor = System.Windows.Forms.Cursor.Current
        j = Columns.Count
        ' The buffer capacity estimate allows 32 characters per cell.
        Dim xA As Integer = xC2 * (j * 32) 'ca-werte
        Dim x As Text.StringBuilder = New Text.StringBuilder(xA)
        System.Windows.Forms.Cursor.Current = Cursors.AppStarting
        xTimer_Pause(300, TIMER_START)
        Dim Delim As String
        ' This local named Items hides the control's Items property for the rest of the method.
        Dim Items As System.Windows.Forms.ListView.SelectedListViewItemCollection
        If untereinander Then
            Delim = vbCrLf
        Else
            Delim = vbTab
        End If
        If xC2 = 1 Then
            xItem = SelectedItems(0)
            For J0 As Integer = 0 To j - 1
                If J0 = 0 Then
                    x.Append(xItem.Text)
                Else
                    ' An item with fewer subitems than columns gives empty cells for the rest.
                    x.Append(Delim & If(J0 < xItem.SubItems.Count, xItem.SubItems(J0).Text, ""))
                End If
            Next J0
            x.Append(vbCrLf)
            Clipboard.Clear()
            Clipboard.SetText(x.ToString)
        Else
            If xC2 = xC Then
                For J0 As Integer = 0 To j - 1
                    If J0 = 0 Then
                        x.Append(Columns(J0).Text)
                    Else
                        x.Append(Delim & Columns(J0).Text)
                    End If
                Next J0
                x.Append(vbCrLf)
            End If
            Items = New System.Windows.Forms.ListView.SelectedListViewItemCollection(Me)
            For IC = 0 To Items.Count - 1
                xItem = Items(IC)
                For J0 As Integer = 0 To j - 1
                    If J0 = 0 Then
                        x.Append(xItem.Text)
                    Else
                        x.Append(Delim & If(J0 < xItem.SubItems.Count, xItem.SubItems(J0).Text, ""))
                    End If
                Next J0
                x.Append(vbCrLf)
            Next
            Items = Nothing
            Clipboard.Clear()
            Clipboard.SetText(x.ToString)
        End If
        ' Keeps the AppStarting cursor for at least 300 ms, with DoEvents pumping messages in the
        ' meantime. KeyCodeCheck's InUse flag blocks nested shortcuts during this wait.
        Do Until xTimer_Pause(0, TIMER_DONE)
            Application.DoEvents()
        Loop
        System.Windows.Forms.Cursor.Current = lv_Cursor
    End Sub


    ''' <summary>
    ''' Removing an item also drops it from SelectedItems, so index 0 always holds the next item to
    ''' remove.
    ''' </summary>
    Public Sub RemoveSelectedItems()
        Dim xCount As Integer
        xCount = SelectCount
        If xCount = 0 Then Exit Sub
        Do
            Items.RemoveAt(SelectedItems(0).Index)
        Loop Until SelectCount = 0
    End Sub


    Public Property DisplayFind() As Boolean
        Get
            Return lvDisplayFind
        End Get
        Set(ByVal Value As Boolean)
            lvDisplayFind = Value
        End Set
    End Property


    ''' <summary>
    ''' findF_Active blocks nested finds while the xStartFind handler runs. An empty list does
    ''' nothing.
    ''' </summary>
    Private Sub FindInLv(ByVal FindNext As Boolean)
        If findF_Active Or (Items.Count = 0) Then Exit Sub
        Dim ifindlvF_loaded As Boolean
        findF_Active = True
        RaiseEvent xStartFind(FindNext, ifindlvF_loaded)
        FindNextIsOk = ifindlvF_loaded
        findF_Active = False
    End Sub


    ''' <summary>
    ''' Plain F3 repeats the find, with FindNext taken from the last find. With Ctrl alone: A
    ''' selects all in multi-select mode, F starts a new find, N clears the selection, U copies with
    ''' one line per cell, and C or Insert copies with tabs. Other modifier combinations do nothing.
    ''' </summary>
    Private Sub KeyCodeCheck( _
        ByVal KeyCode As Integer, _
        ByVal Ctrl As Boolean, _
        ByVal Alt As Boolean, _
        ByVal Shift As Boolean)
        ' The Static InUse flag keeps a key from being handled while an earlier one is still
        ' running.
        Static InUse As Boolean
        If InUse Then Exit Sub
        InUse = True
        If (Ctrl Or Alt Or Shift) = False Then
            If KeyCode = Windows.Forms.Keys.F3 Then
                If lvDisplayFind Then
                    FindInLv(FindNextIsOk)
                End If
            End If
        Else
            If Ctrl And (Not (Alt Or Shift)) Then
                If KeyCode = Windows.Forms.Keys.A Then
                    If MultiSelect Then
                        SelectAll()
                        If Items.Count > 0 Then
                            RaiseEvent ClickX()
                        End If
                    End If
                ElseIf KeyCode = Windows.Forms.Keys.F Then
                    If lvDisplayFind Then
                        FindInLv(False)
                    End If
                ElseIf KeyCode = Windows.Forms.Keys.N Then
                    UnSelectAll()
                    If Items.Count > 0 Then
                        RaiseEvent ClickX()
                    End If
                ElseIf KeyCode = Windows.Forms.Keys.U Then
                    CopyItems(True)
                ElseIf (KeyCode = Windows.Forms.Keys.Insert) Or (KeyCode = Windows.Forms.Keys.C) Then
                    CopyItems(False)
                End If
            End If
        End If
        InUse = False
    End Sub


    ''' <summary>
    ''' Calls made while a find is running are ignored. Otherwise the find runs on the next
    ''' Timer_Search tick.
    ''' </summary>
    Public Sub ShowFindWindow(ByVal SearchNext As Boolean)
        If findF_Active = False Then
            lvSearchNext = SearchNext
            Timer_Search.Interval = 10
            Timer_Search.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Returns the first item whose Tag, converted to a string, matches. An untagged item matches
    ''' an empty SearchedTag.
    ''' </summary>
    Public Function FindItemTag(ByVal SearchedTag As String) As ListViewItem
        For i As Integer = 0 To Items.Count - 1
            If CStr(Items(i).Tag) = SearchedTag Then
                Return Items(i)
            End If
        Next i
        Return Nothing
    End Function


    ''' <summary>
    ''' KeyDownX is raised before the built-in shortcuts run. The handler cannot cancel them.
    ''' </summary>
    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Shift As Integer
        If e.Shift Then Shift = 1
        If e.Control Then Shift = Shift Or 2
        If e.Alt Then Shift = Shift Or 4
        RaiseEvent KeyDownX(CInt(e.KeyCode), Shift)
        KeyCodeCheck(CInt(e.KeyCode), e.Control, e.Alt, e.Shift)
    End Sub


    ''' <summary>
    ''' Enter raises ClickX and DblClick and swallows the key. For any other key, a KeyPressX
    ''' handler that sets the code to 0 swallows it.
    ''' </summary>
    Private Sub lv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim xA As Integer = Asc(e.KeyChar)
        If xA = 13 Then
            lv_DoubleClickX(True)
            e.Handled = True
            Exit Sub
        End If
        RaiseEvent KeyPressX(xA)
        If xA = 0 Then
            e.Handled = True
        End If
    End Sub


    '2004-09-01
    Private Function xTimer_Click(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        '1=Init
        '2=Check
        Static ClickX1 As Integer
        ' TIMER_START stores the current tick and the duration. TIMER_DONE returns True once that
        ' many ticks have passed, or when the current tick reads lower than the stored start. It
        ' then sets the duration to 0, so later checks also return True. Example: a start at 1000
        ' with 200 gives False at 1150 and True at 1200.
        Static MyTimerValue3 As Integer
        Dim x As Integer
        Dim z As Boolean
        Select Case mode
            Case TIMER_START
                ClickX1 = ConstsAndFunctions.GetTickCount
                MyTimerValue3 = msec
            Case TIMER_DONE
                x = ConstsAndFunctions.GetTickCount
                If (ClickX1 > x) Or ((x - ClickX1) >= MyTimerValue3) Then
                    MyTimerValue3 = 0
                    z = True
                End If
        End Select
        xTimer_Click = z
    End Function


    ''' <summary>
    ''' Same mechanism as xTimer_Click, with its own Static state. CopyItems uses it for the minimum
    ''' cursor time.
    ''' </summary>
    Private Function xTimer_Pause(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        '1=Init
        '2=Check
        Static PauseTimerCounter1 As Integer
        Static MyTimerValue4 As Integer
        Dim x As Integer
        Dim z As Boolean
        Select Case mode
            Case TIMER_START
                PauseTimerCounter1 = ConstsAndFunctions.GetTickCount
                MyTimerValue4 = msec
            Case TIMER_DONE
                x = ConstsAndFunctions.GetTickCount
                If (PauseTimerCounter1 > x) Or ((x - PauseTimerCounter1) >= MyTimerValue4) Then
                    MyTimerValue4 = 0
                    z = True
                End If
        End Select
        xTimer_Pause = z
    End Function


    ''' <summary>
    ''' Same mechanism, with its own Static state. It holds the deadline of the deferred keyboard
    ''' click.
    ''' </summary>
    Private Function xTimer_Keyb(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        '1=Init
        '2=Check
        Static timKeyb As Integer
        Static Timer_KeybMseconds As Integer
        Dim x As Integer
        Dim z As Boolean
        Select Case mode
            Case TIMER_START
                timKeyb = ConstsAndFunctions.GetTickCount
                Timer_KeybMseconds = msec
            Case TIMER_DONE
                x = ConstsAndFunctions.GetTickCount
                If (timKeyb > x) Or ((x - timKeyb) >= Timer_KeybMseconds) Then
                    Timer_KeybMseconds = 0
                    z = True
                End If
        End Select
        xTimer_Keyb = z
    End Function


    ''' <summary>
    ''' Waits until the deadline passes, then stops. ClickX is raised only if no click came after
    ''' the selection change and the mouse is not held down; mouse selections are left to the Click
    ''' and MouseUp path.
    ''' </summary>
    Private Sub Timer_Keyb_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Keyb.Tick
        If xTimer_Keyb(0, TIMER_DONE) = False Then Exit Sub
        Timer_Keyb.Enabled = False
        If lvClickDone = False Then
            If lvMouseDown = False Then lv_ClickX()
        End If
    End Sub

    ''' <summary>
    ''' Disabled first so that the find runs only once per ShowFindWindow call.
    ''' </summary>
    Private Sub Timer_Search_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Search.Tick
        Timer_Search.Enabled = False
        If findF_Active = False Then FindInLv(lvSearchNext)
    End Sub


    Public ReadOnly Property Get_KeybWaitTime() As Integer
        Get
            Return KeybWaitTime
        End Get
    End Property


    ''' <summary>
    ''' Sets Details view, full-row selection and a selection that stays visible without focus. The
    ''' default back color is applied at once. Assigning EditBackColor to its own value does nothing
    ''' because the setter skips equal colors.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'INTERN:
        View = Windows.Forms.View.Details
        FullRowSelect = True
        HideSelection = False
        'EXTERNALPROPERTIES:
        BackColor = lvDefBackColor
        EditBackColor = lvEditBackColor

        'KEYB  NEW INI-KEYB
        ConstsAndFunctions.Get_KeybTimes(KeybWaitTime, KeybRepeatTime)

    End Sub 'INIT-ROUTINE

End Class
