' Extends a WinForms TextBox so it can filter keystrokes by an input mode (KeyCheck) and check and
' reformat the text when focus leaves. KeyPress filters each character through Check_txt.
' LostFocus sends the text to the matching HexError, TimeError, DateError or ArrayError routine,
' or clamps an integer. Those routines call the private check functions, which return a formatted
' string. The control's colours track its state: the edit background while focused, the default
' background otherwise, and the error fore colour after a failed check until the next key press.
' Option Compare Text makes every string comparison in the class case-insensitive.
Option Compare Text
Option Explicit On

#Region "ctrl_txt - Enabled TextBox"

Public Class ctrl_txt
	Inherits TextBox

    Public Event DblClick()
    Public Event KeyDownX(ByVal KeyCode As Integer, ByVal Shift As Integer)
    ''' <summary>
    ''' Selects which key filter Check_txt applies and which check LostFocus runs; kcNone (0)
    ''' disables both, because KeyPress tests the value as a Boolean.
    ''' </summary>
    Public Enum KeyCheckEnum
        kcNone = 0
        kcAlpha = 1
        kcInteger = 2
        kcHex = 3
        kcArray = 4
        kcTime = 5
        kcDate = 6
    End Enum
    ''' <summary>
    ''' KeyAscii is passed ByRef, so a handler can replace the character or set it to 0 to suppress
    ''' it before the built-in filter runs.
    ''' </summary>
    Public Event KeyPressX(ByRef KeyAscii As Integer)
    Public Event KeyUpX(ByVal KeyCode As Integer, ByVal Shift As Integer)
    Public Event MouseDownX(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Integer, ByVal Y As Integer)

    Private txtToolTip As String = ""

    ''' <summary>
    ''' Flag array filled by checkArray during ArrayError: element n is set to 1 for each number n
    ''' the text lists, and its upper bound is the largest number seen.
    ''' </summary>
    Private txt1Array() As Integer
    Private txt1DefBackColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(vbWhiteYellow)
    Private txt1EditBackColor As System.Drawing.Color = System.Drawing.SystemColors.Window
    Private txt1DefForeColor As System.Drawing.Color = System.Drawing.SystemColors.WindowText
    Private txt1ErrorForeColor As System.Drawing.Color = System.Drawing.Color.Red
    Private txt1KeyCheck As KeyCheckEnum
    ''' <summary>
    ''' MinValue and MaxValue both at 0 means "no range"; every check and the integer clamp test for
    ''' that pair before clamping.
    ''' </summary>
    Private txt1MinValue As Integer = 0
    Private txt1MaxValue As Integer = 0
    Private txt1HexLength As Integer = 0
    ''' <summary>
    ''' Set in GotFocus and cleared in LostFocus; the *Error routines select the whole text again
    ''' only while this is True.
    ''' </summary>
    Private txt1HasFocus As Boolean
    Private txt1AutoFocus As Boolean
    ''' <summary>
    ''' True between MouseDown and MouseUp/LostFocus, so GotFocus can tell a click from keyboard
    ''' focus and keep the caret where the user clicked.
    ''' </summary>
    Private txt1MouseDown As Boolean
    Private txt1TrimText As Boolean
    Private txt1InitDone As Boolean

    Private Function checkTime(ByVal t As String, ByRef tx As String, ByVal IncludeSecond As Boolean) As Boolean
        On Error GoTo Error99
        Dim x() As String, hr As Integer, mi As Integer, sec As Integer
        ' Accepts "h", "h:m" or "h:m:s"; missing parts count as 0. Non-numeric parts fail the
        ' Integer assignment and jump to Error99, which returns False.
        x = Split(t, ":")
        Select Case UBound(x)
            Case -1
            Case 0
                hr = x(0) : mi = 0 : sec = 0
            Case 1
                hr = x(0) : mi = x(1) : sec = 0
            Case 2
                hr = x(0) : mi = x(1) : sec = x(2)
            Case Else : Exit Function
        End Select
        ' Each part is range-checked separately, so "24:00" and "7:60" both fail while "0:0:0"
        ' passes.
        Select Case hr
            Case 0 To 23
            Case Else : Exit Function
        End Select
        Select Case mi
            Case 0 To 59
            Case Else : Exit Function
        End Select
        Select Case sec
            Case 0 To 59
            Case Else : Exit Function
        End Select
        tx = str0(hr, 2) & ":" & str0(mi, 2)
        If IncludeSecond Then
            tx = tx & ":" & str0(sec, 2)
        End If
        checkTime = True
