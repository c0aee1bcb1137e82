' Edits a numbered weekly schedule of up to three time intervals per day, kept as an 85-character
' byte string in which each day takes 12 bytes (three slots of from-hour, from-minute, to-hour,
' to-minute) and 255 marks an empty byte. show_timezones loads the string for TZnum through
' ELS_DBreadTim and paints it into a 7-row grid. Each click on an interval cell either clears that
' slot or fills it from the two time pickers, then re-sorts and repaints the day. ask_save
' validates the pending string and writes it or deletes the record. Shared flags keep programmatic
' grid and text updates from re-entering the edit handlers.
Option Strict Off
Option Explicit On

Imports galrarel
Friend Class editTimezonesF
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' True from the Shown event until the back button accepts leaving; FormClosing uses it to send
    ''' a window close through the same save prompt.
    ''' </summary>
    Dim FormShown As Boolean
    ''' <summary>
    ''' Makes LoadForm run only once per form instance; it is reset on Disposed.
    ''' </summary>
    Dim FormLoaded As Boolean

    Dim al As ArrayList

    ''' <summary>
    ''' Set once the user has confirmed a save; it decides whether the back button returns OK or
    ''' Cancel.
    ''' </summary>
    Dim savedinthissession As Boolean
	
	''' <summary>
	''' True while the delete option is chosen, so a cell click clears its slot instead of filling
	''' it.
	''' </summary>
	Dim delete As Boolean
	''' <summary>
	''' Schedule number currently shown, kept within 1..31 by the text-box handler.
	''' </summary>
	Dim TZnum As Byte
    ''' <summary>
    ''' Working copy of the schedule being edited; byte positions are 1-based, as with Mid.
    ''' </summary>
    Dim newTZstring As String
	''' <summary>
	''' False while newTZstring holds edits not yet saved or discarded.
	''' </summary>
	Dim newTZsaved As Boolean
    ''' <summary>
    ''' Starts True, so text-box changes are ignored until selectTZ first loads a schedule.
    ''' </summary>
    Dim TZchangeactive As Boolean = True
	''' <summary>
	''' Guards the option-button handlers against re-entry while they set each other's Checked
	''' state.
	''' </summary>
	Dim checkchangeactive As Boolean
	''' <summary>
	''' While True, CurrentCellChanged does nothing, so code that moves or fills grid cells does not
	''' count as an edit.
	''' </summary>
	Dim GRD_Timezone_CurrentCellChanged_running As Boolean
	
	
	''' <summary>
	''' ask_save returns False only when the user agreed to save and validation failed; the form
	''' then stays open with the edits still marked unsaved.
	''' </summary>
	Private Sub btnBack_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BUT_back.Click
		
		If ask_save = False Then
            newTZsaved = 0
			Exit Sub
		End If
		
        ' Cleared before DialogResult is set, so the FormClosing that follows does not run this
        ' handler a second time.
        FormShown = 0
		If savedinthissession Then
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Else
			Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		End If
	End Sub
	
	''' <summary>
	''' Public way to open a given schedule; any pending edits are dropped without asking, and the
	''' text-box handler stays suppressed while the number is written.
	''' </summary>
	Public Sub selectTZ(ByVal num As Byte)
		
		TZchangeactive = True
        newTZsaved = True
		
		TZnum = num
        show_timezones()
		
		TZchangeactive = False
		
	End Sub
	
    ''' <summary>
    ''' The grid-change flag is saved and restored rather than simply cleared, so the caller's own
    ''' suppression still holds after the repaint.
    ''' </summary>
    Private Sub show_timezones()
        Dim ctr As Byte
        Dim ctr2 As Byte
        Dim ctr3 As Byte
        Dim bak As Boolean

        bak = GRD_Timezone_CurrentCellChanged_running
        GRD_Timezone_CurrentCellChanged_running = True

        ' Buffer of 85 characters for ELS_DBreadTim to fill; a result above zero means a stored
        ' schedule was found.
        Dim TZstr As String = New String(dllChr(0), 85)

        TXT_TzNr.Text = CStr(TZnum)

        LAB_title.Text = t(7) & " " & TZnum

        If ELS_DBreadTim(TZnum, TZstr) > 0 Then

            newTZstring = TZstr 'editing string

            ctr = 1
            For ctr3 = 0 To 6 'for each table row

                For ctr2 = 1 To 3 'for each table column

                    ' A start hour of 255 marks the slot as empty. Otherwise each number is padded
                    ' with Right("00" & n, 2), so 7 becomes "007" and then "07", giving text such
                    ' as "07:05-12:30".
                    If dllMID(TZstr, ctr) < 255 Then

                        GRD_Timezone.Item(ctr2, ctr3).Value = Microsoft.VisualBasic.Strings.Right("00" & dllMID(TZstr, ctr), 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(TZstr, ctr + 1), 2) & "-" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(TZstr, ctr + 2), 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(TZstr, ctr + 3), 2)

                    Else
                        GRD_Timezone.Item(ctr2, ctr3).Value = ""
                    End If

                    ' Each grid cell uses four bytes, so the 21 cells walk through positions 1 to
                    ' 84 in row order.
                    ctr = ctr + 4

                Next ctr2

            Next ctr3
        Else

            For ctr3 = 0 To 6 'for each table row
                For ctr2 = 1 To 3 'for each table column
                    GRD_Timezone.Item(ctr2, ctr3).Value = ""
                Next ctr2
            Next ctr3
            ' No record exists, so editing starts from an all-empty string.
            newTZstring = New String(dllChr(255), 85) 'new string
        End If

        GRD_Timezone.Refresh()

        GRD_Timezone_CurrentCellChanged_running = bak

    End Sub

    ''' <summary>
    ''' Returns True at once if nothing is pending. newTZsaved is set before the prompt, so the
    ''' question is asked only once; a "No" answer discards the edits and still returns True.
    ''' </summary>
    Private Function ask_save() As Boolean

        Dim ctr As Byte
        Dim dayname As String
        Dim td As String

        If newTZsaved = True Then
            ask_save = True
        Else

            newTZsaved = True

            Dim alldeleted As Boolean = True

            ' Appends 84 more 255 bytes to the working string; the checks and the deleted test
            ' only read positions 1 to 84.
            td = newTZstring & New String(dllChr(255), 84)

            If MsgBox1(t(188), MsgBoxStyle.YesNo, "[?]") = MsgBoxResult.Yes Then

                savedinthissession = True

                ' ctr is the byte offset of each day's 12-byte block: 0, 12, up to 72 for the
                ' seventh row.
                For ctr = 0 To 72 Step 12

                    Select Case ctr

                        Case 0 : dayname = t(121)
                        Case 12 : dayname = t(122)
                        Case 24 : dayname = t(123)
                        Case 36 : dayname = t(124)
                        Case 48 : dayname = t(125)
                        Case 60 : dayname = t(126)
                        Case 72 : dayname = t(127)
                        Case Else
                            If LG_GR Then
                                dayname = "FEHLER"
                            Else
                                dayname = "ERROR"
                            End If

                    End Select

                    ' A day may not have a later slot in use while its first slot is empty; the
                    ' first failure shows its message and returns False.
                    If dllMID(td, 1 + ctr) = 255 AndAlso _
                                 (dllMID(td, 5 + ctr) < 255 Or dllMID(td, 9 + ctr) < 255) Then
                        MsgBox1(t(515) & " (" & dayname & ")", MsgBoxStyle.Exclamation, "[!]")
                        Exit Function
                    End If

                    If dllMID(td, 5 + ctr) = 255 AndAlso dllMID(td, 9 + ctr) < 255 Then
                        MsgBox1(t(516) & " (" & dayname & ")", MsgBoxStyle.Exclamation, "[!]")
                        Exit Function
                    End If

                    If dllMID(td, 5 + ctr) < 255 Then
                        ' Minutes since midnight are compared, so a second slot must start after
                        ' the first slot ends. For example, 08:00-12:00 followed by 12:00-14:00 is
                        ' rejected because 720 <= 720.
                        If dllMID(td, 5 + ctr) * 60 + dllMID(td, 6 + ctr) <= dllMID(td, 3 + ctr) * 60 + dllMID(td, 4 + ctr) Then
                            MsgBox1(t(518) & " (" & dayname & ")", MsgBoxStyle.Exclamation, "[!]")
                            Exit Function
                        End If
                    End If

                    If dllMID(td, 9 + ctr) < 255 Then
                        If dllMID(td, 9 + ctr) * 60 + dllMID(td, 10 + ctr) <= dllMID(td, 7 + ctr) * 60 + dllMID(td, 8 + ctr) Then
                            MsgBox1(t(518) & " (" & dayname & ")", MsgBoxStyle.Exclamation, "[!]")
                            Exit Function
                        End If
                    End If


                Next ctr

                ' Only if all 84 interval bytes are 255 is the stored record deleted instead of
                ' written.
                For ctr = 1 To 85 - 1
                    If dllMID(td, ctr) < 255 Then
                        alldeleted = False
                        Exit For
                    End If
                Next ctr

                If alldeleted = True Then
                    ELS_DBdelTim(TZnum)
                Else
                    ELS_DBwriteTim(TZnum, td)
                End If

            End If

            ask_save = True

        End If

    End Function

    Private Sub AdjustDataGridViewSizing()
        Me.GRD_Timezone.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

    Public Sub LoadForm()

        Dim dgvCellStyle As DataGridViewCellStyle
        Dim dgvCellStyle2 As DataGridViewCellStyle
        Dim dgvCellStyle3 As DataGridViewCellStyle

        Dim t1 As String()
        Dim t2 As String()
        Dim t3 As String()
        Dim t4 As String()
        Dim t5 As String()
        Dim t6 As String()
        Dim t7 As String()

        Dim t11 As Object()
        Dim t12 As String()

        ' The Load event and outside callers can both reach this; the second call returns at once.
        If FormLoaded Then
            Exit Sub
        End If

        FormLoaded = True

        savedinthissession = False

        ' Until a schedule is selected, the working string is all empty and counts as saved.
        newTZstring = New String(dllChr(255), 85)
        newTZsaved = True

        BUT_back.Text = t(18)

        LAB_title.Text = t(6)

        TXT_From.Text = t(41)
        TXT_To.Text = t(42)

        OPT_Delete.Text = t(145)
        OPT_Set.Text = t(190)

        delete = False

        OPT_Set.Checked = True

        GRD_Timezone.ColumnCount = 4
        GRD_Timezone.AllowUserToAddRows = False

        GRD_Timezone.AllowUserToResizeRows = False

        AdjustDataGridViewSizing()

        dgvCellStyle2 = New DataGridViewCellStyle()

        ' Set the cell back color.
        dgvCellStyle2.BackColor = Color.FromArgb(255, 235, 235, 235)

        ' Set the cell font.
        dgvCellStyle2.Font = New Font("Verdana", 8, FontStyle.Regular)
        dgvCellStyle2.ForeColor = GRD_Timezone.ForeColor

        GRD_Timezone.DefaultCellStyle = dgvCellStyle2

        dgvCellStyle = New DataGridViewCellStyle()

        ' Set the column header cell back color.
        dgvCellStyle.BackColor = Color.FromArgb(255, 199, 199, 199)


        ' Set the column header cell font.
        dgvCellStyle.Font = New Font("Verdana", 10, FontStyle.Bold)

        GRD_Timezone.ColumnHeadersDefaultCellStyle = dgvCellStyle

        ' Name the columns.
        GRD_Timezone.Columns(0).Name = "D"
        GRD_Timezone.Columns(1).Name = "I1"
        GRD_Timezone.Columns(2).Name = "I2"
        GRD_Timezone.Columns(3).Name = "I3"

        ' Sorting is turned off so that row order always matches the day order of the byte blocks.
        GRD_Timezone.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GRD_Timezone.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GRD_Timezone.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GRD_Timezone.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

        dgvCellStyle3 = New DataGridViewCellStyle()

        ' Set the day column cell back color.
        dgvCellStyle3.BackColor = Color.FromArgb(255, 199, 199, 199)

        ' Set the day column cell font.
        dgvCellStyle3.Font = New Font("Verdana", 8, FontStyle.Regular)

        GRD_Timezone.Columns(0).DefaultCellStyle = dgvCellStyle3

        ' Add data to the Grid.
        t1 = New String() {t(121), "", "", ""}
        t2 = New String() {t(122), "", "", ""}
        t3 = New String() {t(123), "", "", ""}
        t4 = New String() {t(124), "", "", ""}
        t5 = New String() {t(125), "", "", ""}
        t6 = New String() {t(126), "", "", ""}
        t7 = New String() {t(127), "", "", ""}

        ' Each inner array becomes one row: the day name in column 0 and three empty interval
        ' cells.
        t11 = New Object() {t1, t2, t3, t4, t5, t6, t7}

        For Each t12 In t11
            GRD_Timezone.Rows.Add(t12)
        Next
        GRD_Timezone.Columns(1).MinimumWidth = 79
        GRD_Timezone.Columns(2).MinimumWidth = 79
        GRD_Timezone.Columns(3).MinimumWidth = 79
        GRD_Timezone.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        GRD_Timezone.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        GRD_Timezone.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        GRD_Timezone.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        GRD_Timezone.Refresh()

    End Sub

    Private Sub editTimezonesF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub

    Private Sub editTimezonesF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close that did not come from the back button goes through the same save prompt. If
        ' validation fails, FormShown is still True and the close is cancelled.
        If FormShown = True Then
            btnBack_Click(BUT_back, New System.EventArgs())
            If FormShown = True Then e.Cancel = True
        End If
    End Sub

    Private Sub editTimezonesF_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FormLoaded = False
    End Sub

    Private Sub editTimezonesF_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If FormShown = True Then Exit Sub

        FormShown = True

        savedinthissession = False
    End Sub

    ''' <summary>
    ''' The handler writes TXT_TzNr.Text itself, so TZchangeactive blocks the nested TextChanged
    ''' events. If saving fails, the old number is put back.
    ''' </summary>
    Private Sub TXT_TzNr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_TzNr.TextChanged

        Dim Zahl As Integer

        If TZchangeactive Then Exit Sub
        TZchangeactive = True

        If ask_save() = False Then
            newTZsaved = False
            TXT_TzNr.Text = CStr(TZnum)
            TZchangeactive = False
            Exit Sub
        End If

        Try
            ' Input outside the range is clamped, so "45" becomes 31 and "0" becomes 1. If parsing
            ' fails, Zahl stays 0 and TZnum is kept; show_timezones then writes TZnum back into
            ' the box.
            Zahl = Integer.Parse(TXT_TzNr.Text)
            If Zahl < 1 Then
                Zahl = 1
            ElseIf Zahl > 31 Then
                Zahl = 31
            End If
            TZnum = Zahl
        Catch
        Finally
            TXT_TzNr.Text = Zahl.ToString
        End Try

        show_timezones()

        TZchangeactive = False

    End Sub

    Private Sub BUT_TzGoRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_TzGoRight.Click
        ' The sum is an Integer, so 31 + 1 gives 32, which the text handler clamps back to 31
        ' instead of wrapping; stepping left from 1 likewise clamps 0 to 1.
        TXT_TzNr.Text = (TZnum + 1).ToString
    End Sub

    Private Sub BUT_TzGoLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUT_TzGoLeft.Click
        TXT_TzNr.Text = (TZnum - 1).ToString
    End Sub

    ''' <summary>
    ''' Swaps the four-byte slots that start at positions p1 and p2. The p1 bytes are saved first
    ''' because they are overwritten before being copied to p2.
    ''' </summary>
    Private Sub Exchange4Bytes(ByRef myStr As String, ByVal p1 As Byte, ByVal p2 As Byte)
        Dim a1, a2, a3, a4 As Byte

        a1 = dllMID(myStr, p1 + 0)
        a2 = dllMID(myStr, p1 + 1)
        a3 = dllMID(myStr, p1 + 2)
        a4 = dllMID(myStr, p1 + 3)

        dllSetMID(myStr, p1 + 0, dllMID(myStr, p2 + 0))
        dllSetMID(myStr, p1 + 1, dllMID(myStr, p2 + 1))
        dllSetMID(myStr, p1 + 2, dllMID(myStr, p2 + 2))
        dllSetMID(myStr, p1 + 3, dllMID(myStr, p2 + 3))

        dllSetMID(myStr, p2 + 0, a1)
        dllSetMID(myStr, p2 + 1, a2)
        dllSetMID(myStr, p2 + 2, a3)
        dllSetMID(myStr, p2 + 3, a4)

    End Sub

    Private Sub GRD_Timezone_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRD_Timezone.CurrentCellChanged

        Dim ctr As Integer
        Dim ctr2 As Integer
        Dim ctr3 As Integer
        Dim planspeicherpos As Byte

        Dim fromHour As Byte
        Dim fromMin As Byte
        Dim toHour As Byte
        Dim toMin As Byte

        Dim visname As String

        ' The flag also blocks the nested CurrentCellChanged raised by the cell writes below.
        ' Column 0 (the day names) falls outside the range check and only clears the selection.
        If GRD_Timezone_CurrentCellChanged_running Then Exit Sub
        If GRD_Timezone.CurrentCell Is Nothing Then Exit Sub

        GRD_Timezone_CurrentCellChanged_running = True

        ctr2 = GRD_Timezone.CurrentCell.ColumnIndex
        ctr3 = GRD_Timezone.CurrentCell.RowIndex + 1

        If ctr3 > 0 And ctr3 < 8 And ctr2 > 0 And ctr2 < 4 Then

            newTZsaved = False

            ' Maps the cell to its slot's first byte. For the third row and third column, ctr3 = 3
            ' and ctr2 = 3, giving 36 + 12 - 15 = 33: day offset 24 plus slot offset 9.
            planspeicherpos = ctr3 * 12 + 4 * (ctr2) - 15

            If delete Then

                GRD_Timezone.Item(ctr2, ctr3 - 1).Value = ""

                newTZstring = Mid(newTZstring, 1, planspeicherpos - 1) & dllChr(255) & dllChr(255) & dllChr(255) & dllChr(255) & Mid(newTZstring, planspeicherpos + 4)

            Else
                ' fromHour and fromMin take the hour and minute of the From picker. toHour and toMin take
                ' those of the To picker.
                fromHour = CByte(DateTimePicker1.Value.Hour)
                fromMin = CByte(DateTimePicker1.Value.Minute)
                toHour = CByte(DateTimePicker2.Value.Hour)
                toMin = CByte(DateTimePicker2.Value.Minute)

                ' And binds tighter than Or, so an interval is rejected when it ends before it
                ' starts or at the same time, such as 08:00-08:00.
                If toHour < fromHour Or toHour = fromHour And toMin <= fromMin Then
                    MsgBox1(t(189), MsgBoxStyle.Critical, "[!]")
                    GRD_Timezone.ClearSelection()
                    GRD_Timezone.Refresh()
                    GRD_Timezone_CurrentCellChanged_running = False
                    Exit Sub
                End If

                GRD_Timezone.Item(ctr2, ctr3 - 1).Value = Microsoft.VisualBasic.Strings.Right("00" & fromHour, 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & fromMin, 2) & "-" & Microsoft.VisualBasic.Strings.Right("00" & toHour, 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & toMin, 2)

                newTZstring = Mid(newTZstring, 1, planspeicherpos - 1) & dllChr(fromHour) & dllChr(fromMin) & dllChr(toHour) & dllChr(toMin) & Mid(newTZstring, planspeicherpos + 4)

            End If


            'change points 1-2, 5-6 and 9-10:

            For ctr = 0 To 72 Step 12

                ' Three compare-and-swaps sort a day's slots by start time. The first two put the
                ' earliest slot first and the third orders the other two. An empty slot counts as
                ' 255*60+255 = 15555 minutes, so empty slots move to the end.
                If dllMID(newTZstring, 5 + ctr) * 60 + dllMID(newTZstring, 6 + ctr) < dllMID(newTZstring, 1 + ctr) * 60 + dllMID(newTZstring, 2 + ctr) Then
                    Exchange4Bytes(newTZstring, 5 + ctr, 1 + ctr)
                End If

                If dllMID(newTZstring, 9 + ctr) * 60 + dllMID(newTZstring, 10 + ctr) < dllMID(newTZstring, 1 + ctr) * 60 + dllMID(newTZstring, 2 + ctr) Then
                    Exchange4Bytes(newTZstring, 9 + ctr, 1 + ctr)
                End If

                If dllMID(newTZstring, 9 + ctr) * 60 + dllMID(newTZstring, 10 + ctr) < dllMID(newTZstring, 5 + ctr) * 60 + dllMID(newTZstring, 6 + ctr) Then
                    Exchange4Bytes(newTZstring, 9 + ctr, 5 + ctr)
                End If

            Next ctr

            ctr = 1

            ' The whole grid is repainted, because the sort may have moved other slots of the
            ' edited day.
            For ctr3 = 1 To 7
                For ctr2 = 1 To 3

                    If dllMID(newTZstring, ctr) < 255 Then

                        GRD_Timezone.Item(ctr2, ctr3 - 1).Value = Microsoft.VisualBasic.Strings.Right("00" & dllMID(newTZstring, ctr), 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(newTZstring, ctr + 1), 2) & "-" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(newTZstring, ctr + 2), 2) & ":" & Microsoft.VisualBasic.Strings.Right("00" & dllMID(newTZstring, ctr + 3), 2)

                    Else
                        GRD_Timezone.Item(ctr2, ctr3 - 1).Value = ""
                    End If

                    ctr = ctr + 4

                Next ctr2

            Next ctr3

            For ctr = 0 To 72 Step 12

                Select Case ctr

                    Case 0 : visname = t(121)
                    Case 12 : visname = t(122)
                    Case 24 : visname = t(123)
                    Case 36 : visname = t(124)
                    Case 48 : visname = t(125)
                    Case 60 : visname = t(126)
                    Case 72 : visname = t(127)
                    Case Else
                        If LG_GR Then
                            visname = "FEHLER"
                        Else
                            visname = "ERROR"
                        End If

                End Select

                ' These checks repeat ask_save's rules but only warn, stopping at the first
                ' problem; the edit stays in newTZstring either way.
                If dllMID(newTZstring, 1 + ctr) = 255 AndAlso _
                                (dllMID(newTZstring, 5 + ctr) < 255 Or dllMID(newTZstring, 9 + ctr) < 255) Then
                    MsgBox1(t(515) & " (" & visname & ")", MsgBoxStyle.Exclamation, "[!]")
                    Exit For
                End If

                If dllMID(newTZstring, 5 + ctr) = 255 AndAlso dllMID(newTZstring, 9 + ctr) < 255 Then
                    MsgBox1(t(516) & " (" & visname & ")", MsgBoxStyle.Exclamation, "[!]")
                    Exit For
                End If

                If dllMID(newTZstring, 5 + ctr) < 255 Then
                    If dllMID(newTZstring, 5 + ctr) * 60 + dllMID(newTZstring, 6 + ctr) <= dllMID(newTZstring, 3 + ctr) * 60 + dllMID(newTZstring, 4 + ctr) Then
                        MsgBox1(t(518) & " (" & visname & ")", MsgBoxStyle.Exclamation, "[!]")
                        Exit For
                    End If
                End If

                If dllMID(newTZstring, 9 + ctr) < 255 Then
                    If dllMID(newTZstring, 9 + ctr) * 60 + dllMID(newTZstring, 10 + ctr) <= dllMID(newTZstring, 7 + ctr) * 60 + dllMID(newTZstring, 8 + ctr) Then
                        MsgBox1(t(518) & " (" & visname & ")", MsgBoxStyle.Exclamation, "[!]")
                        Exit For
                    End If
                End If

            Next ctr

        End If

        GRD_Timezone.ClearSelection()
        GRD_Timezone.Refresh()

        GRD_Timezone_CurrentCellChanged_running = False

    End Sub

    ''' <summary>
    ''' Choosing delete mode makes later cell clicks clear slots; the two options are kept exclusive
    ''' by hand.
    ''' </summary>
    Private Sub OPT_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPT_Delete.Click
        If checkchangeactive Then Exit Sub
        checkchangeactive = True
        OPT_Set.Checked = False
        OPT_Delete.Checked = True
        delete = True
        checkchangeactive = False
    End Sub

    Private Sub OPT_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPT_Set.Click
        If checkchangeactive Then Exit Sub
        checkchangeactive = True
        OPT_Set.Checked = True
        OPT_Delete.Checked = False
        delete = False
        checkchangeactive = False
    End Sub

    ''' <summary>
    ''' CurrentCellChanged fires only when the current cell moves. Resetting it to the day-name cell
    ''' means a second click on the same interval cell is handled again. The reset is skipped while
    ''' an edit is being processed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GRD_Timezone_CurrentCellChanged_running = False Then
            GRD_Timezone.CurrentCell = GRD_Timezone.Item(0, 0)
            GRD_Timezone.ClearSelection()
        End If
    End Sub

End Class
