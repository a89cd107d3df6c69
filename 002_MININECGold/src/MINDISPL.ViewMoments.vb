' Produces viewable reports for a computed model and opens them in an external viewer. VIEW picks
' a report routine and file extension from TABULARTYPE, or from DISTYPE when TABULARTYPE is not
' positive. It runs that routine, launches WWordPad on the result, then deletes the file unless it
' is the .ZM matrix file. MOMENTS reads the currents in FILENAME.CR, sums them per wire into total
' and vertical current moments, scales them to the requested power and units, and writes the table
' to FILENAME.TCM. Both depend on module-wide state such as FILENAME, the display-type flags and
' the current and geometry arrays.
Partial Module MINDISPL

    'Converted from: SUBROUTINE VIEW 
    '==========================================================================================================
    '   ***** This routine is used to call up program output files. *****
    Public Sub VIEW()

        ' Any error here continues at the next statement, so the cursor is still restored and the
        ' delete step is still reached.
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim viewFile As String = ""
        ' Tabular listings take priority; DISTYPE is consulted only when TABULARTYPE is zero or
        ' negative.
        If TABULARTYPE > 0 Then
            Select Case TABULARTYPE
                Case 1
                    Call NODES()
                    viewFile = FILENAME & ".NDT"
                Case 2
                    Call DESCRIBE()
                    viewFile = FILENAME & ".DST"
                Case 3
                    Call DIAGNOSTIC()
                    viewFile = FILENAME & ".GEV"
            End Select
        Else
            Select Case DISTYPE
                Case 0
                    Call ADMITTANCE()
                    viewFile = FILENAME & ".AAT"
                Case 1
                    Call ADMITTANCE()
                    viewFile = FILENAME & ".ZZT"
                Case 2
                    ' Case 2 runs no report routine; it only tells the user where the saved
                    ' solution matrices are and names .ZM as the file to open.
                    If MatrixFlag = 0 Then
                        Msg = "Matrix solution file was not saved in Current computation!"
                        MessageBox.Show(Msg, "MATRIX SOLUTION FILE", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        Msg = "Solution matrices are saved in " + vbCrLf + vbCrLf
                        Msg = Msg + FILENAME + ".ZM" + vbCrLf
                        viewFile = FILENAME + ".ZM"
                        MessageBox.Show(Msg, "MATRIX SOLUTION FILE", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Case 3
                    viewFile = FILENAME & ".CPT"
                    Call COUPLING()
                Case 4
                    viewFile = FILENAME + ".CRX" + viewFile
                    Call CURRENT()
                Case 5
                    viewFile = FILENAME + ".QT"
                    Call CHARGE()
                Case 7
                    viewFile = FILENAME + ".NET"
                    Call NEARDISPLAY()
                Case 8
                    viewFile = FILENAME + ".NHT"
                    Call NEARDISPLAY()
                Case 9
                    viewFile = FILENAME + ".PT" + viewFile
                    Call PATDISPLAY()
                Case 10
                    viewFile = FILENAME + ".DBT"
                    Call PATDISPLAY()
                Case 12
                    viewFile = FILENAME + ".DET"
                    Call PWRDISPLAY()
            End Select
        End If

        Cursor.Current = Cursors.Default

        ' The viewer is started only when the chosen file exists.
        If FILEEXISTS(viewFile) = -1 Then
            IdProg = Shell(WWordPad & " """ & viewFile & """", AppWinStyle.MaximizedFocus)
            ' If Shell raised an error, it is cleared and ApplicationChange(1) is called;
            ' otherwise the one-second pause gives the viewer time to open the file before the
            ' next line deletes it.
            If Err.Number > 0 Then Call Err.Clear() : Call ApplicationChange(1) Else Threading.Thread.Sleep(1000)
        End If
        ' Generated report files are removed after viewing, but the .ZM solution file is kept.
        If FILEEXISTS(viewFile) = -1 AndAlso viewFile <> FILENAME + ".ZM" Then Call Kill(viewFile)
    End Sub


    'Converted from: SUBROUTINE MOMENTS 
    '==========================================================================================================
    '   ***** This routine computes currents in amperes at the center of each *****
    '   ***** segment at a specified power input level.                       *****
    Public Sub MOMENTS()
        ' The handler at MomentError closes all files and removes the partial .TCM report.
        On Error GoTo MomentError

        Dim PADJ, RMSADJ As Single
        Dim SSegNum As Short
        Dim WK, Chk1, Chk2 As Single
        Dim SWireNum, CWS1, CWS2, CWC1, CWC2 As Short
        Dim ERROR1 As Short = 0
        Dim CPowerLevel As Short
        Dim PFREQ, MomScale, VChk1, VChk2 As Single

        SSegNum = NSECTOR
        ' PowerInput(1) is the divisor in the power rescaling below, so it is computed first if
        ' still zero.
        If PowerInput(1) = 0 Then Call PowerCalc()

        '       ***** compute currents *****
        Dim tFile As String = FILENAME & ".TCM"
        If FILEEXISTS(tFile) Then Call Kill(tFile)
        ' Unit 3 is the report and unit 11 the current file; FileClose() at the end or in the
        ' handler closes both.
        FileOpen(3, tFile, OpenMode.Output)

        Msg = FILENAME + vbCrLf + "  " + DateString + "   " + TimeString
        PrintLine(3, Msg)
        PrintLine(3, "")
        Dim st As String
        ' An RMSPEAK of exactly 1.0 labels values as Peak; any other value labels them RMS.
        If RMSPEAK = 1.0 Then st = " Peak" Else st = " RMS"
        PTITLE = "CURRENT MOMENTS"
        PrintLine(3, PTITLE + "(amp-" & FU(DimType) & ")" & st)
        PrintLine(3, "")

        ' Unit 11 is closed first so FileOpen does not fail if it is still open.
        FileClose(11)
        FileOpen(11, FILENAME + ".CR", OpenMode.Input)

        CPowerLevel = 0
        ' The first value in .CR is the frequency; zero skips all computation and leaves only the
        ' header. Only this one frequency block is read.
        Call Input(11, WK)
        If WK Then
            PFREQ = WK * INVFREQCHANGE(FreqType)
            PrintLine(3, "Frequency = " + Str(PFREQ) + " " + Trim(FREQUNIT(FreqType)))

            CPowerLevel = CPowerLevel + 1
            ' With POWERLEVEL 0 the computed input power is kept; otherwise currents scale with
            ' the square root of the power ratio, e.g. POWERLEVEL 100 and PowerInput 25 give
            ' RMSADJ = 2 × RMSPEAK.
            If POWERLEVEL = 0 Then
                PADJ = PowerInput(CPowerLevel)
                RMSADJ = RMSPEAK
            Else
                PADJ = POWERLEVEL
                RMSADJ = RMSPEAK * Math.Sqrt(POWERLEVEL / PowerInput(CPowerLevel))
            End If

            ' DimChange(4) is refreshed from the first frequency before DimChange(DimType) is
            ' read; e.g. LFREQ(1) × FREQCHANGE(FreqType) = 299.8 gives 1/360.
            DimChange(4) = 299.8 / (LFREQ(1) * FREQCHANGE(FreqType)) / 360.0#
            WK = DimChange(DimType)
            ' RMSPEAK cancels, leaving DimChange(DimType) × √(POWERLEVEL/PowerInput(1)), or just
            ' DimChange(DimType) when POWERLEVEL is 0.
            MomScale = WK * RMSADJ / RMSPEAK
            PrintLine(3, "Input power = " + NSTR(PADJ, 5) + " watts")
            PrintLine(3, TAB(8), "field ratios", TAB(34), "vertical current moment")
            PrintLine(3, "wire", TAB(8), "magnitude", TAB(21), "phase (deg)", TAB(34), "magnitude", TAB(47), "phase (deg)")

            ' NP complex currents are read as real/imaginary pairs, and the per-wire sums are
            ' cleared before accumulating.
            For K As Short = 1 To NP : Call Input(11, CR(K)) : Call Input(11, CI(K)) : Next K
            For NF As Short = 1 To NW : REALMOM(NF) = 0 : IMAGMOM(NF) = 0 : VertREALMOM(NF) = 0 : VertIMAGMOM(NF) = 0 : Next NF

            For K As Short = 1 To NP

                'ORIGINALLY THIS WAS AT THE BOTTOM OF THE LOOP
                SWireNum = W(K)
                CWS1 = C(K, 1)
                CWS2 = C(K, 2)
                ' A zero end reference takes the other end's value, so C(K,1)=0, C(K,2)=3 adds
                ' S(3)/2 in both sections, giving the full length of segment 3.
                If CWS1 = 0 Then CWS1 = CWS2
                If CWS2 = 0 Then CWS2 = CWS1
                CWC1 = Math.Abs(CWS1)
                CWC2 = Math.Abs(CWS2)

                'SECTION 1: AT CENTER OF SEGMENT
                If CWS1 > 0 Or CWC1 <> CWS2 Then
                    WK = S(CWC1) / 2.0#
                    REALMOM(SWireNum) = REALMOM(SWireNum) + CR(K) * WK
                    IMAGMOM(SWireNum) = IMAGMOM(SWireNum) + CI(K) * WK
                    ' The vertical sum weights each half-segment by the sign of its reference
                    ' times CG of that segment.
                    VertREALMOM(SWireNum) = VertREALMOM(SWireNum) + CR(K) * WK * Math.Sign(CWS1) * CG(CWC1)
                    VertIMAGMOM(SWireNum) = VertIMAGMOM(SWireNum) + CI(K) * WK * Math.Sign(CWS1) * CG(CWC1)
                End If

                'SECTION 2: AT CENTER OF THE MATCHED SEGMENTS ON EITHER SIDE
                If CWS2 > 0 Or CWC2 <> CWS1 Then
                    WK = S(CWC2) / 2.0#
                    REALMOM(SWireNum) = REALMOM(SWireNum) + CR(K) * WK
                    IMAGMOM(SWireNum) = IMAGMOM(SWireNum) + CI(K) * WK
                    VertREALMOM(SWireNum) = VertREALMOM(SWireNum) + CR(K) * WK * Math.Sign(CWS2) * CG(CWC2)
                    VertIMAGMOM(SWireNum) = VertIMAGMOM(SWireNum) + CI(K) * WK * Math.Sign(CWS2) * CG(CWC2)
                End If

            Next K

            Dim MagStr, PhaseStr, VMagStr, VPhaseStr As String
            For NF As Short = 1 To NW

                Chk1 = Magnum(REALMOM(NF), IMAGMOM(NF))
                Chk2 = ATAN2(REALMOM(NF), IMAGMOM(NF))
                ' Only magnitudes are multiplied by MomScale; phases come from the unscaled sums.
                Chk1 = Chk1 * MomScale
                MagStr = NSTR(Chk1, 5)
                PhaseStr = NSTR(Chk2, 2)
                VChk1 = Magnum(VertREALMOM(NF), VertIMAGMOM(NF))
                VChk2 = ATAN2(VertREALMOM(NF), VertIMAGMOM(NF))
                VChk1 = VChk1 * MomScale
                VMagStr = NSTR(VChk1, 5)
                VPhaseStr = NSTR(VChk2, 2)
                PrintLine(3, NF, TAB(8), MagStr, TAB(21), PhaseStr, TAB(34), VMagStr, TAB(47), VPhaseStr)

            Next NF

        End If
        ' FileClose with no argument closes units 3 and 11 together.
        FileClose()
        Exit Sub

MomentError:
        Msg = "Moments was not correctly computed!" + vbCrLf + "Check problem description."
        MessageBox.Show(Msg, "Current Moments", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' The failed run resets PNUMB and PDATA. After all files are closed, the partly written
        ' .TCM report is deleted.
        WK = 0 : ERROR1 = 1 : PNUMB = 0 : PDATA = Nothing
        FileClose()
        tFile = FILENAME + ".TCM" : If FILEEXISTS(tFile) Then Call Kill(tFile)
    End Sub

End Module
