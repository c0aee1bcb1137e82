Option Strict On
Option Explicit On
Module ELS_MOBILE

  Public PCcomPort As Byte            'für AddDeviceforms (Port1 unbedingt an erster Stelle, sonst hagelt es Fehler beim DBLookUp
  Public ActisysComPort As Byte
  Public TLPort As Byte
  Public TLPortType As Byte
  Public TLPortID As Integer

  Public ELS4PDA_DEBUG As Boolean
  Public ELS4PDA_SERVICE As Boolean
  Public ELS4PDA_RFCONFIG As Boolean

  Public Const DLL_VERSION_FAMILY As Integer = 4
  Public Const DLL_VERSION_SUB As Integer = 5
  Public Const version As String = "V4.5 R3 ©2008-2014 SOLTEDOR"

  Public Const bV2 As Byte = &H45 'Platform Prog v4.5

  Public Const MAX_ELSDEVICES As Integer = 200

  Public Const MAX_TRANSPONDERS As Integer = 3000

  Public Const SOLTEDOR_REG_PATH As String = "Software\SOLTEDOR Sicherheitstechnik\ELSmobile"

  Public Const MAX_TIMEZONES As Integer = 31

  Public Const XORCRYPTKEYLEN As Integer = 11
  Public Const MAXSPSFILES As Integer = 32

  Public Const PROG_HOLIDAYS As Integer = 0       'Feiertage
  Public Const PROG_SPS As Integer = 1            'SPS
  Public Const PROG_TIMEANDDATE As Integer = 2    'UhrZeit+DatumsAngaben
  Public Const PROG_TIMEZONES As Integer = 3      'Zeitzonen
  Public Const PROG_TRANSPONDERS As Integer = 4   'Transponder
  Public Const PROG_VACATIONS As Integer = 5      '4 UrlaubsZeiten
  Public Const PROG_EVENTS As Integer = 6         'Events auslesen

  Public Const ELSPTYPE As Byte = &H15

  Public Const GUARD_TYPE_21 As Byte = &H21                 'EL-S Guard
  Public Const GUARD_TYPE_RF As Byte = &H22                 'RF Netz

  Public Const ACM_TYPE_V1 As Byte = &H32
  Public Const ACM_TYPE_V2 As Byte = &H34
  Public Const ACM_TYPE_V3 As Byte = &H36
  Public Const ACM_READER_TYPE_V1 As Byte = &H31
  Public Const ACM_READER_TYPE_V2 As Byte = &H33
  Public Const ACM_READER_TYPE_V3 As Byte = &H35

  Public Const PRO_TYPE_BASIC As Byte = &H40
  Public Const PRO_TYPE_BPLUS As Byte = &H41
  Public Const PRO_TYPE_49 As Byte = &H49
  Public Const PRO_TYPE_RF As Byte = &H4B
  Public Const PRO_TYPE_BS As Byte = &H4D
  Public Const PRO_TYPE_BS_RF As Byte = &H4F

  Public Const HITAG1 As Byte = &H1
  Public Const HITAG2 As Byte = &H0
  Public Const DEISTER2 As Byte = &H2
  Public Const DEISTER3 As Byte = &H3
  Public Const EM1 As Byte = &H2A
  Public Const EM2 As Byte = &H2B
  Public Const HITAGS As Byte = &HC

  Public PasswordOK As Boolean
  Public LANGUAGE As String
  Public PROGRAM_TIMEANDDATE As Boolean
  Public PROGRAM_TIMEZONES As Boolean
  'PROGRAM_HOLIDAYS wird von ELSmobile.exe nie auf FALSE gesetzt weil Feiertage in allen Zeitzonen loeschbar sein muessen
  Public PROGRAM_HOLIDAYS As Boolean
  'PROGRAM_VACATIONS wird von ELSmobile.exe nie auf TRUE  gesetzt weil Feiertage in allen Zeitzonen loeschbar sein muessen
  Public PROGRAM_VACATIONS As Boolean
  Public READ_EVENTS As Boolean
  Public PROGRAM_SPS As Boolean
  Public PROGRAM_TRANSPONDERS As Boolean
  Public SOUND As Boolean
  Public SINGLECLICK As Boolean
  Public ACTIVESYNC As Boolean
  Public PCINFRARED As Boolean
  Public HOSTADDR As String

  'SPS
  Public Const SPS_Z1_OFS As Integer = 14
  Public Const SPS_Z2_OFS As Integer = 18
  Public Const SPS_Z3_OFS As Integer = 22
  Public Const SPS_Z4_OFS As Integer = 26
  Public Const SPS_ZZ_OFS As Integer = 6
  Public Const MAX_SPSBLOCKSIZE As Integer = 120  'x+8

  Public Const MaxMouseMoveForNoPopUp As Integer = 4
  'Menu-Konstanten
  Public Const MF_ENABLED As Integer = &H0
  Public Const MF_STRING As Integer = &H0
  Public Const MF_GRAYED As Integer = &H1
  Public Const MF_CHECKED As Integer = &H8
  Public Const MF_UNCHECKED As Integer = &H0
  Public Const MF_SEPARATOR As Integer = &H800
  'PopupMenu-Konstanten
  Public Const TPM_CENTERALIGN As Integer = &H4
  Public Const TPM_RIGHTALIGN As Integer = &H8
  Public Const TPM_BOTTOMALIGN As Integer = &H20
  Public Const TPM_VCENTERALIGN As Integer = &H10
  Public Const TPM_TOPALIGN As Integer = &H0
  Public Const TPM_LEFTALIGN As Integer = &H0
  Public Const TPM_RETURNCMD As Integer = &H100
  'TreeView-Nodes Devices-Flags
  Public Const FLAG_PCWROTEDATA As Integer = &H1
  Public Const FLAG_NEWDATA As Integer = &H1
  Public Const FLAG_PCREADDATA As Integer = &H2
  Public Const FLAG_PCREADEVENTS As Integer = &H4
  Public Const FLAG_PDAWROTEDATA As Integer = &H10
  Public Const FLAG_PDAREADDATA As Integer = &H20
  Public Const FLAG_PDAEVENTS As Integer = &H40
  Public Const ToDoMin_TOP As Integer = 25 + 71 + 7 '= 103
  Public Const ToDoMin_HGH As Integer = 43
  Public Const ToDoMax_TOP As Integer = 6
  Public Const ToDoMax_HGH As Integer = 265


  Public AppTitle As String
  Public WorkingDir0 As String
  Public WorkingDir As String
  Public DeviceShowCounter As Integer
  Public Unloading As Boolean
  Public ReloadToDoList As Boolean
  Public LG_GR As Boolean
  Public DEMO_MODE As Boolean
  Public BatteryResetInfoDone As Boolean


  Public Function FileExists(ByVal f As String, ByVal DisplayErrMsg As Boolean) As Boolean
    On Error GoTo L1
    Dim w As String
    Dim filenum As Integer = FreeFile()
    FileOpen(filenum, f, OpenMode.Input)
    FileClose(filenum)
    FileExists = True
L0:
    Exit Function
L1:
    If DisplayErrMsg Then
      w = f & vbCrLf & Err.Description
      MsgBox1(w, mbs_48, "")
    End If
    Resume L0
  End Function
  Public Function MainInit() As Boolean
    AppTitle = "ELSmobile"
    Dim w As String
    w = "DEBUG"
    If readReg(w) = "TRUE" Then ELS4PDA_DEBUG = True
    w = "SERVICE"
    If readReg(w) = "TRUE" Then ELS4PDA_SERVICE = True
    w = "RFCONFIG"
    If readReg(w) = "TRUE" Then ELS4PDA_RFCONFIG = True
    w = "dir"
    WorkingDir0 = Trim(readReg(w))
    If WorkingDir0 = "" Then
      WorkingDir0 = My.Application.Info.DirectoryPath
    End If
    WorkingDir = WorkingDir0
    If Right(WorkingDir, 1) <> "\" Then
      WorkingDir = WorkingDir & "\"
    End If

    If Not FileExists(WorkingDir & "ELSmobile.lg", True) Then
      MainInit = False
      Exit Function
    End If
    MainInit = True
  End Function


End Module
