Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class editDevicesF
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
#End Region 
	
	Private Sub show_dev()
		
		Dim DevDescrB As String
		Dim dbID As Integer
        Dim telStr As String
        Dim DevType, ComType, xRd As Byte
        Dim iExt As Integer
        Dim iRd As Integer
		
		' These sizes keep the Mid reads below in range: 40 description chars and up to position
		' 17 of telStr.
		DevDescrB = New String(dllChr(0), 41)
		telStr = New String(dllChr(0), 21)
		' On any result other than 1 the screen keeps whatever the previous device left in it.
		If ELS_DBgetELSdevice(ID2edit, DevType, dbID, DevDescrB, telStr) <> 1 Then
			Exit Sub 'something went wrong reading dev params...
		End If
		
		Dim b(9) As Byte
		Call ELS_DBgetELSdevice2(ID2edit, b(0)) 'gets the extra info from ELS_DB field4!
		
		' Only b(0) is read from the ten-byte buffer.
		iExt = b(0) 'used for timezones and page numbers
		
		TXT_SerialNumber.Text = hex0(DevType, 2) & "." & hex0(dbID, 8)
		LAB_Description.Visible = True : TXT_Description.Visible = True
		LAB_Rd1.Visible = False : LAB_Rd2.Visible = False : LAB_Rd3.Visible = False
		TXT_Rd1.Visible = False : TXT_Rd2.Visible = False : TXT_Rd3.Visible = False
		LAB_Description.Text = t(53) 'Description:
		BUT_ExtReader.Text = t(483) '    Readers
		Select Case DevType
			Case Is = 21 'ELS-P (usb)
				TXT_DevType.Text = "ELS-P"
				If Mid(telStr, 1, 1) = dllChr(3) Then TXT_Extended.Text = "" Else TXT_Extended.Text = t(164) 'Serial
				BUT_ExtReader.Visible = False
			Case Is = 33 'EL-64
				TXT_DevType.Text = t(582) 'ELS-EL
				TXT_Extended.Text = "" 'no header for version 1
				BUT_ExtReader.Visible = False 'no External Readers for EL
			Case Is = 34 'EL-64
				TXT_DevType.Text = t(583) 'ELS-EL64
				TXT_Extended.Text = t(492) 'Version:
				BUT_ExtReader.Visible = False 'no External Readers for EL
			Case Is = 50, 52, 54 'Access Manager
				TXT_DevType.Text = "AccessManager"
				BUT_ExtReader.Visible = True 'External Readers possible for AcM !
				Select Case DevType
					Case Is = 50
						LAB_Rd1.Text = "31." : LAB_Rd2.Text = "31." : LAB_Rd3.Text = "31."
                        xRd = 49 'code for external readers on AcM
						TXT_Extended.Text = "" 'no header for Version 1
					Case Is = 52
						LAB_Rd1.Text = "33." : LAB_Rd2.Text = "33." : LAB_Rd3.Text = "33."
                        xRd = 51 'code for external readers on AcM
						TXT_Extended.Text = "" 'No header for Version 1
					Case Is = 54
						LAB_Rd1.Text = "35." : LAB_Rd2.Text = "35." : LAB_Rd3.Text = "35."
                        xRd = 53 'code for external readers on AcM
						TXT_Extended.Text = "" 'No header for Version 2
				End Select
				' Position 2 is the reader count only for types 50 and 52. On type 54 it is
				' already the first ID byte.
				iRd = Asc(Mid(telStr, 2, 1))
				If DevType = 54 Then
					' On type 54 the reader data starts at position 1 in blocks of five: a marker
					' at 1, 6 and 11, then four ID bytes. A marker of 255 ends the list, and each
					' later reader is shown only when every earlier one is present.
					If Asc(Mid(telStr, 1, 1)) <> 255 Then 'j,a
						TXT_Rd1.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 2, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 3, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 4, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 5, 1))), 2) 'j
						If AscW(Mid(telStr, 6, 1)) <> 255 Then 'a
							TXT_Rd2.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 7, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 8, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 9, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 10, 1))), 2) 'j
							If AscW(Mid(telStr, 11, 1)) <> 255 Then 'a
								TXT_Rd3.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 12, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 13, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 14, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 15, 1))), 2) 'j
							Else
								TXT_Rd3.Text = ""
							End If
						Else
							TXT_Rd2.Text = ""
							TXT_Rd3.Text = ""
						End If
					Else
						TXT_Rd1.Text = ""
						TXT_Rd2.Text = ""
						TXT_Rd3.Text = ""
					End If
				Else
					' On types 50 and 52, position 2 holds the reader count. Five-char blocks
					' start at 3, and each marker must equal xRd (49 or 51). The third reader ends
					' at position 17, inside the 21-char buffer.
					If iRd > 0 And AscW(Mid(telStr, 3, 1)) = xRd Then 'j,a
						' Each char code becomes two hex digits, so codes 1, 2, 171, 12 give
						' "0102AB0C".
						TXT_Rd1.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 4, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 5, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 6, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 7, 1))), 2) 'j
						If iRd > 1 And AscW(Mid(telStr, 8, 1)) = xRd Then 'a
							TXT_Rd2.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 9, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 10, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 11, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 12, 1))), 2) 'j
							If iRd > 2 And AscW(Mid(telStr, 13, 1)) = xRd Then 'a
								TXT_Rd3.Text = Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 14, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 15, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 16, 1))), 2) & Microsoft.VisualBasic.Strings.Right("00" & Hex(AscW(Mid(telStr, 17, 1))), 2) 'j
							Else
								TXT_Rd3.Text = ""
							End If
						Else
							TXT_Rd2.Text = ""
							TXT_Rd3.Text = ""
						End If
					Else
						TXT_Rd1.Text = ""
						TXT_Rd2.Text = ""
						TXT_Rd3.Text = ""
					End If
				End If
				' This is reset on every device shown, before adapt_reader_fields runs.
				ExtReaderShown = False
				Call adapt_reader_fields()
			Case Is = 64
				TXT_DevType.Text = t(494) 'ELS-L
				TXT_Extended.Text = "" 'no header for version 1
				BUT_ExtReader.Visible = False 'no External Readers for EL
			Case Is = 65
				TXT_DevType.Text = t(495) 'ELS-LO
				TXT_Extended.Text = "" 'no header for version 1
				BUT_ExtReader.Visible = False 'no External Readers for EL
			Case Is = 73
				TXT_DevType.Text = t(510) 'mhELT
				TXT_Extended.Text = t(165) 'Extended serial#:	
				BUT_ExtReader.Visible = False 'no External Readers for mhELT
			Case Is = 75
				TXT_DevType.Text = t(511) 'ELS-L2
				TXT_Extended.Text = t(492) 'Version:
				BUT_ExtReader.Visible = False 'no External Readers for El-L2
			Case Is = 77
				TXT_DevType.Text = t(512) 'mhELT+
				TXT_Extended.Text = t(491) 'Serial:
				BUT_ExtReader.Visible = False 'no External Readers for mhELT+
			Case Is = 79
				TXT_DevType.Text = t(513) 'ELS-L3
				TXT_Extended.Text = t(493) 'Firmware: V.
				BUT_ExtReader.Visible = False 'no External Readers for ELS-L3
			Case Else
				TXT_DevType.Text = ""
				TXT_Extended.Text = ""
				BUT_ExtReader.Visible = False
		End Select
		' The list is rebuilt for each device. Types not named below get an empty list.
		CMB_SpecialFunction.Items.Clear()
		Select Case DevType
			Case Is = 33, 34, 64, 65, 73, 75 '33=EL-64 standalone; 34=EL-64 access Manager item; 64=ELS-L(O), 65=ELS-LO-SA which has only the chip option, no limiter
				CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(62), 0)) 'none
				CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(503), 1)) 'minimum day limit
				LAB_OverrideTZ2.Enabled = False : CMB_OverrideTZ2.Enabled = False
			Case Is = 77, 79 '77=mhELT+ standalone; 79=ELS-L3 standalone or as access manager item; ELs-L3 up to Version 2.00
				CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(62), 0)) 'none
				CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(503), 1)) 'minimum day limit
				CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(504), 2)) 'override tz2
				LAB_OverrideTZ2.Enabled = True : CMB_OverrideTZ2.Enabled = True
		End Select
		Select Case DevType
			Case Is = 33, 34 'EL-64 versions with special functions! 34 only on AcM!
				' Options 3 and 4 are added after 0 and 1 only when iExt is at least 51.
				If iExt >= 51 Then 'Only available on HW/SW version higher than 1.03
					CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(594) & " 1", 3)) 'option01 for EL-64
					CMB_SpecialFunction.Items.Add(New VB6.ListBoxItem(t(594) & " 2", 4)) 'option02 for EL-64
				End If
		End Select
		' Only the first 40 chars are shown, with trailing spaces cut. The whole text is then
		' selected so typing replaces it.
		TXT_Description.Text = RTrim(Mid(DevDescrB, 1, 40))
		TXT_Description.SelectionStart = 0
		TXT_Description.SelectionLength = Len(TXT_Description.Text)
	End Sub
    '
    Private Sub show_trd()

        Dim trdLastName, trdFirstName, trdData As String
        Dim dbID As Integer
        Dim trdID As Integer
        Dim trdType, DevType, locLevel, lofstart, lofstop, lofdays As Byte

        'Show Access matrix
        trdLastName = New String(dllChr(0), 21)
        trdFirstName = New String(dllChr(0), 21)
        trdData = New String(dllChr(0), 21)
        Dim devTel As String = New String(dllChr(0), 21)
        Dim DevDescrB As String = New String(dllChr(0), 41)
        ' Only DevType is used here, to match transponders against this device.
        If ELS_DBgetELSdevice(ID2edit, DevType, dbID, DevDescrB, devTel) = 0 Then Exit Sub
        ' The lists stay hidden while up to 3000 slots are read.
        MousePointer = mpHourGlass
        LST_Access.Visible = False
        LST_NoAccess.Visible = False
        LST_Access.Items.Clear()
        LST_NoAccess.Items.Clear()
        ' The slot number k is stored as item data, so a selected entry maps back to its
        ' transponder.
        For k As Integer = 0 To 2999
            If ELS_DBgetTransponder(k, trdType, trdID, trdLastName, trdFirstName, trdData) = 1 Then
                If Check_If_Device_And_Transponder_Go_Together(DevType, trdType) > 0 Then
                    ' A result of 1 means the device has an access entry for this transponder, and
                    ' its level is shown in brackets.
                    If ELS_DBreadLOC(ID2edit, k, locLevel, lofstart, lofstop, lofdays) = 1 Then
                        'devID is allowed
                        LST_Access.Items.Add(New VB6.ListBoxItem(RTrim(Mid(trdLastName, 1, 20)) & " " & RTrim(Mid(trdFirstName, 1, 20)) & " [" & locLevel & "]", k))
                    Else
                        LST_NoAccess.Items.Add(New VB6.ListBoxItem(RTrim(Mid(trdLastName, 1, 20)) & " " & Mid(trdFirstName, 1, 20), k))
                    End If
                End If
            End If
        Next
        LST_Access.Visible = True
        LST_NoAccess.Visible = True
        LAB_Access.Text = t(178) & " (" & LST_Access.Items.Count & ")" 'Device has Access to :
        LAB_NoAccess.Text = t(179) & " (" & LST_NoAccess.Items.Count & ")" 'Device has No Access to:
        MousePointer = mpDefault
    End Sub
    '
	Public Sub set_devID2edit(ByVal ID As Byte)
		ID2edit = ID
		Call show_dev()
        Dim showUnsaved As Boolean
		' dataSaved is taken from showUnsaved after show_sps. Save is always disabled right after
		' loading.
		Call show_sps(0, showUnsaved)
		Call show_trd()
		dataSaved = Not showUnsaved
		BUT_Save.Enabled = False
	End Sub
End Class
