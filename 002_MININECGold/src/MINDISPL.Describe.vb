' Writes a plain-text summary of the current antenna model to FILENAME & ".DST" through file
' number 3, reading only module-level counts and arrays filled elsewhere. Sections follow a fixed
' order: header and problem description, wire geometry, per-wire extremes, frequency sweeps with
' segment lengths in wavelengths, sources, loads and passive circuits, wire loading, two-port
' networks, transmission lines, and ground media. A section whose count is zero is either skipped
' or replaced by a one-line notice. File number 3 must be free when this runs, and it is closed
' only at the end.
Option Strict Off
Option Explicit On

Partial Module MINDISPL

	Public Sub DESCRIBE()

		' *** subroutine to provide antenna description ***

		Static AKA(2) As String
		Static AM(3) As String
		Dim CH As String
		Dim IP As Short
		Dim IX As Short
		Dim ms1 As Short
		Dim no As Short
		Dim ln As Short
		Dim i As Short
		Dim Ms As Short
		Dim max8 As Single
		Dim minx2 As Single
		Dim t1 As Single
		Dim lgsat As Single
		Dim lambdaa As Single
		Dim lambdab As Single
		Dim capmsg As String
		Dim str1 As String
		Dim str2 As String
		Dim str3 As String
		Dim str4 As String
		Dim str5 As String

		CH = ""
		AM(1) = "resistor (ohms)"
		AM(2) = "inductor (mH)"
		AM(3) = "capacitor (uF)"


		' A zero result stops the routine only when Err is set: error 32755 exits silently and any
		' other error shows a message box first. A zero result with Err.Number 0 falls through,
		' and the summary is still written.
		If FILEEXISTS(FILENAME & FDESIG) = 0 Then
			If Err().Number = 32755 Then
				Exit Sub
			ElseIf Err().Number Then
				Msg = "Error has occurred in Definition Summary display!"
				If Msg > "" Then MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If
		End If


		' Output mode creates the summary file or overwrites an existing one, so each run replaces
		' the previous summary.
		FileOpen(3, FILENAME & ".DST", OpenMode.Output)

		Msg = FILENAME & vbCrLf & Date.Now.ToString("HH:mm:ss dddd, dd MMMM yyyy")
		PrintLine(3, Msg)
		PrintLine(3, "")

		' *** add file description if one exists ***
		If PROBLEMDESC > "" Then
			' no counts characters since the last forced break. Once it reaches 400, the next
			' space becomes a line break instead of being printed. For example, with a space at
			' position 410, characters 1 to 409 go on the first line and counting restarts after
			' that space.
			no = 0
			ln = Len(PROBLEMDESC)
			For i = 1 To ln
				no = no + 1
				str1 = Mid(PROBLEMDESC, i, 1)
				If no >= 400 Then
					If str1 = " " Then
						no = 0
						PrintLine(3, "")
					Else
						Print(3, str1)
					End If
				Else
					Print(3, str1)
				End If
			Next i
			PrintLine(3, "")
			PrintLine(3, "")
		End If


		PrintLine(3, "GEOMETRY")
		' *** units & wire coordinates ***

		If DimType = 4 Then
			PrintLine(3, "Wire coordinates in degrees; other dimensions in meters")
		Else
			PrintLine(3, "Dimensions in " & FU(DimType))
		End If

		PrintLine(3, "Environment: " & GroundType(EnvType))
		' The TAB columns here (7, 12, 23, 34, 45, 56) are the same columns the per-wire rows
		' below use, so headings and values line up.
		Print(3, "wire", TAB(7), "caps", TAB(12))

		Select Case CoorType
			Case 0
				Print(3, "X", TAB(23), "Y", TAB(34), "Z")
			Case 1
				Print(3, "Radius", TAB(23), "Angle", TAB(34), "Z")
			Case 2
				Print(3, "Distance", TAB(23), "Angle", TAB(34), "Z")
		End Select

		PrintLine(3, TAB(45), "radius", TAB(56), "segs")

		' Each wire prints two rows. The first holds the wire number, cap ends, end-1 coordinates,
		' radius and segment count. The second holds only the end-2 coordinates. A node index
		' above NN prints "node not defined!" instead of coordinates.
		For IP = 1 To GLOBAL_Renamed.NW
			Ms = ND(1, IP)
			ms1 = ND(2, IP)

			' A CAP entry equal to 0 marks that end as listed in the caps column. Both zero gives
			' "1,2", and both nonzero gives "none".
			capmsg = "none"
			If CAP(0, IP) = 0 And CAP(1, IP) = 0 Then
				capmsg = "1,2"
			ElseIf CAP(0, IP) = 0 Then
				capmsg = "1"
			ElseIf CAP(1, IP) = 0 Then
				capmsg = "2"
			End If

			str2 = NSTR(A(IP), 5)

			If Ms > NN Then
				Print(3, NSTR(IP, 4), TAB(7), capmsg, TAB(12), "node not defined!")
				PrintLine(3, TAB(45), str2, TAB(56), NSTR(NS(IP), 4))
			Else
				str3 = NSTR(DN(1, Ms), 5)
				str4 = NSTR(DN(2, Ms), 5)
				str5 = NSTR(DN(3, Ms), 5)
				Print(3, IP, TAB(7), capmsg, TAB(12), str3, TAB(23), str4)
				PrintLine(3, TAB(34), str5, TAB(45), str2, TAB(56), NSTR(NS(IP), 4))
			End If

			If ms1 > NN Then
				PrintLine(3, TAB(12), "node not defined!")
			Else
				str3 = NSTR(DN(1, ms1), 5)
				str4 = NSTR(DN(2, ms1), 5)
				str5 = NSTR(DN(3, ms1), 5)
				PrintLine(3, TAB(12), str3, TAB(23), str4, TAB(34), str5)
			End If
		Next IP

		PrintLine(3, "Number of wires              = " & NSTR(NW, 4))
		PrintLine(3, "Number of current ports      = " & NSTR(NP, 4))


		' Every extreme starts from wire 1 and changes only on a strict comparison, so ties keep
		' the lowest wire number. Contents differ from the names: tshortest/longestwire hold the
		' largest S, littlestsat/shortestwire the smallest S, sihistsat/highestseg1 the largest
		' S/A, lowestsat/IS5 the smallest S/A, bigbhsat/highbh the largest A and bighrat/littlebh
		' the smallest A.
		Dim longestwire As Short = 1
		Dim tshortest As Single = S(1)
		Dim shortestwire As Short = 1
		Dim littlestsat As Single = S(1)
		Dim sihistsat As Single = S(1) / A(1)
		Dim highestseg1 As Short = 1
		Dim lowestsat As Single = sihistsat
		Dim IS5 As Short = 1
		Dim bigbhsat As Single = A(1)
		Dim highbh As Short = 1
		Dim bighrat As Single = A(1)
		Dim littlebh As Short = 1

		If NW > 1 Then
			For IX = 2 To NW

				If S(IX) > tshortest Then
					tshortest = S(IX)
					longestwire = IX
				End If

				If S(IX) < littlestsat Then
					littlestsat = S(IX)
					shortestwire = IX
				End If

				lgsat = S(IX) / A(IX)

				If lgsat > sihistsat Then
					sihistsat = lgsat
					highestseg1 = IX
				End If

				If lgsat < lowestsat Then
					lowestsat = lgsat
					IS5 = IX
				End If

				If A(IX) > bigbhsat Then
					bigbhsat = A(IX)
					highbh = IX
				End If

				If A(IX) < bighrat Then
					bighrat = A(IX)
					littlebh = IX
				End If

			Next IX
		End If

		PrintLine(3, TAB(23), "minimum", TAB(42), "maximum")
		Print(3, "Individual wires", TAB(23), "wire", TAB(31), "value")
		PrintLine(3, TAB(42), "wire", TAB(49), "value")

		str3 = NSTR(tshortest, 5)
		str4 = NSTR(littlestsat, 5)
		Print(3, "segment length", TAB(23), NSTR(shortestwire, 4), TAB(31), str4)
		PrintLine(3, TAB(42), NSTR(longestwire, 4), TAB(49), str3)


		' The segment/radius row is left out when DimType is 4, the degree-coordinate mode.
		If DimType < 4 Then
			str3 = NSTR(sihistsat, 5)
			str4 = NSTR(lowestsat, 5)
			Print(3, "segment/radius ratio", TAB(23), NSTR(IS5, 4), TAB(31), str4)
			PrintLine(3, TAB(42), NSTR(highestseg1, 4), TAB(49), str3)
		End If

		str3 = NSTR(bigbhsat, 5)
		str4 = NSTR(bighrat, 5)
		Print(3, "radius", TAB(23), NSTR(littlebh, 4), TAB(31), str4)
		PrintLine(3, TAB(42), NSTR(highbh, 4), TAB(49), str3)

		AKA(0) = "aluminum"
		AKA(1) = "copper"
		AKA(2) = "perfect conductor"


		PrintLine(3, "")
		PrintLine(3, "ELECTRICAL DESCRIPTION ")


		' *** find largest and smallest segment lengths  ***

		max8 = S(1)
		' After this loop max8 holds the smallest segment length and minx2 the largest. Both are
		' then scaled by DimChange(DimType) before the wavelength conversion.
		minx2 = S(1)
		If NW > 1 Then
			For IP = 2 To NW
				If S(IP) > minx2 Then minx2 = S(IP)
				If S(IP) < max8 Then max8 = S(IP)
			Next IP
		End If

		minx2 = minx2 * GLOBAL_Renamed.DimChange(DimType)
		max8 = max8 * GLOBAL_Renamed.DimChange(DimType)

		If NIFREQ > 0 Then

			PrintLine(3, "Frequency in " & Trim(FREQUNIT(FreqType)))
			PrintLine(3, "Segment length in wavelengths")

			PrintLine(3, TAB(7), "frequency ", TAB(29), "segment length")

			PrintLine(3, "no.", TAB(7), "lowest", TAB(18), "highest", TAB(29), "minimum", TAB(41), "maximum")

			For IP = 1 To NIFREQ
				' TFREQ 0 means a linear sweep, whose highest frequency is LFREQ +
				' SFREQ*(NSFREQ-1). Any other value means a multiplicative sweep,
				' LFREQ*SFREQ^(NSFREQ-1). With LFREQ 10, SFREQ 2 and NSFREQ 4, these give 16 and
				' 80.
				If TFREQ(IP) = 0 Then
					t1 = LFREQ(IP) + SFREQ(IP) * (NSFREQ(IP) - 1)
				Else
					t1 = LFREQ(IP) * (SFREQ(IP) ^ (NSFREQ(IP) - 1))
				End If

				str3 = NSTR(LFREQ(IP), 5)
				str4 = NSTR(t1, 5)
				Print(3, NSTR(IP, 4), TAB(7), str3, TAB(18), str4)

				lambdaa = LFREQ(IP)

				' The minimum pairs the shortest segment with the lowest frequency, and the
				' maximum pairs the longest segment with the highest frequency. Each product is
				' converted by FREQCHANGE and divided by 299.8 to give the length in wavelengths
				' shown in the header.
				lambdaa = max8 * LFREQ(IP) * FREQCHANGE(FreqType) / 299.8
				lambdab = minx2 * t1 * FREQCHANGE(FreqType) / 299.8

				str3 = NSTR(lambdaa, 5)
				str4 = NSTR(lambdab, 5)
				PrintLine(3, TAB(29), str3, TAB(41), str4)

			Next IP
		Else
			PrintLine(3, "No frequencies have been defined!")
		End If

		' A nonzero PLMAG takes precedence, so the plane-wave block is printed and the source list
		' is skipped even when NSOURCE is above zero.
		If (PLMAG = 0 And NSOURCE = 0) Then
			PrintLine(3, "No plane wave, current, voltage sourrce has been defined!")
		Else
			If (PLMAG = 0) Then
				PrintLine(3, "Sources")
				Print(3, "source", TAB(8), "port", TAB(16), "magnitude")
				PrintLine(3, TAB(26), "phase", TAB(33), "type")
				For i = 1 To NSOURCE
					' A source whose port number exceeds NP is shown with "none!" in the port
					' column.
					If (VPORT(i) > NP) Then
						Print(3, NSTR(i, 4), TAB(8), "none!")
					Else
						Print(3, NSTR(i, 4), TAB(8), NSTR(VPORT(i), 4))
					End If
					str3 = NSTR(MAG(i), 5)
					str4 = NSTR(PHASE(i), 2)

					Select Case stype(i)
						Case 0
							CH = "voltage"
						Case 1
							CH = "current"
						Case 2
							CH = "enhanced"
					End Select
					PrintLine(3, TAB(16), str3, TAB(26), str4, TAB(33), CH)
				Next i
			Else
				PrintLine(3, "Plane wave source")
				PrintLine(3, TAB(7), "zenith angle (deg)       = " & PZENITH)
				PrintLine(3, TAB(7), "   increment (deg)       = " & PZINCR)
				PrintLine(3, TAB(7), "   number of angles      = " & PZNUM)
				PrintLine(3, TAB(7), "azimuth angle (deg)      = " & PAZIMUTH)
				PrintLine(3, TAB(7), "   increment (deg)       = " & PAINCR)
				PrintLine(3, TAB(7), "   number of angles      = " & PANUM)
				PrintLine(3, TAB(7), "polarization angle (deg) = " & PETA)
				PrintLine(3, TAB(7), "magnitude (v/m)          = " & PWMAG)

			End If
		End If


		If NLOADS > 0 Then
			PrintLine(3, "PASSIVE LOADS")
			Print(3, TAB(12), "resistance", TAB(23), "reactance")
			PrintLine(3, TAB(33), "inductance", TAB(44), "capacitance", TAB(56), "passive")
			Print(3, "load", TAB(6), "port", TAB(12), "(ohms)", TAB(23), "(ohms)")
			PrintLine(3, TAB(33), "(mH)", TAB(44), "(uF)", TAB(56), "circuit")

			For i = 1 To NLOADS
				Print(3, NSTR(i, 4), TAB(6), NSTR(LPORT(i), 4))
				str3 = NSTR(RLOAD(i), 5)
				str4 = NSTR(XLOAD(i), 5)
				Print(3, TAB(12), str3, TAB(23), str4)

				' modify for inductor in mH and capacitor in uF
				str3 = NSTR(DLOAD(i) * 1000, 5)
				' allow for microfarad here
				str4 = NSTR(CLOAD(i) * 1000000.0#, 5)

				PrintLine(3, TAB(33), str3, TAB(44), str4, TAB(56), NSTR(LCIRCUIT(i), 4))

			Next i


			' Passive circuits are listed only inside the NLOADS > 0 block. Each component value
			' is scaled by its ResType, as in the load table: inductors by 1000 (mH), capacitors
			' by 1e6 (uF), and resistors unchanged. A ResType outside 1 to 3 prints a blank
			' component name.
			If CirTotal > 0 Then
				For i = 1 To CirTotal
					PrintLine(3, "Passive Circuit " & i, TAB(22), "input port = 1")
					Print(3, "component type", TAB(22), "value", TAB(37), "+ node")
					PrintLine(3, TAB(55), "- node")
					For IP = 1 To NCOM(i)
						CH = ""
						Select Case ResType(i, IP)
							Case 1
								CH = "resistor"
							Case 2
								CH = "inductor"
							Case 3
								CH = "capacitor"
						End Select

						t1 = RVALUE(i, IP)
						If ResType(i, IP) = 2 Then
							t1 = t1 * 1000
						ElseIf ResType(i, IP) = 3 Then
							t1 = t1 * 1000000.0!
						End If

						Print(3, CH, TAB(22), NSTR(t1, 5), TAB(37))
						PrintLine(3, NSTR(PNODE(i, IP), 4), TAB(55), NSTR(NNODE(i, IP), 4))

					Next IP
				Next i
			End If
		End If


		If Resistivity > 0 Or Inductance > 0 Then
			PrintLine(3, "All wires are loaded.")
			If Resistivity > 0 Then PrintLine(3, "Resistivity (ohm-meter)   = " & Resistivity)
			If Inductance > 0 Then PrintLine(3, "Inductance (henries/meter)= " & Inductance)
		End If

		' When Resistivity is positive, the per-wire arrays WLoaded, WResist and WInductance are
		' cleared here instead of printed. Running this routine therefore also discards the
		' per-wire loading data in that case.
		If WLoad > 0 Then
			If Resistivity > 0 Then
				Array.Clear(WLoaded, 0, WLoaded.Length)
				Array.Clear(WResist, 0, WResist.Length)
				Array.Clear(WInductance, 0, WInductance.Length)
			Else
				PrintLine(3, "Indiviual wires are loaded.")
				' These lines use comma-separated PrintLine arguments, so columns fall on the
				' default print zones rather than explicit TAB positions.
				PrintLine(3, "Wire", "Resistivity", "Inductance")
				PrintLine(3, "", "(ohm-meter)", "(henries/meter)")
				For i = 1 To NW
					PrintLine(3, NSTR(i, 4), WResist(i), WInductance(i))
				Next i
			End If
		End If


		If NNetwork > 0 Then
			PrintLine(3, "Two-port networks")
			PrintLine(3, "Number of networks = " & NNetwork)
			Print(3, "net", TAB(8), "port 1", TAB(16), "port 2")
			PrintLine(3, TAB(24), "Y12-real", TAB(40), "Y12-imag")
			Print(3, TAB(8), "Y11-real", TAB(24), "Y11-imag")
			PrintLine(3, TAB(40), "Y22-real", TAB(56), "Y22-imag")
			' Each network takes two rows: ports with Y12 on the first, and Y11 with Y22 on the
			' second, matching the two-row header above.
			For i = 1 To NNetwork
				Print(3, i, TAB(8), NSTR(NetPort1(i), 4), TAB(16), NSTR(NetPort2(i), 4))
				PrintLine(3, TAB(24), NSTR(Y12R(i), 1), TAB(40), NSTR(Y12I(i), 1))
				Print(3, TAB(8), NSTR(Y11R(i), 1), TAB(24), NSTR(Y11I(i), 1))
				PrintLine(3, TAB(40), NSTR(Y22R(i), 1), TAB(56), NSTR(Y22I(i), 1))

			Next i
		End If

		If NTxLines > 0 Then
			PrintLine(3, "Two-port transmission lines")
			PrintLine(3, "Number of transmission lines = " & NTxLines)
			PrintLine(3, "line", TAB(8), "port 1", TAB(16), "port 2", TAB(24), "characteristic Zo", TAB(42), "line length (" & FU(DimType) & ")")
			For i = 1 To NTxLines
				Print(3, i, TAB(8), NSTR(TxPort1(i), 4), TAB(16), NSTR(TxPort2(i), 4))
				PrintLine(3, TAB(24), NSTR(TxLenZo(i), 1), TAB(42), NSTR(TxLength(i), 1))
			Next i
		End If


		' *** soil description ***

		If NM > 0 Then
			PrintLine(3, "")
			PrintLine(3, "GROUND DEFINITION")
			' Only EnvType 0 and 1 print a usage note; any other value prints none before the
			' media table.
			Select Case EnvType
				Case 0
					PrintLine(3, "Ground definition is not used.")
				Case 1
					PrintLine(3, "Ground definition is used in pattern calculation.")
			End Select
			Print(3, "media", TAB(7), "relative", TAB(18), "conductivity")
			PrintLine(3, TAB(31), "distance", TAB(44), "height")
			Print(3, TAB(7), "dielectric", TAB(18), "mhos/meter", TAB(31), FU(DimType))
			PrintLine(3, TAB(44), FU(DimType))
			For i = 1 To NM
				Print(3, NSTR(i, 4), TAB(7), NSTR(T(i), 1), TAB(18), NSTR(v(i), 1))
				PrintLine(3, TAB(31), NSTR(U(i), 1), TAB(44), NSTR(H(i), 1))
			Next i

			' The codes are 0 circular, 1 linear, 2 relative circular and 3 relative linear. Any
			' other value prints nothing.
			Select Case BoundaryType
				Case 1
					PrintLine(3, "Boundary type is linear.")
				Case 0
					PrintLine(3, "Boundary type is circular.")
				Case 3
					PrintLine(3, "Boundary type is relative linear.")
				Case 2
					PrintLine(3, "Boundary type is relative circular.")
			End Select

			If NR > 0 Then
				PrintLine(3, "For media one:")
				PrintLine(3, "    Number of radial wires = " & NR)
				' The radial-wire radius carries the FU(DimType) unit label only when DimType is
				' below 4; otherwise it is labelled in meters.
				If DimType < 4 Then
					PrintLine(3, "    Radius of radial wires (" & FU(DimType) & ") = " & RR)
				Else
					PrintLine(3, "    Radius of radial wires (meters) = " & RR)
				End If
			End If
			PrintLine(3, "") ' blank line to separate soil description
		End If


		' This is the only point where file 3 is closed, so the summary exists in full only after
		' the routine reaches its end.
		FileClose(3)

	End Sub

End Module
