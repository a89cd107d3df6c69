Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module MINDISPL
    '=================================================
    Sub PtCheck()
        '=================================================
        'Determines whether a geometry data point refers to more than one wire end point.
        'Check END points of a wire versus all other END points of adjacent wires, if any.
        'Calling routine: DIAGNOSTIC()
        '=================================================
        Dim nd2, nd1_old As Short
        Dim i, j, n3, k, num2old As Short
        Dim XX, YY As Single
        Dim d1, d3 As Single
        Dim num2() As Short

        For n3 = 1 To NN - 1
            For k = n3 + 1 To NN
                XX = DN(1, n3) - DN(1, k)
                YY = DN(2, n3) - DN(2, k)
                d3 = DN(3, n3) - DN(3, k)
                d1 = XX * XX + YY * YY + d3 * d3
                d1 = Math.Sqrt(d1)
                ' Two points closer than 1e-6 model units count as one point. Wire ends that use
                ' the higher index k are moved to the lower index n3, so the lowest index of a
                ' group survives.
                If d1 <= 0.000001 Then
                    For i = 1 To NW
                        If ND(1, i) = k Then
                            ND(1, i) = n3
                        ElseIf ND(2, i) = k Then
                            ND(2, i) = n3
                        End If
                    Next i
                End If
            Next k
        Next n3

        ' num2 maps each old point index to its new, compacted index. Points that no wire end uses
        ' map to 0 and are dropped. Example: with four points and point 2 unused, num2 is 1, 0, 2,
        ' 3.
        ReDim num2(NN)
        j = 0
        For i = 1 To NN
            nd2 = 0
            For n3 = 1 To NW
                If i = ND(1, n3) Then
                    nd2 = 1
                ElseIf i = ND(2, n3) Then
                    nd2 = 1
                End If
            Next n3
            If nd2 = 1 Then
                j = j + 1
                num2(i) = CShort(j)
            Else
                num2(i) = 0
            End If
        Next i

        For i = 1 To NN
        Next i

        ' Numbering keeps the original order, so num2(n3) <= n3. Copying in ascending order
        ' therefore never overwrites a point before it has been read.
        For n3 = 1 To NN
            If num2(n3) > 0 Then
                DN(1, num2(n3)) = DN(1, n3)
                DN(2, num2(n3)) = DN(2, n3)
                DN(3, num2(n3)) = DN(3, n3)
            End If
        Next n3

        ' Every wire end refers to a point that was counted above, so no end is mapped to 0.
        For n3 = 1 To NW
            nd1_old = ND(1, n3)
            ND(1, n3) = num2(nd1_old)
            num2old = ND(2, n3)
            ND(2, n3) = num2(num2old)
        Next n3
        ' Entries of DN above the new NN keep their old values and are no longer part of the
        ' model.
        NN = CShort(j)
    End Sub
    Sub WireCheck1()
        '=================================================
        'Application: This Sub checks for wires placed below the ground plane
        'Calling routine: DIAGNOSTIC()
        '=================================================
        Dim index1, n3, num0 As Short
        Dim d1, d2 As Single
        Dim num3() As Short

        ' num3 gives each kept wire its new index, and 0 to a dropped wire. New indices never
        ' exceed old ones, so the in-place copy below works in ascending order.
        ReDim num3(NW)
        num0 = 0
        For index1 = 1 To NW
            d1 = DN(3, ND(1, index1))
            d2 = DN(3, ND(2, index1))
            n3 = 1
            ' A wire lying entirely at z = 0 is dropped, as is any wire with an end below z = 0. A
            ' wire with one end at z = 0 and the other above it is kept.
            If d1 = 0 And d2 = 0 Then
                num3(index1) = 0
            ElseIf d1 < 0 Then
                num3(index1) = 0
            ElseIf d2 < 0 Then
                num3(index1) = 0
            Else
                num0 = num0 + 1
                num3(index1) = CShort(num0)
            End If
        Next index1

        ' Only A, NS, ND and CAP are shifted to the new wire index.
        For index1 = 1 To NW
            If num3(index1) > 0 Then
                A(CShort(num3(index1))) = A(index1)
                NS(CShort(num3(index1))) = NS(index1)
                ND(1, num3(index1)) = ND(1, index1)
                ND(2, num3(index1)) = ND(2, index1)
                CAP(0, num3(index1)) = CAP(0, index1)
                CAP(1, num3(index1)) = CAP(1, index1)
            End If
        Next index1
        ' NW can become 0 here if every wire is dropped.
        NW = CShort(num0)
    End Sub

    Sub WireCheck2()
        '=================================================
        'Application: This Sub checks for a zero length wire segment
        'Calling routine:  DIAGNOSTIC()
        '=================================================
        Dim index1, num0 As Short
        Dim X1, X2, Y1, Y2, Z1, Z2, dx, dy, dz, dt As Single
        Dim num3() As Short

        ReDim num3(NW)
        num0 = 0
        For index1 = 1 To NW
            X1 = DN(1, ND(1, index1))
            Y1 = DN(2, ND(1, index1))
            Z1 = DN(3, ND(1, index1))
            X2 = DN(1, ND(2, index1))
            Y2 = DN(2, ND(2, index1))
            Z2 = DN(3, ND(2, index1))
            dx = X2 - X1
            ' Each axis difference smaller than a tenth of the radius is treated as zero before
            ' the length is taken.
            If Math.Abs(dx) < (A(index1) / 10) Then dx = 0
            dy = Y2 - Y1
            If Math.Abs(dy) < (A(index1) / 10) Then dy = 0
            dz = Z2 - Z1
            If Math.Abs(dz) < (A(index1) / 10) Then dz = 0
            dt = CSng(Math.Sqrt(dx * dx + dy * dy + dz * dz))
            ' A wire is kept only if its length exceeds its own radius, so short wires are dropped
            ' as well as zero-length ones. Example: with radius 0.01 and ends 0.005 apart in x, dx
            ' is kept but dt = 0.005, so the wire is dropped.
            If dt > A(index1) Then
                num0 = num0 + 1
                num3(index1) = num0
            Else
                num3(index1) = 0
            End If
        Next index1

        For index1 = 1 To NW
            If num3(index1) > 0 Then
                A(CShort(num3(index1))) = A(index1)
                NS(CShort(num3(index1))) = NS(index1)
                ND(1, num3(index1)) = ND(1, index1)
                ND(2, num3(index1)) = ND(2, index1)
                CAP(0, num3(index1)) = CAP(0, index1)
                CAP(1, num3(index1)) = CAP(1, index1)
            End If
        Next index1
        NW = CShort(num0)
    End Sub

    Sub Displacement()
        Dim index1, index2 As Short
        Dim ctr, n1 As Short
        Dim m3, d1, q1, ymin As Single
        Dim X1, Y1, Z1, X2, Y2, Z2, X3, Y3, Z3, X4, Y4, Z4 As Single
        Dim px, py, pz, ax, ay, az, bx, by, bz, length As Single
        Dim m, n As Single
        Dim Va, aLen, bLen, cLen, dLen, eLen, fLen As Single

        ctr = 0
        PrintLine(5, "")
        PrintLine(5, "WIRE PLACEMENT")

        For index1 = 1 To NW - 1                            'Check segment 1 from segment 1 to NW
            For index2 = index1 + 1 To NW                     'Check from 2 to NW for segments that may be colinear
                'in the Z-V-6 Version of this calculation this test
                'was different
                m3 = (A(index1) + A(index2)) * GEOERROR(6)        'm3 = threshold value for colinearity and displacement

                'get the X and Y values for the end points of the given 2 comparable segments 
                'Note:  segment if defined by the vector of the two end points
                'hence 
                'X1, Y1, and Z1 are end point 1 of segment 1
                'X2, Y2, and Z2 are end point 2 of segment 1
                'X3, Y3, and Z3 are end point 1 of segment 2
                'X4, Y4, and Z4 are end point 2 of segment 2
                X1 = DN(1, ND(1, index1)) : Y1 = DN(2, ND(1, index1)) : Z1 = DN(3, ND(1, index1))
                X2 = DN(1, ND(2, index1)) : Y2 = DN(2, ND(2, index1)) : Z2 = DN(3, ND(2, index1))
                X3 = DN(1, ND(1, index2)) : Y3 = DN(2, ND(1, index2)) : Z3 = DN(3, ND(1, index2))
                X4 = DN(1, ND(2, index2)) : Y4 = DN(2, ND(2, index2)) : Z4 = DN(3, ND(2, index2))

                ' Wires that share an end point are joined at a junction and are not tested
                ' against each other.
                If ND(1, index1) = ND(1, index2) Or ND(1, index1) = ND(2, index2) Then GoTo OpLimit
                If ND(2, index1) = ND(1, index2) Or ND(2, index1) = ND(2, index2) Then GoTo OpLimit

                px = X2 - X1 'distance in the x direction between the end points of segment 1
                py = Y2 - Y1 'distance in the y direction between the end points of segment 1
                pz = Z2 - Z1 'distance in the z direction between the end points of segment 1
                ax = X4 - X3 'distance in the x direction between the end points of segment 2
                ay = Y4 - Y3 'distance in the y direction between the end points of segment 2
                az = Z4 - Z3 'distance in the z direction between the end points of segment 2

                'check for parallelity in the absence of overlapping
                'checking cross product (px,py,pz)x(ax,ay,az)=(bx,by,bz) = 0
                'cross product of a and b (bx,by,bz) will equal 0 if the 2 segments are parallel
                bx = py * az - pz * ay
                by = pz * ax - px * az
                bz = px * ay - py * ax
                ' length is the magnitude of the cross product. It is near zero for parallel
                ' pairs, and those pairs, collinear ones included, skip the displacement test.
                length = CSng(Math.Sqrt(bx * bx + by * by + bz * bz))

                'unlikely to have exactly 0 so smaller value is substituted
                If Math.Abs(length) < 0.000001 Then GoTo Overlap 'if parallel, GOTO Overlap

                'dot product of the offset between the lines with the cross product
                m = X3 - X1
                n = Y3 - Y1
                q1 = Z3 - Z1
                Va = m * bx + n * by + q1 * bz

                ' d1 is the quantity compared with m3. A pair is reported when d1 is below the
                ' threshold m3.
                d1 = Math.Abs(Va / length)

                If m3 > d1 Then
                    ctr = 1
                    PrintLine(5, "    wires " & CStr(index1) & " and " & CStr(index2) & " displacement = " & Str(d1))
                End If

