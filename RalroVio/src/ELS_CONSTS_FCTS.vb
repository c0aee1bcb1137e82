Option Strict On
Option Explicit On
Module ELS_CONSTS_FCTS
  Public Const SOLTEDOR_RF_NetManager As String = "SOLTEDOR RF NetManager"   'zum Starten eines anderen Programmes aus ELSmobile

  Public Const xSETTINGS As String = "Settings"       'Section name for SaveSetting/GetSetting

  Public Const mbs_1 As MsgBoxStyle = MsgBoxStyle.OkCancel                                                       'MsgBox Styles, durch MS nicht angeboten
  Public Const mbs_2 As MsgBoxStyle = MsgBoxStyle.AbortRetryIgnore
  Public Const mbs_3 As MsgBoxStyle = MsgBoxStyle.YesNoCancel
  Public Const mbs_4 As MsgBoxStyle = MsgBoxStyle.YesNo
  Public Const mbs_5 As MsgBoxStyle = MsgBoxStyle.RetryCancel
  Public Const mbs_16 As MsgBoxStyle = MsgBoxStyle.Critical
  Public Const mbs_32 As MsgBoxStyle = MsgBoxStyle.Question
  Public Const mbs_48 As MsgBoxStyle = MsgBoxStyle.Exclamation
  Public Const mbs_64 As MsgBoxStyle = MsgBoxStyle.Information
  Public Const mbs_256 As MsgBoxStyle = MsgBoxStyle.DefaultButton2
  Public Const mbs_512 As MsgBoxStyle = MsgBoxStyle.DefaultButton3
  Public Const mbs_32_4 As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
  Public Const mbs_256_32_4 As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2
  'Mauszeiger (VB6 MousePointerConstants), die MousePointer und ScreenMousePointer annehmen
  Public Const mpDefault As Integer = 0
  Public Const mpHourGlass As Integer = 11
  Public Const mpArrowHourGlass As Integer = 13
  Public Const vbDefault As Integer = 0
  Public Const vbHourglass As Integer = 11

  Public Const sp_0 As String = ""      'keine Leerstelle
  Public Const sp_1 As String = " "     'eine Leerstelle
  Public Const tr_1 As String = "-"     'ein Trennstrich
  Public Const pkt_1 As String = "."    'ein Punkt
  Public Const ko_1 As String = ","     'ein Komma
  Public Const hk_1 As String = "'"     'ein Hochkomma
  Public Const qm_1 As String = "?"     'ein Fragezeichen
  Public Const dp_1 As String = ":"     'ein Doppelpunkt
  Public Const und_1 As String = "&"      'Und-Zeichen für Menü
  Public Const kl_l As String = "("       'ein linke Klammer
  Public Const kl_r As String = ")"     'ein rechte Klammer
  Public Const hd_1l As String = "<"    'Haken links
  Public Const hd_1r As String = ">"    'Haken rechts
  Public Const dp_2r As String = " :"   'Doppelpunkt rechts
  Public Const ko_2l As String = ", "   'Komma links
  Public Const pkt_3 As String = "..."  'drei Punkte
  Public Const sl_3 As String = " / "   'Schrägstrich
  Public Const char_0 As String = "0"
  Public Const char_1 As String = "1"
  Public Const char_2 As String = "2"

  Sub beepZ()
    Beep()
  End Sub

  Function StringToHex(ByVal s As String) As String
    StringToHex = ""
    For i = 1 To Len(s)                             'Konvertieren
      StringToHex = StringToHex & hex0(Asc(Mid(s, i, 1)), 2)
    Next i
  End Function
  Function RemoveShortCut(ByVal s1 As String) As String
    Dim i As Integer
    Dim w As String = ""
    For i = 1 To Len(s1)
      If Mid(s1, i, 1) <> "&" Then
        w = w & Mid(s1, i, 1)
      End If
    Next i
    RemoveShortCut = w
  End Function
  Function TTText(ByVal ToolTipText As String) As String
    Dim w As String = Trim(ToolTipText)
    If w = "" Then
      Return ""
    Else
      Return " " & Trim(ELS_CONSTS_FCTS.RemoveShortCut(ToolTipText)) & " "
    End If
  End Function
  Function AddChr34(ByVal s As String) As String
    If s = "" Then Return """"""
    Dim w As String = Replace(s, Chr(34), "")
    Return Chr(34) & w & Chr(34)
  End Function

  Function AddHdLR(ByVal s As String) As String
    If s = "" Then
      Return "<?>"
    End If
    Dim w As String
    If Left(s, 1) <> "<" Then
      w = "<" & s
    Else
      w = s
    End If
    If Right(s, 1) <> ">" Then
      w = w & ">"
    End If
    AddHdLR = w
  End Function
  Function AddHk(ByVal s As String) As String
    If s = "" Then
      Return "''"
    End If
    Dim w As String
    If Left(s, 1) <> "'" Then
      w = "'" & s
    Else
      w = s
    End If
    If Right(s, 1) <> "'" Then
      w = w & "'"
    End If
    AddHk = w
  End Function
  Function StringC(ByVal c As Char, ByVal count As Integer) As String
    Return New String(c, count)
  End Function
  Function StringS(ByVal c As String, ByVal count As Integer) As String
    Return New String(CChar(c), count)
  End Function
  Public Function Display_ErrMsg(ByVal ErrObj As ErrObject, ByVal xModule As String, ByVal xFctName As String, Optional ByVal AdditionalInfo As String = "", Optional ByVal AskForContinue As Boolean = False) As Boolean
    Dim w As String

    Dim ErrNum As Integer = ErrObj.Number
    Dim ErrDescr As String = ErrObj.Description
    Dim ErrSource As String = ErrObj.Source
    Dim s_hex_ErrNumber As String = Hex(ErrNum)

    If Len(s_hex_ErrNumber) > 4 Then
      If s_hex_ErrNumber = "80131500" Then
        If IsNumeric(ErrSource) Then
          ErrNum = valI(ErrSource)
        End If
        ErrNum = ErrNum And 65535
      ElseIf Left(s_hex_ErrNumber, 4) = "8004" Then
        ErrNum = ErrNum And 65535
      End If
    End If
    s_hex_ErrNumber = Format2("0x" + Hex(ErrNum), CStr(ErrNum))

    Dim Meldung As String = xModule & ":" & xFctName
    If AdditionalInfo <> "" Then
      Meldung = Meldung & "(" & AdditionalInfo & ")"
    Else
      Meldung = Meldung & "()"
    End If
    Meldung = Meldung & vbCrLf & vbCrLf

    Meldung = Meldung & using1S("Fehler: #", s_hex_ErrNumber) & vbCrLf
    Meldung = Meldung & ErrDescr
    If Not AskForContinue Then
      MsgBox1(Meldung, mbs_48, "")
    Else
      Meldung = Meldung & vbCrLf & vbCrLf
      Meldung = Meldung & "Soll die momentane Aktion trotzdem fortgesetzt werden.?"
      Display_ErrMsg = MsgBox1(Meldung, mbs_256 Or mbs_4 Or mbs_16 Or mbs_32, "") = MsgBoxResult.Yes
    End If
  End Function
  Public Sub xSetFocus(ByVal ctrl As Control)
    On Error GoTo L1
    ctrl.Focus()
    If TypeOf ctrl Is System.Windows.Forms.TextBox Then
      Dim tb As TextBox = CType(ctrl, TextBox)
      If tb.SelectionLength = 0 Then
        tb.SelectionStart = 0
        tb.SelectionLength = Len(tb.Text)
      End If
    End If
