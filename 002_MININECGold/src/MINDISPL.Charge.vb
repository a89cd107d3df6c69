' Reads per-frequency value pairs from FILENAME.CR, turns the difference between neighbouring
' points along each wire into charge density, and writes a table of midpoint coordinates,
' magnitude and phase to FILENAME.QT. An outer loop runs once per frequency record until a zero
' frequency marker, then loops over sectors and wires. For each wire it walks end 1, the interior
' terms, the last term and end 2, and prints a row from each point paired with the one before it.
' When DISPLAYTYPE is 2 the same rows are stored in PDATA for plotting. Any runtime error goes to
' CERR, which deletes the partial output.
Imports System.Math

Partial Module MINDISPL

    ''' <summary>
    ''' Expects FILENAME.CR to hold, for each frequency, the frequency value followed by CR/CI
    ''' pairs, with a zero frequency at the end. PowerInput and Efficiency are indexed by the
    ''' running frequency count JFRE, so they must hold one entry per frequency record.
    ''' </summary>
    Sub CHARGE()
        Dim IPZ As Short
        Dim IPA As Short
        Dim ITA As Integer
        Dim ITNUM As Short
        Dim I As Short, I1 As Short, ICSTART As Short, ICENDP As Short, IBEGIN As Short
        Dim IEND As Short, IEL As Short, IXYZ As Short, IXYZ1 As Short, IXYZ2 As Short
        Dim ICFLAG As Short
        Dim CFREQ As Single, CTH As Single, STH As Single
        Dim CAREA As Single, XDUMM1 As Single, YDUMM1 As Single, ZDUMM1 As Single
        Dim CRL As Single, CIL As Single, CREAL As Single, CIMAG As Single, CRTERM As Single, CITERM As Single
        Dim CRLOLD As Single, CILOLD As Single, CTMAG As Single, CPHZ As Single
        Dim XOLD As Single, YOLD As Single, ZOLD As Single, XAVE As Single, YAVE As Single, ZAVE As Single
        Dim APPLI As Single, APPLR As Single
        Dim APPLT As String = "", AP1L As String
        Dim SIDENT As String, SCTERM As String, BCTERM As String, XYZDUM2 As String, XYZDUM3 As String
        ' From here on, any runtime error jumps to CERR. That includes Input meeting malformed or
        ' short data and an index out of range.
        On Error GoTo CERR
        ' A source-driven run whose PowerInput(1) is still 0 gets PowerCalc first, because the
        ' power, efficiency and LEVEL lines below read PowerInput(JFRE) and Efficiency(JFRE).
        If (PLMAG = 0.0# And PowerInput(1) = 0.0#) Then PowerCalc()
        ' FileClose with no argument closes every open file, so file numbers 3 and 11 are free to
        ' be opened again here.
        FileClose()
        FileOpen(3, FILENAME & ".QT", OpenMode.Output)
        FileOpen(11, FILENAME & ".CR", OpenMode.Input)
        Dim ICHERR As Short = 0 ' initially indicate no errors

        ' With plane-wave excitation each zenith/azimuth combination counts as one set per
        ' frequency, so the row count is multiplied by PZNUM*PANUM; with a source there is one
        ' set.
        If PLMAG <> 0.0# Then
            ITNUM = PZNUM * PANUM
        Else
            ITNUM = 1
        End If
        If DISPLAYTYPE = 2 Then
            ' Each frequency and excitation set can add at most NP term points plus two wire-end
            ' points per wire. For example, NFREQ=2, ITNUM=1, NP=10 and NW=3 give ITA = 2*1*(10+6)
            ' = 32. Row 0 stays unused because JTAT is incremented before each store.
            ITA = NFREQ * ITNUM * (NP + 2 * NW)
            ReDim PDATA(10, ITA)
        End If
        ' IPA keeps its default of 0, so the first plane-wave record advances it to azimuth index
        ' 1 at zenith index 1.
        IPZ = 1

        ' When RSECWIRE exceeds 1 only sector 1 is displayed; otherwise all NSECTOR rotated copies
        ' are displayed.
        If RSECWIRE > 1 Then
            ICENDP = 1
        Else
            ICENDP = NSECTOR
        End If

        If SumFlag = 0 Then
            Msg = FILENAME & vbCrLf & Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
            PrintLine(3, Msg) : PrintLine(3, " ")
        End If
        Dim AV As String
        If RMSPEAK = 1 Then AV = " peak" Else AV = " rms"

        PTITLE = "CHARGE DENSITY" : PrintLine(3, PTITLE & AV)
        ' JTAT keeps counting across every frequency. It grows only when DISPLAYTYPE is 2, because
        ' only then are PDATA rows stored.
        Dim JTAT As Short = 0 ' initial "row" count for tabular output
        Dim JFRE As Short = 0 ' initial frequency count
AA:
        ' The frequency leads each record, so a value of 0 read here ends the whole display.
        Input(11, CFREQ)
        ' check for "end of file" marker - 0 in current frequency field
        If CFREQ = 0.0# Then ' exit - end of frequencies reached
            PrintLine(3, " ") : FileClose(11) : FileClose(3)
            ' ChargeTotal is the number of stored rows per frequency. For example, 60 rows over
            ' NFREQ=3 gives 20.
            ChargeTotal = JTAT / NFREQ
            Exit Sub
        End If
        PrintLine(3, " ")

        ' compute and display frequency and, if appropriate, plane wave data
        Dim URP As Single = CFREQ * INVFREQCHANGE(FreqType)
        ' URP is CFREQ rescaled by INVFREQCHANGE for the chosen unit, so it is shown in the unit
        ' named by FREQUNIT.
        PrintLine(3, "Frequency = " & Str(URP) & " " & Trim(FREQUNIT(FreqType)))
        If PLMAG <> 0.0# Then
            ' Azimuth varies fastest, and the pair wraps after the last combination. With PZNUM=2
            ' and PANUM=3 the records go (1,1), (1,2), (1,3), (2,1), (2,2), (2,3) and then back to
            ' (1,1).
            If IPZ = PZNUM And IPA = PANUM Then
                IPZ = 1 : IPA = 0
            ElseIf IPA = PANUM Then
                IPZ = IPZ + 1 : IPA = 0
            End If
            ' Both angles step linearly from their start values. For example, PZENITH=30 and
            ' PZINCR=15 give 60 at IPZ=3.
            Dim ZEN As String = PZENITH + PZINCR * (IPZ - 1)
            IPA = IPA + 1 : Dim AZM As Single = PAZIMUTH + PAINCR * (IPA - 1)
            PrintLine(3, "Plane Wave")
            PrintLine(3, "  zenith (deg) = " & NSTR(ZEN, 2) & ", azimuth (deg) = " & NSTR(AZM, 2))
            PrintLine(3, "  polarization angle (deg) = " & NSTR(PETA, 2))
            PrintLine(3, "  magnitude (v/m)          = " & Str(PWMAG))
        End If
        'now display power, efficiency
        JFRE = JFRE + 1
        Dim PMIN As Single, LEVEL As Single
        ' With no requested level the raw results are scaled by RMSPEAK alone. Otherwise the scale
        ' grows with the square root of the power ratio: PowerInput=4 W, POWERLEVEL=1 W and
        ' RMSPEAK=1 give LEVEL = 0.5.
        If POWERLEVEL = 0.0# Then
            PMIN = PowerInput(JFRE)
            LEVEL = RMSPEAK
        Else
            PMIN = POWERLEVEL
            LEVEL = RMSPEAK * Sqrt(POWERLEVEL / PowerInput(JFRE))
        End If
        ' Power and efficiency lines are written only for source excitation.
        If PLMAG = 0.0# Then
            AV = "Total input power = " & NSTR(PMIN, 5) & " watts"
            PrintLine(3, AV)
            AV = "Efficiency  = " & NSTR(Efficiency(JFRE), 13) & " %"
            PrintLine(3, AV)
        End If

        Dim XYZDUM As String = "Coordinates - " & FU(DimType)
        ' The data rows below use the same tab stops (7, 14, 24, 34, 44, 54), so the columns line
        ' up under these headings.
        PrintLine(3, "charge", TAB(14), XYZDUM, TAB(44), "MAGNITUDE", TAB(54), "PHASE")
        PrintLine(3, "port", TAB(7), "wire", TAB(14), "X", TAB(24), "Y", TAB(34), "Z", TAB(44), "(coul/m)", TAB(54), "(deg)")

        Dim MLABEL As String = "", JLABEL As String = ""
        ' PNUMB restarts each frequency. TWOPI is the angular frequency, and the 1.0E+06 factor
        ' treats CFREQ as megahertz.
        PNUMB = 0 : Dim TWOPI As Single = 2.0! * PI * CFREQ * 1.0E+06!
        Dim BX2 As Short = 1
        ' 3 dimension section iteration
        For ISEC As Short = 1 To ICENDP
            ' Sectors after the first are rotated about the z axis by 2*PI*(ISEC-1)/NSECTOR. With
            ' NSECTOR=4 and ISEC=2 the angle is 90 degrees, so CTH=0 and STH=1, and the point
            ' (1,0) maps to (0,1).
            CTH = Cos(2.0! * PI * (ISEC - 1) / NSECTOR) : STH = Sin(2.0! * PI * (ISEC - 1) / NSECTOR)
            ' handle all of the charge terms
            For I1 = 1 To NP
                ' NP pairs are read again for every sector, so each sector's values overwrite the
                ' previous sector's in CR and CI.
                Input(11, CR(I1)) : Input(11, CI(I1))
            Next I1

            ' process all of the wire segments
            For IB As Short = 1 To NW
                ' ICFLAG=0 makes the first point of each wire only seed the previous-point state,
                ' since a density row needs two points.
                ICFLAG = 0
                ' CAREA is S(IB) scaled by DimChange and by the angular frequency. Every
                ' difference below is divided by it.
                CAREA = S(IB) * DimChange(DimType) : CAREA = CAREA * TWOPI
                BX2 = 1
                ' ISW numbers wires across sectors. With NW=3, wire 1 of sector 2 is ISW=4.
                Dim ISW As Short = (ISEC - 1) * NW + IB
                ' ICSTAR..ICENDW is the wire's range of term indices into CR and CI; 0 and 0 means
                ' the wire has none.
                Dim ICSTAR As Short = N(IB, 1), ICENDW As Short = N(IB, 2)
                I = ICSTAR
                ' A zero entry at the first term means no link, so IBONUM falls back to the wire
                ' itself.
                Dim IBONUM As Short = C(ICSTAR, 1)
                If IBONUM = 0 Then IBONUM = IB
                If J1(IB) = -1 And ICSTAR > ICENDW Then ICENDW = ICSTAR
                If ICSTAR = 0 And ICENDW = 0 Then IBONUM = IB
                ' End 1 gets its own point unless EnvType is nonzero and J1(IB) is -1.
                If EnvType = 0 Or J1(IB) <> -1 Then
                    IEL = 1
                    APPLT = "END" : CREAL = 0.0# : CIMAG = 0.0#
                    If IEL = 1 Then
                        ' IEL was just set to 1, so this branch always takes the first form. For
                        ' IB=2 and N(2,1)=5, IBEGIN = 2+5 = 7, which is one entry before where the
                        ' first term's point sits when W(5)=2 (2*2-1+5 = 8).
                        IBEGIN = 2 * (IB - 1) + N(IB, 1)
                    Else
                        IBEGIN = 2 * IB + N(IB, 2)
                    End If
                    ' When end 1 links to another wire, the end point takes the wire's first term
                    ' value. It is labelled with the linked wire's number, offset by sector when
                    ' ISW>NW.
                    If IBONUM <> IB And IBONUM <> 0 Then
                        CREAL = CR(I) : CIMAG = CI(I)
                        If ISW > NW Then
                            IEND = (ISEC - 1) * NW + Abs(IBONUM)
                        Else
                            IEND = Abs(IBONUM)
                        End If
                        ' build the label of the joined charge term
                        APPLT = "J" & LTrim(Str(IEND))
                        ' The prefix follows only the sign of IBONUM: negative gives "1" and
                        ' positive gives "2". IEL only picks the offset, +1 moving end 1 onto the
                        ' first term point and -1 moving end 2 onto the last. For example, IB=2,
                        ' IBONUM=-1 and ISEC=1 give "1J1".
                        Select Case IEL * Sign(IBONUM)
                            Case -1
                                APPLT = "1" + APPLT : IBEGIN = 2 * (IB - 1) + N(IB, IEL) + 1
                            Case 1
                                APPLT = "2" + APPLT : IBEGIN = 2 * (IB - 1) + N(IB, IEL) + 1
                            Case -2
                                APPLT = "1" + APPLT : IBEGIN = 2 * IB + N(IB, IEL) - 1
                            Case 2
                                APPLT = "2" + APPLT : IBEGIN = 2 * IB + N(IB, IEL) - 1
                        End Select
                    End If
                    ' For end 1, every other wire IBI whose first-end entry equals -IB has the
                    ' value at its first term subtracted, and every wire whose last-end entry
                    ' equals IB has the value at its last term added.
                    For IBI As Short = 1 To NW
                        If IBI <> IB Then
                            IXYZ1 = N(IBI, 1) : IXYZ2 = N(IBI, 2)
                            Dim IBI1, IBI2, IXYZ3, IXYZ4 As Short
                            ' For end 2 the two ends of wire IBI swap roles, so the test and the
                            ' term used come from the opposite ends.
                            If IEL = 2 Then
                                IBI1 = C(IXYZ2, 2) : IBI2 = C(IXYZ1, 1)
                                IXYZ3 = IXYZ2 : IXYZ4 = IXYZ1
                            Else
                                IBI1 = C(IXYZ1, 1) : IBI2 = C(IXYZ2, 2)
                                IXYZ3 = IXYZ1 : IXYZ4 = IXYZ2
                            End If
                            If IBI1 = -IB Then
                                ' subtract the current of the joined wire end from the autocharge
                                CREAL = CREAL - BX2 * CR(IXYZ3)
                                CIMAG = CIMAG - BX2 * CI(IXYZ3)
                                ' Character 2 is "J" for "1J..", "2J.." and " J..", but "N" for
                                ' "END", so only the first match relabels the point.
                                If Mid(APPLT, 2, 1) <> "J" Then
                                    ' change title for autocharge
                                    APPLT = " J" & LTrim(Str(ISW))
                                End If
                            End If
                            If IBI2 = IB Then
                                ' add the current of the joined wire end to the autocharge
                                CREAL = CREAL + BX2 * CR(IXYZ4)
                                CIMAG = CIMAG + BX2 * CI(IXYZ4)
                                If Mid(APPLT, 2, 1) <> "J" Then
                                    ' change title for autocharge
                                    APPLT = " J" & LTrim(Str(ISW))
                                End If
                            End If
                        End If
                    Next IBI
                    ' The end point carries the summed value. Its position comes from IBEGIN, not
                    ' from a term index.
                    CRTERM = CREAL : CITERM = CIMAG : ICSTART = IBEGIN
                    If ISEC = 1 Then
                        XDUMM1 = X(ICSTART) : YDUMM1 = Y(ICSTART)
                    Else
                        XDUMM1 = X(ICSTART) * CTH - Y(ICSTART) * STH
                        YDUMM1 = X(ICSTART) * STH + Y(ICSTART) * CTH
                    End If
                    ZDUMM1 = Z(ICSTART) : CRL = CRTERM : CIL = CITERM
                    ' ICFLAG is still 0 from the wire start here, so this end point only seeds the
                    ' previous values used by the first interior row.
                    If ICFLAG = 1 Then
                        ' compute remaining charge density parameters
                        APPLR = LEVEL * (CRL - CRLOLD) / CAREA
                        APPLI = -LEVEL * (CIL - CILOLD) / CAREA
                        CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                        ' display the processed results
                        SCTERM = NSTR(CTMAG, 5) : SIDENT = NSTR(CPHZ, 2)
                        BCTERM = NSTR(APPLI, 5) : AP1L = NSTR(APPLR, 5)
                        ' Each row is placed at the midpoint of the previous and current points.
                        ' For example, XOLD=1 and XDUMM1=3 give XAVE=2.
                        XAVE = (XDUMM1 - XOLD) / 2.0! + XOLD
                        YAVE = (YDUMM1 - YOLD) / 2.0! + YOLD
                        XYZDUM = NSTR(XAVE, 5) : XYZDUM2 = NSTR(YAVE, 5)
                        ZAVE = (ZDUMM1 - ZOLD) / 2.0! + ZOLD
                        XYZDUM3 = NSTR(ZAVE, 5) ' finally get display z-value
                        If MLABEL = "" Then MLABEL = "GND"
                        If MLABEL = JLABEL Then JLABEL = "END"
                        Print(3, NSTR(PNUMB, 4), TAB(7), NSTR(ISW, 4), TAB(14), XYZDUM, TAB(24), XYZDUM2)
                        PrintLine(3, TAB(34), XYZDUM3, TAB(44), SCTERM, TAB(54), SIDENT)
                        If ICHERR = 0 And DISPLAYTYPE = 2 Then
                            JTAT = JTAT + 1
                            ' Columns 0-2 hold the previous point, 3-5 the current point, 6-7 the
                            ' density magnitude and phase, 8-9 values from the average of the two
                            ' raw pairs, and 10 the wire number.
                            PDATA(0, JTAT) = XOLD : PDATA(1, JTAT) = YOLD
                            PDATA(2, JTAT) = ZOLD : PDATA(3, JTAT) = XDUMM1
                            PDATA(4, JTAT) = YDUMM1 : PDATA(5, JTAT) = ZDUMM1
                            PDATA(6, JTAT) = CTMAG : PDATA(7, JTAT) = CPHZ
                            ' store center magnitude and phase for annotation
                            APPLI = LEVEL * (CRL + CRLOLD) / 2.0!
                            APPLR = LEVEL * (CIL + CILOLD) / 2.0!
                            CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                            PDATA(8, JTAT) = CTMAG : PDATA(9, JTAT) = CPHZ
                            ' store the wire segment number
                            PDATA(10, JTAT) = ISW
                        End If
                    End If
                    If ICFLAG = 0 Then
                        MLABEL = APPLT
                    Else
                        MLABEL = JLABEL
                    End If
                    ' The current point and value become the previous ones for the next row of the
                    ' same wire.
                    ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                    CRLOLD = CRL : CILOLD = CIL
                    ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                    CRLOLD = CRL : CILOLD = CIL
                    ' A wire with no terms goes straight to the end-2 logic.
                    If ICSTAR = 0 Then GoTo 578
                    ' A linked end 1 already showed the first term's value at the first term's
                    ' point, so the interior walk starts one term later.
                    If IBONUM <> IB And Mid(APPLT, 2, 1) = "J" Then
                        ' skip the charge term already shown as a junction
                        ICSTAR = ICSTAR + 1
                    End If
                End If
                ' The last term, ICENDW, is left to the end-2 logic, which decides whether it gets
                ' its own row.
                For I = ICSTAR To ICENDW - 1
                    ' When W(I) equals IB, IXYZ = 2*(IB-1)+I+1. Term points therefore sit between
                    ' the wire's two end entries, shifted by two entries per earlier wire.
                    IXYZ = 2 * W(I) - 1 + I
                    If IB = -C(I, 1) Then
                        JLABEL = "GND"
                    Else
                        JLABEL = NSTR(I, 4)
                    End If
                    CRTERM = CR(I) : CITERM = CI(I)
                    If ISEC = 1 Then
                        XDUMM1 = X(IXYZ) : YDUMM1 = Y(IXYZ)
                    Else
                        XDUMM1 = X(IXYZ) * CTH - Y(IXYZ) * STH
                        YDUMM1 = X(IXYZ) * STH + Y(IXYZ) * CTH
                    End If
                    ZDUMM1 = Z(IXYZ) : CRL = CRTERM : CIL = CITERM
                    ' compute and display charge density terms
                    If ICFLAG = 1 Then
                        ' Density is the change from the previous pair over CAREA, with the
                        ' imaginary change negated. For example, LEVEL=1, CRL=0.003, CRLOLD=0.001,
                        ' CIL=0, CILOLD=0.002 and CAREA=0.5 give APPLR=0.004 and APPLI=0.004.
                        APPLR = LEVEL * (CRL - CRLOLD) / CAREA
                        APPLI = -LEVEL * (CIL - CILOLD) / CAREA
                        CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                        SCTERM = NSTR(CTMAG, 5) : SIDENT = NSTR(CPHZ, 2)
                        BCTERM = NSTR(APPLI, 5) : AP1L = NSTR(APPLR, 5)
                        XAVE = (XDUMM1 - XOLD) / 2.0! + XOLD
                        YAVE = (YDUMM1 - YOLD) / 2.0! + YOLD
                        XYZDUM = NSTR(XAVE, 5) : XYZDUM2 = NSTR(YAVE, 5)
                        ZAVE = (ZDUMM1 - ZOLD) / 2.0! + ZOLD
                        XYZDUM3 = NSTR(ZAVE, 5) ' finally get display z-value
                        If MLABEL = "" Then MLABEL = "GND"
                        If MLABEL = JLABEL Then JLABEL = "END"
                        ' PNUMB numbers the printed rows within one frequency, running across all
                        ' sectors and wires.
                        PNUMB = PNUMB + 1
                        Print(3, NSTR(PNUMB, 4), TAB(7), NSTR(ISW, 4), TAB(14), XYZDUM, TAB(24), XYZDUM2)
                        PrintLine(3, TAB(34), XYZDUM3, TAB(44), SCTERM, TAB(54), SIDENT)
                        If ICHERR = 0 And DISPLAYTYPE = 2 Then
                            JTAT = JTAT + 1
                            PDATA(0, JTAT) = XOLD : PDATA(1, JTAT) = YOLD
                            PDATA(2, JTAT) = ZOLD : PDATA(3, JTAT) = XDUMM1
                            PDATA(4, JTAT) = YDUMM1 : PDATA(5, JTAT) = ZDUMM1
                            PDATA(6, JTAT) = CTMAG : PDATA(7, JTAT) = CPHZ
                            ' store center magnitude and phase for annotation
                            APPLI = LEVEL * (CRL + CRLOLD) / 2.0!
                            APPLR = LEVEL * (CIL + CILOLD) / 2.0!
                            CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                            PDATA(8, JTAT) = CTMAG : PDATA(9, JTAT) = CPHZ
                            ' store the wire segment number
                            PDATA(10, JTAT) = ISW
                        End If
                    End If
                    If ICFLAG = 0 Then
                        MLABEL = APPLT
                    Else
                        MLABEL = JLABEL
                    End If
                    ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                    CRLOLD = CRL : CILOLD = CIL
                    ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                    CRLOLD = CRL : CILOLD = CIL
                Next I
578:
                ' set IBONUM to point to the last charge term
                I = ICENDW : IBONUM = C(I, 2)
                If IBONUM = 0 Then IBONUM = IB
                If ICSTAR = 0 And ICENDW = 0 Then IBONUM = IB
                ' End 2 gets its own point unless EnvType is nonzero and J1(IB) is 1.
                If EnvType = 0 Or J1(IB) <> 1 Then
                    IEL = 2 ' set flag to indicate END 2
                    APPLT = "END" : CREAL = 0.0# : CIMAG = 0.0#
                    'compute coordinates for the last charge term of wire Ib
                    If IEL = 1 Then
                        IBEGIN = 2 * (IB - 1) + N(IB, 1)
                    Else
                        ' IEL is 2 here, so the second form applies. For IB=2 and N(2,2)=8, IBEGIN
                        ' = 4+8 = 12, one past the last term's point at 11 when W(8)=2.
                        IBEGIN = 2 * IB + N(IB, 2)
                    End If
                    If IBONUM <> IB And IBONUM <> 0 Then
                        CREAL = CR(I) : CIMAG = CI(I)
                        If ISW > NW Then
                            IEND = (ISEC - 1) * NW + Abs(IBONUM)
                        Else
                            IEND = Abs(IBONUM)
                        End If
                        ' build the label of the joined charge term
                        APPLT = "J" & LTrim(Str(IEND))
                        Select Case IEL * Sign(IBONUM)
                            Case -1
                                APPLT = "1" + APPLT : IBEGIN = 2 * (IB - 1) + N(IB, IEL) + 1
                            Case 1
                                APPLT = "2" + APPLT : IBEGIN = 2 * (IB - 1) + N(IB, IEL) + 1
                            Case -2
                                APPLT = "1" + APPLT : IBEGIN = 2 * IB + N(IB, IEL) - 1
                            Case 2
                                APPLT = "2" + APPLT : IBEGIN = 2 * IB + N(IB, IEL) - 1
                        End Select
                    End If
                    For IBI As Short = 1 To NW
                        If IBI <> IB Then
                            IXYZ1 = N(IBI, 1) : IXYZ2 = N(IBI, 2)
                            Dim IBI1, IBI2, IXYZ3, IXYZ4 As Short
                            If IEL = 2 Then
                                IBI1 = C(IXYZ2, 2) : IBI2 = C(IXYZ1, 1)
                                IXYZ3 = IXYZ2 : IXYZ4 = IXYZ1
                            Else
                                IBI1 = C(IXYZ1, 1) : IBI2 = C(IXYZ2, 2)
                                IXYZ3 = IXYZ1 : IXYZ4 = IXYZ2
                            End If
                            If IBI1 = -IB Then
                                ' subtract the current of the joined wire end from the autocharge
                                CREAL = CREAL - BX2 * CR(IXYZ3)
                                CIMAG = CIMAG - BX2 * CI(IXYZ3)
                                If Mid(APPLT, 2, 1) <> "J" Then
                                    ' change title for autocharge
                                    APPLT = " J" & LTrim(Str(ISW))
                                End If
                            End If
                            If IBI2 = IB Then
                                ' add the current of the joined wire end to the autocharge
                                CREAL = CREAL + BX2 * CR(IXYZ4)
                                CIMAG = CIMAG + BX2 * CI(IXYZ4)
                                If Mid(APPLT, 2, 1) <> "J" Then
                                    ' change title for autocharge
                                    APPLT = " J" & LTrim(Str(ISW))
                                End If
                            End If
                        End If
                    Next IBI
                    ' With no terms, or with a reversed range, there is no last term row, so
                    ' control goes straight to the end row.
                    If (ICSTAR = 0 And ICENDW = 0) Or ICSTAR > ICENDW Then GoTo 595
                    ' A linked end 2 already sits on the last term point with that term's value,
                    ' so a separate last-term row would repeat it.
                    If IBONUM <> IB And Mid(APPLT, 2, 1) = "J" Then GoTo 595
                End If
                ' compute coordinates for the last charge term on the wire
                ICSTART = 2 * W(ICENDW) - 1 + ICENDW
                ' display as GND if the wire end is grounded
                If IB = -IBONUM Then
                    JLABEL = "GND"
                Else
                    JLABEL = NSTR(ICENDW, 4)
                End If
                ' compute charge density terms, display charge data
                CRTERM = CR(ICENDW) : CITERM = CI(ICENDW)
                ' The last term's point uses the same index formula as the interior terms and the
                ' same sector rotation.
                If ISEC = 1 Then
                    XDUMM1 = X(ICSTART) : YDUMM1 = Y(ICSTART)
                Else
                    XDUMM1 = X(ICSTART) * CTH - Y(ICSTART) * STH
                    YDUMM1 = X(ICSTART) * STH + Y(ICSTART) * CTH
                End If
                ZDUMM1 = Z(ICSTART) : CRL = CRTERM : CIL = CITERM
                ' compute and display charge density terms
                If ICFLAG = 1 Then
                    ' Same density formula as the interior rows, pairing the last term with the
                    ' previous point.
                    APPLR = LEVEL * (CRL - CRLOLD) / CAREA
                    APPLI = -LEVEL * (CIL - CILOLD) / CAREA
                    CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                    SCTERM = NSTR(CTMAG, 5) : SIDENT = NSTR(CPHZ, 2)
                    BCTERM = NSTR(APPLI, 5) : AP1L = NSTR(APPLR, 5)
                    XAVE = (XDUMM1 - XOLD) / 2.0! + XOLD
                    YAVE = (YDUMM1 - YOLD) / 2.0! + YOLD
                    XYZDUM = NSTR(XAVE, 5) : XYZDUM2 = NSTR(YAVE, 5)
                    ZAVE = (ZDUMM1 - ZOLD) / 2.0! + ZOLD
                    XYZDUM3 = NSTR(ZAVE, 5)
                    If MLABEL = "" Then MLABEL = "GND"
                    If MLABEL = JLABEL Then JLABEL = "END"
                    PNUMB = PNUMB + 1
                    Print(3, NSTR(PNUMB, 4), TAB(7), NSTR(ISW, 4), TAB(14), XYZDUM, TAB(24), XYZDUM2)
                    PrintLine(3, TAB(34), XYZDUM3, TAB(44), SCTERM, TAB(54), SIDENT)
                    If ICHERR = 0 And DISPLAYTYPE = 2 Then
                        JTAT = JTAT + 1
                        PDATA(0, JTAT) = XOLD : PDATA(1, JTAT) = YOLD
                        PDATA(2, JTAT) = ZOLD : PDATA(3, JTAT) = XDUMM1
                        PDATA(4, JTAT) = YDUMM1 : PDATA(5, JTAT) = ZDUMM1
                        PDATA(6, JTAT) = CTMAG : PDATA(7, JTAT) = CPHZ
                        ' store center magnitude and phase for annotation
                        APPLI = LEVEL * (CRL + CRLOLD) / 2.0!
                        APPLR = LEVEL * (CIL + CILOLD) / 2.0!
                        CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                        PDATA(8, JTAT) = CTMAG : PDATA(9, JTAT) = CPHZ
                        ' store segment identification
                        PDATA(10, JTAT) = ISW
                    End If
                End If
                If ICFLAG = 0 Then
                    MLABEL = APPLT
                Else
                    MLABEL = JLABEL
                End If
                ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                CRLOLD = CRL : CILOLD = CIL
                ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                CRLOLD = CRL : CILOLD = CIL
                ' When J1(IB) is 1 no end-2 row is written. This also keeps the end row from using
                ' CREAL and IBEGIN left over from an earlier step when the end-2 block was
                ' skipped.
                If J1(IB) = 1 Then GoTo 598
595:
                ' display the end charge term of the wire
                CRTERM = CREAL : CITERM = CIMAG : ICSTART = IBEGIN
                If ISEC = 1 Then
                    XDUMM1 = X(ICSTART) : YDUMM1 = Y(ICSTART)
                Else
                    XDUMM1 = X(ICSTART) * CTH - Y(ICSTART) * STH
                    YDUMM1 = X(ICSTART) * STH + Y(ICSTART) * CTH
                End If
                ZDUMM1 = Z(ICSTART) : CRL = CRTERM : CIL = CITERM
                If ICFLAG = 1 Then
                    APPLR = LEVEL * (CRL - CRLOLD) / CAREA
                    APPLI = -LEVEL * (CIL - CILOLD) / CAREA
                    CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                    SCTERM = NSTR(CTMAG, 5) : SIDENT = NSTR(CPHZ, 2)
                    BCTERM = NSTR(APPLI, 5) : AP1L = NSTR(APPLR, 5)
                    XAVE = (XDUMM1 - XOLD) / 2.0! + XOLD
                    YAVE = (YDUMM1 - YOLD) / 2.0! + YOLD
                    XYZDUM = NSTR(XAVE, 5) : XYZDUM2 = NSTR(YAVE, 5)
                    ZAVE = (ZDUMM1 - ZOLD) / 2.0! + ZOLD
                    XYZDUM3 = NSTR(ZAVE, 5) ' finally get display z-value
                    If MLABEL = "" Then MLABEL = "GND"
                    If MLABEL = JLABEL Then JLABEL = "END"
                    PNUMB = PNUMB + 1
                    Print(3, NSTR(PNUMB, 4), TAB(7), NSTR(ISW, 4), TAB(14), XYZDUM, TAB(24), XYZDUM2)
                    PrintLine(3, TAB(34), XYZDUM3, TAB(44), SCTERM, TAB(54), SIDENT)
                    If ICHERR = 0 And DISPLAYTYPE = 2 Then
                        JTAT = JTAT + 1
                        PDATA(0, JTAT) = XOLD : PDATA(1, JTAT) = YOLD
                        PDATA(2, JTAT) = ZOLD : PDATA(3, JTAT) = XDUMM1
                        PDATA(4, JTAT) = YDUMM1 : PDATA(5, JTAT) = ZDUMM1
                        PDATA(6, JTAT) = CTMAG : PDATA(7, JTAT) = CPHZ
                        ' store center magnitude and phase for annotation
                        APPLI = LEVEL * (CRL + CRLOLD) / 2.0!
                        APPLR = LEVEL * (CIL + CILOLD) / 2.0!
                        CTMAG = Magnum(APPLI, APPLR) : CPHZ = ATAN2(APPLI, APPLR)
                        PDATA(8, JTAT) = CTMAG : PDATA(9, JTAT) = CPHZ
                        ' store the wire segment number
                        PDATA(10, JTAT) = ISW
                    End If
                End If
                If ICFLAG = 0 Then
                    MLABEL = APPLT
                Else
                    MLABEL = JLABEL
                End If
                ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                CRLOLD = CRL : CILOLD = CIL
                ICFLAG = 1 : XOLD = XDUMM1 : YOLD = YDUMM1 : ZOLD = ZDUMM1
                CRLOLD = CRL : CILOLD = CIL
598:
            Next IB
        Next ISEC
        ' The extra pairs are read past NP so that the next CFREQ read lands on the following
        ' frequency's record. For example, NSECTOR=4, NP=10 and NRSEG=2 give ITA=34, so pairs
        ' 11..34 are consumed.
        If NRSEG > 1 Then
            ITA = (NSECTOR - 1) * (NP - NRSEG) + NP
            For I1 = NP + 1 To ITA
                Input(11, CR(I1)) : Input(11, CI(I1))
            Next I1
        End If
        ' Control goes back for the next frequency record; only the zero marker or an error leaves
        ' the loop.
        GoTo AA

CERR:   ' reached when the data file holds bad data
        ' The user sees one error box, and the rest of the file is not read.
        Msg = "Error has occurred in Charge dosplay!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' PNUMB is reset and PDATA dropped so no partial table or plot data remains.
        ICHERR = 1 : PNUMB = 0
        PDATA = Nothing ' free the plot data array
        FileClose() : Dim TFILE As String = FILENAME & ".QT"
        ' The .QT output written so far is deleted, leaving no incomplete charge table on disk.
        If FILEEXISTS(TFILE) Then Kill(TFILE)
    End Sub

End Module
