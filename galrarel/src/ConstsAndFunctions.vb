' Shared helpers for a Windows Forms program: Win32 declarations for list-view messages, tick
' counts and cursor hit-testing, plus small numeric, date and zero-padding functions. Every
' function works only from its arguments or from current system settings and keeps no state, so
' the calls need no particular order.
Option Strict Off
Option Explicit On
Module ConstsAndFunctions
	Const LVM_FIRST As Integer = &H1000
	''' <summary>
	''' Each list-view message code is an offset from the private LVM_FIRST base, so LVM_GETNEXTITEM
	''' is &amp;H1000 + 12 = &amp;H100C.
	''' </summary>
	Public Const LVM_GETNEXTITEM As Integer = LVM_FIRST + 12
	Public Const LVM_GETCOUNTPERPAGE As Integer = LVM_FIRST + 40
	Public Const LVM_GETSELECTEDCOUNT As Integer = LVM_FIRST + 50
	Public Const LVNI_SELECTED As Integer = 2
	
	''' <summary>
	''' All four parameters are declared as Integer, so lParam can carry only a plain number or a
	''' handle, not a structure.
	''' </summary>
	Public Declare Function SendMessage0 Lib "user32"  Alias "SendMessageA"(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	
	Public Declare Function GetTickCount Lib "kernel32" () As Integer
	
	Public Const TIMER_START As Integer = 1
	Public Const TIMER_DONE As Integer = 2
	
	''' <summary>
	''' ctrl_cb turns this OLE colour value into its default back colour through
	''' ColorTranslator.FromOle.
	''' </summary>
	Public Const vbWhiteYellow As Integer = 15794175
	
	Public Const mbs_48 As MsgBoxStyle = MsgBoxStyle.Exclamation
	
	''' <summary>
	''' Because of Conditional("DEBUG"), calls to this sub are dropped from builds without the DEBUG
	''' symbol, so the message box appears only in debug builds.
	''' </summary>
	<Conditional("DEBUG")> _
	Public Sub DbgMsgBox(ByVal xErr As ErrObject, ByVal FunctionName As String)
		Dim msg As String
		
		msg = "Error: " & CStr(xErr.Number) & vbNewLine & xErr.Description & vbNewLine & "Function: " & FunctionName
		MsgBox(msg, mbs_48)
	End Sub
	
	Function minI(ByVal a As Integer, ByVal b As Integer) As Integer
		If a < b Then
			minI = a
		Else
			minI = b
		End If
	End Function
	
	Function maxI(ByVal a As Integer, ByVal b As Integer) As Integer
		If a > b Then
			maxI = a
			Exit Function
		Else
			maxI = b
		End If
	End Function
	
	Public Sub Get_KeybTimes(ByRef KeybWaitTime As Integer, ByRef KeybRepeatTime As Integer)
		Dim i As Integer
		Dim j As Integer
		' A KeyboardSpeed outside 0..31 is treated as 20. The repeat time is 400 - CInt(i * 11.7):
		' speed 0 gives 400, speed 20 gives 166, and speed 31 gives 400 - 363 = 37.
		i = System.Windows.Forms.SystemInformation.KeyboardSpeed
		Select Case i
			Case 0 To 31
			Case Else
				i = 20
		End Select
		'Min = Faktor 1.0 Max = Repeat 400 Faktor 11.7
		KeybRepeatTime = 400 - CInt(i * 11.7)
		' A KeyboardDelay outside 0..3 is treated as 1. The wait time is (j + 1) * 250 + 60, so 0
		' gives 310 and 3 gives 1060.
		j = System.Windows.Forms.SystemInformation.KeyboardDelay
		Select Case j
			Case 0, 1, 2, 3
			Case Else
				j = 1
		End Select
		'Min = Delay 250 Max = WAit 1000
		KeybWaitTime = (j + 1) * 250 + 60
	End Sub
	''' <summary>
	''' Applies the Gregorian rule: divisible by 4, but a century year only if it is also divisible
	''' by 400, so 1900 gives False and 2000 gives True.
	''' </summary>
	Public Function IsSchaltjahr(ByVal jahr As Integer) As Boolean
		Dim result As Boolean
		result = ((jahr Mod 4 = 0))
		If result AndAlso (jahr Mod 100 = 0) Then
			result = ((jahr Mod 400 = 0))
		End If
		IsSchaltjahr = result
	End Function
    ''' <summary>
    ''' Left-pads with zeros to anz characters and never truncates: (7, 3) gives "007" and (1234, 3)
    ''' gives "1234". An anz below 1 counts as 1, and a negative value gets its zeros before the
    ''' sign, so (-5, 3) gives "0-5".
    ''' </summary>
    Public Function str0(ByVal v As Integer, ByVal anz As Integer) As String
        Dim s As String
        Dim l As Integer
        If anz < 1 Then anz = 1
        s = CStr(v)
        l = Len(s)
        If l >= anz Then
            str0 = s
        Else
            str0 = Right(New String("0"c, anz) & s, anz)
        End If
    End Function
    ''' <summary>
    ''' Works like str0 on a string. A Nothing argument has Len 0, so with anz 3 it becomes "000".
    ''' </summary>
    Public Function str0S(ByVal s As String, ByVal anz As Integer) As String
        Dim l As Integer
        If anz < 1 Then anz = 1
        l = Len(s)
        If l >= anz Then
            str0S = s
        Else
            str0S = Right(New String("0"c, anz) & s, anz)
        End If
    End Function

    ' ''' '' PRUEFUNG MOUSEPOINTER UEBER OBJ_HWND
    Public Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure
    Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer
''' <summary>
''' WindowFromPoint returns the window lying directly at the cursor, so a child window covering
''' xObj_hwnd makes the result False.
''' </summary>
Public Function UnderMouse(ByVal xObj_hwnd As Integer) As Boolean
	Dim Ziel As POINTAPI
	Dim obj_hwnd As Integer
	' Mouse-Position holen
	Call GetCursorPos(Ziel)
	' Handle der unter dem Mouspointer liegenden Box
	obj_hwnd = WindowFromPoint(Ziel.X, Ziel.Y)
	UnderMouse = obj_hwnd = xObj_hwnd
End Function

End Module
