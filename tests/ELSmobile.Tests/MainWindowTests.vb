Imports System.IO
Imports RalroVio

' The main window's jobs, and the users, system and configuration jobs of the management menu.
Public Class MainWindowTests

    ' The main window as the start shows it in demo mode (English kept, DEMO at the licence prompt).
    Private Shared Function Main() As mainF
        addReg("LANGUAGE", "English")
        addReg("SINGLECLICK", "FALSE")
        Main = New mainF()
        ' The start loads the texts again: they are cleared first, as before a start.
        Array.Clear(LG, 0, LG.Length)
        Using d As New Dialogs(Dialogs.Input("DEMO"))
            Main.Show()
        End Using
    End Function

    ' A key pressed on the main window.
    Private Shared Sub Key(ByVal m As mainF, ByVal k As Keys)
        Raise(m, "mainF_KeyUp", m, New KeyEventArgs(k))
    End Sub

    ' Opens a management menu icon as a double-click does; Back once the job's dialog has closed.
    Private Shared Function Icon(ByVal index As Integer) As Action(Of Form)
        Return Dialogs.On(Of managementF)(Sub(m)
            m.LVI_Menu.FocusedItem = m.LVI_Menu.Items(index)
            Raise(m, "LVI_Menu_DoubleClick", m.LVI_Menu, EventArgs.Empty)
            If Not Unloading Then m.BUT_Back.PerformClick()
        End Sub)
    End Function

    ' Back on a dialog.
    Private Shared ReadOnly Back As Action(Of Form) = Sub(f) f.CancelButton.PerformClick()

    ' A click on a check box as the user gives it (Mono's Checked setter raises no CheckStateChanged).
    Private Shared Sub Click(ByVal box As CheckBox)
        Raise(box, "OnClick", EventArgs.Empty)
    End Sub

    ' Lets the message loop run until done() holds (at most 5 s), as the user waits.
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim t0 = Now
        Do Until done() OrElse (Now - t0).TotalSeconds > 5
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared ReadOnly NoPassword As String = New String(dllChr(0), 8)
    Private Const DemoText As String = "ELSmobile in DEMO-Mode without valid license number.!"

    <Fact>
    Public Sub ToDoListShowsTheFlaggedDevicesSortedAndIsRebuiltAfterManagement()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Using m = Main()
                Assert.False(m.LST_ToDo.Visible)
                ' Flagged as devicesF's "add to to-do" does; a name starting with 0xFF shows as the ID.
                For Each slot In {10, 0, 3} : ELS_DBsetFlag(slot, DBFLAG_COMPLETE) : Next
                Dim typ As Byte, id As Integer, name = New String(dllChr(0), 41), data = New String(dllChr(0), 21)
                ELS_DBgetELSdevice(3, typ, id, name, data)
                ELS_DBsetELSdevice(3, typ, id, dllChr(255) & Space(39), data)
                Raise(m, "mainF_Shown", m, EventArgs.Empty)
                Assert.True(m.LST_ToDo.Visible)
                Assert.Equal({"<0x" & hex0(id, 8) & ">", "ELS-P", t(582)}, m.LST_ToDo.Items.Cast(Of String)())
                ' Taken off the list in the management menu, as devicesF does.
                Using d As New Dialogs(Dialogs.On(Of managementF)(Sub(f)
                    For Each slot In {10, 0, 3} : ELS_DBremoveFlag(slot, DBFLAG_COMPLETE) : Next
                    ReloadToDoList = True
                    f.BUT_Back.PerformClick()
                End Sub))
                    Key(m, Keys.F10)
                    Assert.True(d.Done)
                End Using
                Assert.False(m.LST_ToDo.Visible)
                Assert.Empty(m.LST_ToDo.Items)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub ManagementOpensWithoutPasswordAndWithTheRightOneOnly()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Using m = Main()
                ' F10 and a double-click on the picture open the menu; a single click does not in double-click mode.
                Using d As New Dialogs(Back, Back)
                    Key(m, Keys.F10)
                    Raise(m, "PIC_Management_Click", m.PIC_Management, EventArgs.Empty)
                    Raise(m, "PIC_Management_DoubleClick", m.PIC_Management, EventArgs.Empty)
                    Assert.True(d.Done)
                End Using
                setPassword("pw") : PasswordOK = False
                Dim prompt = ""
                Using d As New Dialogs(Sub(f)
                    prompt = f.Controls.OfType(Of Label)().First().Text
                    Dialogs.Input("wrong")(f)
                End Sub, Dialogs.Input("pw"), Back)
                    Key(m, Keys.F10)
                    Assert.False(PasswordOK)
                    Key(m, Keys.F10)
                    Assert.True(d.Done)
                End Using
                Assert.Equal(t(207), prompt)
                Assert.True(PasswordOK)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub PcConnectionStopsAtTheDemoBarrierFromF9AndFromThePicture()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Using m = Main(), d As New Dialogs(Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok))
                Key(m, Keys.F9)
                Raise(m, "PIC_PcConnection_DoubleClick", m.PIC_PcConnection, EventArgs.Empty)
                Assert.Equal({DemoText, DemoText}, d.Messages)
                Assert.False(Program.pcclientF.Visible)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub InfoShowsVersionLibraryDatabaseAndModeAndListsWhatIsSupported()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim shown As String() = Nothing
            Using m = Main(), d As New Dialogs(Dialogs.On(Of infoF)(Sub(f)
                shown = {f.TXT_Info.Text, f.TXT_DllInfo.Text, f.TXT_DBDir.Text, f.TXT_System.Text, f.CHK_PcSerialOk.Checked.ToString()}
                f.Command1.PerformClick()
                f.btnBack.PerformClick()
            End Sub), Dialogs.Answer(MsgBoxResult.Ok))
                m.btnInfo.PerformClick()
                Assert.Contains("-> Devices: ELS-P, AccessManager", d.Messages.Single())
            End Using
            Assert.StartsWith("V4.5 R3", shown(0))
            Assert.StartsWith("stand-in", shown(1))
            Assert.Equal({"V4.5" & vbCrLf & WorkingDir, t(497), "False"}, shown.Skip(2))
            ' Disposed as the program's end would: left to the finalizer, Mono's GDI+ fails on it.
            Program.infoF = Nothing
        End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAndWritesTheDatabaseTheCloseBoxDoesNotAsk()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Try
                For Each closeBox In {False, True}
                    Dim m = Main()
                    ELS_DBsetFlag(5, DBFLAG_COMPLETE)
                    Using d As New Dialogs(If(closeBox, {}, {Dialogs.Answer(MsgBoxResult.No), Dialogs.Answer(MsgBoxResult.Yes)}))
                        If closeBox Then
                            m.Close()
                        Else
                            ' Declined, the window stays.
                            m.btnExit.PerformClick()
                            WaitFor(Function() d.Done)
                            Assert.True(m.Visible AndAlso Not Unloading)
                            m.btnExit.PerformClick()
                        End If
                        WaitFor(Function() m.IsDisposed)
                        Assert.True(m.IsDisposed)
                        Assert.Equal(If(closeBox, {}, {t(63), t(63)}), d.Messages)
                    End Using
                    ' The flag set after the start is in the file written at closing.
                    DLL_OpenDatabase(WorkingDir)
                    Assert.Equal(1, ELS_DBreadFlag(5, DBFLAG_COMPLETE))
                    Unloading = False
                Next
            Finally
                Unloading = False
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub UsersSetsAPasswordRefusingAMismatchAndAnEmptyOneThenRemovesIt()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim afterMismatch = 0, afterEmpty = 0
            Using m = Main(), d As New Dialogs(Icon(6), Dialogs.On(Of userF)(Sub(f)
                f.RB_PassOpt2.Checked = True
                afterMismatch = DB_CheckPassword(NoPassword)
                f.RB_PassOpt2.Checked = True
                afterEmpty = DB_CheckPassword(NoPassword)
                f.RB_PassOpt2.Checked = True
                f.btnBack.PerformClick()
            End Sub), Dialogs.Input("abc"), Dialogs.Input("abd"), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Input(""), Dialogs.Answer(MsgBoxResult.Ok),
                Dialogs.Input("secret"), Dialogs.Input("secret"),
                Dialogs.Input("secret"), Icon(6), Dialogs.On(Of userF)(Sub(f)
                    f.RB_PassOpt3.Checked = True
                    f.btnBack.PerformClick()
                End Sub), Dialogs.Answer(MsgBoxResult.Ok))
                Key(m, Keys.F10)
                Assert.Equal(1, DB_CheckPassword("secret" & NoPassword))
                ' Management now asks for the password; the password is then removed.
                Key(m, Keys.F10)
                Assert.True(d.Done)
                Assert.Equal({t(208), t(211), t(211)}, d.Messages)
            End Using
            Assert.Equal({1, 1, 1}, {afterMismatch, afterEmpty, DB_CheckPassword(NoPassword)})
        End Sub)
    End Sub

    ' The file dialog's OK (Save or Open), or its Cancel.
    Private Shared Function FileDialog(ByVal ok As Boolean) As Action(Of Form)
        Return Sub(f) If ok Then f.AcceptButton.PerformClick() Else f.CancelButton.PerformClick()
    End Function

    ' The paths that end the program run from the management menu: the main window would end the test run.
    <Fact>
    Public Sub SystemBacksUpAndRestoresTheDatabaseFileAndTheProgramEnds()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim copy = Path.Combine(TestProgram.Folder, "backup.db"), dbFile = Path.Combine(TestProgram.Folder, "ELSmobile.db")
            File.Delete(copy)
            Try
                For Each restore In {False, True}
                    TestProgram.DemoDatabase()
                    If Not restore Then ELS_DBsetFlag(7, DBFLAG_COMPLETE)
                    Program.systemF.SaveFileDialog1.FileName = copy
                    Program.systemF.OpenFileDialog1.FileName = copy
                    ' A cancelled file dialog does nothing; the second click goes through.
                    Using d As New Dialogs(Icon(7), Dialogs.On(Of systemF)(Sub(f)
                        Dim b = If(restore, f.BUT_Restore, f.BUT_BackUp)
                        b.PerformClick()
                        Assert.False(Unloading)
                        b.PerformClick()
                    End Sub), FileDialog(False), FileDialog(True), Dialogs.Answer(MsgBoxResult.Ok))
                        Assert.Equal(DialogResult.OK, Program.managementF.ShowDialog())
                        Assert.Equal({t(20)}, d.Messages)
                    End Using
                    Assert.True(Unloading)
                    Unloading = False
                    Assert.Equal(File.ReadAllBytes(copy), File.ReadAllBytes(dbFile))
                Next
                ' The restored file holds the flag set before the backup.
                DLL_OpenDatabase(WorkingDir)
                Assert.Equal(1, ELS_DBreadFlag(7, DBFLAG_COMPLETE))
            Finally
                Unloading = False
                Program.splashF.Hide()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub SystemWipesTheDatabaseAfterTwoConfirmationsAndAuthorisingStopsAtTheDemoBarrier()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            setPassword("pw")
            Dim afterNo = 0
            Try
                Using d As New Dialogs(Icon(7), Dialogs.On(Of systemF)(Sub(f)
                    f.BUT_AuthElsp.PerformClick()
                    f.BUT_AuthProtector.PerformClick()
                    f.BUT_CleanPda.PerformClick()
                    afterNo = DB_DeviceCount()
                    f.BUT_CleanPda.PerformClick()
                End Sub), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.No),
                    Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Ok))
                    Assert.Equal(DialogResult.OK, Program.managementF.ShowDialog())
                    Assert.Equal({t(70), t(70), t(114), t(482), t(114), t(482), t(20)}, d.Messages)
                End Using
                Assert.True(Unloading)
            Finally
                Unloading = False
                Program.splashF.Hide()
            End Try
            Assert.Equal(12, afterNo)
            ' The wiped database was written: no devices, no password, version 69.
            DLL_OpenDatabase(WorkingDir)
            Assert.Equal({0, 69, 1}, {DB_DeviceCount(), DB_GetVersion(), DB_CheckPassword(NoPassword)})
        End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationChangesTheLanguageForTheNextStartAndTheProgramEnds()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            addReg("LANGUAGE", "English")
            Dim sameLanguage As Boolean
            Try
                ' The same language again changes nothing; another one ends the program.
                Using d As New Dialogs(Icon(8), Dialogs.On(Of configF)(Sub(f)
                    f.BUT_SelLanguage.PerformClick()
                    sameLanguage = f.Visible AndAlso Not Unloading
                    f.BUT_SelLanguage.PerformClick()
                End Sub), Dialogs.On(Of languageF)(Sub(f) Raise(f, "LAB_English_Click", f, EventArgs.Empty)),
                    Dialogs.On(Of languageF)(Sub(f) Raise(f, "PIC_LangGerman_Click", f, EventArgs.Empty)), Dialogs.Answer(MsgBoxResult.Ok))
                    Assert.Equal(DialogResult.OK, Program.managementF.ShowDialog())
                    Assert.Equal({t(20)}, d.Messages)
                End Using
                Assert.True(sameLanguage AndAlso Unloading)
                Assert.Equal("Deutsch", readReg("LANGUAGE"))
            Finally
                Unloading = False
                addReg("LANGUAGE", "English") : LANGUAGE = "UK"
                ' The program would end here, and the dialog it disabled with it.
                Program.configF = Nothing
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationKeepsOneButtonGoDefaultsSoundAndSingleClickAndPicturesThenOpenOnOneClick()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            addReg("SOUND", "FALSE")
            Try
                Using m = Main()
                    Using d As New Dialogs(Icon(8), Dialogs.On(Of configF)(Sub(f)
                        ' Each box off once, or off and on again.
                        For Each c In {f.CHK_TimeDate, f.CHK_Holidays, f.CHK_Transponders, f.CHK_Events, f.CHK_Timezones, f.CHK_Timezones, f.CHK_Sps, f.CHK_Sps, f.CHK_Vacations, f.CHK_Vacations}
                            Click(c)
                        Next
                        Click(f.chkSound) : Click(f.chkSingleClick)
                        f.btnBack.PerformClick()
                    End Sub))
                        Key(m, Keys.F10)
                        Assert.True(d.Done)
                    End Using
                    Assert.Equal({0, 1, 0, 1, 0, 1, 0}, Enumerable.Range(0, 7).Select(Function(i) DB_GetProgParam(i)))
                    Assert.Equal({"TRUE", "TRUE"}, {readReg("SOUND"), readReg("SINGLECLICK")})
                    ' A single click on a picture now opens it; a double-click does not.
                    Using d As New Dialogs(Back)
                        Raise(m, "PIC_Management_DoubleClick", m.PIC_Management, EventArgs.Empty)
                        Raise(m, "PIC_Management_Click", m.PIC_Management, EventArgs.Empty)
                        Assert.True(d.Done)
                    End Using
                End Using
            Finally
                addReg("SINGLECLICK", "FALSE") : addReg("SOUND", "FALSE")
                SINGLECLICK = False : SOUND = False
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationKeepsThePortsInTheRegistryAndRefusesAMalformedReaderAddress()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim badAddress As Color
            ' The values the first start writes.
            For Each v In {"PC_COMPORT=NET (TCP/IP)", "PC_COMPORTADDR=localhost", "ACTISYS_COMPORT=COM1:", "TLPORT=COM1:", "TLPORTADDR=33.FFFFFFFF"}
                addReg(Split(v, "=")(0), Split(v, "=")(1))
            Next
            Using m = Main(), d As New Dialogs(Icon(8), Dialogs.On(Of configF)(Sub(f)
                f.CMB_IrActisysPort.SelectedIndex = 2
                f.CMB_TLPort.SelectedIndex = 4
                f.TXT_TLPortAddress.Text = "52.12345678"
                f.TXT_TLPortAddress.Text = "52.1234567"
                badAddress = f.TXT_TLPortAddress.BackColor
                f.CMB_IrPcPort.SelectedIndex = 1
                f.TXT_IrPcPortAddress.Text = "pc-host"
                f.CMB_IrPcPort.SelectedIndex = 0
                f.btnBack.PerformClick()
            End Sub))
                Key(m, Keys.F10)
                Assert.True(d.Done)
            End Using
            Assert.Equal(Color.Red, badAddress)
            Assert.Equal({"COM3:", "COM5:", "52.12345678", "IR", "pc-host"}, {"ACTISYS_COMPORT", "TLPORT", "TLPORTADDR", "PC_COMPORT", "PC_COMPORTADDR"}.Select(Function(k) readReg(k)))
            ' Read back as the start reads them.
            regenerateComPortsINVISIBLE()
            Assert.Equal({3, 5, &H52, &H12345678}, {CInt(ActisysComPort), CInt(TLPort), CInt(TLPortType), TLPortID})
            Assert.True(PCINFRARED)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConfigurationKeepsTheWeeklyBatteryDepassivationAndRefusesAChannelWithoutHour()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim refused As Boolean
            Using m = Main(), d As New Dialogs(Icon(8), Dialogs.On(Of configF)(Sub(f)
                f.BUT_EditDepassivation.PerformClick()
                f.btnBack.PerformClick()
            End Sub), Dialogs.On(Of BatteryDepassivF)(Sub(f)
                f.btnSave.PerformClick()
                refused = f.DialogResult = DialogResult.None
                f.cbHour1.SelectedIndex = 2 : f.cbHour2.SelectedIndex = 4 : f.cbHour3.SelectedIndex = 6 : f.cbHour4.SelectedIndex = 22
                f.cbWeekday2.SelectedIndex = 2 : f.cbWeekday4.SelectedIndex = 6
                Click(f.chkServiceEvents1) : Click(f.chkSignaling2)
                f.btnSave.PerformClick()
            End Sub))
                Key(m, Keys.F10)
                Assert.True(d.Done)
            End Using
            Assert.True(refused)
            Dim stored = Enumerable.Range(0, 4).Select(Function(i)
                Dim b(5) As Byte
                ELS_DBgetELSdevDB1(i, b(0))
                Return String.Join(",", b)
            End Function)
            Assert.Equal({"16,1,3,30,7,0", "1,1,5,30,7,2", "0,1,7,30,7,0", "0,1,23,30,7,6"}, stored)
        End Sub)
    End Sub

    <Fact>
    Public Sub OneButtonGoSetupIsLockedByThePasswordUntilTheKeyAndTheRunStopsAtTheDemoBarrier()
        UI.Run(Sub()
            TestProgram.DemoDatabase()
            Dim locked As Boolean() = Nothing, unlocked As Boolean() = Nothing, shown = ""
            Using m = Main()
                setPassword("pw") : PasswordOK = False
                DB_SetProgParam(3, 0) : DB_SetProgParam(5, 0)
                Using d As New Dialogs(Dialogs.On(Of obgconfigF)(Sub(f)
                    Dim boxes = {f.CHK_TimeDate, f.CHK_Timezones, f.CHK_Holidays, f.CHK_Vacations, f.CHK_Events, f.CHK_Sps, f.CHK_Transponders}
                    shown = String.Concat(boxes.Select(Function(c) If(c.Checked, 1, 0)))
                    Raise(f, "PIC_Key_Click", f.PIC_Key, EventArgs.Empty)
                    locked = {boxes.Any(Function(c) c.Enabled), f.PIC_Key.Visible}
                    Raise(f, "PIC_Key_Click", f.PIC_Key, EventArgs.Empty)
                    unlocked = {boxes.All(Function(c) c.Enabled), f.PIC_Key.Visible, PasswordOK}
                    Click(f.CHK_Holidays)
                    ' A single click starts nothing in double-click mode; a double-click and F8 stop at the barrier.
                    Raise(f, "PIC_OneButtonGo_Click", f.PIC_OneButtonGo, EventArgs.Empty)
                    Raise(f, "PIC_OneButtonGo_DoubleClick", f.PIC_OneButtonGo, EventArgs.Empty)
                    Raise(f, "obgconfigF_KeyDown", f, New KeyEventArgs(Keys.F8))
                    f.btnBack.PerformClick()
                End Sub), Dialogs.Input("wrong"), Dialogs.Input("pw"), Dialogs.Answer(MsgBoxResult.Ok), Dialogs.Answer(MsgBoxResult.Ok))
                    Key(m, Keys.F8)
                    Assert.True(d.Done)
                    Assert.Equal({DemoText, DemoText}, d.Messages)
                End Using
            End Using
            ' The boxes show the defaults; locked until the key is given the password.
            Assert.Equal("1010111", shown)
            Assert.Equal({False, True}, locked)
            Assert.Equal({True, False, True}, unlocked)
            ' The options hold for this session only; the defaults stay in the database.
            Assert.False(PROGRAM_HOLIDAYS)
            Assert.Equal(1, DB_GetProgParam(0))
        End Sub)
    End Sub
End Class
