' Turns solved two-port admittance data and per-segment current data, read from files named after
' FILENAME, into text tables and, when DISPLAYTYPE is 2, into the shared PDATA array with PNUMB
' rows for plotting. COUPLING reads the .CP file one frequency record at a time and writes the
' .CPT table. CDM, reached through CURRENT, reads the .CR file and writes the .CRX table. Both
' read channel 11, write channel 3, stop at a zero frequency record, and on a runtime error show a
' message, clear PDATA and delete their partial output file. The small helpers convert complex
' values between rectangular and polar form.
Option Strict Off
Option Explicit On

Partial Module MINDISPL

    ''' <summary>
    ''' Converts polar form to rectangular using COSR and SINR of Phase, returning both parts
    ''' through the ByRef arguments.
    ''' </summary>
    Sub MagPhasetoRealImag(ByVal Magnitude As Single, ByVal Phase As Single, ByRef SRtemp As Single, ByRef SItemp As Single)

        SRtemp = Magnitude * COSR(Phase)
        SItemp = Magnitude * SINR(Phase)

    End Sub

    Sub RealImagtoMagPhase(ByVal Real As Single, ByVal Imaginary As Single, ByRef Magnitude As Single, ByRef Phase As Single)

        ' Phase comes from ATAN2 with the real part first. Magnitude stays 0 when both parts are
        ' zero.
        Phase = ATAN2(Real, Imaginary)
        Magnitude = 0

        If ((Real <> 0) Or (Imaginary <> 0)) Then

            Dim Temp2 As Single = (Real * Real) + (Imaginary * Imaginary)
            Magnitude = Math.Sqrt(Temp2)

        End If

    End Sub

    ''' <summary>
    ''' Returns the length of the vector (XX, YY); for example, 3 and 4 give 5, and two zeros give
    ''' 0. CDM uses it for current magnitude.
    ''' </summary>
    Function Magnum(ByVal XX As Single, ByVal YY As Single) As Single

        Dim Temp As Single = 0

        If ((XX <> 0) Or (YY <> 0)) Then
            Temp = Math.Sqrt((XX * XX) + (YY * YY))
        End If

        Magnum = Temp

    End Function

    ''' <summary>
    ''' Each record holds a frequency followed by the real and imaginary parts of Y11, Y12, Y21 and
    ''' Y22. For each frequency it writes input impedance, load impedance and coupling in dB. With
    ''' no load given, it derives the load that maximises coupling; otherwise it uses REALLOAD +
    ''' jIMAGLOAD.
    ''' </summary>
    Sub COUPLING()

        On Error GoTo Err_Renamed

        Dim Errorflag, FrqCnt As Short
        Dim CPT, Y11R, Y11I, Y12R, Y12I, Y21R, Y21I, Y22R, Y22I As Single
        Dim XIN, YIN, XLOAD, YLOAD, Z1, Z2, Z, K, RL, IL As Single
        Dim TEMP, Temp2, MAXCOUPLING, YCALC, CalcType As Single
        Dim AK, BK, CK1, CK2, ZCALC As Double
        Dim FORMAT_Renamed, F, CP1, CP2, CP3, CP4 As String

        F = ""
        Errorflag = 0 ' OK

        ' PDATA holds one column per frequency from 1 to NFREQ. Column 0 stays unused because
        ' FrqCnt starts at 1.
        If DISPLAYTYPE = 2 Then
            PNUMB = NFREQ
            ReDim PDATA(5, PNUMB)
        End If

        If (FILEEXISTS(FILENAME & ".CPT") <> 0) Then
            Kill(FILENAME & ".CPT")
        End If

        FileOpen(3, FILENAME & ".CPT", OpenMode.Output)
        Msg = FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
        PrintLine(3, Msg)
        PrintLine(3, "")
        PrintLine(3, "COUPLING")
        PrintLine(3, "coupling port " & NSTR(CPORT1, 4) & " to port " & NSTR(CPORT2, 4))

        If REALLOAD > 0 Or IMAGLOAD <> 0 Then
            PrintLine(3, "load impedance = (" & NSTR(REALLOAD, 5) & " +j" & NSTR(IMAGLOAD, 5) & ")")
        End If

        If NNetwork > 0 Or NTxLines > 0 Then
            CP3 = "If a two-port device is connected to a source," & vbCrLf
            CP3 = CP3 & "the coupling calculation may not be correct!"
            PrintLine(3, CP3)
        End If

        FORMAT_Renamed = "(" & Trim$(FREQUNIT(FreqType)) & ")"
        Print(3, "frequency", TAB(12), "input impedance")
        PrintLine(3, TAB(34), "load impedance", TAB(56), "coupling")
        Print(3, FORMAT_Renamed, TAB(12), "(ohms)", TAB(23), "(ohms)", TAB(34), "(ohms)")
        PrintLine(3, TAB(45), "(ohms)", TAB(56), "(dB)")

        FrqCnt = 1

        FileOpen(11, FILENAME & ".CP", OpenMode.Input)

