' Shared helpers for the mobile app, kept in one module. They cover the wait cursor, a busy-wait
' pause and an interval check built on tick counts, message boxes that take the app title, and
' lenient string-to-number and hex conversions. They also cover zero-padded formatting, registry
' read and write wrappers, a checksum test for serial numbers, a service-code prompt, and loading
' COM port settings from the registry into ELS_MOBILE. Pause and PauseTimer share the module
' fields pauseStart and pauseMsec, so a timer must be started before it is polled.
Imports System.IO
Module FUNCTIONS1

    Public Const TIMER_START As Integer = 1
    Public Const TIMER_DONE As Integer = 2

    Dim ScrMousePtr As Integer
    Dim pauseMsec As Integer
    Dim pauseStart As Integer

    Property ScreenMousePointer() As Integer
        Get
            Return ScrMousePtr
        End Get
        Set(ByVal Value As Integer)

        ' The new value is stored before it is checked, so an unknown value stays in ScrMousePtr
        ' even though the Select then raises error 5 (invalid procedure call or argument).
        ScrMousePtr = Value
        Select Case ScrMousePtr
            Case mpDefault 'Default
                Cursor.Current = Cursors.Default
            Case mpHourGlass 'Waiting
                Cursor.Current = Cursors.WaitCursor
            Case mpArrowHourGlass 'Beschäftigt, arbeitet im Hintergrund
                Cursor.Current = Cursors.AppStarting
            Case Else
                Err.Raise(5) 'HourGlass, Arrow, CROSS
        End Select
        End Set
    End Property

    Public Sub Pause(ByVal msec As Integer)
        ' These two saves keep the wait of an outer Pause intact when a nested Pause runs from
        ' inside DoEvents.
        Dim savedStart As Integer = pauseStart
        Dim savedMsec As Integer = pauseMsec
        Call PauseTimer(msec, TIMER_START)
        ' DoEvents keeps the UI responsive during the busy wait. The start time lives in module
        ' fields, so the caller's values are saved and restored around a Pause called from an event handler.
        Do Until (PauseTimer(0, TIMER_DONE))
            Call DoEvents()
        Loop
        pauseStart = savedStart
        pauseMsec = savedMsec
    End Sub

    ''' <summary>
    ''' TIMER_START records the tick count and the wait length. TIMER_DONE returns True once the
    ''' wait has passed and clears pauseMsec. On every other path the function ends without a
    ''' Return, so it gives the Boolean default False.
    ''' </summary>
    Private Function PauseTimer(ByVal msec As Integer, ByVal mode As Integer) As Boolean
        Dim t2 As Integer

        Select Case mode
            Case TIMER_START
                pauseStart = GetTickCount()
                pauseMsec = msec
            Case TIMER_DONE
                t2 = GetTickCount()
                ' A start tick later than the current tick counts as done, so the loop in Pause
                ' can still end when the tick counter has wrapped since the start.
                If (pauseStart > t2) OrElse (t2 - pauseStart >= pauseMsec) Then
                    pauseMsec = 0
                    Return True
                End If
        End Select

    End Function

    Private TimePassedStart As Integer

    ''' <summary>
    ''' TIME_PASSED(0) restarts the timer. TIME_PASSED(msec) answers 1 once msec milliseconds have
    ''' passed since the last restart, and restarts the timer then; otherwise it answers 0.
    ''' </summary>
    Public Function TIME_PASSED(ByVal msec As Integer) As Integer
        ' Any msec of 0 or below skips this test, so the timer restarts and the function answers
        ' 0.
        If msec > 0 AndAlso Environment.TickCount - TimePassedStart < msec Then Return 0
        TimePassedStart = Environment.TickCount
        If msec > 0 Then Return 1
        Return 0
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Anzeige einer Messagebox (internationalisiert!)
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function MsgBox1(ByVal xText As String, ByVal xType As MsgBoxStyle, Optional ByVal xCaption As String = "") As MsgBoxResult
        Dim xTitel As String
        DoEvents()            ' gleich raus (ohne Fehlervorwarnung)!!!
        ' An empty caption falls back to the application title. Any other caption is used as it
        ' is.
        If xCaption = "" Then
            xTitel = ELS_MOBILE.AppTitle
        Else
            xTitel = xCaption
        End If

        MsgBox1 = MsgBox(xText, xType, xTitel)
        DoEvents()

    End Function

    Public Function Format2(ByVal s1 As String, ByVal s2 As String) As String
        ' With an empty s2 the result is s1 unchanged. Otherwise the pattern "# (#)" is passed to
        ' using2S together with both strings.
        If s2 = "" Then
            Format2 = s1
        Else
            Format2 = using2S("# (#)", s1, s2)
        End If
    End Function

    Public Function valHexStrB(ByVal v As String) As Byte
        ' A failed conversion jumps to L1 and resumes at the exit, so the result keeps the Byte
        ' default 0. The other val* functions below follow the same pattern.
        On Error GoTo L1
        valHexStrB = CByte("&H" & v)
L0:
        Exit Function

L1:
        Resume L0

    End Function

    Public Function valHexStrI16(ByVal v As String) As Short
        Dim vals As String
        Dim vl As Integer

        On Error GoTo L1
        vals = "&H" & v
        vl = CInt(vals)
        ' A hex value above 32767 is parsed again with Val. If parsing fails, vl stays 0, and if
        ' CShort fails, Resume Next leaves the result 0.
        If vl > 32767 Then vl = CInt(Val(vals))
L0:
        On Error Resume Next
        valHexStrI16 = CShort(vl)
        Exit Function
L1:
        Resume L0

    End Function

    Public Function valHexStrI(ByVal v As String) As Integer
        Dim vals As String
        Dim vl As Long

        On Error GoTo L1
        vals = "&H" & v
        vl = CLng(vals)
        ' Same scheme as valHexStrI16, using a Long and the Integer limit.
        If vl > 2147483647 Then vl = CLng(Val(vals))
L0:
        On Error Resume Next
        valHexStrI = CInt(vl)
        Exit Function
L1:
        Resume L0

    End Function

    Public Function valB(ByVal v As String) As Byte
        On Error GoTo L1
        valB = CByte(v)
L0:
        Exit Function

L1:
        Resume L0

    End Function

    Public Function valI16(ByVal v As String) As Short
        On Error GoTo L1
        valI16 = CShort(v)
L0:
        Exit Function

L1:
        Resume L0

    End Function

    Public Function valI(ByVal v As String) As Integer
        On Error GoTo L1
        valI = CInt(v)
L0:
        Exit Function

L1:
        Resume L0

    End Function

    Public Function valL(ByVal v As String) As Long
        On Error GoTo L1
        valL = CLng(v)
L0:
        Exit Function

L1:
        Resume L0

    End Function

    Public Function hex0(ByVal i As Integer, ByVal Length As Integer) As String
        ' The result is always exactly Length characters. Shorter hex is left-padded with zeros
        ' and longer hex keeps its rightmost digits, so hex0(255, 4) gives "00FF" and
        ' hex0(&H12345, 4) gives "2345".
        Return Right(New String("0"c, Length) & Hex(i), Length)
    End Function

    Public Function str0(ByVal v As Integer, ByVal Length As Integer) As String
        Dim s1 As String
        Dim s2 As Integer
        ' A Length below 1 is treated as 1. Unlike hex0, a number longer than Length is returned
        ' whole: str0(7, 3) gives "007", while str0(1234, 3) gives "1234".
        If Length < 1 Then Length = 1
        s1 = CStr(v)
        s2 = Len(s1)
        If s2 >= Length Then
            str0 = s1
        Else
            str0 = Right(New String("0"c, Length) & s1, Length)
        End If
    End Function

    Public Function strS(ByVal str As String, ByVal count As Integer) As String
        Dim c As Char
        ' Only the first character of str is repeated count times.
        c = Mid(str, 1, 1)
        strS = New String(c, count)
    End Function

    Public Function CInt2Byte(ByVal i As Integer) As Byte
        On Error Resume Next
        ' Masking keeps the low 8 bits, so 300 gives 44 and -1 gives 255, and CByte cannot
        ' overflow.
        CInt2Byte = CByte(i And 255)
        On Error GoTo 0
    End Function

    ' In der Registry unter HKEY_CURRENT_USER 
    ' legt die Funktion einen neuen Key als Chlid-Key eines exsistierenden
    ' Keys an und trägt ihn mit einem Schlüssel-Wert-Paar ein.
    Public Function addReg(ByRef Schluessel As String, ByRef wert As String) As Boolean
        Dim fOk As Boolean
        ' Registry-Funktion 
        fOk = SetUserKeyString(SOLTEDOR_REG_PATH, Schluessel, wert)
        addReg = fOk
    End Function

    Public Function readReg(ByRef Schluessel As String) As String
        Dim fOk As Boolean
        Dim v As String
        v = ""
        ' Registry-Funktion 
        fOk = QueryUserKeyString(SOLTEDOR_REG_PATH, Schluessel, v)
        ' A failed registry query always yields an empty string, whatever the query left in v.
        If fOk = False Then v = ""
        readReg = v
    End Function

    Public Function t(ByRef textNum As Integer) As String
        On Error GoTo L1
        t = LG(textNum)
L0:
        Exit Function
L1:
        ' If LG raises an error, the text becomes a placeholder built from the number, so t(12)
        ' returns "str12".
        t = "str" & CStr(textNum)
        Resume L0

    End Function

    Public Function decodeSerialNumber(ByVal Seriennummer As String, ByRef V As Byte, ByRef s1 As Byte, ByRef s2 As Byte, ByRef s3 As Byte, ByRef s4 As Byte) As Boolean
        Dim vh(2) As Byte

        ' The expected layout is 16 characters with dashes at positions 5 and 10. Characters 1-2
        ' and 15-16 are the XOR keys. Characters 3-4, 6-7, 8-9 and 11-12 are s1 to s4, and 13-14
        ' is V.
        If Len(Seriennummer) <> 16 Then
            decodeSerialNumber = False
            Exit Function
        End If
        If (Mid(Seriennummer, 5, 1) <> "-") Or (Mid(Seriennummer, 10, 1) <> "-") Then
            decodeSerialNumber = False
            Exit Function
        End If
        ' valHexStrD turns any non-hex character into 0, so malformed digits pass through without
        ' an error and only the check below can reject them.
        vh(2) = CByte(valHexStrD(Mid(Seriennummer, 1, 2)))
        vh(1) = CByte(valHexStrD(Mid(Seriennummer, 15, 2)))
        s1 = CByte(valHexStrD(Mid(Seriennummer, 3, 2)))
        s2 = CByte(valHexStrD(Mid(Seriennummer, 6, 2)))
        s3 = CByte(valHexStrD(Mid(Seriennummer, 8, 2)))
        s4 = CByte(valHexStrD(Mid(Seriennummer, 11, 2)))
        V = CByte(valHexStrD(Mid(Seriennummer, 13, 2)))
        ' XOR
        s1 = s1 Xor vh(1)
        s2 = s2 Xor vh(2)
        s3 = s3 Xor vh(2)
        s4 = s4 Xor vh(1)
        V = V Xor vh(2)
        ' Both keys must match checksums built from the decoded bytes. On failure the ByRef
        ' outputs still hold the decoded values.
        If (vh(1) <> (V Xor s2 Xor s3)) Or (vh(2) <> (s1 Xor s4 Xor &HA5)) Then
            decodeSerialNumber = False
            Exit Function
        End If
        decodeSerialNumber = True
    End Function

    Public Function valHexStrD(ByVal hexVal As String) As Double
        Dim f As Integer
        Dim v As Double

        v = 0.0#
        ' Strings longer than 8 characters return 0. Shorter ones accumulate base 16, so "1F"
        ' becomes 1*16+15 = 31.
        If Len(hexVal) <= 8 Then
            For f = 1 To Len(hexVal)
                v = v * 16
                v = v + hexSingleByte(Mid(hexVal, f, 1))
            Next f
        End If
        valHexStrD = v
    End Function

    Private Function hexSingleByte(ByVal hexChar As String) As Byte
        Dim ch As String

        ch = UCase(Mid(hexChar, 1, 1))
        Select Case ch
            Case "0" : hexSingleByte = &H0
            Case "1" : hexSingleByte = &H1
            Case "2" : hexSingleByte = &H2
            Case "3" : hexSingleByte = &H3
            Case "4" : hexSingleByte = &H4
            Case "5" : hexSingleByte = &H5
            Case "6" : hexSingleByte = &H6
            Case "7" : hexSingleByte = &H7
            Case "8" : hexSingleByte = &H8
            Case "9" : hexSingleByte = &H9
            Case "A" : hexSingleByte = &HA
            Case "B" : hexSingleByte = &HB
            Case "C" : hexSingleByte = &HC
            Case "D" : hexSingleByte = &HD
            Case "E" : hexSingleByte = &HE
            Case "F" : hexSingleByte = &HF
            ' Any character other than 0-9 and A-F, including an empty string, counts as digit 0.
            ' Lowercase letters work because of the UCase above.
            Case Else : hexSingleByte = &H0
        End Select
    End Function

    Public Function binStr2Long(ByVal binStr As String) As Integer
        Dim f As Integer
        Dim v As Integer
        v = 0
        ' Characters are packed big-endian, 8 bits each, so "AB" gives 65*256+66 = 16706. A string
        ' longer than 8 characters returns the default 0.
        If Len(binStr) <= 8 Then
            For f = 1 To Len(binStr)
                v = v << 8
                v = v + AscW(Mid(binStr, f, 1))
            Next f
            binStr2Long = v
        End If
    End Function

    Public Function format4HexBytes(ByVal value As Integer) As String
        ' Negative values come out as two's complement, so -1 gives "FFFFFFFF".
        format4HexBytes = Right("00000000" & Hex(value), 8)
    End Function

    Public Function Bin8(ByVal value As Byte) As String
        Dim ret As String = ""
        Dim f As Integer
        ' Bits are emitted from the most significant one down by testing &H80 and then shifting
        ' left, so 5 gives "00000101".
        For f = 1 To 8
            If (value And &H80) > 0 Then
                ret = ret & "1"
            Else
                ret = ret & "0"
            End If
            ' The And &HFF drops the bit shifted out, so CByte never overflows.
            value = CByte((CInt(value) * 2) And &HFF)
        Next
        Bin8 = ret
    End Function

    ''' <summary>
    ''' enableFeature() multi purpose function. For the time being this function shows a dialog 
    ''' to enter a code for a service engineer only.
    ''' </summary>
    Public Function enableFeature() As Integer
        Dim ii As Integer
        Dim ans As String
        Dim code As Integer
        Dim re As Integer
        Randomize()
        ' The challenge is a random 16-bit value, shown to the user as 4 hex digits.
        code = CInt(Int(256 * Rnd()) * 256 + Int(256 * Rnd()))
        ans = InputBox("Code " & Right("0000" & Hex(code), 4), "Service")
        ' From here on errors are ignored. Input that is not hex leaves ii at 0, so the result is
        ' then the constant XOR the challenge.
        On Error Resume Next
        If ans = "easteregg" Then
            MsgBox1("Many greetings to my R&D colleagues:" & vbCrLf & vbCrLf & "Alex A., Blair B., Casey C., Devon D., Emery E., Finley F." & vbCrLf & vbCrLf & "Thank you all for a very good time at Example Corp!" & vbCrLf & "Sam Sample (author of the ELSmobile software)", MsgBoxStyle.Information, "*** Greetings ***")
            ' re is never assigned, so this path returns 0.
            Return re
        End If
        ' The answer is read as hex, XORed with a fixed constant and with the challenge, and
        ' masked to 16 bits. The caller gets this value to compare.
        ii = CInt("&H" & ans)
        ii = (ii Xor 52171) Xor code
        ii = (ii And 65535)
        Return ii
    End Function

    Public Function regenerateComPortsINVISIBLE() As Integer
        Dim f As Byte
        Dim regVAL As String
        Dim regPort As String

        ' The infrared and network flags are cleared both in ELS_MOBILE and in the DLL before the
        ' registry is read, so an earlier mode never carries over.
        ELS_MOBILE.ACTIVESYNC = False
        ELS_MOBILE.PCINFRARED = False
        domComDll_setPCINFRARED(0)
        domComDll_setACTIVESYNC(0)

        ' Defaults
        ELS_MOBILE.ActisysComPort = 1

        regVAL = readReg("ACTISYS_COMPORT")
        regPort = readReg("TLPORT")

        ELS_MOBILE.ActisysComPort = 1
        ELS_MOBILE.TLPort = 1
        ' Only the exact texts "COM1:" to "COM16:" are matched. Anything else keeps port 1.
        For f = 1 To 16
            If (regVAL = ("COM" & CStr(f) & ":")) Then
                ELS_MOBILE.ActisysComPort = f
            End If
            If (regPort = ("COM" & CStr(f) & ":")) Then
                ELS_MOBILE.TLPort = f
            End If
        Next f

        ' TL-ADAPTER
        ' z.B.: "52.12345678" --> "52" und "12345678"
        regVAL = readReg("TLPORTADDR")
        ' A valid address is two hex digits, a dot and eight hex digits. A wrong length or a parse
        ' error falls back to type &H33 and ID -1.
        If (regVAL.Length = 11) AndAlso (regVAL(2) = ".") Then
            Try
                ELS_MOBILE.TLPortType = CByte(Integer.Parse(Left(regVAL, 2), Globalization.NumberStyles.HexNumber))
                ELS_MOBILE.TLPortID = Integer.Parse(Right(regVAL, 8), Globalization.NumberStyles.HexNumber)
            Catch ex As Exception
                ELS_MOBILE.TLPortType = &H33
                ELS_MOBILE.TLPortID = -1
            End Try
        Else
            ELS_MOBILE.TLPortType = &H33
            ELS_MOBILE.TLPortID = -1
        End If

        ' PC-COM
        ELS_MOBILE.PCcomPort = 1
        regVAL = readReg("PC_COMPORT")
        regPort = readReg("PC_COMPORTADDR")
        ' If PC_COMPORTADDR does not start with "COM", f still holds 17 from the loop above, so
        ' the range checks below fail and PCcomPort stays 1.
        If (regVAL <> "NET (TCP/IP)") Then
            If Left(regPort, 3) = "COM" Then
                Try
                    regPort = Right(regPort, regPort.Length - 3)
                    f = CByte(regPort)
                Catch ex As Exception
                    f = 1
                End Try
            End If
        Else
            f = 1
        End If
        ' In network mode the address text itself is used as the host address and sent to the DLL.
        If (regVAL = "NET (TCP/IP)") Then
            ELS_MOBILE.ACTIVESYNC = True
            domComDll_setACTIVESYNC(1)
            ELS_MOBILE.PCcomPort = 1
            ELS_MOBILE.HOSTADDR = regPort
            domComDll_setHOSTADDR(ELS_MOBILE.HOSTADDR)
        ElseIf (regVAL = "IR") Then
            ELS_MOBILE.PCINFRARED = True
            domComDll_setPCINFRARED(1)
            ' For IR and plain COM modes the port number is used only when it lies in 1 to 16.
            If (f > 0) And (f < 17) Then
                ELS_MOBILE.PCcomPort = f
            End If
        Else
            If (f > 0) And (f < 17) Then
                ELS_MOBILE.PCcomPort = f
            End If
        End If

        If (ELS_MOBILE.PCcomPort = -1) Then
            ELS_MOBILE.ACTIVESYNC = True
            domComDll_setACTIVESYNC(1)
            ELS_MOBILE.PCcomPort = 1
            ELS_MOBILE.HOSTADDR = ""
            domComDll_setHOSTADDR(ELS_MOBILE.HOSTADDR)
        End If

    End Function

    Public Function NameVorname(ByVal Nachname As String, ByVal Vorname As String, ByVal Length As Integer) As String
        Dim s1 As String
        Dim s2 As String
        ' Each name is cut to Length characters before trailing spaces are trimmed. The comma is
        ' added only when a first name remains.
        s1 = RTrim(Mid(Nachname, 1, Length))
        s2 = RTrim(Mid(Vorname, 1, Length))
        If (s2 = "") Then
            NameVorname = s1
        Else
            NameVorname = s1 & ", " & s2
        End If
    End Function

    Public Function CreateCopyFileNameIfExists(ByVal FileName As String, ByVal Ext As String) As String
        Dim fname As String
        Dim afName As String
        Dim n As Integer
        ' Candidates run from FileName-01.Ext to FileName-99.Ext, and the first one that does not
        ' exist is returned. FileName.Ext itself is never checked.
        For n = 1 To 99
            fname = FileName & "-" & str0(n, 2)
            afName = fname & "." & Ext
            If ELS_MOBILE.FileExists(afName, False) = False Then
                Return afName
            End If
        Next
        ' When all 99 names are taken, the fixed name FileName-xx.Ext is returned even though it
        ' may already exist.
        fname = FileName & "-xx." & Ext
        Return fname
    End Function

    Public Function ExtractFileName(ByVal FileName As String) As String
        Dim cFileInfo As System.IO.FileInfo
        cFileInfo = New System.IO.FileInfo(FileName)
        ' FileInfo.Name gives the part after the last directory separator, so "\a\b\c.txt" yields
        ' "c.txt".
        ExtractFileName = cFileInfo.Name
    End Function

End Module
