' Stand-in for the vendor library soltedorComDll32.dll: its database. It really stores what the program
' gives it: devices (200 slots) with their extra record, SPS configuration, flags and authorisation
' links (LOC) to transponders (3000 slots), battery-depassivation records, timezones, holidays,
' vacations, events, programming parameters, password, version and mode. DLL_OpenDatabase(dir) reads
' dir & "ELSmobile.db" (the file systemF backs up and restores); only DLL_CloseDatabase writes it back.
' A file that is not in this stand-in's format is left as it is, and the data then lives in memory only.
'
' File: the ASCII magic below, then with a BinaryWriter: version, mode, password, programming parameters,
' depassivation records, the used device slots (slot, type, id, name, data, extra record, SPS
' configuration, flags, links), the used transponder slots (slot, type, id, names, data), timezones,
' holidays, vacations (key, record) and the events of each device (type, id, records).
'
' The SPS program library (ELS_getSPSinfo) is vendor data that can't be had: spsLib below is this
' stand-in's own example data, one program for each device family.
'
' Event record (10 characters, one per byte): 1 code; 2-5 date and time MSB first, year (0-63, 20yy) in
' the top 6 bits, then month 4, day 5, hour 5, minute 6, second 6 bits; 6 transponder type (255 = none);
' 7-10 number MSB first. ELS_DBwriteEvents and ELS_DBwriteProtectorEvents keep each 10-character record
' of a block that is neither all 0 nor all 255, appended after those already stored, without duplicates.
Partial Public Module DLL_DECLARES

    Private Const MAGIC As String = "DLL_DECLARES stand-in database 1"
    Private Const NDEV As Integer = 200, NTRD As Integer = 3000

    ' The stand-in's own example data, not the vendor's SPS programs. A program: its number (1-32), the
    ' family ELS_getSPSinfo answers (1 ELS-P, 2/3/4 AccessManager V1/V2/V3), its name (up to 32
    ' characters), the flags of time 1-4 and the timezone (0 = not used; for an AccessManager time
    ' 1 = whole seconds, 2 = tenths; an ELS-P keeps every time in tenths) and the labels of time 1-4
    ' (up to 20 characters).
    Private ReadOnly spsLib As Object()() = {
        New Object() {1, 1, "Door release with alarm horn", New Byte() {1, 1, 1, 1, 1}, New String() {"Release time", "Pulse pause", "Open time limit", "Horn time"}},
        New Object() {2, 2, "Access relay, single pulse", New Byte() {2, 0, 0, 0, 0}, New String() {"Relay time", "", "", ""}},
        New Object() {3, 3, "Access relay with door monitor", New Byte() {2, 0, 1, 0, 1}, New String() {"Relay time", "", "Alarm delay", ""}},
        New Object() {4, 4, "Access relay, pulse series", New Byte() {2, 2, 1, 0, 1}, New String() {"Pulse time", "Pulse pause", "Series length", ""}}}

    Private Class Dev
        Public Typ As Byte, Id As Integer, Name As String, Data As String, Flags As Integer
        Public Ext As Byte() = {0, 255, 0, 0, 0, 0, 0, 0, 0, 0}   ' [1] = 255: no depassivation channel
        Public Sps(15) As Byte
        Public Loc As New Dictionary(Of Integer, Integer)          ' transponder slot -> tz, b2, b3, b4 (low byte first)
    End Class

    Private Class Trd
        Public Typ As Byte, Id As Integer, Last As String, First As String, Data As String
    End Class

    Private Class EvDev
        Public Typ As Byte, Id As Integer
        Public Recs As New List(Of String), Seen As New HashSet(Of String)
    End Class

    Private dbDir As String                 ' folder given to DLL_OpenDatabase, ending in the separator
    Private dbOpen, dbForeign As Boolean
    Private devs(NDEV - 1) As Dev, trds(NTRD - 1) As Trd
    Private depass(3)() As Byte
    Private tims, hols, vacs As New Dictionary(Of Integer, String)
    Private evDevs As New List(Of EvDev)
    Private progParams As Integer()
    Private dbVersion As Integer, dbMode As Byte, dbPassword As String

    Private Sub ClearAll()
        devs = New Dev(NDEV - 1) {} : trds = New Trd(NTRD - 1) {}
        For i = 0 To 3 : depass(i) = New Byte(5) {} : Next
        tims.Clear() : hols.Clear() : vacs.Clear() : evDevs.Clear()
        progParams = {1, 1, 1, 1, 1, 1, 1}
        dbVersion = &H45 : dbMode = 0 : dbPassword = Fit("", 8)
    End Sub

    ' First n characters of s, padded with NULs.
    Private Function Fit(ByVal s As String, ByVal n As Integer) As String
        Return Left(s & New String(ChrW(0), n), n)
    End Function

    ' Text fields come back with NULs as spaces, since callers RTrim them.
    Private Function Txt(ByVal s As String) As String
        Return s.Replace(ChrW(0), " "c)
    End Function

    Private Function GetDev(ByVal slot As Integer) As Dev
        If slot < 0 OrElse slot >= NDEV Then Return Nothing
        Return devs(slot)
    End Function

    Private Function GetTrd(ByVal slot As Integer) As Trd
        If slot < 0 OrElse slot >= NTRD Then Return Nothing
        Return trds(slot)
    End Function

    ' Callers pass arr(0) for a whole byte array; the following elements are reached through it.
    Private Sub PutAt(ByRef target As Byte, ByVal value As Byte)
        target = value
    End Sub

    Private Sub CopyOut(ByVal src As Byte(), ByRef first As Byte)
        For i = 0 To src.Length - 1 : PutAt(Unsafe.Add(first, i), src(i)) : Next
    End Sub

    Private Sub CopyIn(ByRef first As Byte, ByVal dst As Byte())
        For i = 0 To dst.Length - 1 : dst(i) = Unsafe.Add(first, i) : Next
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Open, close, reset, version, mode, programming parameters, password.
    Public Sub DLL_OpenDatabase(ByVal dir As String)
        dbDir = dir : dbOpen = True : dbForeign = False
        ClearAll()
        Dim f = dir & "ELSmobile.db"
        If Not File.Exists(f) OrElse New FileInfo(f).Length = 0 Then Exit Sub
        Try
            Using r As New BinaryReader(File.OpenRead(f))
                If Text.Encoding.ASCII.GetString(r.ReadBytes(MAGIC.Length)) <> MAGIC Then Throw New InvalidDataException()
                dbVersion = r.ReadInt32() : dbMode = r.ReadByte() : dbPassword = r.ReadString()
                progParams = New Integer(r.ReadInt32() - 1) {}
                For i = 0 To progParams.Length - 1 : progParams(i) = r.ReadInt32() : Next
                For i = 0 To 3 : depass(i) = r.ReadBytes(6) : Next
                For n = 1 To r.ReadInt32()
                    Dim d As New Dev, slot = r.ReadInt32()
                    d.Typ = r.ReadByte() : d.Id = r.ReadInt32() : d.Name = r.ReadString() : d.Data = r.ReadString()
                    d.Ext = r.ReadBytes(10) : d.Sps = r.ReadBytes(16) : d.Flags = r.ReadInt32()
                    For k = 1 To r.ReadInt32() : d.Loc(r.ReadInt32()) = r.ReadInt32() : Next
                    devs(slot) = d
                Next
                For n = 1 To r.ReadInt32()
                    Dim slot = r.ReadInt32()
                    trds(slot) = New Trd With {.Typ = r.ReadByte(), .Id = r.ReadInt32(), .Last = r.ReadString(), .First = r.ReadString(), .Data = r.ReadString()}
                Next
                For Each t In {tims, hols, vacs}
                    For n = 1 To r.ReadInt32() : t(r.ReadInt32()) = r.ReadString() : Next
                Next
                For n = 1 To r.ReadInt32()
                    Dim e As New EvDev With {.Typ = r.ReadByte(), .Id = r.ReadInt32()}
                    For k = 1 To r.ReadInt32() : e.Recs.Add(r.ReadString()) : Next
                    e.Seen.UnionWith(e.Recs) : evDevs.Add(e)
                Next
                If r.BaseStream.Position <> r.BaseStream.Length Then Throw New InvalidDataException()
            End Using
        Catch ex As Exception
            ClearAll() : dbForeign = True
            PDA_log("DB: " & f & " is not a database of this stand-in; it is kept, not read and not overwritten")
        End Try
    End Sub

    ' Writes the database, once per DLL_OpenDatabase; does nothing when it is not open.
    Public Sub DLL_CloseDatabase()
        If Not dbOpen Then Exit Sub
        dbOpen = False
        If dbForeign Then PDA_log("DB: changes not saved, the file is not a database of this stand-in") : Exit Sub
        Dim ms As New MemoryStream
        Using w As New BinaryWriter(ms)
            w.Write(Text.Encoding.ASCII.GetBytes(MAGIC))
            w.Write(dbVersion) : w.Write(dbMode) : w.Write(dbPassword)
            w.Write(progParams.Length)
            For Each p In progParams : w.Write(p) : Next
            For Each b In depass : w.Write(b) : Next
            w.Write(devs.Count(Function(x) x IsNot Nothing))
            For i = 0 To NDEV - 1
                Dim d = devs(i)
                If d Is Nothing Then Continue For
                w.Write(i) : w.Write(d.Typ) : w.Write(d.Id) : w.Write(d.Name) : w.Write(d.Data)
                w.Write(d.Ext) : w.Write(d.Sps) : w.Write(d.Flags) : w.Write(d.Loc.Count)
                For Each l In d.Loc : w.Write(l.Key) : w.Write(l.Value) : Next
            Next
            w.Write(trds.Count(Function(x) x IsNot Nothing))
            For i = 0 To NTRD - 1
                Dim t = trds(i)
                If t IsNot Nothing Then w.Write(i) : w.Write(t.Typ) : w.Write(t.Id) : w.Write(t.Last) : w.Write(t.First) : w.Write(t.Data)
            Next
            For Each t In {tims, hols, vacs}
                w.Write(t.Count)
                For Each kv In t : w.Write(kv.Key) : w.Write(kv.Value) : Next
            Next
            w.Write(evDevs.Count)
            For Each e In evDevs
                w.Write(e.Typ) : w.Write(e.Id) : w.Write(e.Recs.Count)
                For Each rec In e.Recs : w.Write(rec) : Next
            Next
        End Using
        Try
            File.WriteAllBytes(dbDir & "ELSmobile.db", ms.ToArray())
        Catch ex As Exception
            PDA_log("DB: could not write " & dbDir & "ELSmobile.db: " & ex.Message)
        End Try
    End Sub

    Public Sub DB_resetDBToDefault()
        ClearAll()
    End Sub

    Public Function DB_GetVersion() As Integer
        Return dbVersion
    End Function

    Public Sub DB_SetVersion(ByVal v As Integer)
        dbVersion = v
    End Sub

    Public Function DB_GetDbMode() As Byte
        Return dbMode
    End Function

    ' > 0 = enabled; 0 holidays, 1 SPS, 2 time and date, 3 timezones, 4 transponders, 5 vacations, 6 events.
    Public Function DB_GetProgParam(ByVal idx As Integer) As Integer
        If idx < 0 OrElse idx >= progParams.Length Then Return 0
        Return progParams(idx)
    End Function

    Public Sub DB_SetProgParam(ByVal idx As Integer, ByVal v As Integer)
        If idx >= 0 AndAlso idx < progParams.Length Then progParams(idx) = v
    End Sub

    ' Only the first 8 characters count; the empty password is 8 NULs.
    Public Sub DB_SetPassword(ByVal pw As String)
        dbPassword = Fit(pw, 8)
    End Sub

    Public Function DB_CheckPassword(ByVal pw As String) As Integer
        Return If(Fit(pw, 8) = dbPassword, 1, 0)
    End Function

    '---------------------------------------------------------------------------------------------
    ' Devices: slot 0-199, 200 = not found or full. Name 40 characters (text), data 20 (binary).
    Public Function ELS_DBfindELSdeviceID(ByVal typ As Byte, ByVal id As Integer) As Integer
        For i = 0 To NDEV - 1
            If devs(i) IsNot Nothing AndAlso devs(i).Typ = typ AndAlso devs(i).Id = id Then Return i
        Next
        Return NDEV
    End Function

    Public Function ELS_DBnewDevice(ByVal typ As Byte, ByVal id As Integer) As Integer
        Dim i = Array.IndexOf(devs, Nothing)
        If i < 0 Then Return NDEV
        devs(i) = New Dev With {.Typ = typ, .Id = id, .Name = Fit("", 40), .Data = Fit("", 20)}
        Return i
    End Function

    Public Function ELS_DBgetELSdevice(ByVal slot As Integer, ByRef typ As Byte, ByRef id As Integer, ByRef name As String, ByRef data As String) As Integer
        Dim d = GetDev(slot)
        If d Is Nothing Then Return 0
        typ = d.Typ : id = d.Id : name = Txt(d.Name) : data = d.Data
        Return 1
    End Function

    Public Function ELS_DBsetELSdevice(ByVal slot As Integer, ByVal typ As Byte, ByVal id As Integer, ByVal name As String, ByVal data As String) As Integer
        If slot < 0 OrElse slot >= NDEV Then Return 0
        If devs(slot) Is Nothing Then devs(slot) = New Dev
        With devs(slot)
            .Typ = typ : .Id = id : .Name = Fit(name, 40) : .Data = Fit(data, 20)
        End With
        Return 1
    End Function

    ' Also drops the device's extra record, SPS configuration, flags and links; its events stay.
    Public Function ELS_DBdeleteELSdeviceID(ByVal slot As Integer) As Boolean
        If GetDev(slot) Is Nothing Then Return False
        devs(slot) = Nothing
        Return True
    End Function

    ' Extra record of 10 bytes, passed as arr(0).
    Public Sub ELS_DBgetELSdevice2(ByVal slot As Integer, ByRef first As Byte)
        Dim d = GetDev(slot)
        If d IsNot Nothing Then CopyOut(d.Ext, first)
    End Sub

    Public Sub ELS_DBsetELSdevice2(ByVal slot As Integer, ByRef first As Byte)
        Dim d = GetDev(slot)
        If d IsNot Nothing Then CopyIn(first, d.Ext)
    End Sub

    ' Battery-depassivation channel 0-3, 6 bytes passed as the first array element.
    Public Sub ELS_DBgetELSdevDB1(ByVal idx As Integer, ByRef first As Byte)
        If idx >= 0 AndAlso idx <= 3 Then CopyOut(depass(idx), first)
    End Sub

    Public Sub ELS_DBsetELSdevDB1(ByVal idx As Integer, ByRef first As Byte)
        If idx >= 0 AndAlso idx <= 3 Then CopyIn(first, depass(idx))
    End Sub

    Public Function ELS_DBreadFlag(ByVal slot As Integer, ByVal flag As Integer) As Integer
        Dim d = GetDev(slot)
        Return If(d IsNot Nothing AndAlso (d.Flags And flag) <> 0, 1, 0)
    End Function

    Public Sub ELS_DBsetFlag(ByVal slot As Integer, ByVal flag As Integer)
        Dim d = GetDev(slot)
        If d IsNot Nothing Then d.Flags = d.Flags Or flag
    End Sub

    Public Sub ELS_DBremoveFlag(ByVal slot As Integer, ByVal flag As Integer)
        Dim d = GetDev(slot)
        If d IsNot Nothing Then d.Flags = d.Flags And Not flag
    End Sub

    Public Sub ELS_readSPSconfig(ByVal slot As Integer, ByRef spsNo As Byte, ByRef st1 As Byte, ByRef st2 As Byte, ByRef st3 As Byte, ByRef st4 As Byte, ByRef tzSt As Byte, ByRef v1H As Byte, ByRef v1L As Byte, ByRef v2H As Byte, ByRef v2L As Byte, ByRef v3H As Byte, ByRef v3L As Byte, ByRef v4H As Byte, ByRef v4L As Byte, ByRef tzOfs As Byte, ByRef tzVal As Byte)
        Dim d = GetDev(slot)
        If d Is Nothing Then Exit Sub
        Dim s = d.Sps
        spsNo = s(0) : st1 = s(1) : st2 = s(2) : st3 = s(3) : st4 = s(4) : tzSt = s(5)
        v1H = s(6) : v1L = s(7) : v2H = s(8) : v2L = s(9) : v3H = s(10) : v3L = s(11) : v4H = s(12) : v4L = s(13)
        tzOfs = s(14) : tzVal = s(15)
    End Sub

    Public Sub ELS_writeSPSconfig(ByVal slot As Integer, ByVal spsNo As Byte, ByVal st1 As Byte, ByVal st2 As Byte, ByVal st3 As Byte, ByVal st4 As Byte, ByVal tzSt As Byte, ByVal v1H As Byte, ByVal v1L As Byte, ByVal v2H As Byte, ByVal v2L As Byte, ByVal v3H As Byte, ByVal v3L As Byte, ByVal v4H As Byte, ByVal v4L As Byte, ByVal tzOfs As Byte, ByVal tzVal As Byte)
        Dim d = GetDev(slot)
        If d IsNot Nothing Then d.Sps = {spsNo, st1, st2, st3, st4, tzSt, v1H, v1L, v2H, v2L, v3H, v3L, v4H, v4L, tzOfs, tzVal}
    End Sub

    ' Answers from spsLib; 0 where there is no program. Name and labels come fixed-length.
    Public Function ELS_getSPSinfo(ByVal spsNo As Byte, ByRef name As String, ByRef st1 As Byte, ByRef st2 As Byte, ByRef st3 As Byte, ByRef st4 As Byte, ByRef tzSt As Byte, ByRef p1 As String, ByRef p2 As String, ByRef p3 As String, ByRef p4 As String) As Integer
        Dim p = spsLib.FirstOrDefault(Function(x) x(0) = spsNo)
        If p Is Nothing Then Return 0
        Dim f As Byte() = p(3), l As String() = p(4)
        name = Txt(Fit(p(2), 32)) : st1 = f(0) : st2 = f(1) : st3 = f(2) : st4 = f(3) : tzSt = f(4)
        p1 = Txt(Fit(l(0), 20)) : p2 = Txt(Fit(l(1), 20)) : p3 = Txt(Fit(l(2), 20)) : p4 = Txt(Fit(l(3), 20))
        Return p(1)
    End Function

    Public Function ELS_readSPS(ByVal spsNo As Byte, ByRef buf As String) As Integer
        Return 0
    End Function

    '---------------------------------------------------------------------------------------------
    ' Transponders: slot 0-2999, 3000 = not found or full. Names 20 characters each, data 20 (binary).
    Public Function ELS_DBfindTransponderID(ByVal typ As Byte, ByVal id As Integer) As Integer
        For i = 0 To NTRD - 1
            If trds(i) IsNot Nothing AndAlso trds(i).Typ = typ AndAlso trds(i).Id = id Then Return i
        Next
        Return NTRD
    End Function

    Public Function ELS_DBnewTransponder(ByVal typ As Byte, ByVal id As Integer) As Integer
        Dim i = Array.IndexOf(trds, Nothing)
        If i < 0 Then Return NTRD
        trds(i) = New Trd With {.Typ = typ, .Id = id, .Last = Fit("", 20), .First = Fit("", 20), .Data = Fit("", 20)}
        Return i
    End Function

    Public Function ELS_DBgetTransponder(ByVal slot As Integer, ByRef typ As Byte, ByRef id As Integer, ByRef lastName As String, ByRef firstName As String, ByRef data As String) As Integer
        Dim t = GetTrd(slot)
        If t Is Nothing Then Return 0
        typ = t.Typ : id = t.Id : lastName = Txt(t.Last) : firstName = Txt(t.First) : data = t.Data
        Return 1
    End Function

    Public Function ELS_DBsetTransponder(ByVal slot As Integer, ByVal typ As Byte, ByVal id As Integer, ByVal lastName As String, ByVal firstName As String, ByVal data As String) As Integer
        If slot < 0 OrElse slot >= NTRD Then Return 0
        trds(slot) = New Trd With {.Typ = typ, .Id = id, .Last = Fit(lastName, 20), .First = Fit(firstName, 20), .Data = Fit(data, 20)}
        Return 1
    End Function

    Public Function ELS_DBdeleteTransponderID(ByVal slot As Integer) As Boolean
        If GetTrd(slot) Is Nothing Then Return False
        trds(slot) = Nothing
        ELS_DBdelLocTrd(slot)
        Return True
    End Function

    '---------------------------------------------------------------------------------------------
    ' Links (LOC) of a device slot to a transponder slot: tz 1-32, 255 = no access (no link), and three
    ' option bytes. Returns 1 when the device has access.
    Public Function ELS_DBreadLOC(ByVal devSlot As Integer, ByVal trdSlot As Integer, ByRef tz As Byte, ByRef b2 As Byte, ByRef b3 As Byte, ByRef b4 As Byte) As Integer
        Dim d = GetDev(devSlot), v As Integer
        If d Is Nothing OrElse Not d.Loc.TryGetValue(trdSlot, v) Then Return 0
        tz = v And 255 : b2 = (v >> 8) And 255 : b3 = (v >> 16) And 255 : b4 = (v >> 24) And 255
        Return 1
    End Function

    Public Sub ELS_DBwriteLOC(ByVal devSlot As Integer, ByVal trdSlot As Integer, ByVal tz As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte)
        Dim d = GetDev(devSlot)
        If d Is Nothing OrElse trdSlot < 0 OrElse trdSlot >= NTRD Then Exit Sub
        If tz = 255 Then
            d.Loc.Remove(trdSlot)
        Else
            d.Loc(trdSlot) = tz Or (CInt(b2) << 8) Or (CInt(b3) << 16) Or (CInt(b4) << 24)
        End If
    End Sub

    Public Sub ELS_DBdelLocDev(ByVal devSlot As Integer)
        Dim d = GetDev(devSlot)
        If d IsNot Nothing Then d.Loc.Clear()
    End Sub

    Public Sub ELS_DBdelLocTrd(ByVal trdSlot As Integer)
        For Each d In devs
            If d IsNot Nothing Then d.Loc.Remove(trdSlot)
        Next
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Timezones (84 bytes), holidays (4 bytes) and vacations (8 bytes), kept as byte strings.
    Private Function ReadRec(ByVal table As Dictionary(Of Integer, String), ByVal key As Integer, ByRef rec As String) As Integer
        Return If(table.TryGetValue(key, rec), 1, 0)
    End Function

    Public Function ELS_DBreadTim(ByVal tz As Integer, ByRef def As String) As Integer
        Dim s As String = Nothing
        If ReadRec(tims, tz, s) = 0 Then Return 0
        def = s
        Return 1
    End Function

    Public Sub ELS_DBwriteTim(ByVal tz As Integer, ByVal def As String)
        tims(tz) = Fit(def, 84)
    End Sub

    Public Sub ELS_DBdelTim(ByVal tz As Integer)
        tims.Remove(tz)
    End Sub

    Public Function ELS_DBreadHol(ByVal n As Integer, ByRef day As Byte, ByRef month As Byte, ByRef b4 As Byte, ByRef b5 As Byte) As Integer
        Dim s As String = Nothing
        If ReadRec(hols, n, s) = 0 Then Return 0
        day = dllMID(s, 1) : month = dllMID(s, 2) : b4 = dllMID(s, 3) : b5 = dllMID(s, 4)
        Return 1
    End Function

    Public Sub ELS_DBwriteHol(ByVal n As Integer, ByVal day As Byte, ByVal month As Byte, ByVal b4 As Byte, ByVal b5 As Byte)
        hols(n) = dllChr(day) & dllChr(month) & dllChr(b4) & dllChr(b5)
    End Sub

    Public Sub ELS_DBdelHol(ByVal n As Integer)
        hols.Remove(n)
    End Sub

    Public Function ELS_DBreadVac(ByVal n As Integer, ByRef fDay As Byte, ByRef fMonth As Byte, ByRef f4 As Byte, ByRef f5 As Byte, ByRef tDay As Byte, ByRef tMonth As Byte, ByRef t4 As Byte, ByRef t5 As Byte) As Integer
        Dim s As String = Nothing
        If ReadRec(vacs, n, s) = 0 Then Return 0
        fDay = dllMID(s, 1) : fMonth = dllMID(s, 2) : f4 = dllMID(s, 3) : f5 = dllMID(s, 4)
        tDay = dllMID(s, 5) : tMonth = dllMID(s, 6) : t4 = dllMID(s, 7) : t5 = dllMID(s, 8)
        Return 1
    End Function

    Public Function ELS_DBwriteVac(ByVal n As Integer, ByVal fDay As Byte, ByVal fMonth As Byte, ByVal f4 As Byte, ByVal f5 As Byte, ByVal tDay As Byte, ByVal tMonth As Byte, ByVal t4 As Byte, ByVal t5 As Byte) As Integer
        vacs(n) = dllChr(fDay) & dllChr(fMonth) & dllChr(f4) & dllChr(f5) & dllChr(tDay) & dllChr(tMonth) & dllChr(t4) & dllChr(t5)
        Return 1
    End Function

    Public Sub ELS_DBdelVac(ByVal n As Integer)
        vacs.Remove(n)
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Events, stored per device (type, id) in the order the devices first got events.
    Private Function FindEv(ByVal typ As Byte, ByVal id As Integer) As EvDev
        Return evDevs.Find(Function(e) e.Typ = typ AndAlso e.Id = id)
    End Function

    ' status 1 = read error: nothing is kept. The end marker (0, 0, 0, "0", 0) holds no record.
    Public Sub ELS_DBwriteEvents(ByVal typ As Byte, ByVal id As Integer, ByVal block As Short, ByVal data As String, ByVal status As Byte)
        If status = 1 OrElse data Is Nothing Then Exit Sub
        For p = 0 To data.Length - 10 Step 10
            Dim rec = data.Substring(p, 10)
            If rec = New String(ChrW(0), 10) OrElse rec = New String(ChrW(255), 10) Then Continue For
            Dim e = FindEv(typ, id)
            If e Is Nothing Then e = New EvDev With {.Typ = typ, .Id = id} : evDevs.Add(e)
            If e.Seen.Add(rec) Then e.Recs.Add(rec)
        Next
    End Sub

    Public Sub ELS_DBwriteProtectorEvents(ByVal typ As Byte, ByVal id As Integer, ByVal block As Short, ByVal data As String, ByVal status As Byte)
        ELS_DBwriteEvents(typ, id, block, data, status)
    End Sub

    ' Page p: records 10p to 10p+9 in buf (100 characters); returns how many.
    Public Function ELS_getEvents(ByVal typ As Byte, ByVal id As Integer, ByVal page As Integer, ByRef buf As String) As Byte
        Dim e = FindEv(typ, id)
        If e Is Nothing OrElse page < 0 OrElse page * 10 >= e.Recs.Count Then Return 0
        Dim n = Math.Min(10, e.Recs.Count - page * 10)
        buf = Fit(String.Concat(e.Recs.GetRange(page * 10, n)), 100)
        Return n
    End Function

    Public Function ELS_getProtectorEvents(ByVal typ As Byte, ByVal id As Integer, ByVal page As Integer, ByRef buf As String) As Byte
        Return ELS_getEvents(typ, id, page, buf)
    End Function

    ' Page p: devices 10p to 10p+9 that have events, 5 bytes each (type, id MSB first) in buf (50
    ' characters); returns how many.
    Public Function ELS_getEventsDeviceList(ByVal page As Integer, ByRef buf As String) As Byte
        Dim s = ""
        For i = page * 10 To Math.Min(page * 10 + 9, evDevs.Count - 1)
            Dim e = evDevs(i)
            s &= dllChr(e.Typ) & dllChr(e.Id >> 24) & dllChr(e.Id >> 16) & dllChr(e.Id >> 8) & dllChr(e.Id)
        Next
        buf = Fit(s, 50)
        Return s.Length \ 5
    End Function

    Public Function ELS_delEvents(ByVal typ As Byte, ByVal id As Integer) As Byte
        evDevs.RemoveAll(Function(e) e.Typ = typ AndAlso e.Id = id)
        Return 1
    End Function

    Public Sub ELS_P_decodeEvent(ByVal rec As String, ByRef code As Byte, ByRef day As Byte, ByRef month As Byte, ByRef year As Byte, ByRef hour As Byte, ByRef minute As Byte, ByRef second As Byte, ByRef typ As Byte, ByRef num As Integer)
        Dim t = Be32(rec, 2)
        code = dllMID(rec, 1)
        year = (t >> 26) And 63 : month = (t >> 22) And 15 : day = (t >> 17) And 31
        hour = (t >> 12) And 31 : minute = (t >> 6) And 63 : second = t And 63
        typ = dllMID(rec, 6) : num = Be32(rec, 7)
    End Sub

    Private Function Be32(ByVal s As String, ByVal pos As Integer) As Integer
        Return (CInt(dllMID(s, pos)) << 24) Or (CInt(dllMID(s, pos + 1)) << 16) Or (CInt(dllMID(s, pos + 2)) << 8) Or dllMID(s, pos + 3)
    End Function

End Module