' Each pass handles one frequency record, and a zero frequency ends the file.
coup1:
        Input(11, CPT)
        If CPT = 0 Then
            GoTo coup10
        End If

        Input(11, Y11R) : Input(11, Y11I) : Input(11, Y12R) : Input(11, Y12I) : Input(11, Y21R)
        Input(11, Y21I) : Input(11, Y22R) : Input(11, Y22I)

        Print(3, NSTR(CPT * INVFREQCHANGE(FreqType), 3))

        ' AK + jBK is the complex product Y12·Y21, which both load cases use.
        AK = Y12R * Y21R - Y12I * Y21I
        BK = Y12R * Y21I + Y21R * Y12I

        If (REALLOAD = 0 And IMAGLOAD = 0) Then

            ' Specified Input Voltage, not Input Power

            CalcType = 1               ' specified input voltage, not input power
            ' K = |Y12Y21| / (2·Re Y11·Re Y22 − Re Y12Y21). Since CalcType is 1 here, any K
            ' outside 0 to 1 is reported and the record is skipped without storing a row.
            CK1 = AK * AK + BK * BK
            CK1 = Math.Sqrt(CK1)

            CK2 = 2.0# * Y11R * Y22R - AK
            K = CK1 / CK2

            If K > CalcType Or K < 0 Then
                PrintLine(3, "       Coupling cannot be computed!")
                Errorflag = 1
                GoTo coup1
            End If

            ' Z = (1 − √(1 − K²))/K, with the series K/2 + K³/8 used for small K. For example, K =
            ' 0.6 gives (1 − 0.8)/0.6 ≈ 0.333. This Z becomes the coupling ratio for this case.
            If K < 1.0E-02 Then
                Z = 0.5 * K + 0.125 * K * K * K ' 1st order appx
            Else
                Z = (1.0# - Math.Sqrt(1.0# - K * K)) / K ' exact
            End If

            ' Z1 + jZ2 is Z times the unit phasor of the conjugate of AK + jBK. From it the
            ' optimum load admittance XLOAD + jYLOAD is built and then inverted to impedance RL +
            ' jIL.
            Z1 = Z * AK / CK1
            Z2 = -Z * BK / CK1
            YCALC = (1 + Z1) * (1 + Z1) + Z2 * Z2
            XLOAD = 2.0# * Y22R * (1 + Z1) / YCALC - Y22R
            YLOAD = -2.0# * Y22R * Z2 / YCALC - Y22I
            YCALC = XLOAD * XLOAD + YLOAD * YLOAD
            RL = XLOAD / YCALC
            IL = -YLOAD / YCALC
        Else
            ' The given load impedance is inverted to admittance, so RL/(RL²+IL²) becomes the real
            ' part and −IL/(RL²+IL²) the imaginary part; 50 + j0 gives 0.02.
            CalcType = 2
            RL = REALLOAD
            IL = IMAGLOAD
            YCALC = RL * RL + IL * IL
            XLOAD = RL / YCALC
            YLOAD = -IL / YCALC
        End If

        ' Input admittance is Yin = Y11 − Y12Y21/(Y22 + YL), where the division multiplies by the
        ' conjugate of TEMP + jTemp2 and divides by its squared magnitude YCALC.
        TEMP = XLOAD + Y22R
        Temp2 = YLOAD + Y22I
        YCALC = TEMP * TEMP + Temp2 * Temp2

        Z1 = (AK * TEMP + BK * Temp2) / YCALC
        Z2 = (TEMP * BK - AK * Temp2) / YCALC

        XIN = Y11R - Z1
        YIN = Y11I - Z2

        ZCALC = Y21R * Y21R + Y21I * Y21I

        ' For a given load the ratio is Re YL·|Y21|² / (|Y22 + YL|²·Re Yin). YCALC still holds
        ' |Y22 + YL|² at this point and is overwritten right after.
        If CalcType = 2 Then
            Z = XLOAD * ZCALC / (YCALC * XIN)
        End If

        YCALC = XIN * XIN + YIN * YIN

        ' XLOAD and YLOAD are reused to hold the input impedance 1/Yin for the first two columns.
        XLOAD = XIN / YCALC
        YLOAD = -YIN / YCALC

        CP1 = NSTR(XLOAD, 3)
        CP2 = NSTR(YLOAD, 3)

        CP3 = NSTR(RL, 3)
        CP4 = NSTR(IL, 3)

        ' A non-positive ratio has no logarithm; for example, K = 0 gives Z = 0 and lands here.
        ' Errorflag is never cleared, so after any failure no later rows are stored and PDATA is
        ' erased at the end.
        If Z <= 0 Then
            MAXCOUPLING = 0
            F = "Cannot compute!"
            Errorflag = 1
        Else
            ' Computes 10·log10(Z), so Z = 0.5 gives about −3.01 dB.
            MAXCOUPLING = 10 * Math.Log(Z) / Math.Log(10.0#)
            F = NSTR(MAXCOUPLING, 3)
        End If

        PrintLine(3, TAB(12), CP1, TAB(23), CP2, TAB(34), CP3, TAB(45), CP4, TAB(56), F)

        If Errorflag = 0 And DISPLAYTYPE = 2 Then
            ' Rows hold 0 for frequency in display units, 1 for coupling in dB, 2–3 for input
            ' impedance and 4–5 for load impedance.
            PDATA(0, FrqCnt) = CPT * INVFREQCHANGE(FreqType)
            PDATA(1, FrqCnt) = MAXCOUPLING
            PDATA(2, FrqCnt) = XLOAD
            PDATA(3, FrqCnt) = YLOAD
            PDATA(4, FrqCnt) = RL
            PDATA(5, FrqCnt) = IL
            FrqCnt = FrqCnt + 1
        End If

        GoTo coup1
coup10:

        FileClose(11)
        PrintLine(3, "")

        If Errorflag = 1 And DISPLAYTYPE = 2 Then
            PNUMB = 0
            Erase PDATA
        End If

        FileClose(3)
        Exit Sub

' FileClose without arguments closes every open file before the partial .CPT is removed.
Err_Renamed:
        Msg = "Error has occurred in Two-port Coupling display!"
        MessageBox.Show(Msg, "TWO-PORT COUPLING", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Errorflag = 1
        PNUMB = 0
        Erase PDATA

        FileClose()
        CP3 = FILENAME & ".CPT"
        If FILEEXISTS(CP3) Then
            Kill(CP3)
        End If

    End Sub

    Sub CURRENT()

        CDM()

    End Sub

    ''' <summary>
    ''' Writes the current on each pulse for each frequency, and for each plane-wave direction, to
    ''' the .CRX table, or to PDATA rows when DISPLAYTYPE is 2. BIPT counts stored rows across all
    ''' records and ends in CurrentTotal.
    ''' </summary>
    Sub CDM()

        On Error GoTo Err_Renamed

        Dim ERRORFLAG, IP, IFRQ, IDX, ISEG, BIP, BIPT, CSYM, CDT, PLMAGT As Short
        Dim FREQ, HALF, DFREQT, CDP, ANGP, PWATTSP As Single
        Dim CDP1, CDP2, ZDT, YDT, TXPITCH, RAZIMUTH, COSROT, SINROT As Single
        Dim CDP11, CDP22, RZENITH, F As String

        F = ""
        CDP11 = ""

        ' PowerCalc runs first when there is no plane-wave excitation and PowerInput(1) is zero,
        ' because PowerInput is read below for scaling.
        If ((PLMAG = 0) And (PowerInput(1) = 0)) Then PowerCalc()

        ERRORFLAG = 0
        PNUMB = 0

        ' With plane-wave excitation each frequency repeats for PZNUM·PANUM directions, so PDATA
        ' gets NP rows per frequency per direction.
        If (PLMAG <> 0) Then
            PLMAGT = PZNUM * PANUM
        Else
            PLMAGT = 1
        End If

        If (DISPLAYTYPE = 2) Then

            PNUMB = (NP * NFREQ * PLMAGT)
            ReDim PDATA(7, PNUMB)

        End If

        FileOpen(3, FILENAME & ".CRX", OpenMode.Output)

        If SumFlag = 0 Then
            Msg = FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
            PrintLine(3, Msg)
            PrintLine(3, "")
        End If

        IFRQ = 0
        BIPT = 0
        IDX = 1
        FILENAME1 = FILENAME & ".CR"
        FileOpen(11, FILENAME1, OpenMode.Input)

        If RMSPEAK = 1.0# Then
            CDP11 = " Peak"
        Else
            CDP11 = " RMS"
        End If

        PTITLE = "CURRENT DENSITY"
        PrintLine(3, PTITLE & CDP11)

        '*******************************************************************************************

cur5:   Input(11, FREQ) : FREQ = FREQ
        ' A negative frequency marks another direction at the same frequency. Scaling becomes 1,
        ' and the frequency line, the IFRQ step and the power lines are skipped.
        If (FREQ = 0) Then GoTo cur190
        If (FREQ < 0) Then
            HALF = 1
            GoTo cur50
        End If

        DFREQT = FREQ * INVFREQCHANGE(FreqType)
        PrintLine(3, "Frequency   = " & Trim$(Str(DFREQT)) & " " & Trim$(FREQUNIT(FreqType)))

        IFRQ = IFRQ + 1

        ' Currents scale by the square root of the power ratio; for example, POWERLEVEL 100 W over
        ' PowerInput 25 W doubles them, on top of RMSPEAK.
        If (POWERLEVEL = 0) Then
            PWATTSP = PowerInput(IFRQ)
            HALF = RMSPEAK
        Else
            PWATTSP = POWERLEVEL
            HALF = RMSPEAK * Math.Sqrt(POWERLEVEL / PowerInput(IFRQ))
        End If

cur50:
        If (PLMAG <> 0) Then

            ' IDX (zenith step) and CSYM (azimuth step) advance like an odometer and wrap after
            ' the last pair. With PZNUM 2 and PANUM 3 the order is (1,1), (1,2), (1,3), (2,1),
            ' (2,2), (2,3), (1,1). CSYM starts at 0, so the first record gets (1,1).
            If (IDX = PZNUM And CSYM = PANUM) Then
                IDX = 1
                CSYM = 0
            Else
                If (CSYM = PANUM) Then
                    IDX = IDX + 1
                    CSYM = 0
                End If
            End If

            RZENITH = PZENITH + PZINCR * (IDX - 1)
            CSYM = CSYM + 1
            RAZIMUTH = PAZIMUTH + PAINCR * (CSYM - 1)
            PrintLine(3, "Plane Wave")
            PrintLine(3, "  zenith (deg) = " & NSTR(RZENITH, 2) & ", azimuth (deg) = " & NSTR(RAZIMUTH, 2))
            PrintLine(3, "  polarization angle (deg) = " & NSTR(PETA, 2))
            PrintLine(3, "  magnitude (v/m)          = " & Str(PWMAG))

        Else
            If (FREQ > 0) Then
                CDP11 = "Input power = " & NSTR(PWATTSP, 5) & " watts"
                PrintLine(3, CDP11)

                CDP11 = "Efficiency  = " & NSTR(Efficiency(IFRQ), 13) & " %"
                PrintLine(3, CDP11)
            End If

        End If

        If RMSPEAK = 1.0# Then
            CDP11 = " Peak"
        Else
            CDP11 = " RMS"
        End If

        CDP22 = "coordinates - " & FU(DimType)
        PrintLine(3, TAB(14), CDP22, TAB(44), "magnitude", TAB(56), "phase")
        Print(3, "port", TAB(7), "wire", TAB(14), "X", TAB(24), "Y", TAB(34), "Z")
        PrintLine(3, TAB(44), "(amps/m)", TAB(56), "(deg)")

        ' CDT numbers the pulses from 1 within each record.
        CDT = 0
        BIP = 1

        For IP = 1 To NP

            CDT = CDT + 1

            Input(11, CDP1) : Input(11, CDP2)

            ' Both parts are scaled by HALF before magnitude and phase are taken.
            CDP1 = HALF * CDP1
            CDP2 = HALF * CDP2

            CDP = Magnum(CDP1, CDP2)
            ANGP = ATAN2(CDP1, CDP2)

            ' This indexes x, y and Z for the pulse; for example, W(IP) = 2 and IP = 5 give 8.
            ISEG = ((2 * W(IP)) - 1) + IP

            If (BIP = 1) Then
                ZDT = x(ISEG)
                YDT = y(ISEG)
            Else
                ZDT = (x(ISEG) * COSROT) - (y(ISEG) * SINROT)
                YDT = (x(ISEG) * SINROT) + (y(ISEG) * COSROT)
            End If

            TXPITCH = Z(ISEG)

            ' Tiny Z values are zeroed so they print as 0.
            If (Math.Abs(TXPITCH) < 0.000001) Then TXPITCH = 0

            ' When plotting, each pulse becomes a PDATA row (coordinates, magnitude, phase, real,
            ' imaginary, wire) instead of a printed line.
            If (ERRORFLAG = 0 And DISPLAYTYPE = 2) Then

                BIPT = BIPT + 1

                PDATA(0, BIPT) = ZDT
                PDATA(1, BIPT) = YDT
                PDATA(2, BIPT) = TXPITCH
                PDATA(3, BIPT) = CDP
                PDATA(4, BIPT) = ANGP
                PDATA(5, BIPT) = CDP1
                PDATA(6, BIPT) = CDP2
                PDATA(7, BIPT) = W(IP)
            Else
                PrintLine(3, NSTR(CDT, 4), TAB(7), NSTR(W(IP), 4), TAB(14), NSTR(ZDT, 5), TAB(24), NSTR(YDT, 5), TAB(34), NSTR(TXPITCH, 5), TAB(44), NSTR(CDP, 5), TAB(56), NSTR(ANGP, 2))
            End If
        Next IP

        GoTo cur5
cur190:

        If (NFREQ > 0) Then PrintLine(3, "")
        CurrentTotal = BIPT
        FileClose(3)
        FileClose(11)
        Exit Sub

' Clears the plot data, closes both channels and deletes the partial .CRX file.
Err_Renamed:
        Msg = "Error has occurred in Current Density display!"
        MessageBox.Show(Msg, "CURRENT DENSITY", MessageBoxButtons.OK, MessageBoxIcon.Error)

        FREQ = 0
        ERRORFLAG = 1
        PNUMB = 0
        Erase PDATA

        FileClose(3)
        FileClose(11)
        CDP22 = FILENAME & ".CRX"
        If FILEEXISTS(CDP22) Then
            Kill(CDP22)
        End If

    End Sub

End Module