Exit99:
        Exit Function
Error99:
        Resume Exit99
    End Function

    Private Function checkHex(ByVal h As String, ByRef hx As String, ByVal MinValue As Integer, ByVal MaxValue As Integer) As Boolean
        On Error GoTo Error99
        Dim x As Integer, y As Long
        ' Empty input sets hx to "" but returns False, so HexError treats an empty box as an
        ' error.
        If h = "" Then hx = "" : Exit Function
        On Error Resume Next
        ' The "&" suffix makes Val read the hex digits as a Long, for example "1F" gives 31;
        ' Resume Next leaves x at 0 if CInt cannot convert the result.
        y = Val("&H" & h & "&")
        x = CInt(y)
        On Error GoTo 0

        ' Out-of-range values are clamped rather than rejected: with Min 16 and Max 255, "5"
        ' becomes 16 and hx becomes Hex(16) = "10".
        If Not (MinValue = 0 And MaxValue = 0) Then
            If x < MinValue Then x = MinValue
            If x > MaxValue Then x = MaxValue
        End If

        hx = Hex(x)
        checkHex = True
Exit99:
        Exit Function
Error99:
        Resume Exit99
    End Function

    Private Function checkDate(ByVal d As String, ByRef dx As String) As Boolean
        On Error GoTo Error99
        Dim ok As Boolean
        Dim dayNum As Integer, yearNum As Integer, monthNum As Integer
        Dim century As Integer
        Dim x() As String
        ' DateString is "MM-dd-yyyy", so day, month and year default to today's values and the
        ' input only overrides the parts it supplies, for example "5.3" means 5 March of the
        ' current year.
        dx = DateString
        dayNum = Val(Mid(dx, 4, 2))
        monthNum = Val(Mid(dx, 1, 2))
        yearNum = Val(Mid(dx, 7, 4))
        x = Split(d, ".")
        Select Case UBound(x)
            Case 0 : dayNum = x(0)
            Case 1 : dayNum = x(0) : monthNum = x(1)
            Case 2 : dayNum = x(0) : monthNum = x(1) : yearNum = x(2)
        End Select
        ' A one- or two-digit year takes the current century from DateString, for example "1.2.24"
        ' gets year 2024 while the current year lies in the 2000s.
        If yearNum < 100 Then
            century = Val(Mid(dx, 7, 2)) * 100
            yearNum = yearNum + century
        End If
        ok = IsSchaltjahr(yearNum)
        Select Case monthNum
            Case 2
                Select Case dayNum
                    ' A VB True converts to -1, so -(ok = True) adds 1 and February allows day 29
                    ' whenever IsSchaltjahr(yearNum) returned True.
                    Case 1 To 28 + -(ok = True)
                    Case Else : Exit Function
                End Select
            Case 4, 6, 9, 11
                Select Case dayNum
                    Case 1 To 30
                    Case Else : Exit Function
                End Select
            Case 1, 3, 5, 7, 8, 10, 12
                Select Case dayNum
                    Case 1 To 31
                    Case Else : Exit Function
                End Select
            Case Else : Exit Function
        End Select
        ' Order of output is day.month.year with "." separators, the same order the input is
        ' parsed in.
        dx = str0(dayNum, 2) & "." & str0(monthNum, 2) & "." & str0(yearNum, 4)
        checkDate = True
Exit99:
        Exit Function
