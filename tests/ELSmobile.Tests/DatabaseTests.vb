Imports RalroVio

' The vendor stand-in's database as the program's own code writes and reads it.
Public Class DatabaseTests

    ' One 10-byte event record: code, date and time packed MSB first (year 6, month 4, day 5,
    ' hour 5, minute 6, second 6 bits), transponder type, transponder number MSB first.
    Private Shared Function Ev(code%, d%, mo%, y%, h%, mi%, s%, typ%, num%) As String
        Dim t = (y << 26) Or (mo << 22) Or (d << 17) Or (h << 12) Or (mi << 6) Or s
        Return dllChr(code) & dllChr(t >> 24) & dllChr(t >> 16) & dllChr(t >> 8) & dllChr(t) & dllChr(typ) & dllChr(num >> 24) & dllChr(num >> 16) & dllChr(num >> 8) & dllChr(num)
    End Function

    ' A 21-character device state as the program builds it, with the given bytes from position 1.
    Private Shared Function State(ParamArray b() As Integer) As String
        State = New String(dllChr(0), 21)
        For i = 0 To b.Length - 1 : dllSetMID(State, i + 1, b(i)) : Next
    End Function

    Private Shared Function ReadDevice(slot%, ByRef typ As Byte, ByRef id%, ByRef data$) As String
        Dim name = New String(dllChr(0), 41)
        data = New String(dllChr(0), 21)
        If ELS_DBgetELSdevice(slot, typ, id, name, data) <> 1 Then Return Nothing
        Return RTrim(Mid(name, 1, 40))
    End Function

    <Fact>
    Public Sub DemoDataHoldsTwelveDevicesSevenTranspondersAndTheCheckDeletesOnlyUnknownTypes()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   create_demo_data()
                   create_demo_data()
                   Assert.Equal(12, DB_DeviceCount())
                   Assert.Equal(7, TestProgram.Transponders().Count)
                   Using d As New Dialogs()
                       Assert.True(Check_Database())
                       Assert.Empty(d.Messages)
                   End Using
                   ELS_DBsetELSdevice(ELS_DBnewDevice(99, 5), 99, 5, "Odd" & Space(40), State())
                   ELS_DBsetTransponder(ELS_DBnewTransponder(77, 6), 77, 6, "Odd" & Space(20), Space(20), State())
                   ELS_DBwriteEvents(98, 7, 0, Ev(1, 1, 1, 24, 0, 0, 0, 255, 0), 0)
                   Using d As New Dialogs(Dialogs.Answer(MsgBoxResult.No))
                       Assert.False(Check_Database())
                   End Using
                   Assert.Equal(13, DB_DeviceCount())
                   Using d As New Dialogs(Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Yes), Dialogs.Answer(MsgBoxResult.Yes))
                       Assert.True(Check_Database())
                       Assert.Equal(3, d.Messages.Count)
                       Assert.Contains("63.00000005", d.Messages(0))
                       Assert.Contains("4D.00000006", d.Messages(1))
                       Assert.Contains("62.00000007", d.Messages(2))
                   End Using
                   Assert.Equal(12, DB_DeviceCount())
                   Assert.Equal(7, TestProgram.Transponders().Count)
                   Assert.Equal(0, CInt(ELS_getEventsDeviceList(0, New String(dllChr(0), 50))))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceTransponderAndLinkReadBackAndDeletingEitherDropsItsLinks()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Dim typ As Byte, id As Integer, data As String = Nothing, tz, b2, b3, b4 As Byte
                   ' As devicesF adds a device and editDevicesF renames it (NUL-padded name, 21-char state).
                   Dim dev = ELS_DBnewDevice(73, &H1234)
                   ELS_DBsetELSdevice(dev, 73, &H1234, "Front door" & New String(dllChr(0), 41), State(0, 0, 0, 0, 0, 0, 0, 0, 0, 5, 255))
                   Assert.Equal("Front door", ReadDevice(dev, typ, id, data))
                   Assert.Equal({73, &H1234, 5, 255}, {CInt(typ), id, CInt(dllMID(data, 10)), CInt(dllMID(data, 11))})
                   ' As edittranspondersF saves a transponder.
                   Dim trd = ELS_DBnewTransponder(1, 77)
                   ELS_DBsetTransponder(trd, 1, 77, "Smith" & New String(dllChr(0), 20), "Ann" & New String(dllChr(0), 20), State(1, 1, 10, 0, 0, 31, 12, 99, 23, 50, 128))
                   Dim s1 = New String(dllChr(0), 21), s2 = s1, s3 = s1
                   Assert.Equal(1, ELS_DBgetTransponder(trd, typ, id, s1, s2, s3))
                   Assert.Equal("Smith, Ann, 1, 77, 99, 128", String.Join(", ", RTrim(Mid(s1, 1, 20)), RTrim(Mid(s2, 1, 20)), typ, id, dllMID(s3, 8), dllMID(s3, 11)))
                   ' New access is 32; the no-access list writes 255.
                   ELS_DBwriteLOC(dev, trd, 32, 0, 0, 0)
                   Assert.Equal(1, ELS_DBreadLOC(dev, trd, tz, b2, b3, b4))
                   Assert.Equal(32, tz)
                   ELS_DBwriteLOC(dev, trd, 255, 0, 0, 0)
                   Assert.NotEqual(1, ELS_DBreadLOC(dev, trd, tz, b2, b3, b4))
                   ' Deletes answer as DLL_FUNCTIONS tests them (If Not ... = failure); a slot given again has no links.
                   ELS_DBwriteLOC(dev, trd, 32, 0, 0, 0)
                   Assert.False(CBool(Not ELS_DBdeleteTransponderID(trd)))
                   Assert.True(CBool(Not ELS_DBdeleteTransponderID(trd)))
                   Assert.Equal(trd, ELS_DBnewTransponder(1, 78))
                   Assert.NotEqual(1, ELS_DBreadLOC(dev, trd, tz, b2, b3, b4))
                   ELS_DBwriteLOC(dev, trd, 32, 0, 0, 0)
                   Assert.False(CBool(Not ELS_DBdeleteELSdeviceID(dev)))
                   Assert.True(CBool(Not ELS_DBdeleteELSdeviceID(dev)))
                   Assert.Equal(dev, ELS_DBnewDevice(73, &H1235))
                   Assert.NotEqual(1, ELS_DBreadLOC(dev, trd, tz, b2, b3, b4))
               End Sub)
    End Sub

    <Fact>
    Public Sub WhatIsStoredReadsBackAfterCloseAndANewOpen()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Dim data = State(&H80, &H9F, &HFF, 0, 7, &H85), rec = Ev(7, 24, 12, 25, 13, 45, 59, 42, 9)
                   Dim tim = State(8, 0, 17, 30) & New String(dllChr(255), 63)
                   Dim dev = ELS_DBnewDevice(64, -1609433088), trd = ELS_DBnewTransponder(42, 9)
                   ELS_DBsetELSdevice(dev, 64, -1609433088, "Gate" & New String(dllChr(0), 41), data)
                   ELS_DBsetFlag(dev, 1)
                   ELS_DBsetTransponder(trd, 42, 9, "Lee" & Space(20), "Bo" & Space(20), data)
                   ELS_DBwriteLOC(dev, trd, 5, 1, 2, 3)
                   ELS_DBwriteTim(3, tim & New String(dllChr(255), 84))
                   ELS_DBwriteHol(4, 24, 12, 20, 25)
                   ELS_DBwriteVac(2, 1, 8, 20, 25, 15, 8, 20, 25)
                   setPassword("secret")
                   DB_SetProgParam(3, 0)
                   ELS_DBwriteProtectorEvents(64, -1609433088, 0, rec & New String(dllChr(255), 90), 0)
                   DLL_CloseDatabase()
                   DLL_OpenDatabase(WorkingDir)

                   Dim typ As Byte, id As Integer, back As String = Nothing, a(7) As Byte
                   Assert.Equal("Gate", ReadDevice(dev, typ, id, back))
                   Assert.Equal(Left(data, 20), Left(back, 20))
                   Assert.Equal(1, ELS_DBreadFlag(dev, 1))
                   Dim s1 = New String(dllChr(0), 21), s2 = s1, s3 = s1
                   Assert.Equal(1, ELS_DBgetTransponder(ELS_DBfindTransponderID(42, 9), typ, id, s1, s2, s3))
                   Assert.Equal("Lee|Bo|" & Left(data, 20), RTrim(Mid(s1, 1, 20)) & "|" & RTrim(Mid(s2, 1, 20)) & "|" & Left(s3, 20))
                   Assert.Equal(1, ELS_DBreadLOC(dev, trd, a(0), a(1), a(2), a(3)))
                   Assert.Equal({5, 1, 2, 3}, a.Take(4).Select(Function(x) CInt(x)))
                   Dim def = New String(dllChr(0), 85)
                   Assert.Equal(1, ELS_DBreadTim(3, def))
                   Assert.Equal(tim, Left(def, 84))
                   Assert.Equal(1, ELS_DBreadHol(4, a(0), a(1), a(2), a(3)))
                   Assert.Equal({24, 12, 20, 25}, a.Take(4).Select(Function(x) CInt(x)))
                   Assert.Equal(1, ELS_DBreadVac(2, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7)))
                   Assert.Equal({1, 8, 20, 25, 15, 8, 20, 25}, a.Select(Function(x) CInt(x)))
                   Assert.Equal({0, 1}, {DB_GetProgParam(3), DB_GetProgParam(2)})
                   Using d As New Dialogs(Dialogs.Input("secret"), Dialogs.Input("wrong"))
                       Assert.True(checkPassword())
                       Assert.False(checkPassword())
                   End Using
                   Dim page = New String(dllChr(0), 100)
                   Assert.Equal(1, CInt(ELS_getProtectorEvents(64, -1609433088, 0, page)))
                   Assert.Equal(rec, Left(page, 10))
               End Sub)
    End Sub

    <Fact>
    Public Sub FindAndNewAnswerTheSlotCountWhenAbsentOrFull()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Assert.Equal({200, 3000}, {ELS_DBfindELSdeviceID(73, 1), ELS_DBfindTransponderID(1, 1)})
                   For i = 0 To 199 : Assert.Equal(i, ELS_DBnewDevice(73, i)) : Next
                   For i = 0 To 2999 : Assert.Equal(i, ELS_DBnewTransponder(1, i)) : Next
                   Assert.Equal({200, 3000}, {ELS_DBnewDevice(73, 200), ELS_DBnewTransponder(1, 3000)})
                   Assert.Equal({150, 200, 200}, {ELS_DBfindELSdeviceID(73, 150), ELS_DBfindELSdeviceID(75, 150), ELS_DBfindELSdeviceID(73, 200)})
                   Assert.Equal({2999, 3000, 3000}, {ELS_DBfindTransponderID(1, 2999), ELS_DBfindTransponderID(2, 2999), ELS_DBfindTransponderID(1, 3000)})
               End Sub)
    End Sub

    <Fact>
    Public Sub EventsWrittenAsEventsFWritesThemAreListedDecodedAndDeleted()
        UI.Run(Sub()
                   TestProgram.DemoDatabase()
                   ' ELS-P: an 80-character block (2 records, the rest zero), status 0, then the end marker.
                   Dim blk = Ev(1, 24, 12, 23, 13, 45, 59, 1, 1) & Ev(2, 2, 1, 24, 3, 4, 5, 255, 0) & New String(dllChr(0), 100)
                   ELS_DBwriteEvents(21, 300, 0, Mid(blk, 1, 80), 0)
                   ELS_DBwriteEvents(0, 0, 0, CStr(0), 0)
                   ' Protector: a 100-character block of one record padded with 255.
                   ELS_DBwriteProtectorEvents(73, -5, 0, Mid(Ev(100, 1, 2, 25, 6, 7, 8, 255, 0) & New String(dllChr(255), 100), 1, 100), 0)
                   ELS_DBwriteProtectorEvents(0, 0, 0, CStr(0), 0)
                   Dim list = New String(dllChr(0), 50)
                   Assert.Equal(2, CInt(ELS_getEventsDeviceList(0, list)))
                   Assert.Equal("150000012C49FFFFFFFB", String.Concat(Enumerable.Range(1, 10).Select(Function(k) hex0(dllMID(list, k), 2))))
                   Using f As New eventsF()
                       f.show_Evt(21, 300, "")
                       Assert.Equal({"24.12.2023   13:45:59|Pan, Peter", "02.01.2024   03:04:05|"}, f.EventList.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text & "|" & r.SubItems(3).Text))
                       f.show_Evt(73, -5, "")
                       Assert.Equal("01.02.2025   06:07:08", f.EventList.Items.Cast(Of ListViewItem)().Single().SubItems(1).Text)
                   End Using
                   Assert.Equal(1, CInt(ELS_delEvents(21, 300)))
                   Assert.Equal(1, CInt(ELS_getEventsDeviceList(0, list)))
                   Assert.Equal(0, CInt(ELS_getEvents(21, 300, 0, New String(dllChr(0), 100))))
               End Sub)
    End Sub

    <Fact>
    Public Sub BinaryStringsKeepEveryByteValue()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Dim s = String.Concat(Enumerable.Range(0, 256).Select(Function(i) dllChr(i)))
                   Assert.Equal(Enumerable.Range(0, 256), Enumerable.Range(1, 256).Select(Function(p) CInt(dllMID(s, p))))
                   dllSetMID(s, 1, &H9F) : dllSetMID(s, 300, 1)
                   Assert.Equal({256, &H9F, 0}, {s.Length, CInt(dllMID(s, 1)), CInt(dllMID(s, 300))})
                   ' A device's data from &H80 upwards, ending in &HFF.
                   Dim data = State(Enumerable.Range(0, 19).Select(Function(i) &H80 + 2 * i).Concat({&HFF}).ToArray())
                   Dim typ As Byte, id As Integer, back As String = Nothing
                   ELS_DBsetELSdevice(ELS_DBnewDevice(73, 1), 73, 1, "X", data)
                   ReadDevice(ELS_DBfindELSdeviceID(73, 1), typ, id, back)
                   Assert.Equal(Left(data, 20), Left(back, 20))
                   ' Two bytes per character, low byte first: 2C 01 is 300.
                   Dim w = ChrW(&H12C) & ChrW(&HFF80)
                   Assert.Equal({&H2C, 1, &H80, &HFF}, Enumerable.Range(0, 4).Select(Function(o) CInt(dllMIDB(w, o))))
                   Assert.Equal(300L, dllMIDB(w, 0) + 256 * dllMIDB(w, 1))
                   Assert.Equal(&HFF000000L, 16777216 * dllMIDB(w, 3))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLicenceAlwaysRefuses()
        Assert.Equal({0, 0}, {PDA_PDAAUTHDONE(), PDA_PCAUTHDONE()})
        For Each b As Byte In {0, 1, &H45, &HFF}
            Assert.NotEqual(1, ELS_setPDAserial(b, b, b, b, &H45))
            Assert.NotEqual(1, ELS_setPDAserial(b, 1, 2, 3, b))
        Next
    End Sub
End Class
