' Writes text reports of computed far-field results and per-frequency power budgets to files named
' after FILENAME. PATDISPLAY reads frequency blocks from the .P file. Each block holds NANG angle
' samples of two complex field components. It writes either field magnitude and phase (.PT) or
' gain/RCS in dB with polarization-ellipse data (.DBT), and can also fill PDATA for plotting.
' PWRDISPLAY walks the frequency records of the .CR file, loading CR/CI for each one, and prints
' input power, losses and efficiency. Both call PowerCalc first when no plane wave is set and
' PowerInput(1) is zero, because their scaling divides by PowerInput and uses Efficiency.
Imports System.IO.File
Imports Microsoft.Win32

Partial Module MINDISPL
    Public Sub PATDISPLAY()
        ' Any runtime error, including a missing .P file, jumps to Inperr, which closes all files
        ' and deletes whichever report was partly written.
        On Error GoTo Inperr
        If DISTYPE = 9 Then
            ' File 3 is the report: DISTYPE 9 writes field values to .PT, and every other DISTYPE
            ' writes dB gain or RCS to .DBT.
            FileOpen(3, FILENAME & ".PT", OpenMode.Output)
        Else
            FileOpen(3, FILENAME & ".DBT", OpenMode.Output)
        End If
        If PLMAG = 0.0# And PowerInput(1) = 0.0# Then PowerCalc()
        Dim ORIGINALFREQ, RECIPSQRO9480, NUMSEGIM1, KBESEG As Single
        Dim M, MM, NPATNUMBER, KSTA, KND, IZNUM, IANUM As Short
        Dim IZ, IA, NANG As Short
        Dim N22, N2ZEND, N2AEND, IPOL, NUMBPPP As Short
        Dim KOUNT, IP1, NZONY As Short
        Dim APATNUMBER, ZENITHDEGREE, AZIMUTHDEGREE, HORZ, VERT, HORVERT As Single
        Dim FIELDZ, FIELDA As Single
        Dim Hor0, Vert0, HorVert0 As Single
        Dim POWERDB0, HOR_VERT_90Diff, RATI0, TILT_ANGLE_20 As Single
        Dim SumSqrHor As Single
        Dim TOTALPOWER0, SINAx, COSAx, REALCV, IMGCV As Single
        Dim CrossProd, Dotprod, dbgain As Single
        Dim HorVertTi, SENSE, TiltIndicator As String
        Dim ANGP0, SQRHOR, SQRVER, TITA, ROJA, AXIALRATIO As Single
        Dim ELR1, ELR2, PHIP0, Bt, DB10O10, REALEX, IMAGEX As Single
        Dim REALEZ, IMAGEZ, REALEY, IMAGEY, RATIO, FIELDAZ As Single
        Dim RADIALR, RADIALI As Single
        Dim CCC, PWRIN, FDMHz, ELANG, AZANG As Single
        Dim PATNUM As Short
        Dim CYCLE As Short
        Dim ZERSTAR As Short
        Dim ANGINCR, NANG32760 As Short
        Dim PATAZE, ITE, MK, YDIPC, KB, NX, KC As Short
        Dim COMPZENITH, COMPAZIMUTH, FIELDZ0, ZRATIO, FIELDA0, ARATIO, BTILT, BSENSE As Single
        Dim MM11, NNEW0 As Short
        Dim RRR, VRMS As Single
        Dim DB10 As Single
        ' DB10 = 10/ln(10) ≈ 4.343, so DB10 * Math.Log(x) equals 10·log10(x); for example, x = 100
        ' gives 20 dB.
        DB10 = 10 / Math.Log(10)
        ' A nonzero SumFlag replaces the filename/timestamp header with a single blank line.
        If SumFlag = 0 Then
            Msg = FILENAME & vbCrLf & System.DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
            PrintLine(3, Msg)
        Else
            PrintLine(3, "")
        End If
        Dim energystr, POLstr, hrsntl, FieldScale, FieldType As String
        Dim FNAME As String = FILENAME & ".P"
        If FILEEXISTS(FNAME) <> 0 Then
            FileOpen(5, FNAME, OpenMode.Input)
        Else : GoTo Inperr
        End If
        Dim Temp As String
        Temp = "Radial distance (meters) = " & NSTR(PATTERNRADIAL, 5)
        ' RADIALI is set for both source and plane-wave excitation.
        RADIALI = PATTERNRADIAL
        FieldType = ""
        If DISTYPE = 10 Then
            If EFFSCALE = 0 Then FieldScale = "POWER " Else FieldScale = "DIRECTIVE "
            PTITLE = FieldScale & "GAIN PATTERN"
            FieldType = ""
            ' With a plane wave present (PLMAG nonzero), the .DBT values are radar cross section
            ' rather than gain.
            If PLMAG = 0.0# Then FieldType = "" : PTITLE = FieldScale & "GAIN PATTERN - dBi" Else PTITLE = "RCS - dBsm"
        Else 'E-field
            If DISTYPE = 9 Then
                If PLMAG = 0.0# Then PTITLE = "RADIATION PATTERN"
                If RMSPEAK = 1.0# Then FieldType = " Peak" Else FieldType = " RMS"
            End If
        End If
        PrintLine(3, PTITLE & FieldType)
        If PATTYPE = 0 Then
            POLstr = "spherical coordinate system" : energystr = "zenith"
        Else
            POLstr = "geographic coordinate system" : energystr = "elevation"
        End If
        PrintLine(3, POLstr)
        If DISTYPE = 9 Then
            PrintLine(3, Temp)
        End If
        ' NANG is the number of angle samples that follow each frequency value in the .P file; the
        ' inner DisplayNext loop reads exactly this many.
        NANG = NPAT(1) * NPAT(2)
        MM = 0
        If PLMAG <> 0.0# Then
            ' Under plane-wave excitation there is one block per frequency and per incidence
            ' direction, so PDATA must hold PZNUM*PANUM times as many points.
            IP1 = PZNUM * PANUM
        Else : IP1 = 1
        End If
        If DISPLAYTYPE = 2 Then
            PNUMB = NFREQ * NANG * IP1
            ' Column indexes start at 1 because MM11 is at least 1. Rows 0 and 1 hold the angles;
            ' rows 2 to 5 hold field or dB values.
            ReDim PDATA(5, PNUMB) : KOUNT = 0
        End If
        NUMBPPP = 0
        PATAZE = 1
        Do
            Input(5, FDMHz) 'frequency
            ' A frequency of zero or less ends the data, which also stops a read past the last
            ' block.
            If FDMHz <= 0.0# Then Exit Do
            NUMBPPP = NUMBPPP + 1
            ORIGINALFREQ = FDMHz * INVFREQCHANGE(FreqType)
            hrsntl = "Frequency   = " & NSTR(ORIGINALFREQ, 5) & " " & Trim(FREQUNIT(FreqType))
            PrintLine(3, "")
            PrintLine(3, hrsntl)
            If DISTYPE = 9 Then 'field
                ' CCC multiplies every field magnitude in this block; it stays 1 under plane-wave
                ' excitation.
                CCC = 1.0#
                If PLMAG = 0.0# Then
                    If POWERLEVEL = 0.0# Then
                        PWRIN = PowerInput(NUMBPPP)
                        CCC = RMSPEAK
                    Else
                        If PowerInput(NUMBPPP) > 0.0# Then
                            PWRIN = POWERLEVEL
                            ' Field scales with the square root of power: with POWERLEVEL 100 W
                            ' and PowerInput 25 W, the fields are multiplied by RMSPEAK·2. If
                            ' PowerInput is zero here, CCC stays 1.
                            CCC = RMSPEAK * Math.Sqrt(POWERLEVEL / PowerInput(NUMBPPP))
                        End If
                    End If
                End If
                hrsntl = "Input power = " & NSTR(PWRIN, 5) & " watts"
                PrintLine(3, hrsntl)
                hrsntl = "Efficiency = " & NSTR(Efficiency(NUMBPPP), 13) & " %"
                PrintLine(3, hrsntl)
                PrintLine(3, energystr, TAB(12), "azimuth", TAB(21), "E-theta", TAB(43), "E-phi")
                Print(3, "angle", TAB(12), "angle", TAB(21), "magnitude")
                PrintLine(3, TAB(33), "phase", TAB(43), "magnitude", TAB(54), "phase")
                If VSCALE = 1.0# Then
                    Print(3, "(deg)", TAB(12), "(deg)", TAB(21), "(v/m)")
                    PrintLine(3, TAB(33), "(deg)", TAB(43), "(v/m)", TAB(54), "(deg)")
                Else
                    Print(3, "(deg)", TAB(12), "(deg)", TAB(21), "(mv/m)")
                    PrintLine(3, TAB(33), "(deg)", TAB(43), "(mv/m)", TAB(54), "(deg)")
                End If
            Else
                If PLMAG = 0.0# Then 'current
                    ' Gain = 2π·|E|²/(376.73·Pin), where 376.73 ohms is the free-space impedance,
                    ' so this factor times a squared field magnitude gives linear gain.
                    RECIPSQRO9480 = 2.0# * PI / (PowerInput(NUMBPPP) * 376.73)
                    ' Directive gain divides by radiated rather than input power: at 50 %
                    ' efficiency the factor doubles, which is +3.01 dB.
                    If EFFSCALE = 1 Then RECIPSQRO9480 *= 100.0# / Efficiency(NUMBPPP)
                Else : RECIPSQRO9480 = 4.0# * PI / PWMAG / PWMAG
                End If
                If PLMAG <> 0.0# Then 'polarization
                    ' PATAZE (zenith index) and ANGINCR (azimuth index) step through the incidence
                    ' grid, one pair per block. For PZNUM = 2 and PANUM = 3 the blocks are
                    ' (1,1),(1,2),(1,3),(2,1),(2,2),(2,3), and the next frequency then wraps back
                    ' to (1,1).
                    If PATAZE = PZNUM And ANGINCR = PANUM Then
                        PATAZE = 1 : ANGINCR = 0
                    Else
                        If ANGINCR = PANUM Then
                            PATAZE += 1 : ANGINCR = 0
                        End If
                    End If
                    MZenith = PZENITH + PZINCR * (PATAZE - 1)
                    PrintLine(3, "Plane wave zenith (deg)  = " & Str(MZenith))
                    ANGINCR += 1
                    MAzimuth = PAZIMUTH + PAINCR * (ANGINCR - 1)
                    PrintLine(3, "Plane wave azimuth (deg) = " & Str(MAzimuth))
                    PrintLine(3, "Polarization angle (deg) = " & Str(PETA))
                    PrintLine(3, energystr, TAB(8), "azimuth", TAB(16), "E-theta", TAB(24), "E-phi", TAB(32), "Total")
                    PrintLine(3, "angle", TAB(8), "angle", TAB(16), "dBsm", TAB(24), "dBsm", TAB(32), "dBsm")
                Else
                    Print(3, energystr, TAB(8), "azimuth", TAB(16), "E-theta", TAB(24), "E-phi", TAB(32), "Total")
                    PrintLine(3, TAB(40), "axial", TAB(50), "tilt", TAB(58), "sense")
                    Print(3, "angle", TAB(8), "angle", TAB(16), "dB", TAB(24), "dB", TAB(32), "dB")
                    PrintLine(3, TAB(40), "ratio", TAB(50), "angle")
                End If
            End If
            NANG32760 = 0
