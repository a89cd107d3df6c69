' Turns the solver's near-field and geometry results into fixed-width text reports, and supplies
' the number parsing and formatting those reports use. NEARDISPLAY reads one block per frequency
' from the .NE or .NH file on channel 5 and one value per frequency from the .CR file on channel
' 11. It scales the field values for power and RMS/peak, writes a table to the .NET or .NHT file
' on channel 3 and, when DISPLAYTYPE is 2, fills the module-level PDATA for plotting. NODES writes
' port coordinates to the .NDT file. EVAL cleans a string before Val, MMFREQ scans the frequency
' sweeps for their highest value, and NSTR chooses a Format pattern by number type and size for
' every printed value.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module MINDISPL

    '   ****************************************************************************
    '   *  MININEC Version Gold                                                   *
    '   *                                                                          *
    '   *  MINDISPL.BAS is part of the MININEC Source Code Package, which can  *
    '   *  be downloaded at GitHub.  We are carefully porting our              *
    '   *  legacy MININEC DOS programs to modern Windows.  This progress will  *
    '   *  take some time to complete, and until then, interim version programs*
    '   *  such as this will be released.  The final release will have eliminated  *
    '   *  some old code.                                                       *
    '   ****************************************************************************
    '   *  Subroutine Function                   *         Subs Called from
    '   *-----------------------------------------------------------------
    '   *  NEARDISPLAY   Displays Near Fields    *    NFIELD,NMDISPLAY
    '   *  EVAL          Numeric conversion      *    DATAINPUT,SRCCOEF
    '   *  NODES         Displays nodes data     *    NMDISPLAY
    '   *  MMFREQ        Calculates MaxFreq      *    NMDISPLAY
    '   *  NSTR          Formatted numeric value *    DISPPARAMS,NMDISPLAY
    '   *-----------------------------------------------------------------

    ' ***************************************************************************
    ' *                                                                         *
    ' *                        Near Fields Display Subs                         *
    ' *                                                                         *
    ' ***************************************************************************

    Public Sub NEARDISPLAY()

        '       *********** Displays Near Electric or Magnetic Fields *********

        Dim CD, CT, CS, cp As String
        Dim DateString As String
        Dim MF As Single
        Dim ST As Short
        Dim K, KK, U, V As Short
        Dim W, PT, PX, PY, PZ, TEX, TEY, TEZ, TMX, TMY, TMZ, TT, TP, TP1, TP2, TP3 As Single
        Dim VP, VP1, VP2, VP3 As Single
        Dim PNSAV, PC, PS, VD As Double
        ' Degrees-to-radians factor (pi/180).
        Dim RD As Double = 0.017453293
        Dim ns, NPT As Long
        ' Any runtime error jumps to Nextdisplay, including a missing input file or a read past
        ' the end of a file. The handler then falls through to Finish, so files are closed on both
        ' paths.
        On Error GoTo Nextdisplay
        ' With no arguments, FileClose closes every channel opened by FileOpen, so channels 3, 5
        ' and 11 are free before they are reopened.
        FileClose()

        ' Only DISTYPE 7 means electric fields. Any other value is treated as magnetic, both here
        ' and when choosing the input file at 95.
        If DISTYPE = 7 Then
            CP = FILENAME & ".NET"
            PTITLE = "NEAR ELECTRIC FIELDS"
        Else
            CP = FILENAME & ".NHT"
            PTITLE = "NEAR MAGNETIC FIELDS"
        End If
        If FILEEXISTS(CP) Then Kill((CP))
        FileOpen(3, CP, OpenMode.Output)

        ' PowerInput is indexed by frequency number K inside the loop, so it must be filled first.
        ' PLMAG and the first PowerInput entry both being zero is taken to mean power was never
        ' computed.
        If PLMAG = 0 And PowerInput(1) = 0 Then PowerCalc()   ' in case POWER was skipped

        ' The .CR file is read one value per frequency, in step with the blocks on channel 5, so
        ' both files must list frequencies in the same order.
        FileOpen(11, FILENAME & ".CR", OpenMode.Input)         ' charge or current
        ' ST must be 0 for points to be copied into PDATA at 179; only the error handler sets it
        ' to 1.
        ST = 0
        VD = DimChange(NDIMTYPE)
        ' RMSPEAK sets this header label and is also the starting field multiplier MF at 110.
        If RMSPEAK = 1 Then
            CT = " Peak"
        Else
            CT = " RMS"
        End If
        If SumFlag = 0 Then
            Msg = FILENAME & vbCrLf & DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
            PrintLine(3, Msg)
            PrintLine(3, "")
        End If
        PrintLine(3, PTITLE & CT)
        Select Case NDIMTYPE
            Case 0
                CT = "Dimensions in meters"
            Case 1
                CT = "Dimensions in centimeters"
            Case 2
                CT = "Dimensions in feet"
            Case 3
                CT = "Dimensions in inches"
        End Select
        PrintLine(3, CT)
        K = 0
        ' CLng makes the product of the three grid counts a Long, so a grid of 40 by 40 by 40
        ' (64000 points) does not overflow a Short.
        ns = CLng(NNEAR(1)) * NNEAR(2) * NNEAR(3)
        ' PDATA rows 0 to 9 hold x, y, z, the four magnitudes and the three phases. Columns run
        ' from 1 to PNUMB; column 0 stays empty because V is incremented before each write. For
        ' example, 3 frequencies of 1000 points give PNUMB = 3000.
        If DISPLAYTYPE = 2 Then
            PNUMB = NFREQ * ns    'PNUMB=# of plot points        
            ReDim PDATA(9, PNUMB)
            V = 0
        End If

        If DISTYPE = 7 Then
            FileOpen(5, FILENAME & ".NE", OpenMode.Input)   ' read near field file
        Else
            FileOpen(5, FILENAME & ".NH", OpenMode.Input)   ' read near magnetic field file
        End If