Error99:
        Resume Exit99
    End Function
    Private Function checkArray(ByVal a As String, ByRef ax As String, ByVal MinValue As Integer, ByVal MaxValue As Integer, ByRef txtArray() As Integer) As Boolean
        On Error GoTo Error99
        Dim i As Integer, r1 As Integer, r2 As Integer
        Dim l1 As Integer, p1 As Integer
        Dim doTest As Boolean, sizeSet As Boolean
        ' imin starts at the largest Integer so the first parsed number always replaces it.
        Dim imin As Integer = System.Int32.MaxValue
        Dim imax As Integer
        Dim x() As String, n As Integer
        Erase txtArray
        ' Range clamping applies only when MinValue and MaxValue are not both 0.
        doTest = Not (MinValue = 0 And MaxValue = 0)
        x = Split(a, ",")
        If UBound(x) = -1 Or a = "" Then checkArray = True : Exit Function
        ' Runs twice. The first pass validates, builds the normalised text in ax and finds the
        ' largest number. ReDim then sizes txtArray, and the second pass only sets flags. For "3,
        ' 1-2", ax is "3, 1-2", imax is 3, and txtArray(1), (2) and (3) become 1.
        Do
            For i = 0 To UBound(x)
                p1 = InStr(1, x(i), "-")
                If p1 = 0 Then
                    ' Assigning the string to an Integer raises an error on non-numeric parts,
                    ' which ends in Error99 with a False result.
                    l1 = x(i)
                    If doTest Then
                        If l1 < MinValue Then l1 = MinValue
                        If l1 > MaxValue Then l1 = MaxValue
                    End If
                    r1 = l1
                    If sizeSet Then
                        txtArray(l1) = 1
                    Else
                        If ax = "" Then
                            ax = CStr(l1)
                        Else
                            ax = ax & ", " & CStr(l1)
                        End If

                    End If
                Else
                    ' A dash must have at least one character on each side; "-3" and "3-" return
                    ' False at once.
                    If p1 < 2 Or p1 > Len(x(i)) - 1 Then Exit Function
                    l1 = Strings.Left(x(i), p1 - 1)
                    r1 = Mid(x(i), p1 + 1)
                    ' Reversed ranges are swapped, so "5-2" is stored and shown as "2-5".
                    If l1 > r1 Then
                        n = l1
                        l1 = r1
                        r1 = n
                    End If
                    If doTest Then
                        If l1 < MinValue Then l1 = MinValue
                        If l1 > MaxValue Then l1 = MaxValue
                        If r1 < MinValue Then r1 = MinValue
                        If r1 > MaxValue Then r1 = MaxValue
                    End If
                    If sizeSet Then
                        For n = l1 To r1
                            txtArray(n) = 1
                        Next n
                    Else
                        If ax = "" Then
                            ax = CStr(l1) & "-" & CStr(r1)
                        Else
                            ax = ax & ", " & CStr(l1) & "-" & CStr(r1)
                        End If
                    End If
                End If
                If sizeSet = False Then
                    If doTest Then
                        If l1 < MinValue Or r1 > MaxValue Then Exit Function
                    End If
                    ' A single number sets r1 = l1, so it updates imin and imax in the same way as
                    ' a range.
                    If l1 < imin Then imin = l1
                    If r1 > imax Then imax = r1
                End If
            Next i
            If sizeSet = False Then
                ReDim txtArray(imax)
                sizeSet = True
            Else
                Exit Do
            End If
        Loop
        checkArray = True
Exit99:
        Exit Function
