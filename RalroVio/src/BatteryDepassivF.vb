''' <summary>
''' Shows and edits four numbered parameter sets, indexed 0 to 3, each made of two check boxes, an
''' hour list and a weekday list. LoadForm runs once per form instance, guarded by FormLoaded, and
''' calls LoadParams for every set; LoadParams reads a six-byte record through ELS_DBgetELSdevDB1
''' and turns its bits and bytes into control states. On Save, SaveParams reverses that mapping for
''' each set in turn and writes the record through ELS_DBsetELSdevDB1. The MousePointer property
''' holds the busy state, and FormClosing refuses to close while it is not mpDefault.
''' </summary>
Public Class BatteryDepassivF

   Private FrmMousePtr As Integer
   ''' <summary>
   ''' Set by LoadForm and cleared only by Disposed, so repeated Load events or calls do not refill
   ''' the controls.
   ''' </summary>
   Private FormLoaded As Boolean

   Public Sub New()

      'This call is required by the designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call.


   End Sub


   ''' <summary>
   ''' Maps one of three pointer codes to a cursor; any other code raises run-time error 5.
   ''' </summary>
   Private Property MousePointer() As Integer
      Get
         MousePointer = FrmMousePtr
      End Get
      Set(ByVal Value As Integer)
         Dim c As System.Windows.Forms.Control
         FrmMousePtr = Value
         Select Case FrmMousePtr
            Case mpDefault ' Default
               Me.Cursor = Cursors.Default
            Case mpHourGlass ' Arrow Wait
               Me.Cursor = Cursors.WaitCursor
            Case mpArrowHourGlass ' Arrow Wait
               Me.Cursor = Cursors.AppStarting
            Case Else
               Err.Raise(5)
         End Select
         Try
            ' Only the form's direct child controls get the cursor, and any failure while copying
            ' it is ignored.
            For Each c In Me.Controls
               c.Cursor = Me.Cursor
            Next c
         Catch ex As Exception
         End Try
         Pause(20) 'windows 7
      End Set
   End Property

   Private Sub btnBack_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
      Me.DialogResult = DialogResult.Cancel
   End Sub

   ''' <summary>
   ''' Saves sets 0 to 3 in order and stops at the first failure, but sets already written stay
   ''' written. For example, if set 2 has no hour selected, sets 0 and 1 are stored, set 2's hour
   ''' list gets focus and the form stays open.
   ''' </summary>
   Private Sub btnSave_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
      Dim i As Integer
      Dim ok As Boolean
      ' While the pointer is not mpDefault, FormClosing cancels any close request.
      MousePointer = mpHourGlass
      For i = 0 To 3
         ok = SaveParams(i)
         If ok = False Then Exit For
      Next
      If ok Then
         Pause(200) ' Windows 7
         MousePointer = mpDefault
         Me.DialogResult = DialogResult.OK
      Else
         ' Restoring the default pointer lets the form close again.
         MousePointer = mpDefault
      End If
   End Sub

   ''' <summary>
   ''' Fills the controls of set p from its stored record; a p outside 0 to 3 returns with nothing
   ''' changed.
   ''' </summary>
   Private Sub LoadParams(ByVal p As Integer)
      Dim k As Integer
      Dim h As Integer
      Dim cb_Hour As galrarel.ctrl_cb
      Dim cb_Weekday As galrarel.ctrl_cb
      Dim chk_ServiceEvents As System.Windows.Forms.CheckBox
      Dim chk_Signaling As System.Windows.Forms.CheckBox
      Dim lbl_Hour As System.Windows.Forms.Label
      Dim lbl_Weekday As System.Windows.Forms.Label
      Select Case p
         Case 0
            lbl_Hour = Me.lblHour1
            lbl_Weekday = Me.lblWeekday1
            chk_ServiceEvents = Me.chkServiceEvents1
            chk_Signaling = Me.chkSignaling1
            cb_Hour = Me.cbHour1
            cb_Weekday = Me.cbWeekday1
         Case 1
            lbl_Hour = Me.lblHour2
            lbl_Weekday = Me.lblWeekday2
            chk_ServiceEvents = Me.chkServiceEvents2
            chk_Signaling = Me.chkSignaling2
            cb_Hour = Me.cbHour2
            cb_Weekday = Me.cbWeekday2
         Case 2
            lbl_Hour = Me.lblHour3
            lbl_Weekday = Me.lblWeekday3
            chk_ServiceEvents = Me.chkServiceEvents3
            chk_Signaling = Me.chkSignaling3
            cb_Hour = Me.cbHour3
            cb_Weekday = Me.cbWeekday3
         Case 3
            lbl_Hour = Me.lblHour4
            lbl_Weekday = Me.lblWeekday4
            chk_ServiceEvents = Me.chkServiceEvents4
            chk_Signaling = Me.chkSignaling4
            cb_Hour = Me.cbHour4
            cb_Weekday = Me.cbWeekday4
         Case Else
            Exit Sub
      End Select
      chk_ServiceEvents.Text = Format2(t(15), t(315))
      chk_Signaling.Text = t(442)
      lbl_Hour.Text = t(591)
      lbl_Weekday.Text = t(593)
      With cb_Hour
         .Clear()
         ' Each item's ItemData holds its hour, 1 to 23, so a stored hour of 0 or above 23 matches
         ' no item.
         For k = 1 To 23
            h = .AddItem(str0(k, 2), -1)
            .ItemData(h) = k
         Next
      End With
      With cb_Weekday
         .Clear()
         ' ItemData runs 0 to 6 in the order of text entries 121 to 127.
         h = .AddItem(t(121), -1) : .ItemData(h) = 0
         h = .AddItem(t(122), -1) : .ItemData(h) = 1
         h = .AddItem(t(123), -1) : .ItemData(h) = 2
         h = .AddItem(t(124), -1) : .ItemData(h) = 3
         h = .AddItem(t(125), -1) : .ItemData(h) = 4
         h = .AddItem(t(126), -1) : .ItemData(h) = 5
         h = .AddItem(t(127), -1) : .ItemData(h) = 6
      End With

      Dim buf(5) As Byte
      Dim flag As Byte
      Dim i As Integer
      ELS_DBgetELSdevDB1(p, buf(0))
      flag = buf(0)
      ' Bit &H10 drives the service events box and bit &H1 the signaling box, and other bits are
      ' ignored; for example, &H11 checks both.
      chk_ServiceEvents.Checked = (flag And &H10) = &H10
      chk_Signaling.Checked = (flag And &H1) = &H1
      flag = buf(1)
      flag = buf(2)
      ' Selects the item whose ItemData equals buf(2). If nothing matches, the freshly cleared
      ' list is left with no selection.
      With cb_Hour
         For i = 0 To .Items.Count - 1
            If .ItemData(i) = flag Then
               .SelectedIndex = i
               Exit For
            End If
         Next i
      End With
      flag = buf(3)
      flag = buf(4)
      flag = buf(5)
      ' The weekday comes from buf(5), matched the same way as the hour.
      With cb_Weekday
         For i = 0 To .Items.Count - 1
            If .ItemData(i) = flag Then
               .SelectedIndex = i
               Exit For
            End If
         Next i
      End With
   End Sub

   ''' <summary>
   ''' Returns False when p is out of range or a list has no selection, and in those cases nothing
   ''' is written.
   ''' </summary>
   Private Function SaveParams(ByVal p As Integer) As Boolean
      Dim flag As Byte
      Dim cb_Hour As galrarel.ctrl_cb
      Dim cb_Weekday As galrarel.ctrl_cb
      Dim chk_ServiceEvents As System.Windows.Forms.CheckBox
      Dim chk_Signaling As System.Windows.Forms.CheckBox
      Select Case p
         Case 0
            chk_ServiceEvents = Me.chkServiceEvents1
            chk_Signaling = Me.chkSignaling1
            cb_Hour = Me.cbHour1
            cb_Weekday = Me.cbWeekday1
         Case 1
            chk_ServiceEvents = Me.chkServiceEvents2
            chk_Signaling = Me.chkSignaling2
            cb_Hour = Me.cbHour2
            cb_Weekday = Me.cbWeekday2
         Case 2
            chk_ServiceEvents = Me.chkServiceEvents3
            chk_Signaling = Me.chkSignaling3
            cb_Hour = Me.cbHour3
            cb_Weekday = Me.cbWeekday3
         Case 3
            chk_ServiceEvents = Me.chkServiceEvents4
            chk_Signaling = Me.chkSignaling4
            cb_Hour = Me.cbHour4
            cb_Weekday = Me.cbWeekday4
         Case Else
            Exit Function
      End Select
      Dim buf(5) As Byte
      flag = 0
      ' Sets the same bits that LoadParams reads, so a record saved here loads back into the same
      ' check states.
      If chk_ServiceEvents.Checked Then
         flag = CByte(flag Or &H10)
      End If
      If chk_Signaling.Checked Then
         flag = CByte(flag Or &H1)
      End If
      buf(0) = flag
      ' Bytes 1, 3 and 4 are always written with the fixed values 1, 30 and 7.
      buf(1) = 1
      With cb_Hour
         If .SelectedIndex = -1 Then .Focus() : Beep() : Exit Function
         ' Masking with 255 keeps the value in byte range for CByte.
         flag = CByte(.ItemData(.SelectedIndex) And 255)
         buf(2) = flag
      End With
      buf(3) = 30
      buf(4) = 7
      With cb_Weekday
         If .SelectedIndex = -1 Then .Focus() : Beep() : Exit Function
         flag = CByte(.ItemData(.SelectedIndex) And 255)
         buf(5) = flag
      End With
      ' Runs only after both lists have passed their selection checks.
      ELS_DBsetELSdevDB1(p, buf(0))
      Return True
   End Function

   ''' <summary>
   ''' Public so a caller can fill the form before showing it; a second call does nothing until
   ''' Disposed clears FormLoaded.
   ''' </summary>
   Public Sub LoadForm()
      Dim i As Integer
      If FormLoaded Then Exit Sub
      FormLoaded = True
      Me.Text = Format2(AppTitle, t(144))
      lblTitle.Text = t(590)
      frm1.Text = " #1 "
      frm2.Text = " #2 "
      frm3.Text = " #3 "
      frm4.Text = " #4 "
      For i = 0 To 3
         LoadParams(i)
      Next i
      btnBack.Text = t(18)
      btnSave.Text = t(541)
   End Sub


   Private Sub BatteryDepassivF_Shown(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
      ' Starts with focus on the Back button rather than the first control in tab order.
      btnBack.Focus()
   End Sub

   Private Sub BatteryDepassivF_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      LoadForm()
   End Sub

   Private Sub BatteryDepassivF_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      If MousePointer <> mpDefault Then
         e.Cancel = True
         Exit Sub
      End If
   End Sub

   Private Sub BatteryDepassivF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
      FormLoaded = False
   End Sub

End Class
