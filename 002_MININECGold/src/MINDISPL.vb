' Works out the power budget of a solved wire model for each frequency: input power from source
' voltages and port currents, load losses, conductor losses from skin-effect resistance, and
' network losses, then the efficiency. The ".CR" file on unit 13 holds one sequential record per
' frequency, a frequency followed by NP real and imaginary current pairs, so each pass reopens it
' and rereads from the start. Source voltages come from ".VI" on unit 14 when a source has stype
' 1. Network results come from ".NET" on unit 10 and are added to PowerInput before the efficiency
' step, which uses all four power arrays. Helpers give degree-based sine and cosine with exact
' values at the axes, angles from coordinates, the minimum and maximum of an array, and twip-pixel
' conversion.
Option Strict Off
Option Explicit On
Partial Module MINDISPL
	Sub PowerCalc()
		Dim I, J, K, F, P As Short
		Dim Freq, NetFreq, PTemp, VReal, VImag As Single
		Dim Circuit, N, N1 As Short
		Dim Sign, Denom, NumReal, NumImag, DenReal, DenImag, Omega, RLoss As Single
		Dim WireResist, NotNet, NetIdx, TxIdx, Wire As Short
		Dim SegResist, Mu0, RadiusHalf, SkinDepth, RPerLen, WaveLength, TotalLoss As Single
		
		' ".VI" is opened only when some source has stype 1, and it is read in step with ".CR",
		' one set of source records per frequency.
		For I = 1 To NSOURCE
			If stype(I) = 1 Then
				FileClose(14)
				FileOpen(14, FILENAME & ".VI", OpenMode.Input)
				Exit For
			End If
		Next I
		FileClose(13)
		FileOpen(13, FILENAME & ".CR", OpenMode.Input)
		For F = 1 To NFREQ
			PowerInput(F) = 0
			Input(13, Freq)
			FreqCalc(F) = Freq
			For I = 1 To NP
				Input(13, CR(I))
				Input(13, CI(I))
			Next I
			For I = 1 To NSOURCE
				If stype(I) = 1 Then
					Input(14, P)
					Input(14, VReal)
					Input(14, VImag)
				Else
					' PHASE is in degrees, because COSR and SINR take degrees.
					VReal = MAG(I) * COSR(PHASE(I))
					VImag = MAG(I) * SINR(PHASE(I))
				End If
				P = VPORT(I)
				' A source port that is port 1 of a network or transmission line is left out here;
				' its power is added from ".NET" further down.
				NotNet = 1
				For NetIdx = 1 To NNetwork
					If NetPort1(NetIdx) = P Then
						NotNet = 0
						Exit For
					End If
				Next NetIdx
				If NotNet <> 0 Then
					For TxIdx = 1 To NTxLines
						If TxPort1(TxIdx) = P Then
							NotNet = 0
							Exit For
						End If
					Next TxIdx
				End If
				' Adds Re(V·conj(I))/2 for peak phasors: V=(10,0) and I=(0.2,0.1) give
				' (10·0.2+0)/2 = 1 W.
				If NotNet <> 0 Then PowerInput(F) = PowerInput(F) + (VReal * CR(P) + VImag * CI(P)) / 2.0
			Next I
		Next F
		FileClose(13)
		FileClose(14)
		
		If NLOADS > 0 Then
			FileClose(13)
			FileOpen(13, FILENAME & ".CR", OpenMode.Input)
			For F = 1 To NFREQ
				PowerLoss(F) = 0
				Input(13, Freq)
				Omega = 2 * PI * Freq
				For I = 1 To NP
					Input(13, CR(I))
					Input(13, CI(I))
				Next I
				For I = 1 To NLOADS
					If LPORT(I) > 0 Then RLoss = RLOAD(I)
					If LCIRCUIT(I) > 0 Then
						Circuit = LCIRCUIT(I)
						If Circuit > 0 Then
							NumReal = 0
							NumImag = 0
							DenReal = 0
							DenImag = 0
							Sign = -1
							' Evaluates the numerator and denominator polynomials at jω. Even
							' powers are real and odd powers imaginary, and the sign runs +,−,+
							' because j² = −1: for a term with n=2, the coefficient is multiplied
							' by −ω².
							For N = 0 To NLO(Circuit) Step 2
								Sign = -1 * Sign
								NumReal = NumReal + LAN(Circuit, N) * Sign * Omega ^ N
								DenReal = DenReal + LAD(Circuit, N) * Sign * Omega ^ N
								N1 = N + 1
								NumImag = NumImag + LAN(Circuit, N1) * Sign * Omega ^ N1
								DenImag = DenImag + LAD(Circuit, N1) * Sign * Omega ^ N1
							Next N
							Denom = DenReal * DenReal + DenImag * DenImag
							' Adds the real part of N/D, which is (NrDr + NiDi)/|D|², so only the
							' resistive part of the load circuit dissipates power.
							RLoss += (NumReal * DenReal + NumImag * DenImag) / Denom
						End If
					End If
					P = LPORT(I)
					' The resistance is halved when either connection entry of the load's port
					' segment is negative.
					If C(P, 1) < 0 Or C(P, 2) < 0 Then RLoss /= 2
					' Dissipated power is |I|²R/2 for a peak current: |I|=1 A through 50 Ω gives
					' 25 W.
					PowerLoss(F) = PowerLoss(F) + (CR(P) * CR(P) + CI(P) * CI(P)) * RLoss / 2.0
				Next I
			Next F
			FileClose(13)
		End If
		
		PowerResistLoss(F) = 0
		WireResist = 0
		For I = 1 To NW
			If WResist(I) > 0 Then WireResist = 1
		Next I
		If Resistivity > 0 Or WireResist = 1 Then
			Mu0 = PI * 0.0000004
			FileClose(13)
			FileOpen(13, FILENAME & ".CR", OpenMode.Input)
			For F = 1 To NFREQ
				PowerResistLoss(F) = 0
				Input(13, Freq)
				' Freq is in MHz, so 299.8/Freq gives the wavelength in metres: 14 MHz gives about
				' 21.4 m.
				WaveLength = 299.8 / Freq
				For I = 1 To NP
					Input(13, CR(I))
					Input(13, CI(I))
				Next I
				If Resistivity > 0 Then
					' Since λ/(299.8e6) = 1/f in Hz, this is δ = √(ρ/(π f μ0)). For ρ = 1.7e-8 Ω·m
					' at 14 MHz, δ is about 17.5 µm.
					SkinDepth = Math.Sqrt(Resistivity * WaveLength / (PI * 299800000.0 * Mu0))
					For I = 1 To NP
						SegResist = 0
						For J = 1 To 2
							' Each current point takes half a segment from each of its two ends. A
							' negative entry adds nothing, zero means the point's own wire W(I),
							' and a positive entry names the wire to use.
							If Not (C(I, J) < 0) Then
								If C(I, J) = 0 Then Wire = W(I) Else Wire = C(I, J)
								RadiusHalf = A(Wire) / 2.0
								' When the conductor is thin next to the skin depth, the DC
								' resistance ρ/(πA²) is used with a small correction. Otherwise
								' the current flows in a layer of depth δ around the circumference
								' 2πA.
								If SkinDepth >= RadiusHalf Then
									RPerLen = Resistivity / (PI * A(Wire) * A(Wire))
									RPerLen = RPerLen * (1 + (A(Wire) / SkinDepth) ^ 2 / 48)
								Else
									RPerLen = Resistivity / (2 * PI * A(Wire) * SkinDepth)
								End If
								' Each end adds half of S(Wire), so two ends together make one
								' full segment length.
								SegResist = SegResist + RPerLen * S(Wire) / 2.0
							End If
						Next J
						PTemp = (CR(I) * CR(I) + CI(I) * CI(I)) * SegResist / 2.0
						PowerResistLoss(F) = PowerResistLoss(F) + PTemp
					Next I
				Else
					Resistivity = 0
					For I = 1 To NP
						SegResist = 0
						For J = 1 To 2
							If Not (C(I, J) < 0) Then
								If C(I, J) = 0 Then Wire = W(I) Else Wire = C(I, J)
								' Looks up the wire in WLoaded. Resistivity is reset on every
								' pass, so an end with no match adds no resistance.
								For P = 1 To NW
									Resistivity = 0
									If WLoaded(P) = Wire Then
										Resistivity = WResist(P)
										WaveLength = 299.8 / Freq
										SkinDepth = Math.Sqrt(Resistivity * WaveLength / (PI * 299800000.0 * Mu0))
										Exit For
									End If
								Next P
								If Resistivity > 0 Then
									RadiusHalf = A(Wire) / 2.0
									If SkinDepth >= RadiusHalf Then
										RPerLen = Resistivity / (PI * A(Wire) * A(Wire))
										RPerLen = RPerLen * (1 + (A(Wire) / SkinDepth) ^ 2 / 48)
									Else
										RPerLen = Resistivity / (2 * PI * A(Wire) * SkinDepth)
									End If
									SegResist = SegResist + RPerLen * S(Wire) / 2.0
								End If
							End If
						Next J
						PTemp = (CR(I) * CR(I) + CI(I) * CI(I)) * SegResist / 2.0
						PowerResistLoss(F) = PowerResistLoss(F) + PTemp
					Next I
					Resistivity = 0 ' borrowed by the loop above: left set, it would load all wires
				End If
			Next F
			FileClose(13)
		End If
		
		PowerNetLoss(F) = 0
		NetTotal = NNetwork + NTxLines
		If NetTotal > 0 Then
			FileClose(10)
			FileOpen(10, FILENAME & ".NET", OpenMode.Input)
			For F = 1 To NFREQ
				PowerNetLoss(F) = 0
				Input(10, NetFreq)
				' The per-source entries in ".NET" are read only to skip them. The last two values
				' of each frequency record are the network input power and the network loss.
				For K = 1 To NSOURCE
					Input(10, P)
					Input(10, PTemp)
					Input(10, PTemp)
				Next K
				Input(10, VReal)
				Input(10, VImag)
				PowerInput(F) = PowerInput(F) + VReal
				PowerNetLoss(F) = PowerNetLoss(F) + VImag
			Next F
			FileClose(10)
		End If
		
		For F = 1 To NFREQ
			TotalLoss = PowerLoss(F) + PowerResistLoss(F) + PowerNetLoss(F)
			' With a PowerInput of 10 and a total loss of 2, the efficiency is 100·8/10 = 80. With
			' no loss, it is set to 100 without dividing.
			If TotalLoss > 0 Then
				Efficiency(F) = 100 * (PowerInput(F) - TotalLoss) / PowerInput(F)
			Else
				Efficiency(F) = 100
			End If
		Next F
	End Sub
	
	''' <summary>
	''' Scans indices 1 to Length, starting from Array(1). If Length is 0 or less, the result is
	''' Array(1).
	''' </summary>
	Function MaxValue(ByVal Array() As Single, ByVal Length As Short) As Single
		Dim A As Short
		Dim Temp As Single
		
		Temp = Array(1)
		For A = 1 To Length
			If Array(A) > Temp Then Temp = Array(A)
		Next A
		MaxValue = Temp
	End Function
	
	Function MinValue(ByVal Array() As Single, ByVal Length As Short) As Single
		Dim A As Short
		Dim Temp As Single
		
		Temp = Array(1)
		For A = 1 To Length
			If Array(A) < Temp Then Temp = Array(A)
		Next A
		MinValue = Temp
	End Function
	
	''' <summary>
	''' Takes its angle in degrees and converts it with CDR, which is π/180.
	''' </summary>
	Function COSR(ByVal Angle As Single) As Double
        '-----------------------------
        ' Calculate cosine (radians)
        '-----------------------------
		Const CDR As Double = 0.017453293
		Dim dif As Single
		Dim Test As Single
        ' Test last angle difference:
		dif = 0.01
        ' For "Angle" greater than 360 deg:
		Test = Angle ' To test angle value
		' The angle is folded into the range 0 to 360: 450 becomes 90, and −90 becomes −90 +
		' 360·(0+1) = 270, so both give 0.
		If Angle > 360 Then Test = Angle - 360.0 * Int(Angle / 360.0) ' Reduce the angle
        ' For negative "Angle":
		If Angle < 0 Then Test = Angle + 360.0 * (Math.Abs(Int(Math.Abs(Angle) / 360.0)) + 1) ' Increase the angle
        ' Test for 0, +/-90 & +/-180 DEG
		If Math.Abs(Test) < dif Then
			COSR = 1
		ElseIf Math.Abs(Test - 90.0) < dif Then 
			COSR = 0
		ElseIf Math.Abs(Test - 180.0) < dif Then 
			COSR = -1
		ElseIf Math.Abs(Test - 270.0) < dif Then 
			COSR = 0
		ElseIf Math.Abs(Test - 360.0) < dif Then 
			COSR = 1
		Else
            '------------------------------------------
            ' If NOT one of the above angles then
            ' calculate the cosine in the regular way
            '------------------------------------------
			COSR = Math.Cos(Test * CDR)
		End If
	End Function
	
	Function SINR(ByVal Angle As Single) As Double
        '-----------------------------
        ' Calculate Sine (radians)
        '-----------------------------
		Const CDR As Double = 0.017453293
		Dim dif As Single
		Dim Test As Single
        ' Test last angle difference:
		dif = 0.01
        ' For "Angle" greater than 360 deg:
		Test = Angle ' To test angle value
		If Angle > 360 Then Test = Angle - 360.0 * Int(Angle / 360.0) ' Reduce the angle
        ' For negative "Angle":
		If Angle < 0 Then Test = Angle + 360.0 * (Math.Abs(Int(Math.Abs(Angle) / 360.0)) + 1) ' Increase the angle
        ' Test for 0, +/-90 & +/-180 DEG
		If Math.Abs(Math.Abs(Test)) < dif Then
			SINR = 0
		ElseIf Math.Abs(Math.Abs(Test) - 90.0) < dif Then 
			SINR = 1
		ElseIf Math.Abs(Math.Abs(Test) - 180.0) < dif Then 
			SINR = 0
		ElseIf Math.Abs(Math.Abs(Test) - 270.0) < dif Then 
			SINR = -1
		ElseIf Math.Abs(Math.Abs(Test) - 360.0) < dif Then 
			SINR = 0
		Else
            '------------------------------------------
            ' If NOT one of the above angles then
            ' calculate the sine in the regular way
            '------------------------------------------
			SINR = Math.Sin(Test * CDR)
		End If
	End Function

	
	''' <summary>
	''' Uses 20 twips per pixel (1440/72). Int rounds down, so 310 twips gives 15.
	''' </summary>
	Function TwipsToPixels(ByVal Twips) As Object
        ' 1440 twips = 1 inch
        '-----------------------------------------
        ' 1 pixel = 1/72 inch
        ' 1 twip  = 1/1440 inch
        '-----------------------------------------
		TwipsToPixels = Int(CDbl(Twips / 20))
	End Function
	
	Function PixelsToTwips(ByVal Pixels) As Object
        ' 1440 twips = 1 inch
        '-----------------------------------------
        ' 1 pixel = 1/72 inch
        ' 1 twip  = 1/1440 inch
        '-----------------------------------------
		PixelsToTwips = Int(CDbl(Pixels * 20))
	End Function
	
	''' <summary>
	''' Returns the angle in degrees, from 0 up to 360, of the point (XX, YY). Points on an axis get
	''' exact values.
	''' </summary>
	Function ATAN2(ByVal XX As Single, ByVal YY As Single) As Single
		Const CDR As Double = 0.017453293
        ' X, Y are orthogonal coordinates
        'X is positive to the right
        'Y is positive up
        ' angle is in degrees
        ' return value:   0 to 360

		
        '----------------------------------------------
        ' Conquer (sanitize) special cases
        ' X or Y = 0
        '----------------------------------------------
		Select Case XX
			Case 0
				Select Case YY
					Case 0
						ATAN2 = 0 ' XX = 0: YY = 0
					Case Is > 0
						ATAN2 = 90 ' XX = 0: YY > 0
					Case Is < 0
						ATAN2 = 270 ' XX = 0: YY < 0
				End Select
			Case Else
				If YY = 0 Then
					If XX >= 0 Then
						ATAN2 = 0 ' XX > 0: YY = 0
					Else
						ATAN2 = 180 ' XX < 0: YY = 0
					End If
				ElseIf XX > 0 Then 
					ATAN2 = System.Math.Atan(YY / XX) / GLOBAL_Renamed.CDR
					If YY < 0 Then ATAN2 = 360 + ATAN2
				ElseIf XX < 0 And YY > 0 Then 
					ATAN2 = 180 + System.Math.Atan(YY / XX) / CDR
				ElseIf XX < 0 And YY < 0 Then 
					ATAN2 = 180 + System.Math.Atan(YY / XX) / CDR
				End If
		End Select
	End Function
	
	''' <summary>
	''' Converts ATAN2's degree result to radians in the range 0 to 2π, so 90° gives about 1.5708.
	''' Its YY argument is passed as ATAN2's horizontal coordinate.
	''' </summary>
	Function ATAN2R(ByVal XX As Single, ByVal YY As Single) As Single
		Const CDR As Double = 0.017453293
		Dim Angle As Single
		
		Angle = ATAN2(YY, XX)
		ATAN2R = Angle * CDR
	End Function
End Module