L0:
    Exit Sub
L1:
    Resume L0
  End Sub
  Sub SaveFormSettings(ByVal f As Form)
    'Save size/location of windows on close
    Dim regname As String

    If f.WindowState <> FormWindowState.Normal Then Exit Sub

    regname = f.Name & "_LeftP"
    SaveSetting(AppTitle, xSETTINGS, regname, CStr(f.Left))
    regname = f.Name & "_TopP"
    SaveSetting(AppTitle, xSETTINGS, regname, CStr(f.Top))
    regname = f.Name & "_WidthP"
    SaveSetting(AppTitle, xSETTINGS, regname, CStr(f.Width))
    regname = f.Name & "_HeightP"
    SaveSetting(AppTitle, xSETTINGS, regname, CStr(f.Height))
  End Sub

  Function MinI(ByVal a As Integer, ByVal b As Integer) As Integer
    If a < b Then
      MinI = a
    Else
      MinI = b
    End If
  End Function
  Function MaxI(ByVal a As Integer, ByVal b As Integer) As Integer
    If a > b Then
      MaxI = a
    Else
      MaxI = b
    End If
  End Function
  Function ScreenWidth() As Integer
    ScreenWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
  End Function
  Function ScreenHeight() As Integer
    ScreenHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
  End Function
  Sub CenterForm(ByVal fForm As Form, Optional ByVal mForm As Form = Nothing)
    Dim Left, Top As Integer
    If (mForm Is Nothing) Then
      fForm.SetBounds((ScreenWidth() - fForm.Width) \ 2, (ScreenHeight() - fForm.Height) \ 2, 0, 0, BoundsSpecified.Location)
      Exit Sub
    End If
    If Not mForm.Visible Then
      fForm.SetBounds((ScreenWidth() - fForm.Width) \ 2, (ScreenHeight() - fForm.Height) \ 2, 0, 0, BoundsSpecified.Location)
      Exit Sub
    End If

    Left = mForm.Left
    Top = mForm.Top

    Dim deltaX As Integer = (mForm.Width - fForm.Width) \ 2
    Dim deltaY As Integer = (mForm.Height - fForm.Height) \ 2
    Dim POS_X As Integer = MaxI((Left + deltaX), 60)
    Dim POS_Y As Integer = MaxI((Top + deltaY), 40)
    fForm.SetBounds(POS_X, POS_Y, 0, 0, BoundsSpecified.Location)
  End Sub

  Sub LoadFormSettings(ByVal f As Form)
    'Load size/location of windows on open
    Dim height As Integer
    Dim width As Integer
    Dim Top As Integer
    Dim Left As Integer
    Dim regname As String

    If f.StartPosition <> FormStartPosition.Manual Then f.StartPosition = FormStartPosition.Manual

    'Form Height
    regname = f.Name & "_HeightP"
    height = valI(GetSetting(AppTitle, xSETTINGS, regname, "0"))
    If height = 0 Then
      CenterForm(f)
    End If

    Dim r As System.Drawing.Rectangle = My.Computer.Screen.WorkingArea
    regname = f.Name & "_HeightP"
    height = valI(GetSetting(AppTitle, xSETTINGS, regname, CStr(f.Height)))
    height = MaxI(height, 50)
    height = MinI(height, r.Height - 50)
    'Form Width
    regname = f.Name & "_WidthP"
    width = valI(GetSetting(AppTitle, xSETTINGS, regname, CStr(f.Width)))
    width = MaxI(width, 50)
    width = MinI(width, r.Width - 50)
    'Form Left
    regname = f.Name & "_LeftP"
    Left = valI(GetSetting(AppTitle, xSETTINGS, regname, CStr(f.Left)))
    Left = MaxI(Left, 50)
    Left = MinI(Left, r.Width - width - 50)
    'Form Top
    regname = f.Name & "_TopP"
    Top = valI(GetSetting(AppTitle, xSETTINGS, regname, CStr(f.Top)))
    Top = MaxI(Top, 50)
    Top = MinI(Top, r.Height - height - 50)

    If f.FormBorderStyle = FormBorderStyle.Sizable Then f.SetBounds(Left, Top, width, height) Else f.SetBounds(Left, Top, 0, 0, BoundsSpecified.Location)
  End Sub
  Sub SaveListViewSettings(ByVal f As Form, ByVal lv As ListView)
    If lv Is Nothing Then Exit Sub

    'Save column widths on close
    Dim regname As String
    Dim regbase As String
    Dim i As Integer
    If f.WindowState <> FormWindowState.Normal Then Exit Sub

    regbase = f.Name & "_" & lv.Name & "_ColWidthP_"

    For i = 0 To lv.Columns.Count - 1
      regname = regbase & str0(i, 2)
      SaveSetting(AppTitle, xSETTINGS, regname, CStr(lv.Columns(i).Width))
    Next
  End Sub

  Sub LoadListViewSettings(ByVal f As Form, ByVal lv As ListView)
    If lv Is Nothing Then Exit Sub

    Dim regname As String
    Dim regbase As String
    Dim i As Integer
    Dim w As Integer

    regbase = f.Name & "_" & lv.Name & "_ColWidthP_"

    For i = 0 To lv.Columns.Count - 1
      regname = regbase & str0(i, 2)
      w = valI(GetSetting(AppTitle, xSETTINGS, regname, CStr(lv.Columns(i).Width)))
      If w < 20 Then w = 20
      If w > lv.Width Then w = lv.Width - 20
      lv.Columns(i).Width = w
    Next
  End Sub
  Public Function IsUserAnAdmin() As Boolean
    On Error GoTo L1
    Dim CurrentPrincipal As System.Security.Principal.WindowsPrincipal
    Dim CurrentIdentity As System.Security.Principal.WindowsIdentity
    CurrentIdentity = System.Security.Principal.WindowsIdentity.GetCurrent
    CurrentPrincipal = New System.Security.Principal.WindowsPrincipal(CurrentIdentity)
    IsUserAnAdmin = CurrentPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    CurrentPrincipal = Nothing
    CurrentIdentity = Nothing
L0:
    Exit Function
L1:
    Display_ErrMsg(Err(), "ELSmobile", "IsUserAnAdmin", "", False)
    IsUserAnAdmin = True
    Resume L0
  End Function
End Module
