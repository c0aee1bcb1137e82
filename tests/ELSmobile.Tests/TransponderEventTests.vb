Imports System.ComponentModel
Imports System.IO
Imports RalroVio

' The transponder jobs (transpondersF, edittranspondersF) and the event jobs (eventsF) of the
' management menu, driven through the forms' own controls and handlers.
Public Class TransponderEventTests

    ' Shows the management menu as mainF does after F10 and answers its dialogs with the steps.
    Private Shared Function Manage(ParamArray steps() As Action(Of Form)) As List(Of String)
        Using d As New Dialogs(steps)
            Program.managementF.LoadForm()
            Program.managementF.ShowDialog()
            Assert.True(d.Done)
            Return d.Messages
        End Using
    End Function

    ' Enter on a menu icon (4 transponders, 5 events); Back once its window has closed.
    Private Shared Function Menu(index As Integer) As Action(Of Form)
        Return Dialogs.On(Of managementF)(Sub(m)
            m.LVI_Menu.Items(index).Focused = True
            Raise(m, "LVI_Menu_KeyUp", m.LVI_Menu, New KeyEventArgs(Keys.Enter))
            m.BUT_Back.PerformClick()
        End Sub)
    End Function

    Private Shared Sub Choose(f As transpondersF, key As String)
        f.lvTransponders.SelectedItems.Clear()
        f.lvTransponders.Items.Cast(Of ListViewItem).First(Function(i) i.Text = key).Selected = True
    End Sub

    ' A right-click on a transponder, then a menu entry (3 details, 5 delete), run by the menu timer.
    Private Shared Sub Context(f As transpondersF, key As String, entry As Integer)
        Choose(f, key)
        Raise(f, "cmsTransponder_Opening", f.cmsTransponder, New CancelEventArgs())
        Raise(f, "cmsTransponder_ItemClicked", f.cmsTransponder, New ToolStripItemClickedEventArgs(f.cmsTransponder.Items("CMSI0" & entry)))
        Raise(f, "TIM_MenuAction_Tick", f.TIM_MenuAction, EventArgs.Empty)
    End Sub

    ' A double-click on a transponder opens its edit dialog; once that has closed, seen reads the
    ' list, then Back.
    Private Shared Function Edit(key As String, Optional seen As Action(Of transpondersF) = Nothing) As Action(Of Form)
        Return Dialogs.On(Of transpondersF)(Sub(f)
            Choose(f, key)
            Raise(f, "lvTransponders_DoubleClick", f.lvTransponders, EventArgs.Empty)
            seen?.Invoke(f)
            f.BUT_Back.PerformClick()
        End Sub)
    End Function

    ' Selects the devices named in an access list (an entry reads "name" or "name [tz]").
    Private Shared Sub Pick(list As ListBox, ParamArray names() As String)
        list.ClearSelected()
        For i = 0 To list.Items.Count - 1
            If names.Contains(Split(list.Items(i).ToString(), " [")(0)) Then list.SetSelected(i, True)
        Next
    End Sub

    Private Shared Function Rows(list As ListView) As String
        Return String.Join("|", list.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(";", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
    End Function

    Private Shared Function Slot(type As Byte) As Integer
        Return TestProgram.Devices().First(Function(d) d.Item2 = type).Item1
    End Function

    ' The timezone of a device's access for a transponder, 255 for none.
    Private Shared Function Tz(dev As Integer, trd As Integer) As Integer
        Dim z, b2, b3, b4 As Byte
        Return If(ELS_DBreadLOC(dev, trd, z, b2, b3, b4) = 1, z, 255)
    End Function

    <Fact>
    Public Sub TheListShowsEachTransponderWithItsTypeIconAndDetailsShowTheChosenOne()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim list As String = Nothing
            Dim msgs = Manage(Menu(4), Dialogs.On(Of transpondersF)(Sub(f)
                list = Rows(f.lvTransponders) & " " & f.TXT_TrdCnt.Text & " " & String.Join(",", f.lvTransponders.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex))
                Context(f, "0C.00000003", 3)
                Context(f, "01.00000004", 3)
                f.BUT_Back.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok))
            ' Icons: HITAG1, HITAG2, HITAGS, HITAG1 of function 128 and of 64, EM1, EM2.
            Assert.Equal("01.00000001;Pan, Peter|00.00000002;Duck, Donald|0C.00000003;Skywalker, Luke|01.00000004;" & t(198) & "|01.00000005;" & t(199) & "|2A.00000006;Mouse, Minni|2B.00000007;Snoopy (7) 3,0,4,2,1,5,6", list)
            Assert.Equal(t(14) & ": 0C.00000003" & vbCrLf & t(195) & ": " & t(471) & vbCrLf & t(40) & ": " & t(472) & vbCrLf & t(196) & ": " & t(197) & vbCrLf & t(134) & ": " & vbCrLf & t(41) & " 01.01.2010 00:00" & vbCrLf & t(42) & " 31.12.2020 23:50", msgs(0))
            Assert.Contains(t(196) & ": " & t(198), msgs(1))
        End Sub)
    End Sub

    <Fact>
    Public Sub EditingSavesTheNamesTheRoundedValidityAndTheNewAccess()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim shown As String = Nothing
            Dim msgs = Manage(Menu(4), Edit("01.00000001", Sub(f) shown = f.lvTransponders.Items(0).SubItems(1).Text), Dialogs.On(Of edittranspondersF)(Sub(e)
                e.TXT_Firstname.Text = "Petra"
                e.TXT_Lastname.Text = "Pan-Ng"
                ' Two devices apart in the sorted list.
                Pick(e.LST_NoAccess, "ELS-P", t(583))
                e.BUT_Add.PerformClick()
                e.DTP_from.Value = New Date(2024, 3, 1, 8, 3, 0)
                e.DTP_to.Value = New Date(2025, 6, 30, 17, 47, 0)
                e.BUT_Save.PerformClick()
                ' Back with an unsaved change asks once; No keeps what was saved.
                e.TXT_Firstname.Text = "Pat"
                e.btnBack.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.No))
            Assert.Equal({t(507) & vbCrLf & t(41) & " 01.03.2024 08:10" & vbCrLf & t(42) & " 30.06.2025 17:45", t(188)}, msgs)
            Assert.Equal("Pan-Ng, Petra", shown)
            Dim trd = ELS_DBfindTransponderID(1, 1), typ As Byte, id As Integer, last = New String(dllChr(0), 21), first = last, data = last
            ELS_DBgetTransponder(trd, typ, id, last, first, data)
            Assert.Equal("Pan-Ng Petra 1 3 24 8 10 30 6 25 17 45", RTrim(last) & " " & RTrim(first) & " " & String.Join(" ", Enumerable.Range(1, 10).Select(Function(i) dllMID(data, i))))
            ' New access gets timezone 32; the other ten devices stay without.
            Assert.Equal({32, 32, 10}, {Tz(Slot(21), trd), Tz(Slot(34), trd), TestProgram.Devices().Where(Function(d) Tz(d.Item1, trd) = 255).Count()})
        End Sub)
    End Sub

    <Fact>
    Public Sub TimezoneChangeNeedsSavedListsAndBackOffersToSaveWhatIsUnsaved()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            ELS_DBwriteTim(5, New String(dllChr(0), 84))
            Dim trd = ELS_DBfindTransponderID(1, 1), offered As String = Nothing
            ELS_DBwriteLOC(Slot(21), trd, 32, 0, 0, 0)
            ELS_DBwriteLOC(Slot(34), trd, 32, 0, 0, 0)
            Dim msgs = Manage(Menu(4), Edit("01.00000001"), Dialogs.On(Of edittranspondersF)(Sub(e)
                Pick(e.LST_Access, "ELS-P")
                e.MI_AccessList_ChangeTimezone.PerformClick()
                Pick(e.LST_Access, t(583))
                e.BUT_Remove.PerformClick()
                e.MI_AccessList_ChangeTimezone.PerformClick()
                ' A start after the end is reported and nothing is saved.
                e.DTP_from.Value = New Date(2026, 1, 1)
                e.DTP_to.Value = New Date(2025, 12, 31)
                e.btnBack.PerformClick()
            End Sub), Dialogs.On(Of timezonesDialogF)(Sub(z)
                offered = String.Join(",", z.CMB_SelectTimezone.Items.Cast(Of String))
                z.CMB_SelectTimezone.Text = "5"
                z.BUT_Set.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Ok))
            Assert.Equal("5,32", offered)
            Assert.Equal({t(181) & " 5" & vbCrLf & t(200) & " 1", t(57), t(188), t(56) & vbCrLf & "31.12.2025 < 01.01.2026 !"}, msgs)
            ' The new timezone went to ELS-P alone; the removed access was not saved.
            Assert.Equal({5, 32}, {Tz(Slot(21), trd), Tz(Slot(34), trd)})
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndRemovesTheTransponderWithItsAccess()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim trd = ELS_DBfindTransponderID(43, 7), count As String = Nothing
            ELS_DBwriteLOC(Slot(21), trd, 32, 0, 0, 0)
            Dim msgs = Manage(Menu(4), Dialogs.On(Of transpondersF)(Sub(f)
                Context(f, "2B.00000007", 5)
                Choose(f, "2B.00000007")
                Raise(f, "lvTransponders_KeyDown", f.lvTransponders, New KeyEventArgs(Keys.Delete))
                count = f.TXT_TrdCnt.Text & f.lvTransponders.Items.Count
                f.BUT_Back.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.No), Dialogs.Answer(MsgBoxResult.Yes))
            Dim asked = "2B.00000007" & vbCrLf & vbCrLf & t(193)
            Assert.Equal({asked, asked}, msgs)
            Assert.Equal({"(6)6", "3000", "255"}, {count, CStr(ELS_DBfindTransponderID(43, 7)), CStr(Tz(Slot(21), trd))})
        End Sub)
    End Sub

    ' One 10-byte record in the stand-in's layout (DLL_DATABASE.vb), in 2024, seconds 0.
    Private Shared Function Ev(code%, d%, mo%, h%, mi%, typ%, num%) As String
        Dim t = (24 << 26) Or (mo << 22) Or (d << 17) Or (h << 12) Or (mi << 6)
        Return dllChr(code) & dllChr(t >> 24) & dllChr(t >> 16) & dllChr(t >> 8) & dllChr(t) & dllChr(typ) & dllChr(num >> 24) & dllChr(num >> 16) & dllChr(num >> 8) & dllChr(num)
    End Function

    ' The demo data with events stored as eventsF and onebuttongoF store them read in, end
    ' markers included; returns the device IDs by type.
    Private Shared Function DemoWithEvents() As Dictionary(Of Byte, Integer)
        TestProgram.DemoDatabase()
        Dim ids As New Dictionary(Of Byte, Integer)
        For Each d In TestProgram.Devices()
            Dim typ As Byte, id As Integer, name = New String(dllChr(0), 41), data = New String(dllChr(0), 21)
            ELS_DBgetELSdevice(d.Item1, typ, id, name, data)
            ids(typ) = id
        Next
        ELS_DBwriteEvents(21, ids(21), 0, Ev(1, 15, 3, 8, 30, 1, 1) & Ev(7, 16, 3, 10, 11, 255, 0), 0)
        ' AccessManager: type byte 65 is time plan 1 with transponder type 1.
        ELS_DBwriteEvents(54, ids(54), 0, Ev(2, 1, 4, 7, 0, 65, 4), 0)
        ELS_DBwriteEvents(0, 0, 0, CStr(0), 0)
        ELS_DBwriteProtectorEvents(33, ids(33), 0, Ev(198, 2, 5, 12, 0, 0, 1) & Ev(3, 2, 5, 12, 1, 12, 3), 0)
        ELS_DBwriteProtectorEvents(64, ids(64), 0, Ev(236, 3, 6, 13, 0, 0, 2) & Ev(4, 3, 6, 13, 5, 42, 6), 0)
        ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
        Return ids
    End Function

    ' A click on a device node; the menu timer then shows its events.
    Private Shared Sub Click(f As eventsF, device As String)
        f.DeviceTree.SelectedNode = f.DeviceTree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).First(Function(n) n.Text = device)
        Raise(f, "DeviceTree_NodeMouseClick", f.DeviceTree, New TreeNodeMouseClickEventArgs(f.DeviceTree.SelectedNode, MouseButtons.Left, 1, 0, 0))
        Raise(f, "TimerMenuAction_Tick", f.TimerMenuAction, EventArgs.Empty)
    End Sub

    ' A context menu entry of the device tree or the event list, run by the menu timer.
    Private Shared Sub Context(f As eventsF, eventList As Boolean, entry As Integer)
        Dim menu = If(eventList, f.cmsEvents, f.cmsDevices)
        Raise(f, If(eventList, "cmsEvents", "cmsDevices") & "_ItemClicked", menu, New ToolStripItemClickedEventArgs(menu.Items("CMSI0" & entry)))
        Raise(f, "TimerMenuAction_Tick", f.TimerMenuAction, EventArgs.Empty)
    End Sub

    Private Shared Function Tree(f As eventsF) As String
        Return String.Join("|", f.DeviceTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ": " & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text))))
    End Function

    <Fact>
    Public Sub TheTreeListsTheDevicesWithEventsAndAClickShowsThemDecodedWithTheirTexts()
        UI.Run(Sub()
            DemoWithEvents()
            Dim seen As New List(Of String)
            Manage(Menu(5), Dialogs.On(Of eventsF)(Sub(f)
                seen.Add(Tree(f))
                For Each device In {"ELS-P", "AccessManager V3", t(582), t(494)}
                    Click(f, device)
                    seen.Add(f.TXT_DeviceName.Text & " " & Rows(f.EventList))
                Next
                f.btnBack.PerformClick()
            End Sub))
            ' Event code n shows text t(215 + n); transponders show by name.
            Assert.Equal({"15 - ELS-P: ELS-P|36 - AccessManager: AccessManager V3|21 - " & t(582) & ": " & t(582) & "|40 - " & t(494) & ": " & t(494),
                          t(15) & ": ELS-P 0001;15.03.2024   08:30:00;;Pan, Peter;" & t(216) & ";|0002;16.03.2024   10:11:00;;;" & t(222) & ";",
                          t(15) & ": AccessManager V3 0001;01.04.2024   07:00:00;1;" & t(198) & ";" & t(217) & ";",
                          t(15) & ": " & t(582) & " 0001;02.05.2024   12:00:00;;;" & t(413) & ";<+>|0002;02.05.2024   12:01:00;;Skywalker, Luke;" & t(218) & ";",
                          t(15) & ": " & t(494) & " 0001;03.06.2024   13:00:00;;;" & t(451) & ";" & t(496) & ": " & t(499) & "|0002;03.06.2024   13:05:00;;Mouse, Minni;" & t(219) & ";"}, seen)
        End Sub)
    End Sub

    <Fact>
    Public Sub DeletingADevicesEventsAsksFirstAndLeavesTheOthers()
        UI.Run(Sub()
            Dim ids = DemoWithEvents(), left As String = Nothing
            Dim msgs = Manage(Menu(5), Dialogs.On(Of eventsF)(Sub(f)
                Click(f, t(582))
                Context(f, False, 2)
                Raise(f, "DeviceTree_KeyDown", f.DeviceTree, New KeyEventArgs(Keys.Delete))
                ' The rebuilt tree has no node selected: Del again asks nothing and deletes nothing.
                Raise(f, "DeviceTree_KeyDown", f.DeviceTree, New KeyEventArgs(Keys.Delete))
                left = Tree(f)
                f.btnBack.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.No), Dialogs.Answer(MsgBoxResult.Yes))
            Dim asked = "21." & hex0(ids(33), 8) & " (" & t(582) & ")" & vbCrLf & t(69)
            Assert.Equal({asked, asked}, msgs)
            Assert.Equal("15 - ELS-P: ELS-P|36 - AccessManager: AccessManager V3|40 - " & t(494) & ": " & t(494), left)
            Assert.Equal({0, 2}, {CInt(ELS_getProtectorEvents(33, ids(33), 0, "")), CInt(ELS_getProtectorEvents(64, ids(64), 0, ""))})
        End Sub)
    End Sub

    ' Types a file name into Mono's save dialog and presses Save; Nothing presses Cancel.
    Private Shared Function SaveAs(file As String) As Action(Of Form)
        Return Sub(f)
            If file Is Nothing Then f.CancelButton.PerformClick() : Return
            Dim all As New List(Of Control) From {f}
            For i = 0 To Integer.MaxValue
                If i = all.Count Then Exit For
                all.AddRange(all(i).Controls.Cast(Of Control))
            Next
            all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
            f.AcceptButton.PerformClick()
        End Sub
    End Function

    <Fact>
    Public Sub ExportWritesTheShownEventsAsCsvAndCancelWritesNothing()
        UI.Run(Sub()
            Dim ids = DemoWithEvents(), file = Path.Combine(TestProgram.Folder, "guardian.csv"), cancelled = True
            System.IO.File.Delete(file)
            Manage(Menu(5), Dialogs.On(Of eventsF)(Sub(f)
                Click(f, t(582))
                Context(f, True, 1)
                cancelled = Not System.IO.File.Exists(file)
                Context(f, True, 1)
                f.btnBack.PerformClick()
            End Sub), SaveAs(Nothing), SaveAs(file))
            Assert.True(cancelled)
            Assert.Equal({t(15) & ": " & t(582), t(12) & ": 21." & hex0(ids(33), 8), "",
                          """" & String.Join(""";""", t(572), t(571), t(573), t(14), t(574), t(575)) & """",
                          """0001"";""02.05.2024   12:00:00"";"""";""'"";""" & t(413) & """;""<+>""",
                          """0002"";""02.05.2024   12:01:00"";"""";""'Skywalker, Luke"";""" & t(218) & """;"""""}, System.IO.File.ReadAllLines(file))
        End Sub)
    End Sub

    <Fact>
    Public Sub ReadingATransponderOrEventsFromADeviceStopsAtTheDemoBarrier()
        UI.Run(Sub()
            DemoWithEvents()
            Dim msgs = Manage(Menu(4), Dialogs.On(Of transpondersF)(Sub(f)
                f.BUT_AddTransponder.PerformClick()
                f.BUT_Back.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok))
            msgs.AddRange(Manage(Menu(5), Dialogs.On(Of eventsF)(Sub(f)
                Click(f, "ELS-P")
                f.BUT_ReadInEventsNow.PerformClick()
                f.btnBack.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok)))
            Dim barrier = "ELSmobile in DEMO-Mode without valid license number.!"
            Assert.Equal({barrier, barrier}, msgs)
            Assert.Equal(7, TestProgram.Transponders().Count)
        End Sub)
    End Sub
End Class
