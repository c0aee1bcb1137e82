' Reads the numbered text lines of one language section from a text file into LG, indexed by their
' number, and checks the result. LoadTextFile skips lines until it finds the bracketed header for
' LgExt, then reads until the next line that starts with a bracket. It fails with a message box if
' a number appears twice, if the highest number is not MAX_SZ, or if any number from 1 to MAX_SZ
' is missing. Messages are in German when LgExt is GR and in English otherwise.
Option Compare Text
Option Explicit
Module LOAD_LG

    ''' <summary>
    ''' Each number from 1 to MAX_SZ must appear exactly once in the section, and LG(0) is never
    ''' filled.
    ''' </summary>
    Const MAX_SZ = 595   'Maximum number of language text lines.!

    Public LG(MAX_SZ) As String

    'Returns True on valid language file or False on invalid language file.!
    Function LoadTextFile(ByVal f As String, ByVal LgExt As String) As Boolean
        Dim SectionHeader As String
        Dim ok As Boolean
        Dim fh As Integer
        Dim r As String
        Dim Lc As Integer
        Dim MaxLg As Integer

        ' Option Compare Text makes this header match case-insensitive, so a header written in
        ' lower case is still found.
        SectionHeader = "[" & UCase$(LgExt) & "]"

        On Error GoTo errHandler

        fh = FreeFile()
        FileOpen(fh, f, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While Not EOF(fh)
            r = LineInput(fh)
            If ok = False Then
                ok = (r = SectionHeader)
                Continue Do
            End If
            If Left$(LTrim(r), 1) = "[" Then
                'Passed into another section. Stop here !
                Exit Do
            End If
            ' A text line holds a four-digit number, then the separator in column 5, then the
            ' text. For example, 0012, then the separator, then Hello stores Hello in LG(12),
            ' after every dllChr(34) character is removed.
            If Mid$(r, 5, 1) = dllChr(61) Then
                'Line contains language text.!
                Lc = Val(Mid$(r, 1, 4))
                If Lc > 0 And Lc <= MAX_SZ Then
                    'Text line is within limit.!
                    If LG(Lc) = "" Then
                        'OK...first occurance. Using the first occurance only.!!
                        LG(Lc) = Replace(Mid$(r, 6), dllChr(34), "")
                    Else
                        'This text value has been found twice.! Error.!!
                        FileClose(fh)
                        If LgExt = "GR" Then
                            MsgBox1(using1S("Fehler in Datei: #.", f) & vbCrLf & using2S("Eintrag: '#=' im Abschnitt: '#' wurde doppelt gefunden.!", str0(Lc, 4), SectionHeader), MsgBoxStyle.Exclamation, "")
                        Else
                            MsgBox1(using1S("Error in file: #.", f) & vbCrLf & using2S("Item: '#=' in section: '#' has been found twice.!", str0(Lc, 4), SectionHeader), MsgBoxStyle.Exclamation, "")
                        End If
                        Return False
                    End If
                End If
                ' Numbers above MAX_SZ are not stored anywhere, but they still raise MaxLg, so
                ' they make the count check below fail.
                If Lc > MaxLg Then MaxLg = Lc
            End If
        Loop
        FileClose(fh)
        If MaxLg <> MAX_SZ Then
            'Compiled LG file has not expected number of text lines.!
            r = f & vbCrLf
            If LgExt = "GR" Then
                r = r & using2S("hat # Textzeilen in Sektion: #.", CStr(MaxLg), SectionHeader) & vbCrLf & vbCrLf
                r = r & using1I("Erwartet wurden aber # Textzeilen !", MAX_SZ)
            Else
                r = r & using2S("Section: # contains # text lines.", SectionHeader, CStr(MaxLg)) & vbCrLf & vbCrLf
                r = r & using1I("Expected text lines: #.!", MAX_SZ)
            End If
            MsgBox1(r, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "")
            Return False
        End If
        'Make sure that all text lines are present.!
        For Lc = 1 To MAX_SZ
            If LG(Lc) = "" Then
                'Missing text line.!!
                If LgExt = "GR" Then
                    r = using1S("Fehler in Datei: #.", f) & vbCrLf
                    r = r & using2S("Eintrag: '#=' im Abschnitt: '#' wurde nicht gefunden.!", str0(Lc, 4), SectionHeader)
                Else
                    r = using1S("Error in file: #.", f) & vbCrLf
                    r = r & using2S("Item: '#=' in section: '#' has not been found.!", str0(Lc, 4), SectionHeader)
                End If
                MsgBox1(r, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "")
                Return False
            End If
        Next

        'OK
        Return True

errHandler:
        ' Closes the file only if a handle was obtained before the error.
        If fh <> 0 Then FileClose(fh)
        r = "Error in LoadTextFile(" & f & ")" & vbCrLf & _
            Err.Description
        MsgBox1(r, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "")
        Return False

    End Function

End Module
