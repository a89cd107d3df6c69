' Reorders wires by their position around a chosen coordinate axis, and computes the input
' admittance or impedance seen at each source for every frequency. SPIRAL builds a numeric key
' from each wire's midpoint and sorts wire indices by it. It then permutes every per-wire array
' the same way and sets DIRTY and calls SEGMENTATION so the segments are rebuilt. ADMITTANCE reads
' the current file frame by frame and takes each source's current either from its port or from the
' two-port network results. It pairs that current with the source voltage, optionally transforms
' the result through a transmission line, and prints rows into the report file for the current
' display type. Both routines work on shared module state such as the wire arrays and FILENAME,
' and close all open files when an error is trapped.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module MINDISPL

    ''' <summary>
    ''' SPIRALOPTION picks the axis (1 = X, 2 = Y, 3 = Z), which decides which midpoint coordinate
    ''' is the axial position and which two give the angle and the radius.
    ''' </summary>
    Public Sub SPIRAL(ByVal SPIRALOPTION As Short)
        Dim TIX As Short
        Dim NC, TN As Short
        Dim NP, src As Short, temp As Short
        Dim temp3, temp4 As String
        Dim RTEMP, MAXPHI, MINPHI, MAXRHO, MINRHO, MAXRCT As Single
        Dim MINRCT, PHI, RCT As Single
        Dim RHO As Double
        Dim RA2, RB2 As Single, RC2 As Double
        Dim MAXZ, MINZ, MAXA, MINA, MAXR, MINR, IA, RS, T As Single
        Dim RCYL(), ZCYL(), RCTSAVE() As Single
        Dim PHIZ() As Single
        Dim PNT() As Double
        Dim TEMP2(), SWAPTEMP() As Short
        Dim X1, X2, Y1, Y2, Z1, Z2, Y As Single
        Dim Temp1 As String

        On Error GoTo ERRSPIRAL
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The axis label is used only in the error message at ERRSPIRAL.
        Select Case SPIRALOPTION
            Case 1
                Temp1 = "SPIRAL ALONG X-AXIS"
            Case 2
                Temp1 = "SPIRAL ALONG Y-AXIS"
            Case 3
                Temp1 = "SPIRAL ALONG Z-AXIS"
        End Select

        '  Set Up and Place info in correct array
        ReDim RCTSAVE(NW), PHIZ(NW), RCYL(NW)

        ' Each wire's midpoint is the average of its two end nodes, found in DN through ND. From
        ' it come three cylindrical values: position along the axis, the ATAN2R angle of the other
        ' two coordinates, and the distance from the axis.
        For TN = 1 To NW
            RA2 = (DN(1, ND(1, TN)) + DN(1, ND(2, TN))) / 2
            RB2 = (DN(2, ND(1, TN)) + DN(2, ND(2, TN))) / 2
            RC2 = (DN(3, ND(1, TN)) + DN(3, ND(2, TN))) / 2

            Select Case SPIRALOPTION
                Case 1
                    RCTSAVE(TN) = RA2
                    PHIZ(TN) = ATAN2R(RB2, RC2)
                    RCYL(TN) = Math.Sqrt(RC2 * RC2 + RB2 * RB2)
                Case 2
                    RCTSAVE(TN) = RB2
                    PHIZ(TN) = ATAN2R(RA2, RC2)
                    RCYL(TN) = Math.Sqrt(RC2 * RC2 + RA2 * RA2)
                Case 3
                    RCTSAVE(TN) = RC2
                    PHIZ(TN) = ATAN2R(RA2, RB2)
                    RCYL(TN) = Math.Sqrt(RB2 * RB2 + RA2 * RA2)
            End Select
        Next TN

        '  Find max and min of Angle & Lengths
        MAXRHO = MaxValue(RCTSAVE, NW)
        MINRHO = MinValue(RCTSAVE, NW)
        MAXPHI = MaxValue(PHIZ, NW)
        MINPHI = MinValue(PHIZ, NW)
        MAXRCT = MaxValue(RCYL, NW)
        MINRCT = MinValue(RCYL, NW)

        RTEMP = 0
        PHI = 0
        RHO = 0

        ' Each range is scaled into its own band: radius to 0..1000, angle offset to
        ' 1000..1,000,000, and axial offset to 1,000,000..1,000,000,000. When a range is zero its
        ' scale stays 0, so every wire gets that band's floor value and no division by zero
        ' occurs.
        If MAXRCT > MINRCT Then RTEMP = 1000 / (MAXRCT - MINRCT)
        If MAXPHI > MINPHI Then PHI = 999000 / (MAXPHI - MINPHI)
        If MAXRHO > MINRHO Then RHO = 999000000.0# / (MAXRHO - MINRHO)

        '  Define values
        ReDim PNT(NW)

        ' Because the bands are separated, wires sort mainly by axial position, then by angle,
        ' then by radius. For example, on the Z axis, wires at z=0 and z=2 give RHO=499,500,000
        ' and axial terms 1,000,000 and 1,000,000,000. The z=0 key can reach at most about
        ' 2,001,000, so the z=2 wire sorts after it whatever its angle or radius.
        For TN = 1 To NW
            RA2 = 0
            RB2 = 1000
            RC2 = 1000000

            If RTEMP > 0 Then RA2 = RTEMP * (RCYL(TN) - MINRCT)
            If PHI > 0 Then RB2 = 1000 + PHI * (PHIZ(TN) - MINPHI)
            If RHO > 0 Then RC2 = 1000000 + RHO * (RCTSAVE(TN) - MINRHO)

            PNT(TN) = RA2 + RB2 + RC2
        Next TN

        ' RCTSAVE is reused as scratch space for permuting A; PHIZ and RCYL are no longer needed,
        ' so they are shrunk.
        ReDim RCTSAVE(NW), PHIZ(1), RCYL(1)

        '  Sort array
        '  Set up array so that each possition = its index
        ReDim TEMP2(NW)
        ' TEMP2 starts as the identity, so after the sort TEMP2(TN) is the old wire number that
        ' moves to new position TN.
        For TN = 1 To NW
            TEMP2(TN) = TN
        Next TN

        '  Pass index array to sort
        Array.Sort(PNT, TEMP2)

        '  Sort arrays
        '  A()
        For TN = 1 To NW
            ' Each array is permuted by gathering into a scratch array and then copying back,
            ' because writing in place would overwrite entries not yet read.
            RCTSAVE(TN) = A(TEMP2(TN))
        Next TN

        For TN = 1 To NW
            A(TN) = RCTSAVE(TN)
        Next TN

        ReDim RCTSAVE(1)
        '  NS()
        ReDim SWAPTEMP(NW)
        ' NS, both ND node columns and both CAP columns are permuted with the same TEMP2, so each
        ' wire keeps its own data at its new index.
        For TN = 1 To NW
            SWAPTEMP(TN) = NS(TEMP2(TN))
        Next TN

        For TN = 1 To NW
            NS(TN) = SWAPTEMP(TN)
        Next TN

        ' ND() - 1.
        For TN = 1 To NW
            SWAPTEMP(TN) = ND(1, TEMP2(TN))
        Next TN

        For TN = 1 To NW
            ND(1, TN) = SWAPTEMP(TN)
        Next TN

        ' ND() - 2.
        For TN = 1 To NW
            SWAPTEMP(TN) = ND(2, TEMP2(TN))
        Next TN

        For TN = 1 To NW
            ND(2, TN) = SWAPTEMP(TN)
        Next TN

        '  CAP() - 1.
        For TN = 1 To NW
            SWAPTEMP(TN) = CAP(0, TEMP2(TN))
        Next TN

        For TN = 1 To NW
            CAP(0, TN) = SWAPTEMP(TN)
        Next TN

        '  CAP() - 2.
        For TN = 1 To NW
            SWAPTEMP(TN) = CAP(1, TEMP2(TN))
        Next TN

        For TN = 1 To NW
            CAP(1, TN) = SWAPTEMP(TN)
        Next TN

        ' Wire numbers have changed, so anything that refers to a wire by index, such as a port,
        ' may now point at a different wire.
        temp3 = "current port location may have changed."
        temp4 = "Check electrical description!"

        Msg = temp3 + vbCrLf & temp4
        MessageBox.Show(Msg, "SPIRALING ALONG AN AXIS", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' DIRTY is set and SEGMENTATION is rerun so segmentation is rebuilt from the reordered
        ' wires.
        DIRTY = 1
        Call SEGMENTATION()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub


' Any runtime error in the routine lands here; it reports which axis failed and closes every open
' file.
ERRSPIRAL:
        Msg = Temp1 & " cannot be completed!"
        MessageBox.Show(Msg, "SPIRAL WIRES", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FileClose()
    End Sub

    ''' <summary>
    ''' For each source and each frequency frame of the .CR file, reports Y = I/V when DISTYPE is 0,
    ''' or Z = V/I with VSWR when DISTYPE is 1.
    ''' </summary>
    Public Sub ADMITTANCE()
        Dim dy, dz, dyf, dzf, dyr, x1, x2, y1 As Single
        Dim z1, vsi, vso As Single
        Dim sin2, cs22, y2, z2 As Single
        Dim RZ As Single
        Dim srnm As Short
        Dim ik, src, vserie, net, netans, xx, ik2 As Short
        Dim inc, temp As Short
        Dim nport, navail, iplanesget, jplanesget, qtyplanes As Short
        Dim planecomp As String
        Dim temparray1(60), temparray2(60) As Single
        Dim path As String
        Dim partname As String
        Dim jj As Short
        Dim accomp As Single
        Dim arg, zr As Single
        Dim pi As String
        Dim freqv, freqw As Single
        Dim yreal, yimag As Single
        Dim realstr, imagstr, freqstr As String
        Dim ELM, ELP, ELI, ELQ As Single
        Dim REF As Single

        '  01/16/99 - Changed Temp1 to Polarwork so IMPEDANCE would be an
        '             acceptable DISTYPE value.
        Dim Polarwork, Stringx, Stringu As String
        Dim I, J, K As Short
        Dim i2 As Short
        Dim I3 As Short
        Dim J2 As Short
        Dim K2 As Short
        Dim M As Short
        Dim Errored As Short
        Dim Stringus, Temp1 As String
        Dim PhaseA As Short
        Dim PhaseB As Single
        Dim linelength As Single
        Dim REAL2, IMAG2 As Single
        Dim ZOTL As Single
        Dim YELR, YELZ As Single
        Dim ZELR, ZELZ As Single
        Dim YELM, YELP As Single
        Dim ZELM, ZELP As Single
        Dim YELI, YELQ As Single
        Dim ZELI, ZELQ As Single
        Dim VASI, VASO, VASE As Single
        Dim YASR, YASZ As Single
        Dim ZASR, ZASZ As Single
        Dim YASM, YASP As Single
        Dim ZASM, ZASP As Single
        Dim YASI, YASQ As Single
        Dim ZASI, ZASQ As Single
        Dim temp2 As String
        Dim COEFFA, COEFFB As Single
        Dim REFI, REFR, REFJ As Single
        Dim VSWR As Single
        Dim xl, xm, XP, XU, xv, XQ, XW As Single
        Dim vswrdbs As Single
        Dim temp1f, freq1f As String
        Dim ReturnLoss, RLdb As Single
        Dim FileNum As Short
        Dim SFile As String
        Dim Max, Min As Single
        Dim freq1(1), y1f(1) As Single
        Dim iloop As Short

        '  Error catching to prevent crash on Admittance/Impedance printout
        '  when something (port or segment) is deleted
        On Error GoTo ADMITERR

        ' PowerCalc is run first when both PLMAG and PowerInput(1) are zero.
        If PLMAG = 0 And PowerInput(1) = 0 Then
            Call PowerCalc()
        End If

        Errored = 0

        ' PDATA is indexed by Ik2, which counts frames across all sources without resetting, hence
        ' NFREQ * NSOURCE columns.
        If DISPLAYTYPE = 2 Then
            ' Redimension PDATA
            PNUMB = NFREQ * NSOURCE
        End If


        Stringx = ""

        ' Unit 3 receives the printed table; in impedance mode, unit 6 also receives raw
        ' frequency, real and imaginary values.
        If DISTYPE = 0 Then
            FileOpen(3, FILENAME & ".AAT", OpenMode.Output)
            Polarwork = "ADMITTTANCE"
        ElseIf DISTYPE = 1 Then
            FileOpen(3, FILENAME & ".ZZT", OpenMode.Output)
            FileOpen(6, FILENAME & ".ZZ", OpenMode.Output)
            Polarwork = "IMPEDANCE"
        End If

        Ik = 1

        Stringu = "(" & Trim(Trim(FREQUNIT(FreqType))) & ")"

        ' The header with the file name and current time is written only when SumFlag is 0.
        If SumFlag = 0 Then
            Msg = FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
            PrintLine(3, Msg)
            PrintLine(3, " ")
        End If

        ' A nonzero NetTotal means source currents are taken from the .NET results instead of the
        ' port coefficients.
        NetTotal = NNetwork + NTxLines

        Select Case DISTYPE
            Case 0
                MERR = "ADMITTANCE "
                If DISPLAYTYPE = 2 Then
                    ReDim PDATA(5, PNUMB)
                End If

                If NetTotal > 0 Then
                    PrintLine(3, "Includes the effect of two-port devices on sources.")
                End If

                If TxLineLength > 0 Then
                    temp2 = NSTR(TxZo, 5)
                    Stringx = NSTR(TxLineLength, 5)
                    PrintLine(3, "   transmission line impedance   = " & temp2)
                    PrintLine(3, "   transmission line length (" & FU(DimType) & ") = " & Stringx)
                End If

            Case 1
                MERR = "IMPEDANCE"
                If DISPLAYTYPE = 2 Then
                    ReDim PDATA(7, PNUMB)
                End If

                If NetTotal > 0 Then
                    PrintLine(3, "Includes the effect of two-port devices on sources.")
                End If

                If TxLineLength > 0 Then
                    temp2 = NSTR(TxZo, 5)
                    Stringx = NSTR(TxLineLength, 5)
                    PrintLine(3, "   transmission line impedance   = " & temp2)
                    PrintLine(3, "   transmission line length (" & FU(DimType) & ") = " & Stringx)
                End If

                ' freq1 and y1f hold one entry per frequency of the current source; they are
                ' indexed by i2, which restarts for each source.
                ReDim freq1(NFREQ), y1f(NFREQ)

            Case 2

        End Select


        Ik2 = 0
        For vserie = 1 To NSOURCE
            ' If more than ONE SOURCE file (i.e. MULTIPLE WAVEFORMS)
            '  03/21/99 - Corrected file selection to prevent wrong file being opened
            If SOURCEFLAG = 1 Then
                If vserie > 1 Then
                    FileClose(5)
                End If
                FileOpen(5, FILENAME & ".VI", OpenMode.Input)
            End If

            ' .CR is reopened for each source and read from its start, so every source sees all
            ' frequency frames.
            FileOpen(11, FILENAME & ".CR", OpenMode.Input)

            If DISTYPE < 2 Then
                'Load Title of Port #
                Temp1 = "Source = " & VB.Format(vserie, " ####")
                Temp1 = Temp1 & "; port" & VB.Format(VPORT(vserie), " #####")
                PrintLine(3, Temp1)
            End If

            Select Case DISTYPE
                Case 0
                    'Print Headings For Admittance
                    PrintLine(3, "ADMITTANCE")
                    Print(3, "frequency", TAB(13), "conductance", TAB(26), "susceptance")
                    PrintLine(3, TAB(39), "admittance", TAB(52), "phase")
                    PrintLine(3, Stringu, TAB(13), "(mhos)", TAB(26), "(mhos)", TAB(39), "(mhos)", TAB(52), "(deg)")
                Case 1
                    'Print Headings For Impedance
                    PTITLE = "IMPEDANCE"
                    Temp1 = NSTR(NORMVSWR, 5)
                    PrintLine(3, PTITLE & " (normalization = " & Temp1 & " ohms)")
                    Print(3, "freq", TAB(9), "real", TAB(19), "imaginary")
                    PrintLine(3, TAB(29), "impedance", TAB(39), "phase", TAB(48), "VSWR")
                    Print(3, Stringu, TAB(9), "(ohms)", TAB(19), "(ohms)")
                    PrintLine(3, TAB(29), "(ohms)", TAB(39), "(deg)")
                Case 2

            End Select

            Ik = 1
            i2 = 0  '  Reset number of points per run
            ' Each frame holds a frequency followed by NP real/imaginary current-coefficient
            ' pairs; a frequency of 0 ends the frames and closes .CR and .VI.
            While True
                Input(11, freqv)
                If freqv = 0 Then
                    FileClose(11)
                    FileClose(5)
                    Exit While
                End If
                i2 = i2 + 1 '  Increment the number of points
                Ik2 = Ik2 + 1
                For I = 1 To NP
                    Input(11, CR(I)) '    COEFS
                    Input(11, CI(I)) '    COEFS
                Next I
                '  Loop through the rest of the .NET file to determine if the source is part
                '    of a two-port network.

                If NetTotal > 0 Then
                    ' A .NET record is a frequency, then a (phase, real, imaginary) triple for
                    ' each source, then two trailing values that are skipped. Scanning stops at a
                    ' non-positive leading value, or when the record frequency equals freqv and
                    ' the source index equals vserie. In that case the triple becomes the source
                    ' current, and linelength is zeroed so both exit tests fire.
                    FileOpen(10, FILENAME & ".NET", OpenMode.Input)
                    While True
                        Input(10, linelength)
                        If Not linelength > 0 Then Exit While
                        For netans = 1 To NSOURCE
                            Input(10, PhaseA) '  PhaseA can be ignored here.
                            Input(10, REAL2)
                            Input(10, IMAG2)
                            If netans = vserie And linelength = freqv Then
                                vsi = REAL2
                                vso = IMAG2
                                linelength = 0
                                Exit For
                            End If
                        Next netans
                        If Not linelength > 0 Then Exit While
                        Input(10, sin2)
                        Input(10, sin2)
                    End While
                    FileClose(10)
                Else
                    ' Without two-port devices, the current is the coefficient at the source's
                    ' port.
                    vsi = CR(VPORT(vserie))
                    vso = CI(VPORT(vserie))
                End If

                ' A source of type 1 reads its voltage from .VI records of (source index, real,
                ' imaginary), skipping records for other sources; any other type builds the
                ' voltage from MAG and PHASE.
                If stype(vserie) = 1 Then '  Get voltage from .VI file
                    While True
                        Input(5, xx)
                        Input(5, RZ)
                        Input(5, ZR)
                        If xx = vserie Then Exit While
                    End While
                Else
                    RZ = MAG(vserie) * COSR(PHASE(vserie))
                    ZR = MAG(vserie) * SINR(PHASE(vserie))
                End If

                Select Case DISTYPE
                    Case 0
                        ' First Zs = V/I is formed, then the lossless line relation is applied.
                        ' Here x1 = cot(arg), where arg grows linearly with frequency and line
                        ' length. The next lines give Zin = TxZo·(Zs·cot + j·TxZo)/(TxZo·cot +
                        ' j·Zs), and the admittance is 1/Zin.
                        If TxLineLength > 0 Then
                            'Calculate input admittance from two-port network results.
                            '  Calculate normalized input admittance.
                            sin2 = vsi * vsi + vso * vso
                            z1 = (RZ * vsi + ZR * vso) / sin2 '  z1 = Normalized Re(Zs)
                            z2 = (ZR * vsi - RZ * vso) / sin2 '  z2 = Normalized Im(Zs)
                            freqw = freqv * FREQCHANGE(FreqType)
                            arg = 360 * freqw * TxLineLength * 0.001017 * DimChange(DimType) / DimChange(2)
                            x1 = COSR(arg) / SINR(arg)
                            x2 = z1 '  x2 = Normalized Re(Zl) = z1, initially
                            y1 = z2 - TxZo * x1
                            dz = TxZo + z2 * x1 '  dz = Normalized Re(Zl), initially
                            dy = -z1 * x1 '  dy = Normalized Im(Zl), initially
                            accomp = x2 * x2 + y1 * y1
                            z1 = TxZo * (dz * x2 + dy * y1) / accomp
                            z2 = TxZo * (dy * x2 - dz * y1) / accomp
                            sin2 = z1 * z1 + z2 * z2

                            yreal = z1 / sin2
                            '  Calculate Admittance
                            yimag = -z2 / sin2
                        Else
                            ' Y = I/V directly. For example, V = 1+0j and I = 0.02+0.01j give
                            ' yreal 0.02 and yimag 0.01.
                            sin2 = RZ * RZ + ZR * ZR
                            yreal = (RZ * vsi + ZR * vso) / sin2
                            '  Calculate Admittance
                            yimag = (-ZR * vsi + RZ * vso) / sin2
                        End If

                        'Msg using real & imaginary
                        realstr = NSTR(yreal, 5)
                        imagstr = NSTR(yimag, 5)

                        ' Print freq information first, then admittance in G/B form
                        freqstr = NSTR(freqv, 5)
                        ' The row is printed in two parts on one line: conductance and susceptance
                        ' first, then magnitude and phase, with phase to two decimals.
                        Print(3, freqstr, TAB(13), realstr, TAB(26), imagstr)
                        'Msg using real, imaginary, & convert to magnitude/phase
                        RealImagtoMagPhase(yreal, yimag, ELM, ELP)
                        ELM = Magnum(yreal, yimag)
                        ELP = ATAN2(yreal, yimag)
                        realstr = NSTR(ELM, 5)
                        imagstr = NSTR(ELP, 2)
                        PrintLine(3, TAB(39), realstr, TAB(52), imagstr)

                        ELI = yreal
                        ELQ = yimag

                    Case 1

                        ' The frequency is scaled by INVFREQCHANGE before it is printed and
                        ' stored; the line's arg multiplies it by FREQCHANGE.
                        freqv = freqv * INVFREQCHANGE(FreqType)
                        sin2 = vsi * vsi + vso * vso
                        z1 = (RZ * vsi + ZR * vso) / sin2 '  z1 = Normalized Re(Zs)
                        z2 = (ZR * vsi - RZ * vso) / sin2 '  z2 = Normalized Im(Zs)

                        If TxLineLength > 0 Then
                            '  Calculate input impedance from two-port network results.
                            freqw = freqv * FREQCHANGE(FreqType)
                            arg = 360 * freqw * TxLineLength * 0.001017 * DimChange(DimType) / DimChange(2)
                            x1 = COSR(arg) / SINR(arg)
                            x2 = z1 '  x2 = Normalized Re(Zl) = z1, initially
                            y1 = z2 - TxZo * x1
                            dz = TxZo + z2 * x1 '  dz = Normalized Re(Zl), initially
                            dy = -z1 * x1 '  dy = Normalized Im(Zl), initially
                            accomp = x2 * x2 + y1 * y1
                            z1 = TxZo * (dz * x2 + dy * y1) / accomp
                            z2 = TxZo * (dy * x2 - dz * y1) / accomp
                            '  Calculate Complex Load Impedance and VSWR
                        End If
                        ELM = Magnum(z1, z2)
                        ELP = ATAN2(z1, z2)
                        'VSWR CALC IS FROM REAL AND IMAGINARY PARTS
                        '         calc X's
                        x1 = z1 - NORMVSWR
                        y1 = z1 + NORMVSWR

                        accomp = y1 * y1 + z2 * z2
                        'Make all 2nd orders
                        RZ = y1 * x1 - z2 * z2
                        ZR = z2 * y1 + x1 * z2

                        REF = Math.Sqrt(RZ * RZ + ZR * ZR) / accomp

                        ' Check for system error - not likely!
                        ' A return loss of 1 indicates that the load
                        ' return is equal and opposite to that of the
                        ' system return.
                        If REF >= 1 Then
                            VSWR = 1.0E+30
                        Else
                            VSWR = (1 + REF) / (1 - REF)
                            RLdb = -10 * Math.Log(1 - REF * REF) / Math.Log(10)
                        End If

                        ' Save freq and VSWR for each run
                        freq1(i2) = freqv
                        y1f(i2) = VSWR
                        ' WriteLine puts the frequency and impedance parts on unit 6 as
                        ' comma-separated fields.
                        WriteLine(6, freqv, z1, z2)

                        ELI = z1
                        ELQ = z2
                        'Msg using real & imaginary
                        PrintLine(3, NSTR(freqv, 5), TAB(9), NSTR(z1, 5), TAB(19), NSTR(z2, 5), TAB(29), NSTR(ELM, 5), TAB(39), NSTR(ELP, 2), TAB(48), NSTR(y1f(i2), 13))
                    Case 2

                End Select

                ' PDATA rows are: 0 frequency, 1–2 real/imaginary, 3–4 magnitude/phase, 5 VSWR;
                ' the columns follow Ik2 across all sources.
                If DISPLAYTYPE = 2 Then
                    PDATA(0, Ik2) = freqv

                    PDATA(1, Ik2) = ELI
                    PDATA(2, Ik2) = ELQ
                    PDATA(3, Ik2) = ELM
                    PDATA(4, Ik2) = ELP
                    PDATA(5, Ik2) = VSWR
                End If
            End While
        Next vserie '  end the loop through all sources

        FileClose()

        ' The per-run VSWR arrays are shrunk once every source is done.
        ReDim freq1(1), y1f(1)
        Exit Sub

' Plot data is cleared (PNUMB 0, PDATA erased), and the current mode's report files are deleted,
' so no partial output is left behind.
ADMITERR:
        '  Error catching to prevent crash on Admittance/Impedance
        '  printout when something (port or segment) is changed/deleted
        Msg = "Error has occurred in Admittance/Impedance display!"
        MessageBox.Show(Msg, "ADMITTANCE/IMPEDANCE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Errored = 1
        PNUMB = 0
        Erase PDATA
        FileClose()
        '  KILLS REPORT FILES OF THE CURRENT MODE DUE TO ERROR
        path = FILENAME & ".AAT"
        If DISTYPE = 1 Then path = FILENAME & ".ZZT"
        ' Only the report files of the current mode are deleted here.
        If FILEEXISTS(path) Then Kill(path)
        If DISTYPE = 1 AndAlso FILEEXISTS(FILENAME & ".ZZ") Then Kill(FILENAME & ".ZZ")
        'End of display admittance
    End Sub


End Module
