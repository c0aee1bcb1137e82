Imports System.IO
Imports RalroVio

' The start and what it rests on: the registry key, the language file, the forms' resources, the
' status window and the helpers that the device searches and the event list use.
Public Class StartTests

    <Fact>
    Public Sub FirstStartAsksTheLanguageKeepsItAndCreatesTheDemoData()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   addReg("LANGUAGE", "")
                   For Each firstStart In {True, False}
                       Array.Clear(LG, 0, LG.Length)
                       Dim steps As New List(Of Action(Of Form))
                       ' Only the first start asks for the language; both offer DEMO at the licence prompt.
                       If firstStart Then steps.Add(Dialogs.On(Of languageF)(Sub(f) Raise(f, "LAB_English_Click", f, EventArgs.Empty)))
                       steps.Add(Dialogs.Input("DEMO"))
                       Using d As New Dialogs(steps.ToArray()), main As New mainF()
                           main.Show()
                           Assert.True(d.Done)
                           Assert.Contains("DEMO", main.Text)
                           Assert.Equal(t(4) & " [F10]", main.LAB_Management.Text)
                       End Using
                       Assert.Equal("English", readReg("LANGUAGE"))
                       Assert.Equal(12, DB_DeviceCount())
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsWrittenByAddRegAreReadBackUnderTheKeyTheFirstStartCreates()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Assert.True(CreateNewUserKey("Software\SOLTEDOR Sicherheitstechnik", "ELSmobile"))
                   Assert.True(addReg("SOUND", "TRUE"))
                   Assert.Equal("TRUE", readReg("SOUND"))
                   Assert.Equal("", readReg("NOSUCHVALUE"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EverySectionOfTheShippedLanguageFileLoads()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   For Each section In {"UK", "GR", "IT", "NL", "FR", "SP", "PL"}
                       Array.Clear(LG, 0, LG.Length)
                       Assert.True(LoadTextFile(WorkingDir & "ELSmobile.lg", section), section)
                   Next
                   Array.Clear(LG, 0, LG.Length)
                   Assert.True(LoadTextFile(WorkingDir & "ELSmobile.lg", "UK"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryFormThatReadsResourcesCanBeCreated()
        UI.Run(Sub()
                   For Each f As Form In {New mainF(), New languageF(), New managementF(), New obgconfigF(), New onebuttongoF(), New pcclientF(),
                                          New rfioconfigF(), New devicesF(), New eventsF(), New transpondersF(), New holidaysF(), New vacationsF()}
                       f.Dispose()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub StopOnTheStatusWindowEndsTheDeviceSearch()
        UI.Run(Sub()
                   TestProgram.EmptyDatabase()
                   Dim devType As Byte = 7, devNum As Integer = 9, status = Program.statusF
                   ' The user presses Stop once the status window shows during the search.
                   Dim press As EventHandler = Sub() If status.Visible Then status.BUT_Stop.PerformClick()
                   AddHandler status.VisibleChanged, press
                   Assert.False(seek_Device(devType, devNum, True))
                   RemoveHandler status.VisibleChanged, press
                   Assert.True(status.StopRequested)
                   Assert.False(status.Visible)
                   ' An abort leaves the outputs as they were; a search that finds nothing clears them.
                   Assert.Equal(7, devType)
                   status.StopRequestReset()
                   Assert.False(seek_Device(devType, devNum, True))
                   Assert.Equal(0, devType)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceIdsReadAsTheirCallersNeed()
        ' Demo device IDs lie above &H80000000 and come back negative.
        Assert.Equal(-1609433088, valHexStrI(hex0(-1609433088, 8)))
        Assert.Equal(CByte(&H4B), valHexStrB("4B"))
        ' An event list entry holds the ID most significant byte first.
        Assert.Equal(-1609433088, binStr2Long(dllChr(&HA0) & dllChr(&H12) & dllChr(0) & dllChr(0)))
        Assert.Equal(&H1020304, binStr2Long(dllChr(1) & dllChr(2) & dllChr(3) & dllChr(4)))
    End Sub
End Class