DisplayNext:
            ' NANG32760 is the 1-based sample number within the current frequency block.
            NANG32760 += 1
            Input(5, ELANG) 'theta
            Input(5, AZANG) 'phi
            Input(5, REALEX) 'ex
            Input(5, IMAGEX)
            Input(5, REALEZ) 'ez
            Input(5, IMAGEZ)
            If PATTYPE = 1 Then
                ' Geographic output converts zenith to elevation and reverses azimuth: theta 30,
                ' phi 45 becomes elevation 60, azimuth −45, which the wrap below turns into 315.
                ELANG = 90.0# - ELANG : AZANG = -AZANG
            End If
            ' Wraps azimuth into the range 0 to 360: −30 becomes 330, 450 becomes 90, and −360
            ' becomes 360. An exact 0 stays 0.
            If AZANG < 0.0# Then GoTo PositiveFound
            If AZANG > 360.0# Then GoTo NegativeFound
            GoTo AngleOK
PositiveFound:
            AZANG += 360.0#
            If AZANG <= 0.0# Then GoTo PositiveFound
            GoTo AngleOK
NegativeFound:
            AZANG -= 360.0#
            If AZANG <= 360.0# Then GoTo AngleOK
            GoTo NegativeFound
AngleOK:
            If DISTYPE = 9 Then
                If PATTERNRADIAL > 0.0# Then
                    ' A positive PATTERNRADIAL divides both complex components by the radial
                    ' distance before magnitudes are taken.
                    REALEX /= RADIALI : IMAGEX /= RADIALI : REALEZ /= RADIALI : IMAGEZ /= RADIALI
                End If
                FIELDZ = Magnum(REALEX, IMAGEX) * CCC
                ' Phases are taken from the unscaled components, so CCC and VSCALE change only the
                ' magnitudes.
                FIELDZ0 = ATAN2(REALEX, IMAGEX)
                FIELDA = Magnum(REALEZ, IMAGEZ) * CCC
                FIELDA0 = ATAN2(REALEZ, IMAGEZ)
                hrsntl = NSTR(FIELDZ * VSCALE, 5)
                Temp = NSTR(FIELDA * VSCALE, 5)
                FieldScale = NSTR(FIELDZ0, 2)
                FieldType = NSTR(FIELDA0, 2)
                Print(3, NSTR(ELANG, 2), TAB(12), NSTR(AZANG, 2))
                PrintLine(3, TAB(21), hrsntl, TAB(33), FieldScale, TAB(43), Temp, TAB(54), FieldType)
                If KOUNT = 0 And DISPLAYTYPE = 2 Then
                    ' Geographic mode stores each block in reverse order. For NANG = 4, the third
                    ' sample of the second frequency goes to index 7 in spherical mode and to
                    ' index 4 + (5 − 3) = 6 in geographic mode.
                    If PATTYPE = 0 Then MM11 = (NUMBPPP - 1) * NANG + NANG32760 Else MM11 = (NUMBPPP - 1) * NANG + (NANG + 1 - NANG32760)
                    PDATA(0, MM11) = ELANG : PDATA(1, MM11) = AZANG
                    PDATA(2, MM11) = FIELDZ * VSCALE
                    PDATA(3, MM11) = FIELDZ0
                    PDATA(4, MM11) = FIELDA * VSCALE
                    PDATA(5, MM11) = FIELDA0
                End If
            Else
                FIELDZ = Magnum(REALEX, IMAGEX) : FIELDZ0 = ATAN2(REALEX, IMAGEX)
                FIELDA = Magnum(REALEZ, IMAGEZ) : FIELDA0 = ATAN2(REALEZ, IMAGEZ)
                ' Hor0 and Vert0 are the squared magnitudes of the two components; the magnitudes
                ' and phases computed just above are used only by the polarization code.
                Hor0 = REALEX * REALEX + IMAGEX * IMAGEX : Vert0 = REALEZ * REALEZ + IMAGEZ * IMAGEZ
                'all values are squared
                FIELDZ = Hor0 * RECIPSQRO9480
                FIELDA = Vert0 * RECIPSQRO9480
                ' The total is summed in linear power before conversion, so two components of 0.5
                ' each print −3.01 dB each and 0 dB total.
                HorVert0 = FIELDZ + FIELDA
                ' Values at or below 1e-30 print as −999 dB instead of taking the log of zero.
                If FIELDZ > 1.0E-30 Then FIELDZ = DB10 * Math.Log(FIELDZ) Else FIELDZ = -999.0#
                If FIELDA > 1.0E-30 Then FIELDA = DB10 * Math.Log(FIELDA) Else FIELDA = -999.0#
                If HorVert0 > 1.0E-30 Then HorVert0 = DB10 * Math.Log(HorVert0) Else HorVert0 = -999.0#
                If PLMAG <> 0 Then
                    hrsntl = NSTR(ELANG, 2)
                    Temp = NSTR(AZANG, 2)
                    FieldScale = NSTR(FIELDZ, 13)
                    FieldType = NSTR(FIELDA, 13)
                    HorVertTi = NSTR(HorVert0, 13)
                    PrintLine(3, hrsntl, TAB(8), Temp, TAB(16), FieldScale, TAB(24), FieldType, TAB(32), HorVertTi)
                Else
                    TiltIndicator = "      " : RRR = 0.0#
                    ' When both components are negligible, the ellipse is undefined: axial ratio
                    ' and tilt print as 0 and the sense column stays blank.
                    If Hor0 < 1.0E-20 And Vert0 < 1.0E-20 Then
                        'Case #5:  No Field value; so it's considered as indeterminate
                        AXIALRATIO = 0.0 : TILT_ANGLE_20 = 0.0#
                    Else
                        ' The phase difference is folded to whichever of δ and δ ± 360 is smaller
                        ' in magnitude. For example, FIELDA0 = 170 and FIELDZ0 = −170 give δ =
                        ' 340, which is replaced by −20.
                        HOR_VERT_90Diff = FIELDA0 - FIELDZ0
                        If FIELDA0 >= 0 Then
                            TITA = HOR_VERT_90Diff - 360
                        Else
                            TITA = HOR_VERT_90Diff + 360
                        End If
                        If Math.Abs(HOR_VERT_90Diff) > Math.Abs(TITA) Then HOR_VERT_90Diff = TITA
                        COMPAZIMUTH = COSR(HOR_VERT_90Diff)
                        SQRHOR = Math.Sqrt(Hor0) : SQRVER = Math.Sqrt(Vert0)
                        CrossProd = Hor0 - Vert0
                        Dotprod = 2 * SQRVER * SQRHOR * COMPAZIMUTH
                        ' Tilt τ comes from half the two-argument arctangent of 2·|Eθ|·|Eφ|·cos δ
                        ' and |Eθ|² − |Eφ|², the polarization-ellipse orientation relation.
                        TILT_ANGLE_20 = 0.5 * ATAN2R(Dotprod, CrossProd)
                        COMPZENITH = SINR(TILT_ANGLE_20)
                        CrossProd = CrossProd * COMPZENITH * COMPZENITH
                        Dotprod = Dotprod * COMPZENITH * COSR(TILT_ANGLE_20)
                        ' ELR1 and ELR2 expand to |Eθ|²cos²τ + |Eφ|²sin²τ ± 2|Eθ||Eφ|cos δ sinτ
                        ' cosτ, the squared ellipse semi-axes along τ and across it.
                        ELR1 = -CrossProd + Dotprod + Hor0
                        ELR2 = CrossProd - Dotprod + Vert0
                        ' Rounding can push ELR2 slightly below zero, and the clamp keeps
                        ' Math.Sqrt from returning NaN.
                        If ELR2 < 0.0 Then ELR2 = 0.0
                        AXIALRATIO = Math.Sqrt(ELR2 / ELR1)
                        ' An axial ratio under 1e-5 is reported as linear polarization, and no
                        ' sense is shown.
                        If AXIALRATIO < 0.00001 Then
                            'Case #2:  LINEAR POLARIZATION
                            TiltIndicator = "LINEAR"
                        Else
                            ' The sense comes only from the sign of the folded phase difference:
                            ' zero or negative is RIGHT, positive is LEFT.
                            If HOR_VERT_90Diff <= 0.0 Then
                                'Case #1:  RIGHT HAND
                                TiltIndicator = "RIGHT"
                            Else
                                'Case #1:  LEFT HAND
                                TiltIndicator = "LEFT"
                            End If
                        End If
                    End If
                    hrsntl = NSTR(ELANG, 2)
                    Temp = NSTR(AZANG, 2)
                    FieldScale = NSTR(FIELDZ, 13)
                    FieldType = NSTR(FIELDA, 13)
                    HorVertTi = NSTR(HorVert0, 13)
                    Print(3, hrsntl, TAB(8), Temp, TAB(16), FieldScale, TAB(24), FieldType, TAB(32), HorVertTi)
                    hrsntl = NSTR(AXIALRATIO, 5)
                    Temp = NSTR(TILT_ANGLE_20, 2)
                    PrintLine(3, TAB(40), hrsntl, TAB(50), Temp, TAB(58), TiltIndicator)
                    ' Only rows 0 to 4 are filled for gain. Plane-wave RCS blocks are printed but
                    ' never stored in PDATA.
                    If KOUNT = 0 And DISPLAYTYPE = 2 Then
                        If PATTYPE = 0 Then MM11 = (NUMBPPP - 1) * NANG + NANG32760 Else MM11 = (NUMBPPP - 1) * NANG + (NANG + 1 - NANG32760)
                        PDATA(0, MM11) = ELANG : PDATA(1, MM11) = AZANG
                        PDATA(2, MM11) = FIELDZ
                        PDATA(3, MM11) = FIELDA
                        PDATA(4, MM11) = HorVert0
                    End If
                End If
            End If
            ' The inner loop repeats until NANG samples have been read; then the outer Do reads
            ' the next frequency.
            If NANG32760 < NANG Then GoTo DisplayNext
        Loop
        ' FileClose with no arguments closes both the report (3) and the input (5).
        FileClose()
        Exit Sub
