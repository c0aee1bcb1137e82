''' <summary>
''' Builds an info window for the application: program, DLL and database version text, PC-serial
''' status, database system mode and supported-hardware details. On Load, LoadForm sets the static
''' captions once, guarded by FormLoaded. Each Shown event then refreshes the dynamic fields from
''' DLL and database calls. Command1 shows a German or English list of supported hardware, chosen by
''' LG_GR.
''' </summary>
Friend Class infoF
    Dim IsLogShown As Boolean
    ''' <summary>
    ''' True once LoadForm has applied the captions; cleared again when the form is disposed.
    ''' </summary>
    Dim FormLoaded As Boolean
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim Msg As String
        Dim MsgTitle As String
        ' Both branches share the transponder and software lines; only the device label and the
        ' title are translated.
        If LG_GR Then
            Msg = "-> Transponder: Hitag-2, Hitag-1, Hitag-S, EM-1, EM-2" & vbCrLf
            Msg = Msg & "-> Geräte: ELS-P, AccessManager, Norvik Protector, Norvik Guardian" & Space(10) & vbCrLf
            Msg = Msg & "-> ELS Software >= V4.1"
            MsgTitle = "ELSmobile unterstützt:"
        Else
            Msg = "-> Transponder: Hitag-2, Hitag-1, Hitag-S, EM-1, EM-2" & vbCrLf
            Msg = Msg & "-> Devices: ELS-P, AccessManager, Norvik Protector, Norvik Guardian" & Space(10) & vbCrLf
            Msg = Msg & "-> ELS Software >= V4.1"
            MsgTitle = "ELSmobile supports:"
        End If
        MsgBox1(Msg, MsgBoxStyle.OkOnly, MsgTitle)
    End Sub
    Private Sub infoF_Shown(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim DBVersion As Integer
        Dim VersionHex As String
        Dim D As String
        Dim INFO As String
        ' Fill a 30-character buffer with dllChr(0) for domComDll_info to write into; its length
        ' is passed with it.
        INFO = New String(dllChr(0), 30)
        TXT_Info.Text = "V4.5 R3 ©2008-2014 Norvik"
        domComDll_info(INFO, INFO.Length)
        TXT_DllInfo.Text = INFO
        ' Any positive result ticks the box; zero or a negative value leaves it unchecked.
        If PDA_PCAUTHDONE() > 0 Then
            CHK_PcSerialOk.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            CHK_PcSerialOk.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        DBVersion = DB_GetVersion
        ' The first and second characters of the two-digit hex version fill the two # places in
        ' "V#.#".
        VersionHex = hex0(DBVersion, 2)
        D = Using2S("V#.#", Mid$(VersionHex, 1, 1), Mid$(VersionHex, 2, 1))
        TXT_DBDir.Text = D & vbCrLf & WorkingDir
        ' Modes 1 and 2 each get their own text; any other value falls through to t(497).
        Select Case DB_GetDbMode()
            Case 1
                TXT_System.Text = t(498)
            Case 2
                TXT_System.Text = t(499)
            Case Else
                TXT_System.Text = t(497)
        End Select
        CHK_PcSerialOk.Text = " " & t(64) ' PC serial ok
    End Sub
    Sub LoadForm()
        ' Repeated calls return at once and leave the captions as they are.
        If FormLoaded Then Exit Sub
        FormLoaded = True
        Me.Text = Format2(AppTitle, "Info")
        LAB_Title.Text = My.Application.Info.Description
        LAB_Features.Text = t(65) & ":" ' Features
        LAB_FeaturedDevices.Text = "200 ELS " & t(11) ' Devices
        LAB_FeaturedTransponders.Text = "3000 " & t(13) ' Transponders
        btnBack.Text = t(18) ' Back
        Command1.Visible = True
    End Sub
    Private Sub infoF_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub
    Private Sub infoF_Disposed(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles Me.Disposed
        FormLoaded = False
    End Sub
End Class
