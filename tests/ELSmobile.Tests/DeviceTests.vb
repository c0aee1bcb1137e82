Imports System.ComponentModel
Imports RalroVio

' The device jobs: the device list and its context menu, the to-do mark as the main window shows
' it, the edit dialog and what it stores, device events, and the jobs that stop at the demo barrier.
Public Class DeviceTests

    ' The slot of the first stored device of the given type.
    Private Shared Function Slot(ByVal type As Byte) As Integer
        Return TestProgram.Devices().First(Function(d) d.Item2 = type).Item1
    End Function

    Private Shared Function Item(ByVal f As devicesF, ByVal s As Integer) As ListViewItem
        Return f.lvDevices.Items("DBID" & str0(s, 3))
    End Function

    ' Selects the device in slot s and opens the context menu on it, as a right-click does.
    Private Shared Function Opening(ByVal f As devicesF, ByVal s As Integer) As ToolStripItemCollection
        Item(f, s).Selected = True
        Raise(f, "cmsDevices_Opening", f.cmsDevices, New CancelEventArgs())
        Return f.cmsDevices.Items
    End Function

    ' Clicks context-menu entry k on the device in slot s (3 details, 8/9 to-do add/remove,
    ' 11 events). The click arms the menu timer, whose tick runs the action.
    Private Shared Sub Menu(ByVal f As devicesF, ByVal s As Integer, ByVal k As Integer)
        Raise(f, "cmsDevices_ItemClicked", f.cmsDevices, New ToolStripItemClickedEventArgs(Opening(f, s)(k)))
        Raise(f, "TimerMenuAction_Tick", f.TimerMenuAction, EventArgs.Empty)
    End Sub

    ' Opens the device list as the management menu does; the steps answer what it opens.
    Private Shared Function Devices(ByVal steps As IEnumerable(Of Action(Of Form))) As List(Of String)
        Using d As New Dialogs(steps.ToArray())
            Program.devicesF.LoadForm()
            Program.devicesF.ShowDialog()
            Assert.True(d.Done)
            Return d.Messages
        End Using
    End Function

    ' The steps that open the edit dialog on slot s by double-click and act in it.
    Private Shared Function Edit(ByVal s As Integer, ByVal act As Action(Of editDevicesF)) As Action(Of Form)()
        Return {Dialogs.On(Of devicesF)(Sub(f)
            Item(f, s).Selected = True
            Raise(f, "lvDevices_DoubleClick", f.lvDevices, EventArgs.Empty)
        End Sub), Dialogs.On(act)}
    End Function

    Private Shared ReadOnly Back As Action(Of Form) = Dialogs.On(Of devicesF)(Sub(f) f.btnBack.PerformClick())
    Private Shared ReadOnly OK As Action(Of Form) = Dialogs.Answer(MsgBoxResult.Ok)

    ' Bytes at the given positions of the stored state of the device in slot s.
    Private Shared Function Data(ByVal s As Integer, ParamArray pos() As Integer) As String
        Dim typ As Byte, id As Integer, d = New String(dllChr(0), 21)
        ELS_DBgetELSdevice(s, typ, id, New String(dllChr(0), 41), d)
        Return String.Join(",", pos.Select(Function(p) dllMID(d, p)))
    End Function

    ' The transponder slots the device in slot s has access to, each with its timezone.
    Private Shared Function Access(ByVal s As Integer) As String
        Dim tz, b2, b3, b4 As Byte
        Return String.Join(",", TestProgram.Transponders().Where(Function(k) ELS_DBreadLOC(s, k, tz, b2, b3, b4) = 1).Select(Function(k) k & ":" & tz))
    End Function

    ' From the main window: F10, Devices in the management menu, the actions in the device list,
    ' Back, Back.
    Private Shared Sub FromMain(ByVal main As mainF, ParamArray acts() As Action(Of devicesF))
        Dim steps = {Dialogs.On(Of managementF)(Sub(f)
            f.LVI_Menu.Items(3).Focused = True
            Raise(f, "LVI_Menu_DoubleClick", f.LVI_Menu, EventArgs.Empty)
        End Sub)}.Concat(acts.Select(Function(a) Dialogs.On(a))).Concat({Back, Dialogs.On(Of managementF)(Sub(f) f.BUT_Back.PerformClick())})
        Using d As New Dialogs(steps.ToArray())
            Raise(main, "mainF_KeyUp", main, New KeyEventArgs(Keys.F10))
            Assert.True(d.Done)
        End Using
    End Sub

    <Fact>
    Public Sub ToDoMarksSetInTheDeviceListShowInTheMainWindowsToDoList()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            addReg("LANGUAGE", "English")
            Array.Clear(LG, 0, LG.Length)
            Dim am = Slot(50), prot = Slot(64)
            Using main As New mainF()
                Using d As New Dialogs(Dialogs.Input("DEMO"))
                    main.Show()
                End Using
                Dim toDo = Function() String.Join(",", main.LST_ToDo.Items.Cast(Of Object)) & main.LST_ToDo.Visible
                Assert.Equal("False", toDo())
                FromMain(main, Sub(f) Menu(f, am, 8), Sub(f) Menu(f, prot, 8))
                Assert.Equal("AccessManager V1,Protector BasicTrue", toDo())
                FromMain(main, Sub(f) Menu(f, am, 9))
                Assert.Equal("Protector BasicTrue", toDo())
                FromMain(main, Sub(f) Menu(f, prot, 9))
                Assert.Equal("False", toDo())
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub ListShowsEachDeviceWithItsTypeIconTheCountAndTheDetails()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            ' A name starting with byte 255 is listed as the device's ID.
            ELS_DBsetELSdevice(ELS_DBnewDevice(21, &H1234), 21, &H1234, dllChr(255) & "x", New String(dllChr(0), 21))
            Dim prot = Slot(64), list = "", count = "", onTop = False
            Dim msgs = Devices({Dialogs.On(Of devicesF)(Sub(f)
                list = String.Join(",", f.lvDevices.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex & i.Text))
                count = f.txtDevCnt.Text
                onTop = f.GetChildAtPoint(f.txtDevCnt.Location + New Size(2, 2)) Is f.txtDevCnt
                Menu(f, prot, 8)
                Menu(f, prot, 3)
            End Sub), OK, Dialogs.On(Of devicesF)(Sub(f) Menu(f, Slot(21), 3)), OK, Back})
            Assert.Equal("0ELS-P,1AccessManager V1,1AccessManager V2,1AccessManager V3," & String.Join(",", {494, 495, 510, 511, 512, 513}.Select(Function(n) "2" & t(n))) &
                         ",4" & t(582) & ",4" & t(583) & ",0<0x00001234>", list)
            Assert.Equal("(13)", count)
            Assert.True(onTop, "the count is hidden")
            ' The Protector is marked for the to-do list; its state holds no mode and battery band 1.
            Assert.Empty({t(12) & ": 40.", t(160) & " " & t(161), t(494), t(496) & ": -", t(508) & ": > 75%"}.Where(Function(x) Not msgs(0).Contains(x)))
            Assert.Empty({": 15.", t(160) & " " & t(162), t(163), t(166) & " [1]: " & t(169)}.Where(Function(x) Not msgs(1).Contains(x)))
        End Sub)
    End Sub

    <Fact>
    Public Sub EditStoresTheNameTheOptionsAndTheAccessListAndTheListShowsTheNewName()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim s = Slot(75), ext(9) As Byte, shown = "", lists = ""
            ' A read-in stores the firmware byte; from 37 on the depassivation slot can be chosen.
            ext(0) = 40 : ELS_DBsetELSdevice2(s, ext(0))
            Devices(Edit(s, Sub(f)
                f.TXT_Description.Text = "Back door"
                f.CMB_CouplingTime.SelectedIndex = 9
                f.CMB_FreeOpenTZ.SelectedIndex = 3
                f.CMB_OverrideTZ1.SelectedIndex = 4
                f.CMB_SpecialFunction.SelectedIndex = 1
                f.CHK_BattSaveMode.Checked = True
                f.CMB_DepassivNo.SelectedIndex = 3
                ' Duck Donald and Pan Peter get access and are saved; then Duck Donald loses it.
                f.LST_NoAccess.SetSelected(0, True) : f.LST_NoAccess.SetSelected(2, True)
                f.BUT_Add.PerformClick()
                f.BUT_Save.PerformClick()
                f.LST_Access.SetSelected(0, True) : f.BUT_Remove.PerformClick()
                f.BUT_Save.PerformClick()
                lists = String.Join(",", f.LST_Access.Items.Cast(Of Object)) & "/" & f.LST_NoAccess.Items.Count
                f.btnBack.PerformClick()
            End Sub).Append(Dialogs.On(Of devicesF)(Sub(f)
                shown = Item(f, s).Text
                f.btnBack.PerformClick()
            End Sub)))
            Assert.Equal("Back door", shown)
            Assert.Equal("Back door", TestProgram.Devices().First(Function(d) d.Item1 = s).Item3)
            ' Coupling time, free-open TZ, special function, override TZ A and B, battery-save mode.
            Assert.Equal("10,3,1,4,0,2", Data(s, 10, 11, 12, 17, 18, 19))
            ELS_DBgetELSdevice2(s, ext(0))
            Assert.Equal(2, ext(1))
            Assert.Equal("Pan Peter [32]/6", lists)
            Assert.Equal("0:32", Access(s))
        End Sub)
    End Sub

    <Fact>
    Public Sub GuardianOfficeTimezoneIsOfferedForItsSpecialFunctionsFromFirmware51On()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim old = Slot(33), s = Slot(34), ext(9) As Byte, seen As New List(Of String)
            ext(0) = 51 : ELS_DBsetELSdevice2(s, ext(0))
            Dim offer = Sub(f As editDevicesF) seen.Add(f.CMB_SpecialFunction.Items.Count & "," & f.CMB_OfficeTZ.Enabled & "," & f.CMB_OfficeTZ.Visible)
            Dim stored = Sub()
                             ELS_DBgetELSdevice2(s, ext(0))
                             seen.Add(ext(2) & "," & Data(s, 12))
                         End Sub
            Devices(Edit(old, Sub(f)
                offer(f)
                f.btnBack.PerformClick()
            End Sub).Concat(Edit(s, Sub(f)
                offer(f)
                ' Option 1 of the EL-64 shows the office timezone; 5 is kept.
                f.CMB_SpecialFunction.SelectedIndex = 2
                offer(f)
                f.CMB_OfficeTZ.SelectedIndex = 4
                f.BUT_Save.PerformClick()
                stored()
                ' Any other function hides it and stores timezone 32.
                f.CMB_SpecialFunction.SelectedIndex = 1
                offer(f)
                f.BUT_Save.PerformClick()
                f.btnBack.PerformClick()
            End Sub)).Append(Back))
            stored()
            Assert.Equal({"2,False,False", "4,True,False", "4,True,True", "5,3", "4,True,False", "32,1"}, seen)
        End Sub)
    End Sub

    <Fact>
    Public Sub ReaderIdsOfAnAccessManagerAreStoredInItsStateAndARepeatedIdIsRefused()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim v1 = Slot(50), v3 = Slot(54), shown = ""
            Dim msgs = Devices(Edit(v1, Sub(f)
                f.BUT_ExtReader.PerformClick()
                ' Only hex digits are kept; reader 3 repeats reader 1.
                f.TXT_Rd1.Text = "1g2ab" : f.TXT_Rd2.Text = "cafe" : f.TXT_Rd3.Text = "12AB"
                f.BUT_Save.PerformClick()
                f.btnBack.PerformClick()
            End Sub).Append(OK).Concat(Edit(v1, Sub(f)
                shown = f.TXT_Rd1.Text & "," & f.TXT_Rd2.Text & "," & f.TXT_Rd3.Text
                f.btnBack.PerformClick()
            End Sub)).Concat(Edit(v3, Sub(f)
                f.TXT_Rd1.Text = "a1"
                f.BUT_Save.PerformClick()
                f.btnBack.PerformClick()
            End Sub)).Append(Back))
            Assert.Equal({t(484)}, msgs)
            ' Tag type, the count of readers written, then marker 49 and four ID bytes per reader.
            Assert.Equal("3,2,49,0,0,18,171,49,0,0,202,254,0", Data(v1, Enumerable.Range(1, 13).ToArray()))
            Assert.Equal("000012AB,0000CAFE,", shown)
            ' Version 3: marker 53 from byte 1, padded with 255; bytes 16-20 are kept.
            Assert.Equal("53,0,0,0,161" & String.Concat(Enumerable.Repeat(",255", 15)), Data(v3, Enumerable.Range(1, 20).ToArray()))
        End Sub)
    End Sub

    <Fact>
    Public Sub ChosenSpsProgramOffersItsTimeParametersWhichAreCappedSavedAndShownAgain()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim s = Slot(21), seen As New List(Of String), b(15) As Byte
            ' The program number and name, then the labels and values of the time fields ("-": not in use).
            Dim shown = Function(f As editDevicesF) f.TXT_SpsConfigNum.Text & " " & RTrim(f.CMB_SpsSelect.Text) & ": " & String.Join(",", New Control() {
                f.LAB_TimeParameter1, f.TXT_TimeParameter1, f.LAB_TimeParameter2, f.TXT_TimeParameter2, f.LAB_TimeParameter3,
                f.TXT_TimeParameter3, f.LAB_TimeParameter4, f.TXT_TimeParameter4, f.TXT_TimeParameter5}.Select(Function(c) c.Text))
            Devices(Edit(s, Sub(f)
                seen.Add(String.Join(",", f.CMB_SpsSelect.Items.Cast(Of Object).Select(Function(i) RTrim(i.ToString()))) & "," & f.TXT_TimeParameter1.Text)
                f.CMB_SpsSelect.SelectedIndex = 1
                seen.Add(shown(f))
                For Each p In {1, 4, 5}
                    f.Controls.Find("TXT_TimeParameter" & p, True)(0).Text = "1500"
                    Raise(f, "TXT_TimeParameter" & p & "_Leave", f, EventArgs.Empty)
                Next
                seen.Add(f.TXT_TimeParameter1.Text & "," & f.TXT_TimeParameter4.Text & "," & f.TXT_TimeParameter5.Text)
                f.TXT_TimeParameter1.Text = "25" : f.TXT_TimeParameter2.Text = "3"
                f.BUT_Save.PerformClick()
                f.btnBack.PerformClick()
            End Sub).Concat(Edit(s, Sub(f)
                seen.Add(shown(f))
                f.btnBack.PerformClick()
            End Sub)).Append(Back))
            Assert.Equal({"-,Door release with alarm horn,-",
                          "1 Door release with alarm horn: Release time,0,Pulse pause,0,Open time limit,0,Horn time,0,0", "999,999,31",
                          "1 Door release with alarm horn: Release time,25,Pulse pause,3,Open time limit,0,Horn time,0,31"}, seen)
            ELS_readSPSconfig(s, b(0), b(1), b(2), b(3), b(4), b(5), b(6), b(7), b(8), b(9), b(10), b(11), b(12), b(13), b(14), b(15))
            ' Program 1 with its five flags; parameters 1 and 2 in tenths of a second (250 = 0,250; 30 = 0,30); timezone 31.
            Assert.Equal("1,1,1,1,1,1,0,250,0,30,0,0,0,0,0,31", String.Join(",", b))
        End Sub)
    End Sub

    <Fact>
    Public Sub TimezoneOfAccessEntriesChangesOnlyWhenSavedAndBackOffersToSave()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            ELS_DBwriteTim(5, New String(dllChr(0), 84))
            Dim s = Slot(64), lists = ""
            Dim change = Sub(f As editDevicesF)
                             f.LST_Access.SetSelected(0, True)
                             Raise(f, "MI_AccessList_ChangeTimezone_Click", f, EventArgs.Empty)
                         End Sub
            ' Duck Donald and Mouse Minni get access; the change is refused until Back saves them.
            Dim msgs = Devices(Edit(s, Sub(f)
                f.LST_NoAccess.SetSelected(0, True) : f.LST_NoAccess.SetSelected(1, True)
                f.BUT_Add.PerformClick()
                change(f)
                f.btnBack.PerformClick()
            End Sub).Concat({OK, Dialogs.Answer(MsgBoxResult.Yes)}).Concat(Edit(s, Sub(f)
                change(f)
                lists = String.Join(",", f.LST_Access.Items.Cast(Of Object))
                f.btnBack.PerformClick()
            End Sub)).Concat({Dialogs.On(Of timezonesDialogF)(Sub(f)
                f.CMB_SelectTimezone.Text = "5"
                f.BUT_Set.PerformClick()
            End Sub), OK, Back}))
            Assert.Equal({t(57), t(188) & Space(20), t(181) & " 5" & vbNewLine & t(180) & " 1"}, msgs)
            Assert.Equal("Duck Donald [5],Mouse Minni [32]", lists)
            Assert.Equal("1:5,5:32", Access(s))
        End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAsksFirstAndDropsTheDeviceFromListAndDatabase()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim s = Slot(73), count = "", listed = True, typ As Byte, id As Integer
            ELS_DBgetELSdevice(s, typ, id, New String(dllChr(0), 41), New String(dllChr(0), 21))
            Dim del = Dialogs.On(Of devicesF)(Sub(f)
                count &= f.txtDevCnt.Text
                Item(f, s).Selected = True
                Raise(f, "lvDevices_KeyDown", f.lvDevices, New KeyEventArgs(Keys.Delete))
            End Sub)
            ReloadToDoList = False
            Dim msgs = Devices({del, Dialogs.Answer(MsgBoxResult.No), del, Dialogs.Answer(MsgBoxResult.Yes), Dialogs.On(Of devicesF)(Sub(f)
                count &= f.txtDevCnt.Text
                listed = Item(f, s) IsNot Nothing
                f.btnBack.PerformClick()
            End Sub)})
            Assert.Equal({"49." & hex0(id, 8) & vbNewLine & vbNewLine & t(153)}, msgs.Distinct())
            Assert.Equal("(12)(12)(11)", count)
            Assert.False(listed)
            Assert.DoesNotContain(TestProgram.Devices(), Function(d) d.Item2 = 73)
            Assert.True(ReloadToDoList)
        End Sub)
    End Sub

    <Fact>
    Public Sub EventsOfADeviceOpenFromItsMenuEntryOnlyWhenItHasEvents()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim s = Slot(21), typ As Byte, id As Integer, seen As New List(Of String)
            ELS_DBgetELSdevice(s, typ, id, New String(dllChr(0), 41), New String(dllChr(0), 21))
            ' A block with two records (code, date and time MSB first, no transponder), as a read-in stores it.
            Dim ev = Function(code%, t%) dllChr(code) & dllChr(t >> 24) & dllChr(t >> 16) & dllChr(t >> 8) & dllChr(t) & dllChr(255) & New String(dllChr(0), 4)
            ELS_DBwriteEvents(21, id, 0, ev(1, (24 << 26) Or (3 << 22) Or (15 << 17) Or (10 << 12) Or (20 << 6) Or 30) & ev(2, (24 << 26) Or (3 << 22) Or (16 << 17)) & New String(dllChr(0), 80), 0)
            Devices({Dialogs.On(Of devicesF)(Sub(f)
                seen.Add(Opening(f, Slot(50))(11).Enabled & "," & Opening(f, s)(11).Enabled)
                Menu(f, s, 11)
            End Sub), Dialogs.On(Of eventsF)(Sub(f)
                seen.Add(f.TXT_DeviceName.Text.TrimEnd())
                seen.AddRange(f.EventList.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                f.btnBack.PerformClick()
            End Sub), Back})
            Assert.Equal({"False,True", t(15) & ": ELS-P", "15.03.2024   10:20:30", "16.03.2024   00:00:00"}, seen)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddDeviceRfConfigurationAndServiceActionsStopAtTheDemoBarrier()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            ' The RF button shows only with registry RFCONFIG=TRUE, which is read at the start.
            ELS4PDA_RFCONFIG = True : Program.devicesF = Nothing
            Dim rf = False, msgs As List(Of String)
            Try
                msgs = Devices({Dialogs.On(Of devicesF)(Sub(f)
                    rf = f.btnRFConfig.Visible
                    f.btnAddDevice.PerformClick()
                End Sub), OK, Dialogs.On(Of devicesF)(Sub(f) f.btnRFConfig.PerformClick()), OK,
                    Dialogs.On(Of devicesF)(Sub(f) f.btnService.PerformClick()),
                    Dialogs.On(Of serviceF)(Sub(f) f.btnServiceReport.PerformClick()), OK,
                    Dialogs.On(Of serviceF)(Sub(f) f.btnServiceAuth.PerformClick()), OK,
                    Dialogs.On(Of serviceF)(Sub(f) f.btnBack.PerformClick()), Back})
            Finally
                ELS4PDA_RFCONFIG = False : Program.devicesF = Nothing
            End Try
            Assert.True(rf)
            Assert.Equal(Enumerable.Repeat("ELSmobile in DEMO-Mode without valid license number.!", 4), msgs)
            Assert.Equal(12, DB_DeviceCount())
        End Sub)
    End Sub
End Class
