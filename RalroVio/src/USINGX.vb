Option Compare Text
Option Explicit
Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' A run of adjacent "#" marks a field. A value longer than the field widens it by inserting spaces
''' before it, so "#" with 1234 gives "1234".
''' </summary>
Module USINGX
    '-------------------------------------------------------------------------
    'Replaces # by Integer or String.
    '-------------------------------------------------------------------------
    Function using1I16(ByVal u As String, ByVal p1 As Short) As String
        'Replace char # with integer.!
        'Returns string.!
        Dim r As Integer
        r = p1
        ' Short widens to Integer without loss.
        using1I16 = using1I(u, r)
    End Function

    Function using1I(ByVal u As String, ByVal p1 As Integer) As String
        'Replace char # with integer.!
        'Returns string.!
        Dim i, j, k, b, l As Integer
        Dim r As String

        r = u  'output text
        b = InStr(1, u, "#")
        l = 1
        If b = 0 Then
            'nothing there to replace
            using1I = r
            Exit Function
        End If

        'get length
        For i = b + 1 To Len(u)
            k = InStr(i, u, "#")
            If k <> i Then Exit For
            l = l + 1
        Next i

        'length of value
        i = Len(LTrim$(Str$(p1)))

        ' The width comes from Str$ without its leading blank, so a minus sign counts toward it.
        If i > l Then
            'insert spaces
            j = i - l
            r = Mid$(r, 1, (b - 1)) & Space$(j) & Mid$(r, b)
            l = i
        End If

        'value aligned to the right within the given field width
        Mid$(r, b, l) = VB6.Format(p1, strS("@", l))
        using1I = r
    End Function

    Function using1S(ByVal u As String, ByVal p1 As String) As String
        'Replace char # with string.!
        'Returns string.!
        Dim i, j, k, b, l As Integer
        Dim r As String

        r = u  'output text
        b = InStr(1, u, "#")  'begin of "#"-group to be replaced
        l = 1
        If b = 0 Then
            using1S = r
            Exit Function
        End If

        'Width of #-group
        For i = b + 1 To Len(u)
            k = InStr(i, u, "#")
            If k <> i Then Exit For
            l = l + 1
        Next i

        'Width of string value
        i = Len(p1)
        If i > l Then
            'Fill with spaces
            j = i - l
            r = Mid$(r, 1, (b - 1)) & Space$(j) & Mid$(r, b)
            l = i
        End If
        ' A shorter string overwrites only its own length, so the remaining "#" characters of the
        ' field stay in the text.
        Mid$(r, b, l) = p1
        using1S = r
    End Function

    ''' <summary>
    ''' Short values are widened to Integer and handled by using2I.
    ''' </summary>
    Function using2I16(ByVal u As String, ByVal p1 As Short, ByVal p2 As Short) As String
        Dim r1 As Integer
        Dim r2 As Integer
        r1 = p1
        r2 = p2
        using2I16 = using2I(u, r1, r2)
    End Function

    Function using2I(ByVal u As String, ByVal p1 As Integer, ByVal p2 As Integer) As String
        'Replace chars ## ## with integers.!
        'Returns string.
        Dim i, j, b, l, l1, L2, b1, b2 As Integer
        Dim r As String
        r = u  'output text
        b1 = InStr(1, u, "#")  'begin of "#"-group to be replace
        l = 1
        If b1 = 0 Then
            'nothing there to replace
            using2I = r
            Exit Function
        End If
        'get length of 1st group
        For i = b1 + 1 To Len(u)
            b = InStr(i, u, "#")
            If b <> i Then Exit For
            l = l + 1
        Next i

        b = InStr(b1 + l, u, "#")
        'length of 1st value
        i = Len(LTrim$(Str$(p1)))
        If i > l Then
            j = i - l
            ' The second group moves right by the same number of inserted spaces.
            If b > 0 Then b = b + j 'mark begin of second group in the cases it has to be moved!
            r = Mid$(r, 1, (b1 - 1)) & Space$(j) & Mid$(r, b1)
            l = i
        End If
        'value alligned to the right within the given field width
        Mid$(r, b1, l) = VB6.Format(p1, strS("@", l))
        'now remember position of 2nd group #
        b2 = b
        l1 = 1
        If b < b1 Then
            using2I = r
            Exit Function
        End If
        ' Searches r, not u, because the insertions for the first value have shifted the
        ' positions.
        For i = b + 1 To Len(r)
            b = InStr(i, r, "#")
            If b <> i Then Exit For
            l1 = l1 + 1
        Next i

        'length of 2nd value
        L2 = Len(LTrim$(Str$(p2)))
        If L2 > l1 Then
            j = L2 - l1
            r = Mid$(r, 1, (b2 - 1)) & Space$(j) & Mid$(r, b2)
            l1 = L2
        End If

        'value alligned to the right within the given field width
        Mid$(r, b2, l1) = VB6.Format(p2, strS("@", l1))

        using2I = r

    End Function

    Function using2S(ByVal u As String, ByVal p1 As String, ByVal p2 As String) As String
        'Replace chars ## ## with strings!
        'Returns string
        Dim r As String
        Dim i, j, b, l, l1, L2, b1, b2 As Integer
        r = u  'output text
        b1 = InStr(1, u, "#")  'begin of "#"-group to be replaced
        l = 1
        If b1 = 0 Then
            'Nothing there to be replaced.!
            using2S = r
            Exit Function
        End If

        'width of 1st group
        For i = b1 + 1 To Len(u)
            b = InStr(i, u, "#")
            If b <> i Then Exit For
            l = l + 1
        Next i

        b = InStr(b1 + l, u, "#")
        'length of value
        i = Len(p1)
        If i > l Then
            j = i - l
            ' Example: using2S("Item: '#=' in section: '#'", "0012", "[EN]") inserts three spaces
            ' at column 8, the second "#" moves from 25 to 28, and the result is "Item: '0012=' in
            ' section: '[EN]'".
            If b > 0 Then b = b + j 'mark begin of second group in the cases it has to be moved!
            r = Mid$(r, 1, (b1 - 1)) & Space$(j) & Mid$(r, b1)
            l = i
        End If

        Mid$(r, b1, l) = p1
        'now remember position of 2nd group #
        b2 = b
        l1 = 1
        If b < b1 Then
            using2S = r
            Exit Function
        End If
        For i = b + 1 To Len(r)
            b = InStr(i, r, "#")
            If b <> i Then Exit For
            l1 = l1 + 1
        Next i

        L2 = Len(p2)
        If L2 > l1 Then
            j = L2 - l1
            r = Mid$(r, 1, (b2 - 1)) & Space$(j) & Mid$(r, b2)
            l1 = L2
        End If

        Mid$(r, b2, l1) = p2
        using2S = r

    End Function
End Module
