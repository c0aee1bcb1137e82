Imports RalroVio

' The timezone, vacation and holiday jobs of the management menu, and the checks they rest on.
Public Class TimezoneHolidayVacationTests

    ' Opens a management menu icon as a double-click does; Back once the job's window has closed.
    Private Shared Function Icon(ByVal index As Integer) As Action(Of Form)
        Return Dialogs.On(Of managementF)(Sub(m)
            m.LVI_Menu.FocusedItem = m.LVI_Menu.Items(index)
            Raise(m, "LVI_Menu_DoubleClick", m.LVI_Menu, EventArgs.Empty)
            m.BUT_Back.PerformClick()
        End Sub)
    End Function

    ' Clicks a period cell with the pickers at fromH:00 and toH:00, the cell parked first as Timer1 does.
    Private Shared Sub ClickCell(ByVal e As editTimezonesF, ByVal day As Integer, ByVal col As Integer, Optional ByVal fromH As Integer = 0, Optional ByVal toH As Integer = 0)
        e.GRD_Timezone.CurrentCell = e.GRD_Timezone.Item(0, 0)
        e.DateTimePicker1.Value = New Date(2020, 1, 1, fromH, 0, 0)
        e.DateTimePicker2.Value = New Date(2020, 1, 1, toH, 0, 0)
        e.GRD_Timezone.CurrentCell = e.GRD_Timezone.Item(col, day)
    End Sub

    ' Selects a list row and double-clicks it, or presses Del on it.
    Private Shared Sub OnRow(ByVal f As Form, ByVal lst As ListView, ByVal row As Integer, ByVal del As Boolean)
        lst.Items(row).Selected = True
        If del Then Raise(f, lst.Name & "_KeyDown", lst, New KeyEventArgs(Keys.Delete)) Else Raise(f, lst.Name & "_Click", lst, EventArgs.Empty)
    End Sub

    ' The list rows as shown, subitems joined by spaces.
    Private Shared Function Rows(ByVal lst As ListView) As List(Of String)
        Return lst.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    <Fact>
    Public Sub TimezonesShowsTheZonesAndSavesAZoneEditedInSetAndDeleteMode()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim shown As List(Of String) = Nothing, zone3 As List(Of String) = Nothing, ink As Color
            Using d As New Dialogs(Icon(0),
                Dialogs.On(Of timezonesF)(Sub(f)
                    Dim tree = f.TRE_Timezones
                    shown = tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & "/" & n.Nodes.Count).ToList()
                    shown.AddRange(tree.Nodes(31).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                    tree.SelectedNode = tree.Nodes(2)
                    f.BUT_EditTimezones.PerformClick()
                    zone3 = tree.Nodes(2).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()
                    f.BUT_Back.PerformClick()
                End Sub),
                Dialogs.On(Of editTimezonesF)(Sub(e)
                    e.OPT_Set.PerformClick()
                    ClickCell(e, 0, 1, 13, 17)
                    ClickCell(e, 0, 2, 8, 12)
                    ClickCell(e, 1, 1, 8, 12)
                    e.OPT_Delete.PerformClick()
                    ClickCell(e, 1, 1)
                    ink = e.GRD_Timezone.Item(1, 0).InheritedStyle.ForeColor
                    e.BUT_back.PerformClick()
                End Sub),
                Dialogs.Answer(MsgBoxResult.Yes))
                Program.managementF.ShowDialog()
                Assert.True(d.Done)
                Assert.Equal({t(188)}, d.Messages)
            End Using
            Assert.Equal(34, shown.Count)
            Assert.Equal({t(7) & " 1/0", t(7) & " 31/0", t(7) & " 32/2", t(129), t(128)}, {shown(0), shown(30), shown(31), shown(32), shown(33)})
            ' Sorted into order on the Monday; the Tuesday period set and deleted again.
            Dim m = Space(84)
            Assert.Equal(1, ELS_DBreadTim(3, m))
            Assert.Equal(dllChr(8) & dllChr(0) & dllChr(12) & dllChr(0) & dllChr(13) & dllChr(0) & dllChr(17) & dllChr(0) & New String(dllChr(255), 76), m)
            Assert.Equal(7, zone3.Count)
            Assert.Equal(t(121) & ": 08:00-12:00  13:00-17:00  --:-----:--", zone3(0))
            Assert.Equal(t(122) & ": --:-----:--  --:-----:--  --:-----:--", zone3(1))
            ' The editor draws the periods in a colour that shows.
            Assert.NotEqual(0, ink.A)
        End Sub)
    End Sub

    <Fact>
    Public Sub APeriodOutOfOrderIsRefusedAndAnotherZoneOffersTheEditsForSaving()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            ELS_DBwriteTim(5, dllChr(8) & dllChr(0) & dllChr(12) & dllChr(0) & New String(dllChr(255), 80))
            Dim e = Program.editTimezonesF, title = ""
            Using d As New Dialogs(Dialogs.On(Of editTimezonesF)(Sub(f)
                    f.OPT_Set.PerformClick()
                    ClickCell(f, 0, 2, 9, 9)
                    ClickCell(f, 0, 2, 10, 11)
                    ' Closed with a save that is refused, the window stays.
                    f.Close()
                    Assert.True(f.Visible)
                    f.BUT_TzGoRight.PerformClick()
                    title = f.LAB_title.Text & "/" & f.TXT_TzNr.Text
                    f.OPT_Delete.PerformClick()
                    ClickCell(f, 0, 1)
                    ClickCell(f, 0, 1)
                    f.BUT_TzGoLeft.PerformClick()
                    f.BUT_back.PerformClick()
                End Sub),
                Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Ok),
                Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Yes))
                e.LoadForm()
                e.selectTZ(5)
                Assert.Equal(DialogResult.OK, e.ShowDialog())
                ' A period ending at its start is refused; one inside the first is warned of and its save refused, so
                ' the window and zone 5 stay. With both periods deleted, the next zone saves it by deleting it.
                Dim overlap = t(518) & " (" & t(121) & ")"
                Assert.Equal({t(189), overlap, t(188), overlap, t(188), overlap, t(188)}, d.Messages)
            End Using
            Assert.Equal(t(7) & " 5/5", title)
            Assert.Equal(0, ELS_DBreadTim(5, Space(84)))
            Assert.Equal(t(7) & " 4", e.LAB_title.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub VacationsListsFifteenSlotsAndSetsAndDeletesThem()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim afterSet As List(Of String) = Nothing, afterDelete As List(Of String) = Nothing
            Dim setTo = Function(fromD As Date, toD As Date) Dialogs.On(Of editvacationsF)(Sub(v)
                v.DateTimePicker1.Value = fromD
                v.DateTimePicker2.Value = toD
                v.BUT_Set.PerformClick()
            End Sub)
            Using d As New Dialogs(Icon(1),
                Dialogs.On(Of vacationsF)(Sub(f)
                    OnRow(f, f.LST_Vacations, 1, False)
                    OnRow(f, f.LST_Vacations, 14, False)
                    afterSet = Rows(f.LST_Vacations)
                    OnRow(f, f.LST_Vacations, 1, True)
                    OnRow(f, f.LST_Vacations, 14, False)
                    afterDelete = Rows(f.LST_Vacations)
                    f.btnBack.PerformClick()
                End Sub),
                setTo(#7/1/2024#, #7/14/2024#), setTo(#12/24/2025#, #1/6/2026#),
                Dialogs.On(Of editvacationsF)(Sub(v) v.BUT_Del.PerformClick()))
                Program.managementF.ShowDialog()
                Assert.True(d.Done)
            End Using
            Assert.Equal(15, afterSet.Count)
            Assert.Equal({"[01]", "[02] 01.07.24 14.07.24", "[15] 24.12.25 06.01.26"}, {afterSet(0), afterSet(1), afterSet(14)})
            Assert.Equal(Enumerable.Range(1, 15).Select(Function(i) "[" & i.ToString("00") & "]"), afterDelete)
            Assert.Equal(0, ELS_DBreadVac(1, 0, 0, 0, 0, 0, 0, 0, 0))
        End Sub)
    End Sub

    <Fact>
    Public Sub HolidaysListsThirtyTwoSlotsAndSetsAndDeletesThem()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim afterSet As List(Of String) = Nothing, afterDelete As List(Of String) = Nothing
            Dim setTo = Function(day As Date) Dialogs.On(Of editholidaysF)(Sub(h)
                h.DateTimePicker1.Value = day
                h.BUT_Set.PerformClick()
            End Sub)
            Using d As New Dialogs(Icon(2),
                Dialogs.On(Of holidaysF)(Sub(f)
                    OnRow(f, f.LST_Holidays, 0, False)
                    OnRow(f, f.LST_Holidays, 31, False)
                    afterSet = Rows(f.LST_Holidays)
                    OnRow(f, f.LST_Holidays, 0, True)
                    OnRow(f, f.LST_Holidays, 31, False)
                    afterDelete = Rows(f.LST_Holidays)
                    f.btnBack.PerformClick()
                End Sub),
                setTo(#12/24/2024#), setTo(#1/6/2099#),
                Dialogs.On(Of editholidaysF)(Sub(h) h.BUT_Del.PerformClick()))
                Program.managementF.ShowDialog()
                Assert.True(d.Done)
            End Using
            Assert.Equal(32, afterSet.Count)
            Assert.Equal({"[01] 24.12.24", "[02]", "[32] 06.01.99"}, {afterSet(0), afterSet(1), afterSet(31)})
            Assert.Equal(Enumerable.Range(1, 32).Select(Function(i) "[" & i.ToString("00") & "]"), afterDelete)
            Assert.Equal(0, ELS_DBreadHol(0, 0, 0, 0, 0))
        End Sub)
    End Sub

    <Fact>
    Public Sub DatesOutsideTwoThousandToTwentyNinetyNineOrInReverseAreRefused()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim v = Program.editvacationsF, h = Program.editholidaysF
            Using d As New Dialogs(Enumerable.Repeat(Dialogs.Answer(MsgBoxResult.Ok), 5).ToArray())
                v.set_date(3)
                For Each span In {({#12/31/1999#, #1/2/2000#}), ({#12/30/2099#, #1/1/2100#}), ({#7/14/2024#, #7/1/2024#}), ({#1/1/2000#, #12/31/2099#})}
                    v.DateTimePicker1.Value = span(0)
                    v.DateTimePicker2.Value = span(1)
                    Raise(v, "BUT_Set_Click", v.BUT_Set, EventArgs.Empty)
                    ' Refused: nothing is written and the dialog stays open.
                    If span(0).Year <> 2000 Then Assert.Equal("0 None", ELS_DBreadVac(3, 0, 0, 0, 0, 0, 0, 0, 0) & " " & v.DialogResult.ToString())
                Next
                h.set_date(4)
                For Each day In {#12/31/1999#, #1/1/2100#, #12/31/2099#}
                    h.DateTimePicker1.Value = day
                    Raise(h, "BUT_Set_Click", h.BUT_Set, EventArgs.Empty)
                    If day.Year <> 2099 Then Assert.Equal("0 None", ELS_DBreadHol(4, 0, 0, 0, 0) & " " & h.DialogResult.ToString())
                Next
                Assert.Equal({t(56), t(56), t(192), t(56), t(56)}, d.Messages)
            End Using
            ' The bounds themselves are kept.
            Dim fd, fm, fc, fy, td, tm, tc, ty As Byte
            Assert.Equal(1, ELS_DBreadVac(3, fd, fm, fc, fy, td, tm, tc, ty))
            Assert.Equal("1,1,20,0,31,12,20,99", String.Join(",", fd, fm, fc, fy, td, tm, tc, ty))
            Assert.Equal(1, ELS_DBreadHol(4, fd, fm, fc, fy))
            Assert.Equal("31,12,20,99", String.Join(",", fd, fm, fc, fy))
        End Sub)
    End Sub
End Class
