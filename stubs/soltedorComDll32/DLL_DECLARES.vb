' Stand-in for the vendor library soltedorComDll32.dll, which can't be had. This file holds the
' binding's byte-string helpers, the protocol log (PDA_log), the vendor constants and the calls that
' talk to devices, the infrared port, the PC client and the licence. No device ever answers: each call
' returns at once the failure value its callers test for, setters only keep what they are given, and
' the licence always refuses. The database, which really stores, is in DLL_DATABASE.vb.
Public Module DLL_DECLARES

    Public Const ELS_P_DEVICE_TYPE As Byte = 21
    Public Const ELSP_TYPE_NORMAL As Byte = 21
    Public Const ELSP_TYPE_ACCESSMANAGER_V1 As Byte = 50
    Public Const ELSP_TYPE_ACCESSMANAGER_V2 As Byte = 52
    Public Const ELSP_TYPE_ACCESSMANAGER_V3 As Byte = 54
    Public Const ACCESS_MANAGER_3 As Byte = 54
    Public Const DBFLAG_COMPLETE As Integer = 1

    ' DSE terminal, transponder reader and start button: the callers only need distinct codes that no
    ' device of this system uses, so 22 to 24 are this stand-in's own choice.
    Public Enum ELS_DEVICETYPES As Byte
        DOM_Terminal = 21
        DOM_DSETerminal = 22
        DOM_Transponder_Reader = 23
        DOM_Start_Button = 24
        DOM_Guardian = 33
        DOM_Guardian_Funk = 34
        DOM_Protector_BASIC = 64
        DOM_Protector_BASICplus = 65
        DOM_Protector = 73
        DOM_Protector_Funk = 75
        DOM_Protector_BS = 77
        DOM_Protector_BS_Funk = 79
    End Enum

    Private Const INFO As String = "stand-in 1.0, no devices"

    ' Values kept by the setters; no device reads them.
    Private irRetries, progInfrared, pcInfrared, activeSync, devNum As Integer
    Private devType As Byte
    Private hostAddr As String
    Private writeDateTime As Boolean

    '---------------------------------------------------------------------------------------------
    ' Binary records travel as Strings of one character per byte (0 to 255). dllMIDB reads a String
    ' of two bytes per character, low byte first.
    Public Function dllChr(ByVal code As Integer) As Char
        Return ChrW(code And 255)
    End Function

    ' Byte at the 1-based position pos; 0 outside the string.
    Public Function dllMID(ByVal s As String, ByVal pos As Integer) As Byte
        If s Is Nothing OrElse pos < 1 OrElse pos > s.Length Then Return 0
        Return CByte(AscW(s(pos - 1)) And 255)
    End Function

    ' Byte at the 0-based offset. Long, so that callers' "16777216 * dllMIDB(...)" cannot overflow.
    Public Function dllMIDB(ByVal s As String, ByVal offset As Integer) As Long
        If s Is Nothing OrElse offset < 0 OrElse offset \ 2 >= s.Length Then Return 0
        Return (AscW(s(offset \ 2)) >> (8 * (offset And 1))) And 255
    End Function

    ' Overwrites the character at the 1-based position pos; outside the string nothing changes.
    Public Sub dllSetMID(ByRef s As String, ByVal pos As Integer, ByVal value As Integer)
        If s Is Nothing OrElse pos < 1 OrElse pos > s.Length Then Exit Sub
        s = s.Substring(0, pos - 1) & dllChr(value) & s.Substring(pos)
    End Sub

    ' Byte n of v, 0 = least significant.
    Public Function dllMIDInt(ByVal v As Integer, ByVal n As Integer) As Byte
        Return CByte((v >> (8 * n)) And 255)
    End Function

    ' Appends "timestamp TAB msg" to ELSmobile.log in the database folder; nothing before
    ' DLL_OpenDatabase. Never throws.
    Public Sub PDA_log(ByVal msg As String)
        If dbDir Is Nothing Then Exit Sub
        Try
            File.AppendAllText(dbDir & "ELSmobile.log", Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & msg & vbCrLf, New Text.UTF8Encoding(False))
        Catch
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Licence: always refused.
    Public Function PDA_PDAAUTHDONE() As Integer
        Return 0
    End Function

    Public Function PDA_PCAUTHDONE() As Integer
        Return 0
    End Function

    Public Function ELS_setPDAserial(ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte, ByVal ver As Byte) As Integer
        Return 0
    End Function

    Public Sub displayPDASerials()
    End Sub

    Public Function PROTECTOR_PDAauthorize() As Integer
        Return 0
    End Function

    Public Sub ELS_P_PDAauthorize()
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Infrared port, PC client and library information.
    Public Sub soltedorComDll_info(ByRef buf As String, ByVal len As Integer)
        buf = Left(INFO, Math.Max(len, 0))
    End Sub

    Public Sub domComDll_info(ByRef buf As String, ByVal len As Integer)
        soltedorComDll_info(buf, len)
    End Sub

    Public Function domComDll_openIr(ByVal port As Byte) As Integer
        Return 0
    End Function

    Public Sub domComDll_closeIr()
    End Sub

    Public Sub soltedorComDll_closeIr()
    End Sub

    Public Function domComDll_isIrPortOpen() As Integer
        Return 0
    End Function

    Public Function domComDll_getTCP_connected() As Integer
        Return 0
    End Function

    Public Sub domComDll_setMAXCONNECTIONRETRIES(ByVal n As Integer)
        irRetries = n
    End Sub

    Public Sub domComDll_setPROGINFRARED(ByVal value As Integer)
        progInfrared = value
    End Sub

    Public Sub domComDll_setPCINFRARED(ByVal value As Integer)
        pcInfrared = value
    End Sub

    Public Sub domComDll_setACTIVESYNC(ByVal value As Integer)
        activeSync = value
    End Sub

    Public Sub domComDll_setHOSTADDR(ByVal host As String)
        hostAddr = host
    End Sub

    Public Sub ELS_DEVsetType(ByVal value As Byte)
        devType = value
    End Sub

    Public Sub ELS_DEVsetNum(ByVal value As Integer)
        devNum = value
    End Sub

    Public Sub SetWriteDateTime(ByVal allow As Boolean)
        writeDateTime = allow
    End Sub

    Public Function IsObexActive() As Integer
        Return 0
    End Function

    Public Sub PDA_suspendPCclient()
    End Sub

    Public Sub PDA_resumePCclient()
    End Sub

    ' Weekday 0 = Monday to 6 = Sunday, year in two digits, flags 0.
    Public Sub PDA_getSystemDateTime(ByRef flags As Byte, ByRef day As Byte, ByRef month As Byte, ByRef weekday As Byte, ByRef year As Byte, ByRef hour As Byte, ByRef minute As Byte, ByRef second As Byte)
        Dim n = Now
        flags = 0 : day = n.Day : month = n.Month : weekday = (n.DayOfWeek + 6) Mod 7 : year = n.Year Mod 100
        hour = n.Hour : minute = n.Minute : second = n.Second
    End Sub

    '---------------------------------------------------------------------------------------------
    ' ELS-P and AccessManager devices: no device answers.
    Public Function ELS_P_PDAgetDeviceNum(ByRef typ As Byte, ByRef num As Integer) As Integer
        Return 0
    End Function

    Public Function ELS_P_PDAgetDeviceFirmware(ByRef d1 As Byte, ByRef d2 As Byte, ByRef d3 As Byte, ByRef ver As Byte) As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAgetEEPROMtype() As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAgetConfiguration(ByVal eeType As Byte, ByRef dif As Byte, ByRef dbcast As Byte, ByRef pbcast As Byte, ByRef ubatt As Byte, ByRef eom As Byte) As Integer
        Return 0
    End Function

    Public Function ELS_P_PDAgetAuthorisations(ByVal block As Short) As Byte
        Return 0
    End Function

    Public Function ELS_P_PDApopAuthorisation(ByRef trType As Byte, ByRef trId As Integer, ByRef d12 As Byte, ByRef d1 As Byte, ByRef d2 As Byte, ByRef d3 As Byte, ByRef d4 As Byte, ByRef d5 As Byte, ByRef d6 As Byte, ByRef d7 As Byte, ByRef d8 As Byte, ByRef d9 As Byte, ByRef d10 As Byte, ByRef locTz As Byte, ByRef d11 As Byte, ByRef loc2 As Byte, ByRef loc3 As Byte, ByRef loc4 As Byte) As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAaddAuthorisation(ByVal trType As Byte, ByVal trId As Integer, ByVal d12 As Byte, ByVal d1 As Byte, ByVal d2 As Byte, ByVal d3 As Byte, ByVal d4 As Byte, ByVal d5 As Byte, ByVal d6 As Byte, ByVal d7 As Byte, ByVal d8 As Byte, ByVal d9 As Byte, ByVal d10 As Byte, ByVal locTz As Byte, ByVal d11 As Byte, ByVal in1 As Byte, ByVal in2 As Byte, ByVal port As Byte) As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAflushAuthorisations() As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAdelAllAuthorisations() As Byte
        Return 0
    End Function

    ' 1 = read error.
    Public Function ELS_P_PDAgetEvents(ByVal block As Short, ByRef buf As String) As Byte
        Return 1
    End Function

    Public Function ELS_P_PDAsetDateAndTime(ByVal day As Byte, ByVal month As Byte, ByVal weekday As Byte, ByVal year As Byte, ByVal flags As Byte, ByVal hour As Byte, ByVal minute As Byte, ByVal second As Byte) As Integer
        Return 0
    End Function

    Public Function ELS_P_PDAwriteTimezone(ByVal tz As Byte, ByVal def As String) As Integer
        Return 0
    End Function

    Public Sub ELS_P_clearHolidays()
    End Sub

    Public Sub ELS_P_setHoliday(ByVal n As Byte, ByVal day As Byte, ByVal month As Byte, ByVal b4 As Byte, ByVal b5 As Byte)
    End Sub

    Public Function ELS_P_PDAwriteHolidays() As Byte
        Return 0
    End Function

    Public Sub ELS_P_clearVacation()
    End Sub

    Public Sub ELS_P_setVacation(ByVal n As Byte, ByVal fDay As Byte, ByVal fMonth As Byte, ByVal f4 As Byte, ByVal f5 As Byte, ByVal tDay As Byte, ByVal tMonth As Byte, ByVal t4 As Byte, ByVal t5 As Byte)
    End Sub

    Public Function ELS_P_PDAwriteVacation() As Byte
        Return 0
    End Function

    Public Function ELS_P_PDAgetDeviceServicedata(ByRef text As String) As Integer
        Return 0
    End Function

    Public Function ELS_P_PDAsetDeviceServicedata(ByVal text As String) As Integer
        Return 0
    End Function

    Public Function ELS_P_PDAwriteSPSdata(ByVal offset As Short, ByVal data As String, ByVal len As Byte) As Integer
        Return 0
    End Function

    Public Function AM_getReader(ByVal idx As Byte, ByRef buf As String) As Integer
        Return 0
    End Function

    Public Function AM_setReader(ByVal idx As Byte, ByVal data As String) As Integer
        Return 0
    End Function

    Public Function AM_setConstant(ByVal idx As Integer, ByVal value As Integer) As Integer
        Return 0
    End Function

    Public Sub AM_softReset()
    End Sub

    Public Function AM_PDAgetTransponder(ByRef typ As Byte, ByRef num As Integer, ByRef authType As Byte) As Integer
        Return 0
    End Function

    Public Function AM_PDAreadPage(ByVal page As Byte, ByRef value As Integer) As Integer
        Return 0
    End Function

    Public Function AM3_getIDs(ByRef sno As Integer, ByRef no As Integer) As Integer
        Return 0
    End Function

    Public Function AM3_setIDs(ByVal singleID As Integer, ByVal objectID As Integer) As Integer
        Return 0
    End Function

    Public Function AM3_SetDbMode(ByVal mode As Byte) As Integer
        Return 0
    End Function

    Public Function AM3_PDAwriteTimezone(ByVal tz As Byte, ByVal def As String) As Integer
        Return 0
    End Function

    Public Function AM3_PDAwriteHolidays() As Byte
        Return 0
    End Function

    Public Function AM3_PDAwriteVacation() As Byte
        Return 0
    End Function

    Public Function AM3_PDAdelAllBl() As Byte
        Return 0
    End Function

    Public Function AM3_PDAWriteBlBlock(ByVal block As Byte) As Byte
        Return 0
    End Function

    Public Function AM3_ReadEVTXMODE(ByRef mode As Byte) As Byte
        Return 0
    End Function

    '---------------------------------------------------------------------------------------------
    ' Guardian and Protector devices: no device answers.
    Public Function PROTECTOR_Connect() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getDeviceNum(ByRef typ As Byte, ByRef num As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_disconnect() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_SoftReset() As Byte
        Return 0
    End Function

    Public Function PROTECTOR_getDeviceFirmware(ByRef d1 As Byte, ByRef d2 As Byte, ByRef d3 As Byte, ByRef ver As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getParameters(ByRef p1 As Byte, ByRef p2 As Byte, ByRef p3 As Byte, ByRef p4 As Byte, ByRef p5 As Byte, ByRef p6 As Byte, ByRef p7 As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_setParameters(ByVal p1 As Byte, ByVal p2 As Byte, ByVal p3 As Byte, ByVal p4 As Byte, ByVal p5 As Byte, ByVal p6 As Byte, ByVal p7 As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getDBMode(ByRef mode As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_setDBMode(ByVal mode As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getIDs(ByRef objectID As Integer, ByRef singleID As Integer, ByRef areaID As Integer, ByRef objectPWD As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_setIDs(ByVal singleID As Integer, ByVal objectID As Integer, ByVal areaID As Integer, ByVal objectPWD As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getBattery(ByRef state As Byte, ByRef capacity As Byte, ByRef p3 As Byte, ByRef p4 As Byte, ByRef p5 As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_resetBattery() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_setDateAndTime(ByVal day As Byte, ByVal month As Byte, ByVal weekday As Byte, ByVal year As Byte, ByVal flags As Byte, ByVal hour As Byte, ByVal minute As Byte, ByVal second As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_writeTimezone(ByVal tz As Byte, ByVal def As String) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_writeHolidays() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_writeVacation() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_getAuthorisations(ByVal block As Short) As Byte
        Return 0
    End Function

    Public Function PROTECTOR_addAuthorisation(ByVal trType As Byte, ByVal trId As Integer, ByVal d12 As Byte, ByVal d1 As Byte, ByVal d2 As Byte, ByVal d3 As Byte, ByVal d4 As Byte, ByVal d5 As Byte, ByVal d6 As Byte, ByVal d7 As Byte, ByVal d8 As Byte, ByVal d9 As Byte, ByVal d10 As Byte, ByVal locTz As Byte, ByVal d11 As Byte, ByVal port As Byte) As Byte
        Return 0
    End Function

    Public Function PROTECTOR_flushAuthorisations() As Byte
        Return 0
    End Function

    Public Function PROTECTOR_delAllAuthorisations() As Byte
        Return 0
    End Function

    ' 1 = read error.
    Public Function PROTECTOR_getEventsBlockwise(ByRef buf As String, ByVal block As Byte) As Byte
        Return 1
    End Function

    Public Function PROTECTOR_delBlackList() As Byte
        Return 0
    End Function

    Public Function PROTECTOR_writeBlackList(ByVal block As Byte) As Byte
        Return 0
    End Function

    Public Function PROTECTOR_getBlackList() As Integer
        Return 0
    End Function

    Public Function PROTECTOR_ReadEVTXMODE(ByRef mode As Byte) As Byte
        Return 0
    End Function

    Public Function PROTECTOR_ReadVEEPROM(ByVal label As Integer, ByVal count As Integer, ByRef buf As String) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_WriteVEEPROM(ByVal count As Integer, ByRef first As Byte) As Byte
        Return 0
    End Function

    Public Function PROTECTOR_ReadEEPROM(ByVal addr As Integer, ByVal x As Integer, ByVal count As Integer, ByRef buf As String) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_ReadEEPROMOffset(ByVal addr As Integer, ByVal x As Integer, ByVal count As Integer, ByRef buf As String, ByVal offset As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_ReadEEPROMOffsetB(ByVal addr As Integer, ByVal x As Integer, ByVal count As Integer, ByVal buf As Byte(), ByVal offset As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_ReadEEConfig(ByVal addr As Integer, ByRef buf As String) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_WriteEEConfig(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_ReadRFProtConfig(ByRef first As Byte) As Integer
        Return 0
    End Function

    Public Function PROTECTOR_WriteRFProtConfig(ByRef first As Byte) As Integer
        Return 0
    End Function

End Module
