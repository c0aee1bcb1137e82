''' <summary>
''' Seeds, guards and checks the device database through the ELS_DB routines. create_demo_data runs
''' only when DB_DeviceCount finds no stored device. It then registers twelve devices and seven
''' transponders from fixed records and writes a DEMO registry flag. Check_Database walks device
''' slots 0–199, transponder slots 0–2999 and up to 20 event device lists. It offers to delete every
''' entry whose type code is outside a fixed set, and stops with False at the first refused or
''' failed deletion. setPassword and checkPassword append eight dllChr(0) characters to any password
''' before passing it to the DB routines.
''' </summary>
Module DLL_FUNCTIONS

    Sub create_demo_data()

        ' Demo data is added only to an empty database; DB_DeviceCount scans all 200 device slots,
        ' so any stored device anywhere stops the seeding.
        If DLL_FUNCTIONS.DB_DeviceCount > 0 Then Exit Sub
        ScreenMousePointer = vbHourglass

        statusF.PowerOn()

        Dim tmp, drec1, drec2, drec3, sdata, cc1, myMsg, id2, id3 As String
        Dim id1, deviceIndex, transponderIndex As Integer

        If LG_GR Then
            myMsg = "Demo Daten werden erzeugt ..."
        Else
            myMsg = "Creating demo data ..."
        End If
        statusF.AddMsg(myMsg)

        If LG_GR Then
            myMsg = "Demo-Geräte werden erzeugt ..."
        Else
            myMsg = "Creating dummy devices ..."
        End If
        statusF.AddMsg(myMsg)

        ' Each device record is 21 characters long, the same size DB_DeviceCount and
        ' Check_Database allocate when reading a device's record back.
        sdata = New String(dllChr(0), 21)
        dllSetMID(sdata, 1, 3) : dllSetMID(sdata, 2, 1)

        cc1 = New String(dllChr(0), 21)
        dllSetMID(cc1, 1, 3) : dllSetMID(cc1, 2, 0)

        tmp = New String(dllChr(0), 21)
        dllSetMID(tmp, 1, 3) : dllSetMID(tmp, 2, 0)

        ' drec3 is filled with dllChr(255) and then has its last position, 21, set to 0.
        drec3 = New String(dllChr(255), 21)
        dllSetMID(drec3, 21, 0)

        drec1 = New String(dllChr(0), 21)
        dllSetMID(drec1, 1, 0)
        dllSetMID(drec1, 10, 5)
        dllSetMID(drec1, 11, 255) : dllSetMID(drec1, 12, 255)
        dllSetMID(drec1, 17, 255) : dllSetMID(drec1, 18, 255)
        dllSetMID(drec1, 19, 1) : dllSetMID(drec1, 20, 1)
        ' drec2 takes drec1's layout and then gets 255 at position 1. drec1 is later written for
        ' the six devices coded 65, 73, 75, 77, 79, 33 and 34 except 64.
        drec2 = drec1
        dllSetMID(drec2, 1, 255)

        ' Each following device id adds CInt(Rnd() * 1000), which is 0 to 1000, to the previous
        ' one. Ids therefore never decrease, but two neighbours can be equal when the step rounds
        ' to 0. For example, Rnd() = 0.4567 gives a step of 457.
        id1 = -1609433088
        id1 = id1 + CInt(Rnd() * 1000)
        ' ELS_DBnewDevice returns the slot index that ELS_DBsetELSdevice must be given. The name
        ' is padded with 40 spaces; Check_Database reads it back into a 41-character buffer and
        ' trims the first 40.
        deviceIndex = ELS_DBnewDevice(21, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 21, id1, "ELS-P" & Space(40), sdata)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(50, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 50, id1, "AccessManager V1" & Space(40), cc1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(52, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 52, id1, "AccessManager V2" & Space(40), tmp)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(54, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 54, id1, "AccessManager V3" & Space(40), drec3)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(64, id1)
        ' The device names from here on come from the t() text table rather than literals.
        Call ELS_DBsetELSdevice(deviceIndex, 64, id1, t(494) & Space(40), drec2)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(65, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 65, id1, t(495) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(73, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 73, id1, t(510) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(75, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 75, id1, t(511) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(77, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 77, id1, t(512) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(79, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 79, id1, t(513) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(33, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 33, id1, t(582) & Space(40), drec1)

        id1 = id1 + CInt(Rnd() * 1000)
        deviceIndex = ELS_DBnewDevice(34, id1)
        Call ELS_DBsetELSdevice(deviceIndex, 34, id1, t(583) & Space(40), drec1)


        If LG_GR Then
            myMsg = "Demo-Transponder werden erzeugt ..."
        Else
            myMsg = "Creating dummy transponders ..."
        End If
        statusF.AddMsg(myMsg)

        ' Each transponder record is 20 characters: twelve single characters, seven dllChr(0) and
        ' a trailing space. Only the eleventh character differs between transponders: 128 for
        ' transponder 4, 64 for transponder 5, and 0 for the rest.
        transponderIndex = ELS_DBnewTransponder(1, 1)
        Call ELS_DBsetTransponder(transponderIndex, 1, 1, "Pan" & Space(20), "Peter" & Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(0) & dllChr(0) & New String(dllChr(0), 7) & " ")

        ' Transponders use codes 0, 1, 12, 42 and 43. All of these are in the set Check_Database
        ' keeps, so demo data passes its check.
        transponderIndex = ELS_DBnewTransponder(0, 2)
        Call ELS_DBsetTransponder(transponderIndex, 0, 2, "Duck" & Space(20), "Donald" & Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & dllChr(0) & dllChr(0) & _
            dllChr(31) & dllChr(12) & dllChr(20) & dllChr(23) & dllChr(50) & dllChr(0) & dllChr(0) & _
            New String(dllChr(0), 7) & " ")

        transponderIndex = ELS_DBnewTransponder(12, 3)
        Call ELS_DBsetTransponder(transponderIndex, 12, 3, "Skywalker" & Space(20), "Luke" & Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(0) & dllChr(0) & New String(dllChr(0), 7) & " ")

        transponderIndex = ELS_DBnewTransponder(1, 4)
        Call ELS_DBsetTransponder(transponderIndex, 1, 4, t(198) & Space(20), Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(128) & dllChr(0) & New String(dllChr(0), 7) & " ")

        'create a user transponder 5
        transponderIndex = ELS_DBnewTransponder(1, 5)
        Call ELS_DBsetTransponder(transponderIndex, 1, 5, t(199) & Space(20), Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(64) & dllChr(0) & New String(dllChr(0), 7) & " ")

        transponderIndex = ELS_DBnewTransponder(42, 6)
        Call ELS_DBsetTransponder(transponderIndex, 42, 6, "Mouse" & Space(20), "Minni" & Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(0) & dllChr(0) & New String(dllChr(0), 7) & " ")

        transponderIndex = ELS_DBnewTransponder(43, 7)
        Call ELS_DBsetTransponder(transponderIndex, 43, 7, "Snoopy" & Space(20), Space(20), _
            dllChr(1) & dllChr(1) & dllChr(10) & _
            dllChr(0) & dllChr(0) & dllChr(31) & dllChr(12) & dllChr(20) & _
            dllChr(23) & dllChr(50) & dllChr(0) & dllChr(0) & New String(dllChr(0), 7) & " ")

        ' The DEMO = TRUE registry entry is written only after all devices and transponders have
        ' been created.
        id2 = "DEMO"
        id3 = "TRUE"
        Call addReg(id2, id3)

        ' Blocks the calling thread for 3000 ms before the status display is powered off and the
        ' cursor is restored.
        Sleep(3000)
        statusF.PowerOff()
        ScreenMousePointer = vbDefault

    End Sub

    Sub setPassword(ByVal password As String)
        ' The password is followed by eight dllChr(0) characters. checkPassword pads its
        ' candidates the same way, so both sides compare the same form.
        Dim tmp As String = password & New String(dllChr(0), 8)
        Call DB_SetPassword(tmp)
    End Sub
    ''' <summary>
    ''' Returns True at once if PasswordOK is already set. Otherwise it first tries a candidate of
    ''' only eight dllChr(0) characters and asks the user only if that fails.
    ''' </summary>
    Function checkPassword() As Boolean
        checkPassword = False
        If PasswordOK Then
            checkPassword = True
            Exit Function
        End If
        Dim tmp2 As String
        Dim tmp As String = New String(dllChr(0), 8)
        If DB_CheckPassword(tmp) > 0 Then
            checkPassword = True
        Else
            ' If the dialog is cancelled, the padded candidate is the same as the one just
            ' rejected, so the result stays False.
            tmp2 = InputBox(t(207), "[!]")
            tmp2 = tmp2 & New String(dllChr(0), 8)
            If DB_CheckPassword(tmp2) > 0 Then checkPassword = True
        End If
    End Function

    ''' <summary>
    ''' Counts every occupied slot rather than stopping at the first empty one, so gaps between
    ''' stored devices do not lower the count.
    ''' </summary>
    Function DB_DeviceCount() As Integer
        Dim tmp1, tmp2 As String
        Dim id1 As Integer
        Dim code1 As Byte

        DB_DeviceCount = 0
        For i = 0 To 199
            ' Fresh buffers are built on each pass so that data from a previous slot cannot carry
            ' over into the next read.
            tmp1 = New String(dllChr(0), 41)
            tmp2 = New String(dllChr(0), 21)
            If ELS_DBgetELSdevice(i, code1, id1, tmp1, tmp2) = 1 Then
                DB_DeviceCount += 1
            End If
        Next
    End Function

    
    Function Check_Database() As Boolean
        'check if database has undefined devices
        '///////////////////////////////////////
        Dim id1, i, j, id1t As Integer
        Dim code1, code1t As Byte
        Dim tmp1, tmp2, t2, t3, t4 As String
        Dim answer As MsgBoxResult

        Check_Database = True
        For i = 0 To 199
            tmp1 = New String(dllChr(0), 41)
            tmp2 = New String(dllChr(0), 21)
            If ELS_DBgetELSdevice(i, code1, id1, tmp1, tmp2) = 1 Then
                ' The empty Case branches list the accepted device codes; they are the same twelve
                ' codes create_demo_data registers. Only Case Else acts.
                Select Case code1
                    Case 21
                    Case 33, 34
                    Case 50, 52, 54
                    Case 64, 65, 73, 75, 77, 79
                    Case Else
                        ' The prompt shows the stored name, the device's code and id joined by a
                        ' dot through hex0, and the t(153) question.
                        t3 = RTrim(Mid(tmp1, 1, 40)) & vbCrLf
                        t3 = t3 & hex0(code1, 2) & "." & hex0(id1, 8) & vbCrLf & vbCrLf
                        t3 = t3 & t(153) & Space(10)
                        If LG_GR Then t2 = "Gerät löschen" Else t2 = "Delete device"
                        answer = MsgBox(t3, MsgBoxStyle.Question + MsgBoxStyle.YesNo, t2)
                        ' Answering No aborts the whole check with False. Devices already deleted
                        ' earlier in the loop stay deleted.
                        If answer <> MsgBoxResult.Yes Then Return False
                        If Not ELS_DBdeleteELSdeviceID(i) Then
                            If LG_GR Then
                                t3 = "Fehler beim Löschen des Geräts.!"
                            Else
                                t3 = "Failed to delete the device.!"
                            End If
                            MsgBox1(t3, MsgBoxStyle.Exclamation, "")
                            Return False
                        End If
                End Select
            End If
        Next
        ' Accepted transponder codes are 0, 1, 2, 3, 12, 42 and 43, a superset of the five codes
        ' the demo data uses.
        For i = 0 To 2999
            t2 = New String(dllChr(0), 21)
            t3 = New String(dllChr(0), 21)
            tmp2 = New String(dllChr(0), 21)
            If ELS_DBgetTransponder(i, code1t, id1t, t2, t3, tmp2) = 1 Then
                Select Case code1t
                    Case 0, 1, 12, 42, 43, 2, 3
                        'no change
                    Case Else
                        'ask to delete
                        t4 = NameVorname(t2, t3, 20) & vbCrLf
                        t4 = t4 & hex0(code1t, 2) & "." & hex0(id1t, 8) & vbCrLf & vbCrLf
                        t4 = t4 & t(193) & Space(10)
                        ' t2 is reused as the dialog title only after its name content has been
                        ' copied into t4.
                        If LG_GR Then t2 = "Transponder löschen" Else t2 = "Delete transponder"
                        answer = MsgBox(t4, MsgBoxStyle.Question + MsgBoxStyle.YesNo, t2)
                        If answer <> MsgBoxResult.Yes Then Return False
                        If Not ELS_DBdeleteTransponderID(i) Then
                            If LG_GR Then
                                t4 = "Fehler beim Löschen des Transponders.!"
                            Else
                                t4 = "Failed to delete the transponder.!"
                            End If
                            MsgBox1(t4, MsgBoxStyle.Exclamation, "")
                            Return False
                        End If
                End Select
            End If
        Next

        'check if events index ok
        '////////////////////////
        Dim lth As Byte
        Dim n As Byte
        Dim data1, data2, data3 As String

        ' Each event list holds lth entries of 5 characters: one code byte followed by four id
        ' bytes. A 50-character buffer therefore fits at most 10 entries. An lth of 0 ends the
        ' scan of all remaining lists.
        For n = 0 To 19
            data2 = New String(dllChr(0), 50)
            lth = ELS_getEventsDeviceList(n, data2)
            If lth = 0 Then Exit For
            For i = 0 To lth - 1
                ' j is the 1-based start of entry i; for example, i = 2 gives j = 11, with the
                ' code at 11 and the id at 12 to 15.
                j = 5 * i + 1
                data1 = hex0(dllMID(data2, j), 2)
                ' The four id bytes are joined as hex pairs with the first byte most significant,
                ' then parsed by valHexStrI.
                data3 = hex0(dllMID(data2, j + 1), 2) + hex0(dllMID(data2, j + 2), 2) + hex0(dllMID(data2, j + 3), 2) + hex0(dllMID(data2, j + 4), 2)
                code1 = valHexStrB(data1)
                id1 = valHexStrI(data3)
                Select Case code1
                    Case 21
                    Case 33, 34
                    Case 50, 52, 54
                    Case 64, 65, 73, 75, 77, 79
                    Case Else
                        If LG_GR Then
                            t2 = "Gerät" & vbCrLf
                            t2 = t2 & hex0(code1, 2) & "." & hex0(id1, 8) & vbCrLf & vbCrLf
                            t2 = t2 & "Ereignisse des Geräts löschen.?" & Space(10)
                        Else
                            t2 = "Device" & vbCrLf
                            t2 = t2 & hex0(code1, 2) & "." & hex0(id1, 8) & vbCrLf & vbCrLf
                            t2 = t2 & "Delete device events.?" & Space(10)
                        End If
                        If LG_GR Then t4 = "Ereignisse löschen" Else t4 = "Delete events"
                        answer = MsgBox(t2, MsgBoxStyle.Question + MsgBoxStyle.YesNo, t4)
                        If answer <> MsgBoxResult.Yes Then Return False
                        ' code1 is reused to hold the result of ELS_delEvents, where 1 means
                        ' success. It is overwritten again on the next entry before it is
                        ' compared.
                        code1 = ELS_delEvents(code1, id1)
                        If code1 <> 1 Then
                            If LG_GR Then
                                t2 = "Fehler beim Löschen der Ereignisdatei.!"
                            Else
                                t2 = "Failed to delete the event file.!"
                            End If
                            MsgBox1(t2, MsgBoxStyle.Exclamation, "")
                            Return False
                        End If
                End Select
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Answers 1 when transponders of type trdType can be used with a device of type devType:
    ''' every device type and transponder type that ELSmobile supports go together; 0 otherwise.
    ''' </summary>
    Public Function Check_If_Device_And_Transponder_Go_Together(ByVal devType As Byte, ByVal trdType As Byte) As Integer
        Select Case devType
            Case ELSPTYPE, GUARD_TYPE_21, GUARD_TYPE_RF, ACM_TYPE_V1, ACM_TYPE_V2, ACM_TYPE_V3, _
                 PRO_TYPE_BASIC, PRO_TYPE_BPLUS, PRO_TYPE_49, PRO_TYPE_RF, PRO_TYPE_BS, PRO_TYPE_BS_RF
                Select Case trdType
                    Case HITAG2, HITAG1, DEISTER2, DEISTER3, HITAGS, EM1, EM2
                        Return 1
                End Select
        End Select
        ' Reached for any unlisted device type, and for a listed device type paired with an
        ' unlisted transponder type.
        Return 0
    End Function

End Module
