' Supplies stand-alone numeric helpers: inverse trigonometric functions built from Atan and Sqrt
' that return radians, a lenient parser that pulls a number out of free text, and a formatter that
' turns a Single into a short display string in one of several styles. The functions share no
' state and leave their arguments unchanged, so they can be called in any order.
Option Strict Off
Option Explicit On
Imports System.Math
Module COMPUTE

    ''' <summary>
    ''' Finds the angle of the point (X, Y) in degrees, then converts it to radians. Points on an
    ''' axis get fixed angles of 0, 90, 180 or 270 degrees. Elsewhere Atan(Y / X) is shifted by
    ''' quadrant: (1, 1) gives 45, (-1, 1) gives -45 + 180 = 135 and (-1, -1) gives 45 - 180 = -135,
    ''' and 135 comes back as about 2.356.
    ''' </summary>
    Public Function ATAN2(X As Single, Y As Single) As Single
        Dim Answer As Single
        Dim DegToRad, RetVal As Single
        DegToRad = 4 * Atan(1) / 180
        If X = 0 Then
            Select Case Y
                Case 0
                    Answer = 0
                Case Is > 0
                    Answer = 90
                Case Is < 0
                    Answer = 270
            End Select
        ElseIf Y = 0 Then
            If X >= 0 Then
                Answer = 0
            Else
                Answer = 180
            End If
        Else
            If X > 0 Then
                Answer = Atan(Y / X) / DegToRad
            ElseIf X < 0 And Y > 0 Then
                Answer = 180 + Atan(Y / X) / DegToRad
            ElseIf X < 0 And Y < 0 Then
                Answer = -180 + Atan(Y / X) / DegToRad
            End If
        End If
        RetVal = Answer
        ATAN2 = RetVal * DegToRad
    End Function

    ''' <summary>
    ''' Uses acos(x) = pi/2 - atan(x / sqrt(1 - x^2)). X = 1 and X = -1 are answered directly (0 and
    ''' pi) because there the divisor is zero. X = 0.5 gives atan(0.577) = pi/6, so the result is
    ''' pi/3. For |X| above 1, Sqrt gets a negative argument and the result is NaN.
    ''' </summary>
    Public Function ACOS(ByRef X As Single) As Single
        Dim PI As Single
        PI = 4 * Atan(1)
        If Not (Math.Abs(X) = 1) Then
            ACOS = PI / 2 - Atan(X / Sqrt(1 - X * X))
        ElseIf X = 1 Then
            ACOS = 0
        Else
            ACOS = PI
        End If
    End Function

    ''' <summary>
    ''' Uses asin(x) = atan(x / sqrt(1 - x^2)), but any X within 0.005 of 1 returns pi/2 directly,
    ''' so 0.996 already gives pi/2. X = -1 passes that test; the Double division by zero gives
    ''' negative infinity, and its Atan is -pi/2.
    ''' </summary>
    Public Function ASIN(ByRef X As Single) As Single
        On Error GoTo ErrorMessage
        If Math.Abs(X - 1) >= 0.005 Then
            ASIN = Atan(X / Sqrt(-X * X + 1))
        Else
            ASIN = 2 * Atan(1)
        End If
        Exit Function

' A runtime error in the calculation shows the input in a warning box. The function then returns
' 0, because nothing was assigned to it.
ErrorMessage:
        MessageBox.Show("Error in Arcsine function " & Str(X), "Arcsine Function", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Function

    ''' <summary>
    ''' Keeps only the characters that can belong to a number, wherever they stand: digits, every
    ''' minus sign, the first E or e and the first decimal point. Val then reads the result, so
    ''' "-1.5e3 V" becomes "-1.5e3", which is -1500, and "1,250.5 m" becomes 1250.5. The Static
    ''' locals are all reset at the start of each call.
    ''' </summary>
    Public Function EVAL(ByRef E As String) As Single
        Static inew, ie, pnt, nums As Integer
        Static TdASCII, ES, Lastchar As String

        ES = ""
        pnt = 1
        ie = 1
        nums = Len(E)
        ' pick out pieces that can be converted to values
        For inew = 1 To nums
            TdASCII = Mid(E, inew, 1)
            Lastchar = ES
            If TdASCII >= "0" And TdASCII <= "9" Then
                ES = Lastchar & TdASCII
            ElseIf TdASCII = "-" Then
                ES = Lastchar & TdASCII
            ElseIf (TdASCII = "E" Or TdASCII = "e") And ie Then
                ES = Lastchar & TdASCII
                ie = 0
            ElseIf TdASCII = "." And pnt Then
                ES = Lastchar & TdASCII
                pnt = 0
            End If
        Next inew
        'convert to a value
        Return Val(ES)
    End Function

    ''' <summary>
    ''' Picks a pattern from NUMTYPE and, for most types, from the magnitude, then formats and
    ''' trims. Zero gives "0.0" for every type except 4, and a NUMTYPE with no Case returns an empty
    ''' string.
    ''' </summary>
    Public Function NSTR(NUMBER As Single, NUMTYPE As Short) As String
        Dim FMT, RETSTR As String
        Dim CHK As Single 'absolute value of the number, used to pick the format
        ' Writes lotus numbers to fixed character strings
        ' FORMATS:
        ' (1)  #.####E+00   ****Best
        ' (2)  ###.##   ****OK
        ' (3)  #.###E+00
        ' (4)  #########
        ' (5)  #.##E+00
        ' (6)  #.#E+00
        ' (8)  ###.##
        NSTR = ""
        If (NUMBER = 0) And (NUMTYPE <> 4) Then
            NSTR = "0.0"
            Exit Function
        End If
        Select Case NUMTYPE
            Case 1
                ' Each band keeps about seven significant digits. 1234.5678 exceeds 999.999 and
                ' gets "#,###.##", which prints "1,234.57"; 0.0123 gets ".0######", which prints
                ' ".0123". Magnitudes above 999999 or at most 0.0000999999 go to scientific form.
                CHK = Math.Abs(NUMBER)
                If CHK > 999999 Then
                    FMT = "#.####E+00"
                ElseIf CHK > 99999.9 Then
                    FMT = "###,###."
                ElseIf CHK > 9999.99 Then
                    FMT = "##,###.#"
                ElseIf CHK > 999.999 Then
                    FMT = "#,###.##"
                ElseIf CHK > 99.9999 Then
                    FMT = "###.###"
                ElseIf CHK > 9.99999 Then
                    FMT = "##.####"
                ElseIf CHK > 0.999999 Then
                    FMT = "#.#####"
                ElseIf CHK > 0.0999999 Then
                    FMT = ".######"
                ElseIf CHK > 0.00999999 Then
                    FMT = ".0######"
                ElseIf CHK > 0.000999999 Then
                    FMT = ".00######"
                ElseIf CHK > 0.0000999999 Then
                    FMT = ".000######"
                Else
                    FMT = "#.####E+00"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 2
                If (Math.Abs(NUMBER) < 0.01) Then
                    FMT = "0.00"
                Else
                    FMT = "###.##"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 3
                CHK = Math.Abs(NUMBER)
                If CHK > 999999 Then
                    FMT = "#.###E+00"
                ElseIf CHK > 99999.9 Then
                    FMT = "###,###."
                ElseIf CHK > 9999.99 Then
                    FMT = "##,###.#"
                ElseIf CHK > 999.999 Then
                    FMT = "#,###.##"
                ElseIf CHK > 99.9999 Then
                    FMT = "###.###"
                ElseIf CHK > 9.99999 Then
                    FMT = "##.####"
                ElseIf CHK > 0.999999 Then
                    FMT = "#.#####"
                ElseIf CHK > 0.0999999 Then
                    FMT = ".######"
                ElseIf CHK > 0.00999999 Then
                    FMT = ".0######"
                ElseIf CHK > 0.000999999 Then
                    FMT = ".00######"
                Else
                    FMT = "#.###E+00"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 4
                ' Whole numbers only: zero and negatives print "0", values above 2147483648 print
                ' that figure, and the rest round to no decimals, so 12.6 gives "13".
                If NUMBER <= 0 Then
                    NSTR = "0"
                ElseIf NUMBER > 2147483648.0# Then
                    NSTR = "2147483648"
                Else
                    FMT = " ##########"
                    RETSTR = Format(NUMBER, FMT)
                    NSTR = Trim(RETSTR)
                End If
            Case 5

                CHK = Math.Abs(NUMBER)
                If CHK > 999999 Then
                    FMT = "#.##E+00"
                ElseIf CHK > 99999.9 Then
                    FMT = "###,###."
                ElseIf CHK > 9999.99 Then
                    FMT = "##,###.#"
                ElseIf CHK > 999.999 Then
                    FMT = "#,###.##"
                ElseIf CHK > 99.9999 Then
                    FMT = "###.###"
                ElseIf CHK > 9.99999 Then
                    FMT = "##.###"
                ElseIf CHK > 0.999999 Then
                    FMT = "#.###"
                ElseIf CHK > 0.0999999 Then
                    FMT = ".###"
                ElseIf CHK > 0.00999999 Then
                    FMT = ".0##"
                Else
                    FMT = "#.##E+00"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 6
                ' Two decimals at most: 123.456 falls in the band above 99.999 and prints
                ' "123.46". Magnitudes above 99999 or at most 0.099999 use one-decimal scientific
                ' form.
                CHK = Math.Abs(NUMBER)
                If CHK > 99999 Then
                    FMT = "#.#E+00"
                ElseIf CHK > 9999.9 Then
                    FMT = "##,###."
                ElseIf CHK > 999.99 Then
                    FMT = "#,###.#"
                ElseIf CHK > 99.999 Then
                    FMT = "###.##"
                ElseIf CHK > 9.9999 Then
                    FMT = "##.##"
                ElseIf CHK > 0.99999 Then
                    FMT = "#.##"
                ElseIf CHK > 0.099999 Then
                    FMT = ".##"
                Else
                    FMT = "#.#E+00"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 8
                CHK = Math.Abs(NUMBER)
                If CHK > 99.999 Then
                    FMT = "###.##"
                ElseIf CHK > 9.9999 Then
                    FMT = "##.##"
                ElseIf CHK > 0.99999 Then
                    FMT = "#.##"
                Else
                    FMT = ".##"
                End If
                RETSTR = Format(NUMBER, FMT)
                NSTR = Trim(RETSTR)
            Case 13
                ' Clamps to -999..999 on the by-value copy, so the caller's variable is unchanged;
                ' anything within 0.1 of zero prints "0".
                If NUMBER < -999 Then NUMBER = -999
                If NUMBER > 999 Then NUMBER = 999
                If (Math.Abs(NUMBER - 0) < 0.1) Then
                    NSTR = "0"
                Else
                    FMT = "###.##"
                    RETSTR = Format(NUMBER, FMT)
                    NSTR = Trim(RETSTR)
                End If
        End Select
    End Function

End Module