' Each pass handles one frequency: a frequency value followed by ns point records. A frequency of
' 0 ends the report normally; reading past the end of the file instead goes through the error
' handler.
Display1:
        Input(5, TP1)
        If TP1 = 0 Then GoTo Finish      ' end of file
        K = K + 1
        ' The stored frequency is converted to the unit chosen by FreqType for the header text
        ' only.
        TP = TP1 * INVFREQCHANGE(FreqType)
        CT = "Frequency   = " & NSTR(TP, 5) & " " & VB.Trim(FREQUNIT(FreqType))
        Input(11, TP3)                    ' charge or current
        ' Fields grow with current, and current grows with the square root of power, so a
        ' requested POWERLEVEL rescales by sqrt(POWERLEVEL / PowerInput(K)). For example, 100 W
        ' requested against 25 W computed gives MF = RMSPEAK * 2.
        If POWERLEVEL = 0 Then
            PT = PowerInput(K)
            MF = RMSPEAK
        Else
            PT = POWERLEVEL
            'current modified by square root of power ratio
            MF = RMSPEAK * System.Math.Sqrt(POWERLEVEL / PowerInput(K))
        End If
        ' VSCALE scales electric magnitudes only, and the header at 123 reports v/m only when
        ' VSCALE is 1.
        If DISTYPE = 7 Then   ' electric fields     
            MF = MF * VSCALE
        End If
        CD = "Input power = " & NSTR(PT, 5) & " watts"
        cp = "coordinates"
        ' MPField 0 prints four magnitude columns, the last headed maximum; any other value prints
        ' the three phase columns.
        If MPField = 0 Then
            If DISTYPE = 7 Then
                If VSCALE = 1 Then
                    CS = "magnitude (v/m)"
                Else
                    CS = "magnitude (mv/m)"
                End If
            Else
                CS = "magnitude (amps/m)"
            End If
        Else
            CS = "phase (deg)"
        End If
        PrintLine(3, " ")
        PrintLine(3, CT)
        PrintLine(3, CD)
        PrintLine(3, cp, TAB(30), CS)
        If MPField = 0 Then
            PrintLine(3, "X", TAB(10), "Y", TAB(20), "Z", TAB(30), "X", TAB(39), "Y", TAB(48), "Z", TAB(57), "maximum")
        Else
            PrintLine(3, "X", TAB(10), "Y", TAB(20), "Z", TAB(30), "X", TAB(39), "Y", TAB(48), "Z")
        End If

        ' Exactly ns records are read per frequency. Each is three coordinates followed by seven
        ' values that alternate magnitude and phase, ending with a fourth magnitude.
        NPT = 0
        Do
            NPT = NPT + 1
            Input(5, PX)
            Input(5, PY)
            Input(5, PZ)
            CT = NSTR(PX, 5)
            CD = NSTR(PY, 5)
            cp = NSTR(PZ, 5)
            ' Print leaves the row open, so the value columns written at 171 or 176 finish the
            ' same line.
            Print(3, CT, TAB(10), CD, TAB(20), cp)   ' print coordinates

            Input(5, TEX)
            Input(5, VP1)
            Input(5, TMX)
            Input(5, VP2)
            Input(5, TEY)
            Input(5, VP3)
            Input(5, TMY)
            ' Only the four magnitudes are scaled; the phases VP1 to VP3 are printed and stored
            ' unchanged.
            TEX = TEX * MF                     ' apply phase info to magnitude
            TMX = TMX * MF
            TEY = TEY * MF
            TMY = TMY * MF
            CT = NSTR(TEX, 5)
            CD = NSTR(TMX, 5)
            cp = NSTR(TEY, 5)
            CS = NSTR(TMY, 5)
            If MPField = 0 Then
                PrintLine(3, TAB(30), CT, TAB(39), CD, TAB(48), cp, TAB(57), CS)
            Else
                CD = NSTR(VP1, 2)   ' retrieve the phase displayed instead of magnitude
                cp = NSTR(VP2, 2)
                CS = NSTR(VP3, 2)
                PrintLine(3, TAB(30), CD, TAB(39), cp, TAB(48), CS)
            End If

            ' V keeps counting across frequencies, so frequency K fills PDATA columns (K-1)*ns+1
            ' to K*ns.
            If ST = 0 And DISPLAYTYPE = 2 Then       ' near fields plots
                V = V + 1
                PDATA(0, V) = PX
                PDATA(1, V) = PY
                PDATA(2, V) = PZ
                PDATA(3, V) = TEX
                PDATA(4, V) = TMX
                PDATA(5, V) = TEY
                PDATA(6, V) = TMY
                PDATA(7, V) = VP1
                PDATA(8, V) = VP2
                PDATA(9, V) = VP3
            End If
        Loop While NPT < ns
        ' After ns points, control returns to read the next frequency value.
        GoTo Display1