Inperr:
        Msg = "Error was generated in Pattern Display!"
        MessageBox.Show(Msg, "RADIATION PATTERN", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' PDATA is erased and PNUMB zeroed so that no partly filled plot data survives the
        ' failure.
        KOUNT = 1 : PNUMB = 0 : Erase PDATA
        FileClose()
        FNAME = FILENAME & ".PT"
        If FILEEXISTS(FNAME) Then Kill(FNAME)
        FNAME = FILENAME & ".DBT"
        If FILEEXISTS(FNAME) Then Kill(FNAME)
    End Sub

    Public Sub PWRDISPLAY()
        On Error GoTo PowerError
        Dim NUMBPPP, U, N10 As Short
        Dim POW1In, POW1loss, POWlNet, POWRESISTIVITY As Single
        Dim DIVID3, COEFF, COEF As Single
        Dim POWLEVEL0 As Double
        Dim FIL, FILd, OutLine As String
        ' The per-frequency power arrays are reset for every frequency. Because PowerInput(1)
        ' becomes zero, PowerCalc always reruns below when no plane wave is set.
        NUMBPPP = NFREQ
        For N10 = 1 To NUMBPPP
            PowerInput(N10) = 0.0# : PowerLoss(N10) = 0.0#
            PowerNetLoss(N10) = 0.0# : PowerResistLoss(N10) = 0.0#
            Efficiency(N10) = 100.0#
        Next N10
        If PLMAG = 0.0# And PowerInput(1) = 0.0# Then PowerCalc()
        FileOpen(3, FILENAME & ".DET", OpenMode.Output)
        Msg = FILENAME & vbCrLf & System.DateTime.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
        PrintLine(3, Msg)
        PrintLine(3, "")
        PrintLine(3, "POWER ANALYSIS")
        PrintLine(3, "")
        N10 = 0
        ' File 11 is closed first so the open cannot fail if it is still open from an earlier
        ' pass.
        FileClose(11)
        FileOpen(11, FILENAME & ".CR", OpenMode.Input)
LABL21:
        ' Each .CR record is a frequency followed by NP real/imaginary current pairs loaded into
        ' CR and CI; a frequency of zero ends the report.
        Input(11, DIVID3)
        If DIVID3 = 0.0# Then
            ' Closes the .DET report and the .CR input together before leaving normally.
            FileClose()
            Return
        End If
        For U = 1 To NP
            Input(11, CR(U))
            Input(11, CI(U))
        Next
LABEND2:
        COEFF = 2.0# * PI * DIVID3 * 1000000.0
        COEF = DIVID3 * INVFREQCHANGE(FreqType)
        PrintLine(3, "Frequency = " & Str(COEF) & " " & Trim(FREQUNIT(FreqType)))
        ' N10 counts records, so the Nth record in .CR is matched to the Nth entry of the power
        ' arrays.
        N10 = N10 + 1
        POW1In = 0.0#
        POW1loss = PowerNetLoss(N10)
        POWlNet = 0.0#
        POWRESISTIVITY = 0.0#
        POWLEVEL0 = 1.0#
        ' A requested POWERLEVEL rescales every wattage in proportion. With POWERLEVEL 100 W and a
        ' computed input of 20 W, a 2 W network loss prints as 10 W, while efficiency, a ratio, is
        ' unchanged.
        If POWERLEVEL > 0.0# And PowerInput(N10) > 0.0# Then POWLEVEL0 = POWERLEVEL / PowerInput(N10)
        OutLine = "   total input power     = " & NSTR(PowerInput(N10) * POWLEVEL0, 3) & " watts"
        PrintLine(3, OutLine)
        OutLine = "   passive load loss     = " & NSTR(PowerLoss(N10) * POWLEVEL0, 3) & " watts"
        PrintLine(3, OutLine)
        OutLine = "   network loss          = " & NSTR(PowerNetLoss(N10) * POWLEVEL0, 3) & " watts"
        PrintLine(3, OutLine)
        OutLine = "   wire resistivity loss = " & NSTR(PowerResistLoss(N10) * POWLEVEL0, 3) & " watts"
        PrintLine(3, OutLine)
        OutLine = "   efficiency (%)        = " & NSTR(Efficiency(N10), 13)
        PrintLine(3, OutLine)
        PrintLine(3, "")
        ' Control returns to read the next record; the routine ends only when the zero frequency
        ' is found at LABL21.
        GoTo LABL21 'get another frequency
        Exit Sub
PowerError:
        Msg = "Error has occurred in Power Analysis display!"
        MessageBox.Show(Msg, "POWER ANALYSIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FileClose()
        FIL = FILENAME & ".DET"
        ' On error, the partial .DET report is deleted.
        If FILEEXISTS(FIL) <> 0 Then Kill(FIL)
    End Sub

End Module