Overlap:
                'determine side lengths of the quadilateral formed by the end points of the two comparable segments 1 and 2
                px = X2 - X1
                py = Y2 - Y1
                pz = Z2 - Z1
                aLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                px = X3 - X1
                py = Y3 - Y1
                pz = Z3 - Z1
                cLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                px = X2 - X3
                py = Y2 - Y3
                pz = Z2 - Z3
                fLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                px = X4 - X3
                py = Y4 - Y3
                pz = Z4 - Z3
                eLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                px = X4 - X1
                py = Y4 - Y1
                pz = Z4 - Z1
                bLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                px = X4 - X2
                py = Y4 - Y2
                pz = Z4 - Z2
                dLen = CSng(Math.Sqrt(px * px + py * py + pz * pz))

                ' n1 = 1 means the pair is still a candidate for overlap. Each test below can only
                ' clear it.
                n1 = 0
                'test to see if triangle exists
                'Answers the question, can you form a triangle out of the proposed segments
                '5 sided quadilateral with 2 sides formed by segments
                If aLen >= cLen And aLen >= fLen Then
                    DisDiff = Math.Abs(aLen - (cLen + fLen))
                ElseIf cLen >= aLen And cLen >= fLen Then
                    DisDiff = Math.Abs(cLen - (aLen + fLen))
                ElseIf fLen >= aLen And fLen >= cLen Then
                    DisDiff = Math.Abs(fLen - (aLen + cLen))
                End If
                If DisDiff < m3 Then n1 = 1

                'test to see if second triangle exists
                'answers the question can you form a triangle out of the proposed segments
                '5 sided quadilateral with 2 sides formed by segments
                If n1 = 1 Then
                    ' cLen, bLen and eLen are the sides of the triangle formed by points 1, 3 and
                    ' 4. This checks whether point 1 lies near the line of wire 2.
                    If cLen >= bLen And cLen >= eLen Then
                        DisDiff = Math.Abs(cLen - (bLen + eLen))
                    ElseIf bLen >= cLen And bLen >= eLen Then
                        DisDiff = Math.Abs(bLen - (cLen + eLen))
                    ElseIf eLen >= cLen And eLen >= bLen Then
                        DisDiff = Math.Abs(eLen - (cLen + bLen))
                    End If
                    If DisDiff >= m3 Then n1 = 0
                End If

                'test if segments overlap
                If n1 = 1 Then
                    ' ymin ends up holding the largest of the four end-to-end distances. If that
                    ' distance exceeds the combined wire lengths, the wires lie apart on the line.
                    ' Example: with lengths 1 and 1, a far-end distance of 2.5 > 2 clears n1.
                    ymin = 0
                    If bLen > ymin Then ymin = bLen
                    If cLen > ymin Then ymin = cLen
                    If fLen > ymin Then ymin = fLen
                    If dLen > ymin Then ymin = dLen
                    If ymin > aLen + eLen Then n1 = 0
                End If
                'if the segments overlap print to GEV file index1 and index2
                If n1 = 1 Then
                    ctr = 1
                    PrintLine(5, "    wires " & CStr(index1) & " and " & CStr(index2) & " are collinear and overlapped!")
                End If

