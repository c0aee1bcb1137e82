Option Explicit
Module COMMUNICATIONS

    Public Function prepare_Communication(ByVal Comport As Byte) As Boolean
        ' Always shows error messages and uses the default of five connection retries.
        prepare_Communication = prepare_Communication2(Comport, True)
    End Function

    ''' <summary>
    ''' Initiates CommLib which handles the communication with the MCU.
    ''' </summary>
    ''' <param name="Comport">The COM-port to be used.</param>
    ''' <param name="showmsg">Whether error message shall be displayed in case of error.</param>
    ''' <returns>TRUE if communication can be established, FALSE otherwise.</returns>
    ''' <remarks>If you call TestActiveConnection() BEFORE this call, this method
    ''' WILL FAIL with a timeout!</remarks>
    Public Function prepare_Communication2(ByVal Comport As Byte, ByVal showmsg As Boolean, Optional ByVal RetryCount As Integer = 5) As Boolean
        prepare_Communication2 = False
        PDA_log("PRE: IR communications initiated [0119]")

        '-----------------------------------------------------------
        'Simulation-Mode
        '-----------------------------------------------------------
        If DEMO_MODE Then
            PDA_log("PRE: [!]PDA has no valid serial [0120]")
            If showmsg Then
                MsgBox1(t(70), MsgBoxStyle.Critical, "") '"PDA keine gültige Seriennummer [0120]"
            End If
            Exit Function
        End If

        ScreenMousePointer = mpHourGlass     'MousePointerConstants.vbHourglass

        ' Closing before opening means a repeated call reopens the port rather than relying on an
        ' earlier open.
        domComDll_closeIr()
        domComDll_openIr(Comport)
        domComDll_setMAXCONNECTIONRETRIES(RetryCount)

        ' Restored before the check, so both outcomes leave the default pointer.
        ScreenMousePointer = mpDefault 'MousePointerConstants.vbDefault
        If domComDll_isIrPortOpen() = 0 Then
            PDA_log("PRE: [!]Infrared port not open! [0121]")
            If showmsg Then
                MsgBox1(t(44), MsgBoxStyle.Critical, "")
            End If
            Exit Function
        End If

        'set result to TRUE
        prepare_Communication2 = True


    End Function

    Public Sub cleanup_Communication()
        PDA_log("PRE: IR communications terminated [0122]")
        domComDll_closeIr()
    End Sub

    'Seeks for DOM ELS-P, Guardian or Protector
    'Must have been called ones before this funtion is used the first time
    '-> etDeviceNum / domComDll_initIr calls
    Public Function seek_Device(ByRef devType As Byte, ByRef DevNum As Integer, ByVal bSearchProt As Boolean) As Boolean
        ' Up to five rounds; each tries ELS-P/AccessManager first, then Protector/Guardian when
        ' bSearchProt is set.
        Dim retries As Byte
        seek_Device = False
        ScreenMousePointer = mpHourGlass     'MousePointerConstants.vbHourglass
        ' Clears a stop left over from an earlier search, which would otherwise end this one at
        ' once.
        statusF.StopRequestReset()

        'Search for device several times
        For retries = 1 To 5
            'Search for ELS-P
            PDA_log("PRE: [?] Seeking for DOM ELS-P/AccessManager [0132]")
            ' Pending events are processed so that a stop tap on the status form is seen by the
            ' check below.
            statusF.BringToFront()
            DoEvents()
            DoEvents()
            DoEvents()
            DoEvents()
            ' An abort returns False without zeroing devType and DevNum or calling
            ' ELS_DEVsetType(0), unlike the end of the search.
            If statusF.StopRequested Then
                'Abort requested
                ScreenMousePointer = mpDefault
                statusF.PowerOff()
                Exit Function
            End If
            statusF.PowerOn()
            statusF.AddMsg(t(104)) 'Seeking for DOM "ELS-P".
            statusF.AddMsg(t(73))  'Please wait
            statusF.Refresh()
            DoEvents()
            If ELS_P_PDAgetDeviceNum(devType, DevNum) <> 0 Then

                ' Type codes other than these still count as found; they are just not logged.
                Select Case devType
                    Case 21
                        PDA_log("PRE: [!] Found ELS-P [0133]")
                    Case 50
                        PDA_log("PRE: [!] Found AccessManager 0x32 [0133]")
                    Case 52
                        PDA_log("PRE: [!] Found AccessManager 0x34 [0133]")
                    Case 54
                        PDA_log("PRE: [!] Found AccessManager 0x36 [0133]")
                End Select

                seek_Device = True
                ScreenMousePointer = mpDefault 'MousePointerConstants.vbDefault
                statusF.PowerOff()
                Exit Function
            End If

            'oder Protektor/Guardian
            If bSearchProt Then
                PDA_log("PRE: [?] Seeking for DOM Protector/Guardian [p001]")
                statusF.BringToFront()
                DoEvents()
                DoEvents()
                DoEvents()
                DoEvents()
                If statusF.StopRequested Then
                    'Abort requested
                    ScreenMousePointer = mpDefault
                    statusF.PowerOff()
                    Exit Function
                End If
                statusF.PowerOn()
                statusF.AddMsg(t(105)) 'Seeking for DOM "Protector/Guardian".
                statusF.AddMsg(t(73))  'Please wait
                statusF.Refresh()
                DoEvents()
                ' A Protector/Guardian is only queried after PROTECTOR_Connect returns 1.
                If PROTECTOR_Connect() = 1 Then
                    If PROTECTOR_getDeviceNum(devType, DevNum) <> 0 Then
                        seek_Device = True
                        ScreenMousePointer = mpDefault 'MousePointerConstants.vbDefault
                        statusF.PowerOff()
                        Exit Function
                    End If
                End If
            End If

        Next

        ScreenMousePointer = mpDefault 'MousePointerConstants.vbDefault
        statusF.PowerOff()
        ' The outputs are cleared here, so a search that finds nothing never returns values from a
        ' failed attempt.
        ELS_DEVsetType(0)
        devType = 0
        DevNum = 0
        PDA_log("PRE: [!] No DOM devices found [0135]")

    End Function

End Module
