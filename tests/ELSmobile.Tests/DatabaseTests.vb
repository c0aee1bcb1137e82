Imports RalroVio

' The vendor stand-in's database as the program's own code writes and reads it.
Public Class DatabaseTests

    ' One 10-byte event record: code, date and time packed MSB first (year 6, month 4, day 5,
    ' hour 5, minute 6, second 6 bits), transponder type, transponder number MSB first.
    Private Shared Function Ev(code%, d%, mo%, y%, h%, mi%, s%, typ%, num%) As String
        Dim t = (y << 26) Or (mo << 22) Or (d << 17) Or (h << 12) Or (mi << 6) Or s
        Return dllChr(code) & dllChr(t >> 24) & dllChr(t >> 16) & dllChr(t >> 8) & dllChr(t) & dllChr(typ) & dllChr(num >> 24) & dllChr(num >> 16) & dllChr(num >> 8) & dllChr(num)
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
                   Dim blank = New String(dllChr(0), 21) ' a device or transponder state as the program builds it
                   ELS_DBsetELSdevice(ELS_DBnewDevice(99, 5), 99, 5, "Odd" & Space(40), blank)
                   ELS_DBsetTransponder(ELS_DBnewTransponder(77, 6), 77, 6, "Odd" & Space(20), Space(20), blank)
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
End Class