' Plot data is discarded here, with PNUMB set to 0 and PDATA to Nothing, so a partly filled array
' is never plotted. Execution then falls into Finish.
Nextdisplay:
        Msg = "Error has occurred in Near Fields display!"
        MessageBox.Show(Msg, "NEAR FIELDS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ST = 1
        PNUMB = 0
        PDATA = Nothing

Finish:
        FileClose()

    End Sub

    ' ***************************************************************************
    ' *                           Node Display Sub                              *
    ' ***************************************************************************

    Public Sub NODES()

        '  *********************  Displays Node Data ********************

        Dim H As Short
        ' On an error, the handler shows a message and closes only channel 6.
        On Error GoTo NextNodes
        FileOpen(6, FILENAME & ".NDT", OpenMode.Output)
        Msg = FILENAME & vbCrLf & DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
        PrintLine(6, Msg)
        PrintLine(6, "")
        PrintLine(6, "CURRENT PORT LOCATIONS")
        PrintLine(6, "(Current port is a geometry point with current > zero.)")
        PrintLine(6, TAB(14), "coordinates (" & FU(DimType) & ")")
        PrintLine(6, "port", TAB(7), "wire", TAB(14), "X", TAB(27), "Y", TAB(40), "Z")
        Dim ns, h2 As Short
        ' One row per port from 1 to NP; if NP is 0 the file holds only the headings.
        For ns = 1 To NP
            ' The geometry index grows by two per wire number and by one per port. For example,
            ' port 3 on wire 2 reads point 2*2-1+3 = 6 of x, y and Z.
            h2 = 2 * W(ns) - 1 + ns   ' all connected wires indexed lower ending to higher starting ends
            PrintLine(6, NSTR(ns, 4), TAB(7), NSTR(W(ns), 4), TAB(14), NSTR(x(h2), 1), TAB(27), NSTR(y(h2), 1), TAB(40), NSTR(Z(h2), 1))
        Next ns
        FileClose(6)
        Exit Sub

NextNodes:                                      ' error handling routine
        Msg = "Error has occurred in display of Current Nodes!"
        MessageBox.Show(Msg, "nodes", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FileClose(6)

    End Sub

 
 
    ' ***************************************************************************
    ' *                                                                         *
    ' *                         Miscellaneous Function                          *
    ' *                                                                         *
    ' ***************************************************************************
    Public Function EVAL(ByVal E As String) As Single

        '  ***************  Converts a string to a number  ***************

        Static DP, EP, I, L As Short
        ' These are Static but are reset at the start of every call, so no state carries over
        ' between calls.
        Static V, C As String
        V = ""
        DP = 1
        EP = 1
        L = Len(E)
        ' Keeps digits, every minus sign, the first E or e and the first decimal point, and drops
        ' everything else. For example, "1,234.5 m" becomes "1234.5", and "12.3.4" becomes
        ' "12.34".
        For I = 1 To L
            C = Mid(E, I, 1)
            If C >= "0" And C <= "9" Then
                V = V & C
            ElseIf C = "-" Then
                V = V & C
            ElseIf (C = "E" Or C = "e") And EP Then
                V = V & C
                EP = 0
            ElseIf C = "." And DP Then
                V = V & C
                DP = 0
            End If
        Next I
        ' Val reads until the first character it cannot use, so "5-3" gives 5, and an empty result
        ' gives 0.
        EVAL = Val(V)

    End Function

    Public Function MMFREQ() As Single

        '  ***************  Finds the highest frequency  ***************

        Dim I, J As Short
        ' MAXF starts at 0, so the function returns 0 when there are no sweeps or no positive
        ' frequency.
        Dim MAXF As Single = 0
        Dim F As Single
        For I = 1 To NIFREQ
            For J = 0 To NSFREQ(I) - 1
                ' TFREQ 0 is a linear sweep (start 7, step 0.5, 3 steps gives 7, 7.5, 8). Any
                ' other value is geometric, with SFREQ as the ratio (start 1, ratio 2, 4 steps
                ' gives 1, 2, 4, 8).
                If TFREQ(I) = 0 Then
                    F = LFREQ(I) + J * SFREQ(I)
                Else
                    F = LFREQ(I) * SFREQ(I) ^ J
                End If
                If F > MAXF Then MAXF = F
            Next J
        Next I
        MMFREQ = MAXF

    End Function

    Public Function NSTR(ByVal NUMBER As Single, ByVal NUMTYPE As Short) As String

        Dim MMFORMAT, RR As String
        Dim NN As Single
        NSTR = ""
        RR = ""
        ' Zero returns "0.0" for every type except 4, which gives "0" through its own branch. Type
        ' numbers with no Case below (for example 7 or 9) return an empty string.
        If NUMBER = 0.0# And NUMTYPE <> 4 Then
            NSTR = "0.0"
        Else
            ' Types 1, 3, 5 and 6 choose a pattern by magnitude band, so larger numbers get fewer
            ' decimals. For example, type 1 with 123.456 lands in the band above 99.9999 and
            ' prints "123.456". Values above the top band or below the bottom band switch to E
            ' notation.
            Select Case NUMTYPE
                Case 1
                    NN = System.Math.Abs(NUMBER)
                    Select Case NN
                        Case Is > 999999
                            MMFORMAT = "#.####E+00"
                        Case Is > 99999.9!
                            MMFORMAT = "###,###."
                        Case Is > 9999.99!
                            MMFORMAT = "##,###.#"
                        Case Is > 999.999!
                            MMFORMAT = "#,###.##"
                        Case Is > 99.9999!
                            MMFORMAT = "###.###"
                        Case Is > 9.99999!
                            MMFORMAT = "##.####"
                        Case Is > 0.999999!
                            MMFORMAT = "#.#####"
                        Case Is > 0.0999999!
                            MMFORMAT = ".######"
                        Case Is > 0.00999999!
                            MMFORMAT = ".0######"
                        Case Is > 0.000999999!
                            MMFORMAT = ".00######"
                        Case Is > 0.0000999999!
                            MMFORMAT = ".000######"
                        Case Else
                            MMFORMAT = "#.####E+00"
                    End Select
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 2
                    ' Magnitudes below 0.01 use "0.00", so a digit is always printed.
                    If System.Math.Abs(NUMBER) < 0.01 Then
                        MMFORMAT = "0.00"
                    Else
                        MMFORMAT = "###.##"
                    End If
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 3
                    NN = System.Math.Abs(NUMBER)
                    Select Case NN
                        Case Is > 999999
                            MMFORMAT = "#.###E+00"
                        Case Is > 99999.9!
                            MMFORMAT = "###,###."
                        Case Is > 9999.99!
                            MMFORMAT = "##,###.#"
                        Case Is > 999.999!
                            MMFORMAT = "#,###.##"
                        Case Is > 99.9999!
                            MMFORMAT = "###.###"
                        Case Is > 9.99999!
                            MMFORMAT = "##.####"
                        Case Is > 0.999999!
                            MMFORMAT = "#.#####"
                        Case Is > 0.0999999!
                            MMFORMAT = ".######"
                        Case Is > 0.00999999!
                            MMFORMAT = ".0######"
                        Case Is > 0.000999999!
                            MMFORMAT = ".00######"
                        Case Else
                            MMFORMAT = "#.###E+00"
                    End Select
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 4
                    ' Type 4 clamps to the range 0 to 32767 and rounds to a whole number, so 12.6
                    ' prints "13".
                    If NUMBER <= 0 Then
                        NSTR = "0"
                    ElseIf NUMBER > 32767 Then
                        NSTR = "32767"
                    Else
                        RR = VB.Format(NUMBER, " #####")
                        NSTR = VB.Trim(RR)
                    End If
                Case 5
                    NN = System.Math.Abs(NUMBER)
                    Select Case NN
                        Case Is > 999999
                            MMFORMAT = "#.##E+00"
                        Case Is > 99999.9!
                            MMFORMAT = "###,###."
                        Case Is > 9999.99!
                            MMFORMAT = "##,###.#"
                        Case Is > 999.999!
                            MMFORMAT = "#,###.##"
                        Case Is > 99.9999!
                            MMFORMAT = "###.###"
                        Case Is > 9.99999!
                            MMFORMAT = "##.###"
                        Case Is > 0.999999!
                            MMFORMAT = "#.###"
                        Case Is > 0.0999999!
                            MMFORMAT = ".###"
                        Case Is > 0.00999999!
                            ' Type 5 with 0.05 falls in this band and prints ".05".
                            MMFORMAT = ".0##"
                        Case Else
                            MMFORMAT = "#.##E+00"
                    End Select
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 6
                    NN = System.Math.Abs(NUMBER)
                    Select Case NN
                        Case Is > 99999
                            MMFORMAT = "#.#E+00"
                        Case Is > 9999.9!
                            MMFORMAT = "##,###."
                        Case Is > 999.99!
                            MMFORMAT = "#,###.#"
                        Case Is > 99.999!
                            MMFORMAT = "###.##"
                        Case Is > 9.9999!
                            MMFORMAT = "##.##"
                        Case Is > 0.99999!
                            MMFORMAT = "#.##"
                        Case Is > 0.099999!
                            MMFORMAT = ".##"
                        Case Else
                            MMFORMAT = "#.#E+00"
                    End Select
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 8
                    NN = System.Math.Abs(NUMBER)
                    Select Case NN
                        Case Is > 99.999!
                            MMFORMAT = "###.##"
                        Case Is > 9.9999!
                            MMFORMAT = "##.##"
                        Case Is > 0.99999!
                            MMFORMAT = "#.##"
                        Case Else
                            MMFORMAT = ".##"
                    End Select
                    RR = VB.Format(NUMBER, MMFORMAT)
                    NSTR = VB.Trim(RR)
                Case 13
                    ' Type 13 clamps to plus or minus 999, then prints "0" for any magnitude under
                    ' 0.1.
                    If NUMBER < -999 Then NUMBER = -999
                    If NUMBER > 999 Then NUMBER = 999
                    If System.Math.Abs(NUMBER) < 0.1 Then
                        NSTR = "0"
                    Else
                        RR = VB.Format(NUMBER, "###.##")
                        NSTR = VB.Trim(RR)
                    End If
            End Select
        End If
        ' Every call closes file channel 1, so a caller must not keep a file open on channel 1
        ' across NSTR calls.
        FileClose(1)

    End Function

End Module