Error99:
        Resume Exit99
    End Function
    Private Sub Check_txt(ByRef z As Integer, ByVal kcType As KeyCheckEnum)
        Select Case kcType
            Case KeyCheckEnum.kcInteger
                Select Case z
                    ' 8 is Backspace; 48 to 57 are the digits. Any other code beeps and becomes 0,
                    ' which KeyPress treats as "suppress this key".
                    Case 8
                    Case 48 To 57
                    Case Else
                        Beep()
                        z = 0
                End Select
            Case KeyCheckEnum.kcDate
                Select Case z
                    ' Besides digits and Backspace, Date mode allows "." (46), Time mode ":" (58)
                    ' and Array mode "," and "-" (44, 45); these are the separators the check
                    ' functions split on.
                    Case 8, 46
                    Case 48 To 57
                    Case Else
                        Beep()
                        z = 0
                End Select
            Case KeyCheckEnum.kcTime
                Select Case z
                    Case 8, 58
                    Case 48 To 57
                    Case Else
                        Beep()
                        z = 0
                End Select
            Case KeyCheckEnum.kcArray
                Select Case z
                    Case 8, 44, 45
                    Case 48 To 57
                    Case Else
                        Beep()
                        z = 0
                End Select
            Case KeyCheckEnum.kcAlpha
                Select Case z
                    ' Alpha mode also accepts space, "(", ")", "-", "." and "/", and shifts
                    ' lowercase a to z down by 32 to their uppercase codes.
                    Case 8, 32, 40, 41, 45, 46, 47
                    Case 48 To 57
                    Case 65 To 90
                    Case 97 To 122
                        z = z - 32
                    Case Else
                        Beep()
                        z = 0
                End Select
            Case KeyCheckEnum.kcHex
                Select Case z
                    Case 8
                    Case 48 To 57
                    Case 65 To 70
                    ' Lowercase a to f are shifted to uppercase A to F, matching the digits Hex()
                    ' produces.
                    Case 97 To 102
                        z = z - 32
                    Case Else
                        Beep()
                        z = 0
                End Select
        End Select
    End Sub

	Public Property BackColorDefault() As System.Drawing.Color
		Get
			Return txt1DefBackColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
            txt1DefBackColor = Value
        End Set
	End Property
    Public Property EditBackColor() As System.Drawing.Color
        Get
            Return txt1EditBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            txt1EditBackColor = Value
        End Set
    End Property

    Public Property ErrorForeColor() As System.Drawing.Color
        Get
            Return txt1ErrorForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            txt1ErrorForeColor = Value
        End Set
    End Property
    Public Property AutoFocus() As Boolean
        Get
            Return txt1AutoFocus
        End Get
        Set(ByVal Value As Boolean)
            txt1AutoFocus = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs checkHex whatever the mode, but changes colour, text and selection only in kcHex mode;
    ''' returns True when the text is not valid hex. With HexLength &gt; 0 the result goes through
    ''' str0S with that length.
    ''' </summary>
    Public Function HexError() As Boolean
        Dim ok As Boolean, tx As String = ""
        ok = checkHex(Me.Text, tx, txt1MinValue, txt1MaxValue)
        If txt1KeyCheck = KeyCheckEnum.kcHex Then
            If ok Then
                MyBase.ForeColor = txt1DefForeColor
                If txt1HexLength > 0 Then
                    tx = str0S(tx, txt1HexLength)
                    MyBase.Text = tx
                Else
                    MyBase.Text = tx
                End If
            Else
                MyBase.ForeColor = txt1ErrorForeColor
            End If
            If txt1HasFocus Then
                MyBase.SelectionStart = 0
                MyBase.SelectionLength = Len(MyBase.Text)
            End If
        End If
        HexError = Not ok
    End Function
    ''' <summary>
    ''' Same pattern as HexError for "h:m[:s]" text. Seconds are validated but dropped from the
    ''' rewritten text, because IncludeSecond is False.
    ''' </summary>
    Public Function TimeError() As Boolean
        Dim ok As Boolean, tx As String = ""
        ok = checkTime(Me.Text, tx, False)
        If txt1KeyCheck = KeyCheckEnum.kcTime Then
            If ok Then
                MyBase.ForeColor = txt1DefForeColor
                MyBase.Text = tx
            Else
                MyBase.ForeColor = txt1ErrorForeColor
            End If
            If txt1HasFocus Then
                MyBase.SelectionStart = 0
                MyBase.SelectionLength = Len(MyBase.Text)
            End If
        End If
        TimeError = Not ok
    End Function
    Public Function DateError() As Boolean
        Dim ok As Boolean, tx As String = ""
        ok = checkDate(Me.Text, tx)
        If txt1KeyCheck = KeyCheckEnum.kcDate Then
            If ok Then
                MyBase.ForeColor = txt1DefForeColor
                MyBase.Text = tx
            Else
                MyBase.ForeColor = txt1ErrorForeColor
            End If
            If txt1HasFocus Then
                MyBase.SelectionStart = 0
                MyBase.SelectionLength = Len(MyBase.Text)
            End If
        End If
        DateError = Not ok
    End Function
    ''' <summary>
    ''' Passes txt1Array ByRef, so each call erases and rebuilds the flag array from the current
    ''' text.
    ''' </summary>
    Public Function ArrayError() As Boolean
        Dim ok As Boolean, tx As String = ""
        ok = checkArray(Me.Text, tx, txt1MinValue, txt1MaxValue, txt1Array)
        If txt1KeyCheck = KeyCheckEnum.kcArray Then
            If ok Then
                MyBase.ForeColor = txt1DefForeColor
                MyBase.Text = tx
            Else
                MyBase.ForeColor = txt1ErrorForeColor
            End If
            If txt1HasFocus Then
                MyBase.SelectionStart = 0
                MyBase.SelectionLength = Len(MyBase.Text)
            End If
        End If
        ArrayError = Not ok
    End Function
    Public Property KeyCheck() As KeyCheckEnum
        Get
            Return txt1KeyCheck
        End Get
        Set(ByVal Value As KeyCheckEnum)
            txt1KeyCheck = Value
        End Set
    End Property
    Public Property MinValue() As Integer
        Get
            Return txt1MinValue
        End Get
        Set(ByVal Value As Integer)
            ' Rejects a minimum above the current maximum. Because both start at 0, a positive
            ' range must be set MaxValue first: setting MinValue 5 while MaxValue is 0 is ignored.
            If Value > txt1MaxValue Then Exit Property
            txt1MinValue = Value
        End Set
    End Property
    Public Property MaxValue() As Integer
        Get
            Return txt1MaxValue
        End Get
        Set(ByVal Value As Integer)
            If Value < txt1MinValue Then Exit Property
            txt1MaxValue = Value
        End Set
    End Property

    Public Property HexLength() As Integer
        Get
            Return txt1HexLength
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 0 to 8 digits; 0 means no fixed length.
            If Value < 0 Or Value > 8 Then Exit Property
            txt1HexLength = Value
        End Set
    End Property

    ''' <summary>
    ''' Reverses the text two characters at a time after padding an odd length with a leading "0":
    ''' "12345" becomes "012345" and yields "452301".
    ''' </summary>
    Public ReadOnly Property TextLoHi() As String
        Get
            Dim t As String, lx As Integer, x As Integer
            t = MyBase.Text
            lx = Len(t)
            If lx = 0 Then TextLoHi = "" : Exit Property
            If lx Mod 2 = 1 Then
                t = "0" & t
                lx = lx + 1
            End If
            TextLoHi = ""
            For x = lx - 1 To 1 Step -2
                TextLoHi = TextLoHi & Mid(t, x, 2)
            Next x
        End Get
    End Property

    Public Property SelStart() As Integer
        Get
            Dim tmp As Integer = MyBase.SelectionStart
            SelStart = tmp
        End Get
        Set(ByVal Value As Integer)
            MyBase.SelectionStart = Value
        End Set
    End Property
    Public Property SelLength() As Integer
        Get
            Dim tmp As Integer = MyBase.SelectionLength
            SelLength = tmp
        End Get
        Set(ByVal Value As Integer)
            MyBase.SelectionLength = Value
        End Set
    End Property
    Public Property TrimText() As Boolean
        Get
            Return txt1TrimText
        End Get
        Set(ByVal Value As Boolean)
            txt1TrimText = Value
        End Set
    End Property
    Public Property ToolTipText() As String
        Get
            Return txtToolTip
        End Get
        Set(ByVal Value As String)
            txtToolTip = Value
        End Set
    End Property

    Private Sub txt_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DoubleClick
        RaiseEvent DblClick()
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Packs the modifier keys into a bitmask: Shift = 1, Ctrl = 2, Alt = 4, so Ctrl+Shift
        ' gives 3.
        Dim Shift As Integer = 0
        If e.Shift Then Shift += 1
        If e.Control Then Shift += 2
        If e.Alt Then Shift += 4
        RaiseEvent KeyDownX(CInt(e.KeyCode), Shift)
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        Dim kc As Integer = Asc(e.KeyChar)
        RaiseEvent KeyPressX(kc)
        ' Any key press clears a red error colour left by a failed check.
        If ColorTranslator.ToOle(MyBase.ForeColor) <> ColorTranslator.ToOle(txt1DefForeColor) Then MyBase.ForeColor = txt1DefForeColor
        If kc = 0 Then e.Handled = True : Exit Sub
        ' The enum is tested as a number, so kcNone skips filtering entirely.
        If txt1KeyCheck Then
            Check_txt(kc, txt1KeyCheck)
            If 0 = kc Then e.Handled = True : Exit Sub
        End If
        ' Writes a changed code back only when Chr(kc) compares unequal to the typed character
        ' under the file's case-insensitive Text comparison.
        If (Chr(kc) <> e.KeyChar) Then e.KeyChar = Chr(kc)
    End Sub

    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyUp
        Dim Shift As Integer = 0
        If e.Shift Then Shift += 1
        If e.Control Then Shift += 2
        If e.Alt Then Shift += 4
        RaiseEvent KeyUpX(CInt(e.KeyCode), Shift)
    End Sub

    Private Sub ctrl_txt_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.GotFocus
        If MyBase.ReadOnly Then Exit Sub
        ' Only the first GotFocus after the colour was reset does any work. It selects the whole
        ' text unless the focus came from a mouse click and AutoFocus is off.
        If ColorTranslator.ToOle(MyBase.BackColor) <> ColorTranslator.ToOle(txt1EditBackColor) Then
            MyBase.BackColor = txt1EditBackColor
            If txt1AutoFocus Or Not txt1MouseDown Then
                MyBase.SelectionStart = 0
                MyBase.SelectionLength = Len(MyBase.Text)
            End If
        End If
        txt1HasFocus = True
    End Sub

    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LostFocus
        If MyBase.ReadOnly Then Exit Sub
        Dim tmp As Integer, ok As Boolean

        ' Restores the default background before validating, so read-only boxes are left
        ' completely untouched.
        If ColorTranslator.ToOle(MyBase.BackColor) <> ColorTranslator.ToOle(txt1DefBackColor) Then MyBase.BackColor = txt1DefBackColor
        txt1HasFocus = False : txt1MouseDown = False

        Select Case txt1KeyCheck
            Case KeyCheckEnum.kcDate : ok = DateError()
            Case KeyCheckEnum.kcHex : ok = HexError()
            Case KeyCheckEnum.kcTime : ok = TimeError()
            Case KeyCheckEnum.kcArray : ok = ArrayError()
            Case KeyCheckEnum.kcInteger
                ' Integer mode with no range set skips all checking. Otherwise, non-numeric text
                ' fails the conversion to tmp and Error99 shows it in the error colour.
                ' Out-of-range values are replaced by the limit, for example with Min 1 and Max
                ' 10, "25" becomes "10".
                If txt1MinValue = 0 And txt1MaxValue = 0 Then Exit Sub
                On Error GoTo Error99
                tmp = MyBase.Text
                If tmp < txt1MinValue Then MyBase.Text = txt1MinValue
                If tmp > txt1MaxValue Then MyBase.Text = txt1MaxValue
        End Select
Exit99:
        Exit Sub
Error99:
        MyBase.ForeColor = txt1ErrorForeColor
        Resume Exit99
    End Sub

    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim Button As Integer
        Dim Shift As Integer
        txt1MouseDown = True
        ' e.Button holds one button here, so Button ends up as 1 (left), 2 (right) or 4 (middle);
        ' the modifiers use the same 1/2/4 mask as KeyDownX.
        If e.Button = MouseButtons.Left Then Button = 1
        If e.Button = MouseButtons.Right Then Button = Button + 2
        If e.Button = MouseButtons.Middle Then Button = Button + 4
        If My.Computer.Keyboard.ShiftKeyDown Then Shift = 1
        If My.Computer.Keyboard.CtrlKeyDown Then Shift = Shift + 2
        If My.Computer.Keyboard.AltKeyDown Then Shift = Shift + 4
        RaiseEvent MouseDownX(Button, Shift, e.X, e.Y)
    End Sub

    Private Sub txt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If MyBase.ReadOnly Then Exit Sub
        If ColorTranslator.ToOle(MyBase.BackColor) <> ColorTranslator.ToOle(txt1EditBackColor) Then
            If txt1HasFocus Then
                If ColorTranslator.ToOle(MyBase.BackColor) <> ColorTranslator.ToOle(txt1EditBackColor) Then MyBase.BackColor = txt1EditBackColor
            Else
                ' With AutoFocus, moving the mouse over an unfocused editable box takes focus,
                ' which triggers GotFocus and its select-all. Errors from Focus are ignored.
                If txt1AutoFocus Then
                    On Error Resume Next : Me.Focus()
                    On Error GoTo 0
                End If
            End If
        End If
    End Sub

    Private Sub txt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        txt1MouseDown = False
    End Sub

    Public Property DefaultForeColor() As System.Drawing.Color
        Get
            Return txt1DefForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            txt1DefForeColor = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Starts the control in the non-editing background colour that LostFocus restores.
        MyBase.BackColor = txt1DefBackColor
    End Sub
End Class
#End Region