OpLimit:
            Next index2
        Next index1

        ' ctr is set by either test, so this message appears only when no pair was reported.
        If ctr = 0 Then
            PrintLine(5, "    No detected violations!")
        End If
    End Sub

    Sub DIAGNOSTIC()
        '=================================================
        'UPDATE: June 18, 2012
        'This Sub is used to create diagnostic messages after the user creates or loads
        'a geometry model.  It checks for many common mistakes made by NEC users
        'when defining a model to be analyzed as it pertains to the distance between nodes, wire radii,
        'and the intensity of its currents.  It is not flawless; errors may still
        'be made in more complicated conductor arrangements, especially
        'those consisting of parallel conductors.
        '=================================================
        Dim index2, index3 As Short
        Dim num_error As Short
        Dim d2, d3, d4 As Single
        Dim Fmax As Single
        Dim lambda_min As Single
        Dim dimMult As Double
        Dim lMIN, lMAX As Short

        ' Any runtime error jumps to the handler, which closes file 5. DIRTY is then left
        ' unchanged.
        On Error GoTo Error_Renamed
        MERR = "DEFINITION EVALUATION"
        If NW = 0 Then
            Msg = " (i.e. no wires)!"
            Msg = "Geometry not defined" & Msg
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Create .GEV file to contain the geometry  evaluation
        If FILEEXISTS(FILENAME & ".GEV") Then
            Kill(FILENAME & ".GEV")
        End If
        FileOpen(5, FILENAME & ".GEV", OpenMode.Output)
        Msg = FILENAME & Chr(13) & Chr(10) & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
        PrintLine(5, Msg)
        PrintLine(5, "")

        'Start processing in Diagnostic
        WireCheck2() 'checks for zero lengths

        If EnvType > 0 Then
            WireCheck1() 'checks for wires below the ground.
        End If

        PtCheck() 'check whether a geometry data point refers to more than one wire end point.

        'This Sub determines the highest numbered segment possible in a given model
        SEGMENTATION()
        PrintLine(5, "GEOMETRY GUIDELINES EVALUATION")
        PrintLine(5, "  The user should consider GEOMETRY GUIDELINES EVALUATION for")
        PrintLine(5, "  POSSIBLE changes to the GEOMETRY DEFINITION!")

        Fmax = MMFREQ()
        ' 299.8 / f is the wavelength in meters, as the report labels it. Dividing by 360 gives
        ' meters per degree at LFREQ(1). Example: a scaled frequency of 14 gives 21.41 m, or about
        ' 0.0595 m per degree.
        DimChange(4) = 299.8 / (LFREQ(1) * FREQCHANGE(FreqType)) / 360
        ' The shortest wavelength comes from the highest frequency. It gives the largest
        ' segment-to-wavelength and radius-to-wavelength ratios, so it is the strictest case.
        lambda_min = CSng(299.8 / (Fmax * FREQCHANGE(FreqType)))

        PrintLine(5, "    maximum frequency = " & NSTR(Fmax, 5) & " " & Trim(FREQUNIT(FreqType)))
        PrintLine(5, "    shortest wavelength = " & NSTR(lambda_min, 5) & " meters")
        PrintLine(5, "    number of wires = " & CStr(NW))
        PrintLine(5, "")

        PrintLine(5, "WIRE DIAGNOSTICS")
        num_error = 0
        PrintLine(5, "  segment length to wavelength ratio:")
        For index2 = 1 To NW
            d2 = CSng(S(index2) * DimChange(DimType) / lambda_min)
            ' A ratio of exactly zero is always an error. Values between GEOWARN and GEOERROR give
            ' a warning. num_error is only a flag for the summary line.
            If d2 > GEOERROR(1) Or d2 = 0 Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - error " & d2)
            ElseIf d2 > GEOWARN(1) Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - warning " & d2)
            End If
        Next index2
        If num_error = 0 Then
            PrintLine(5, "    No detected violations!")
        End If

        num_error = 0
        PrintLine(5, "  segment length to radius ratio")
        'Radius is weighted differently if in wavelengths
        If DimType = 4 Then
            dimMult = 1 'for wavelength NOT degrees
        Else
            dimMult = DimChange(DimType)
        End If
        For index2 = 1 To NW
            'SegtoRad
            d2 = CSng(S(index2) * DimChange(DimType) / (A(index2) * dimMult))
            ' For segment length to radius, small ratios are the problem, so the comparisons run
            ' the other way.
            If d2 < GEOERROR(2) Or d2 = 0 Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - error " & d2)
            ElseIf d2 < GEOWARN(2) Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - warning " & d2)
            End If
        Next index2
        If num_error = 0 Then
            PrintLine(5, "    No detected violations!")
        End If

        num_error = 0
        PrintLine(5, "  radius to wavelength ratio:")
        For index2 = 1 To NW
            If DimType = 4 Then
                d2 = CSng(A(index2) / lambda_min) 'special for wavelength 
            Else
                'RadtoLam
                d2 = CSng(A(index2) * DimChange(DimType) / lambda_min)
            End If
            If d2 > GEOERROR(3) Or d2 = 0 Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - error " & d2)
            ElseIf d2 > GEOWARN(3) Then
                num_error = 1
                PrintLine(5, "    wire " & CStr(index2) & " - warning " & d2)
            End If
        Next index2
        If num_error = 0 Then
            PrintLine(5, "    No detected violations!")
        End If

        If NW > 1 Then
            num_error = 0
            PrintLine(5, "  junction segment length ratio")
            For index2 = 1 To NN 'NN is the number of nn points "JUNCTIONS"
                d2 = 0.0
                ' d4 starts near the largest Single value so that the first connected wire sets
                ' the minimum.
                d4 = 1.0E+38
                lMAX = 0
                lMIN = 0
                For index3 = 1 To NW
                    If ND(1, index3) = index2 Or ND(2, index3) = index2 Then 'ND definition of NN points
                        If S(index3) > d2 Then
                            d2 = S(index3)
                            lMAX = index3
                        End If
                        If S(index3) < d4 Then
                            d4 = S(index3)
                            lMIN = index3
                        End If
                    End If
                Next index3
                ' This skips points that no wire uses (lMAX = lMIN = 0) and points touched by only
                ' one wire. It also skips points where the first wire found is both longest and
                ' shortest, since the comparisons are strict. d4 > 0 prevents division by zero.
                If d4 > 0.0 And lMAX <> lMIN Then
                    'SEGtoSeg
                    d3 = CSng(d2 / d4)
                    If d3 > GEOERROR(4) Then
                        num_error = 1
                        PrintLine(5, "    wires " & CStr(lMAX) & " and " & CStr(lMIN) & " junction at geometry point " & _
                        CStr(index2) & " - error " & d3)
                    ElseIf d3 > GEOWARN(4) Then
                        num_error = 1
                        PrintLine(5, "    wires " & CStr(lMAX) & " and " & CStr(lMIN) & " junction at geometry point " & _
                        CStr(index2) & " - warning " & d3)
                    End If
                End If
            Next index2
            If num_error = 0 Then
                PrintLine(5, "    No detected violations!")
            End If

            num_error = 0
            PrintLine(5, "  junction radius ratio")
            For index2 = 1 To NN
                d2 = 0
                d4 = 1.0E+38
                lMAX = 0
                lMIN = 0
                For index3 = 1 To NW
                    If ND(1, index3) = index2 Or ND(2, index3) = index2 Then 'ND definition of NN points
                        If A(index3) > d2 Then
                            d2 = A(index3)
                            lMAX = index3
                        End If
                        If A(index3) < d4 Then
                            d4 = A(index3)
                            lMIN = index3
                        End If
                    End If
                Next index3
                ' The same rules apply as for the segment ratio: at least two distinct wires are
                ' needed, and the smallest radius must be non-zero.
                If d4 > 0.0 And lMAX <> lMIN Then
                    'RadToRad 
                    d3 = CSng(d2 / d4)
                    If d3 > GEOERROR(5) Then
                        PrintLine(5, "    wires " & CStr(lMAX) & " and " & CStr(lMIN) & " junction at geometry point " & _
                        CStr(index2) & " - error " & d3)
                        num_error = 1
                    ElseIf d3 > GEOWARN(5) Then
                        PrintLine(5, "    wires " & CStr(lMAX) & " and " & CStr(lMIN) & " junction at geometry point " & _
                        CStr(index2) & " - warning " & d3)
                        num_error = 1
                    End If
                End If
            Next index2
            If num_error = 0 Then
                PrintLine(5, "    No detected violations!")
            End If
        End If

        ' Displacement runs only with a positive threshold and at least two wires to compare.
        If GEOERROR(6) > 0 And NW > 1 Then
            Displacement()
        End If

        ' This section is written only when DIRTY is 1. DIRTY is set to 2 only after a complete
        ' report.
        If DIRTY = 1 Then
            PrintLine(5, "")
            PrintLine(5, "ELECTRICAL DESCRIPTION")
            PrintLine(5, "  The geometry description has changed.")
            PrintLine(5, "  The physical locations in Electric Desciptions")
            PrintLine(5, "  need to be reviewed.  These options include")
            If NSOURCE > 0 Then
                PrintLine(5, "    Voltage and Current: " & Str(NSOURCE) & " sources")
            End If
            If NLOADS > 0 Then
                PrintLine(5, "    Passive loads: " & Str(NLOADS) & " loads")
            End If
            If NNetwork > 0 Then
                PrintLine(5, "    Two-port networks: " & Str(NNetwork) & " networks")
            End If
            If NTxLines > 0 Then
                PrintLine(5, "    Two-port transmission lines: " & Str(NTxLines) & " lines")
            End If
            PrintLine(5, "    Two-port coupling")
        End If
        FileClose(5)
        DIRTY = 2
        Exit Sub

Error_Renamed:
        Msg = "Error in DEFINITION EVALUATION.  Closely check the Geomery Definition"
        MessageBox.Show(Msg, "PROBLEM DEFINITION EVALUATION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        FileClose(5)
    End Sub

End Module
