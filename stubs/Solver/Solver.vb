' Stand-in for current.exe, NearFld.exe and pattern.exe, MININEC GOLD's moment-method solver
' programs (not to be had here), written from the GUI's code: SAVELOAD.vb (MINISAVE, MINILOAD,
' SEGMENTATION, SYNTHESIS), frmRUN.vb, MPORT.vb and the MINDISPL readers. One program, built as
' current.exe and copied as NearFld.exe and pattern.exe: the name it is started under picks the job.
' Called as <prog> "<FILENAME>" (full path without extension; either separator). It reads
' FILENAME.DGE (and .DNE, .DP) and writes, in the layout the GUI's readers Input:
'   current: FILENAME.CR pulse currents (per frequency, and per plane-wave incidence: zenith outer,
'            azimuth fastest), .VI voltages across the current sources, .NET source currents and
'            network power, .CP short-circuit Y between the coupling ports, .AS tower moment and
'            admittance matrices, .ZM (matrix flag) the impedance matrix between all pulses: per
'            frequency one line i, j, Re, Im of Z(i,j) for each pair, row i slowest (the inverse
'            of the short-circuit admittances a unit voltage at each pulse gives; reciprocal as far as
'            nec2c's point matching is: a few per cent off at a free end's stretched pulse), .TIM run time;
'   NearFld: FILENAME.NE, .NH over the .DNE grid (x slowest, z fastest);
'   pattern: FILENAME.P, r*E over the .DP angles (theta fastest) from the .CR currents.
' Every per-frequency file ends with a lone 0. Currents and near fields come from Debian's NEC-2
' program nec2c, in free space or over perfect ground: one NEC segment per MININEC pulse (tag =
' pulse), from the middle of the half-segment before the pulse's node to the middle of the one
' after it (a free wire end stretches its end pulse to the end), so NEC's segment current is the
' pulse current, positive from wire end 1 to end 2. NEC has no current source: a unit voltage is
' solved at each current-source port and the voltages that give the wanted currents found by
' superposition. Loads (R + jX + jwL + 1/jwC + N(jw)/D(jw), w in rad/us for the circuit as
' PowerCalc takes it, halved on a grounded pulse) and wire resistivity (PowerCalc's skin formula)
' and inductance per half-segment become one LD 4 impedance per pulse and frequency. The pattern
' takes the ground media for the far field only, as the GUI's gain (from the .CR input power)
' needs: NEC would re-solve the currents over lossy ground, where its grounded wires fail.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Math
Imports System.Numerics
Imports System.Text.RegularExpressions

Module Solver
    ' the model as FILENAME.DGE holds it (metres, MHz); pulses 1..NP, wires 1..NW
    Dim NW, NP, EnvType, BoundaryType, NM, NR, NSOURCE, NTOWERS, CPORT1, CPORT2, PZNUM, PANUM As Short
    Dim X(), Y(), Z(), A(), S(), T(), V(), U(), H() As Single
    Dim RR, PZENITH, PAZIMUTH, PETA, PZINCR, PAINCR, PWMAG, Resistivity, Inductance As Single
    Dim C(,), W(), VPORT(), STYPE(), FPORT(), LPORT(), WLoaded(), NetPort(,), TxPort(,) As Short
    Dim LOADV(,), LAN()(), LAD()(), NetY(,), TxLine(,), WResist(), WInductance() As Single
    Dim SRC() As Complex, FREQ As New List(Of Single), PlaneWave, MatrixFlag As Boolean
    ' NEC segment ends per pulse; vertical extent of the pulse (its own half-segments)
    Dim E1()(), E2()() As Double, VZ() As Double
    ' last solve: pulse currents of each nec2c run, whether run 0 holds the voltage sources, the
    ' current sources (indices) and the voltages found for them
    Dim CUR As List(Of Complex()), MAINRUN As Integer, CSRC As New List(Of Short), VC() As Complex
    Dim INV As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Function Main() As Integer
        Dim PROG As String = LCase(Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location))
        Dim FN As String = Trim(Replace(Join(Environment.GetCommandLineArgs().Skip(1).ToArray(), " "), Chr(34), ""))
        If Path.DirectorySeparatorChar = "/"c Then FN = Replace(FN, "\", "/")
        Try
            MINILOAD(FN & ".DGE")
            MESH()
            Select Case PROG
                Case "nearfld" : NEARFIELD(FN)
                Case "pattern" : PATTERN(FN)
                Case Else : CURRENT(FN)
            End Select
        Catch ex As Exception
            Console.Error.WriteLine(PROG & ": " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function

    ' Reads FILENAME.DGE as MINILOAD does (the parts a solver needs).
    Sub MINILOAD(DGE As String)
        Using KK As New BinaryReader(File.OpenRead(DGE))
            Dim I2 = Function() KK.ReadInt16(), F4 = Function() KK.ReadSingle()
            NW = I2() : NP = I2()
            EnvType = I2() : EnvType = If(EnvType = 1, 0, -EnvType)
            I2() : I2() : I2()
            ReDim X(NP + 2 * NW), Y(NP + 2 * NW), Z(NP + 2 * NW), A(NW), S(NW), C(NP, 2), W(NP)
            For I = 1 To NP + 2 * NW : X(I) = F4() : Y(I) = F4() : Z(I) = F4() : Next
            For I = 1 To NW : A(I) = F4() : F4() : F4() : F4() : S(I) = F4() : Next
            For I = 1 To NP : C(I, 1) = I2() : C(I, 2) = I2() : W(I) = I2() : Next
            BoundaryType = I2() : NM = I2() : NR = I2() : RR = F4()
            ReDim T(NM), V(NM), U(NM), H(NM)
            For I = 1 To NM : T(I) = F4() : V(I) = F4() : U(I) = Min(F4(), 1.0E+30) : H(I) = F4() : Next
            For I = 1 To I2()   ' frequency ranges: linear L + S*k or geometric L*S^k
                Dim LF = F4(), SF = F4(), NS = I2(), TF = I2()
                For K = 0 To NS - 1 : FREQ.Add(If(TF = 0, LF + SF * K, CSng(LF * SF ^ K))) : Next
            Next
            If I2() > 0 Then Throw New Exception("transmission line bridles are not supported")
            NSOURCE = I2()
            PZNUM = 1 : PANUM = 1 : PWMAG = 1 : ReDim FPORT(0)
            If NSOURCE = 0 Then     ' plane wave
                PZENITH = F4() : PAZIMUTH = F4() : PETA = F4() : PlaneWave = F4() <> 0
                If PlaneWave Then PZINCR = F4() : PZNUM = I2() : PAINCR = F4() : PANUM = I2() : PWMAG = F4()
            Else
                Dim TOWERS As Boolean = NSOURCE < 0
                NSOURCE = Abs(NSOURCE)
                ReDim VPORT(NSOURCE), STYPE(NSOURCE), SRC(NSOURCE)
                For I = 1 To NSOURCE
                    VPORT(I) = I2() : I2()
                    Dim MAG = F4(), PH = F4()
                    SRC(I) = Complex.FromPolarCoordinates(MAG, PH * PI / 180) : STYPE(I) = I2()
                    If STYPE(I) = 1 Then CSRC.Add(I)
                Next
                If TOWERS Then      ' towers: voltage sources as given (SYNTHESIS installs the drive voltages)
                    NTOWERS = I2() : ReDim FPORT(NTOWERS)
                    Dim SUM As Single = 0
                    For I = 1 To NTOWERS
                        If I <= NSOURCE Then STYPE(I) = 0 : CSRC.Remove(I)
                        FPORT(I) = I2() : SUM += F4() : F4()
                    Next
                    If SUM = 0 Then NTOWERS = 0
                End If
            End If
            CPORT1 = I2() : CPORT2 = I2()
            Dim K1 As Short = I2(), NL As Short = If(K1 = -1, I2(), K1)
            ReDim LPORT(NL), LOADV(NL, 4), LAN(NL), LAD(NL)
            For I = 1 To NL         ' port, R, X, L, C; a negative port brings N(s)/D(s)
                LPORT(I) = I2()
                For J = 1 To 4 : LOADV(I, J) = F4() : Next
                If LPORT(I) < 0 Then
                    LPORT(I) = -LPORT(I) : I2()
                    Dim N = I2()
                    ReDim LAN(I)(N), LAD(I)(N)
                    For J = 0 To N : LAN(I)(J) = F4() : LAD(I)(J) = F4() : Next
                End If
            Next
            ReDim NetPort(0, 2), TxPort(0, 2)
            If K1 = -1 Then
                Dim NN = I2()
                ReDim NetPort(NN, 2), NetY(NN, 6)
                For I = 1 To NN
                    NetPort(I, 1) = I2() : NetPort(I, 2) = I2()
                    For J = 1 To 6 : NetY(I, J) = F4() : Next
                Next
                NN = I2()
                ReDim TxPort(NN, 2), TxLine(NN, 2)
                For I = 1 To NN : TxPort(I, 1) = I2() : TxPort(I, 2) = I2() : TxLine(I, 1) = F4() : TxLine(I, 2) = F4() : Next
            End If
            Resistivity = F4()
            Dim LC As Short = I2()
            ReDim WLoaded(NW), WResist(NW), WInductance(NW)
            If LC = -4 Or LC = -8 Then Inductance = F4()
            If LC = -3 Or LC = -6 Then
                For I = 1 To NW : WLoaded(I) = I2() : WResist(I) = F4() : WInductance(I) = F4() : Next
            End If
            MatrixFlag = LC < -4 Or LC = 2
        End Using
    End Sub

    ' The NEC segment of each pulse P, centred on point P + 2W(P) - 1 between points a and c: from
    ' the middle of half-segment a-b to the middle of b-c. A wire grounded at one end only is
    ' meshed node to node from that end instead (NEC misjudges a half-length segment at ground).
    Sub MESH()
        Dim ENDED(NW, 2) As Boolean, SH(NW), FIRST(NW), LAST(NW) As Integer
        For P = NP To 1 Step -1 : FIRST(W(P)) = P : Next
        For P = 1 To NP
            LAST(W(P)) = P
            For K = 1 To 2      ' wire ends met by a junction pulse of a later wire
                If ONTO(P, K) > 0 And Not GROUNDED(P) Then ENDED(ONTO(P, K), If((C(P, K) < 0) = (K = 1), 1, 2)) = True
            Next
        Next
        For K = 1 To NW         ' +1: node to next node, -1: node to the one before; not onto such a wire
            If FIRST(K) = 0 Then Continue For
            Dim G1 = IMAGE(FIRST(K), 1), G2 = IMAGE(LAST(K), 2)
            SH(K) = If(G1 = G2, 0, If(G1, 1, -1))
            Dim O = If(G1, ONTO(LAST(K), 2), ONTO(FIRST(K), 1))
            If O > 0 AndAlso SH(O) <> 0 Then SH(K) = 0
        Next
        ReDim E1(NP), E2(NP), VZ(NP)
        For P = 1 To NP
            Dim IA = P + 2 * W(P) - 2
            Dim PA = PT(IA), PB = PT(IA + 1), PC = PT(IA + 2)
            Dim M1 = {(PA(0) + PB(0)) / 2, (PA(1) + PB(1)) / 2, (PA(2) + PB(2)) / 2}
            Dim M2 = {(PB(0) + PC(0)) / 2, (PB(1) + PC(1)) / 2, (PB(2) + PC(2)) / 2}
            If IMAGE(P, 1) Then M1 = PB     ' image half below ground
            If IMAGE(P, 2) Then M2 = PB
            VZ(P) = M2(2) - M1(2)
            E1(P) = If(C(P, 1) = 0 And Not ENDED(W(P), 1), PA, M1)  ' a free end stretches its pulse
            E2(P) = If(C(P, 2) = 0 And Not ENDED(W(P), 2), PC, M2)
            If SH(W(P)) = 1 Then E1(P) = PB : If ONTO(P, 2) = 0 Then E2(P) = PC
            If SH(W(P)) = -1 Then E2(P) = PB : If ONTO(P, 1) = 0 Then E1(P) = PA
            If ONTO(P, 1) > 0 AndAlso SH(ONTO(P, 1)) <> 0 Then E1(P) = PB
            If ONTO(P, 2) > 0 AndAlso SH(ONTO(P, 2)) <> 0 Then E2(P) = PB
        Next
    End Sub

    ' The other wire that half-segment K of pulse P lies on (a junction), else 0.
    Function ONTO(P As Integer, K As Integer) As Integer
        Return If(C(P, K) <> 0 And Abs(C(P, K)) <> W(P), Abs(C(P, K)), 0)
    End Function

    Function PT(I As Integer) As Double()
        Return {X(I), Y(I), Z(I)}
    End Function

    ' Half-segment K of pulse P is an image below ground.
    Function IMAGE(P As Integer, K As Integer) As Boolean
        Return EnvType <> 0 And Z(P + 2 * W(P) + 2 * K - 4) < -0.000001
    End Function

    Function GROUNDED(P As Integer) As Boolean
        Return IMAGE(P, 1) Or IMAGE(P, 2)
    End Function

    ' Series impedance of each pulse at F MHz: loads and wire loss/inductance.
    Function PULSEZ(F As Single) As Complex()
        Dim ZP(NP) As Complex, OM As Double = 2 * PI * F * 1000000.0, SJW As New Complex(0, 2 * PI * F)
        For I = 1 To LPORT.GetUpperBound(0)
            Dim ZL As New Complex(LOADV(I, 1), LOADV(I, 2) + OM * LOADV(I, 3))
            If LOADV(I, 4) > 0 Then ZL += New Complex(0, -1 / (OM * LOADV(I, 4)))
            If LAN(I) IsNot Nothing Then
                Dim NUM As Complex = 0, DEN As Complex = 0
                For J = 0 To LAN(I).GetUpperBound(0)
                    NUM += LAN(I)(J) * Complex.Pow(SJW, J) : DEN += LAD(I)(J) * Complex.Pow(SJW, J)
                Next
                If DEN <> 0 Then ZL += NUM / DEN
            End If
            If GROUNDED(LPORT(I)) Then ZL /= 2
            ZP(LPORT(I)) += ZL
        Next
        For P = 1 To NP
            For K = 1 To 2
                If C(P, K) < 0 Then Continue For    ' image halves carry no loss (PowerCalc)
                Dim WI As Short = If(C(P, K) = 0, W(P), C(P, K))
                Dim RHO As Double = Resistivity, LW As Double = Inductance, RL As Double = 0
                If RHO <= 0 Then
                    For J = 1 To NW
                        If WLoaded(J) = WI Then RHO = WResist(J) : LW = WInductance(J) : Exit For
                    Next
                End If
                If RHO > 0 Then
                    Dim SD = Sqrt(RHO / (PI * F * 1000000.0 * 4.0E-7 * PI))
                    RL = If(SD >= A(WI) / 2, RHO / (PI * A(WI) ^ 2) * (1 + (A(WI) / SD) ^ 2 / 48), RHO / (2 * PI * A(WI) * SD))
                End If
                ZP(P) += New Complex(RL, OM * LW) * S(WI) / 2
            Next
        Next
        Return ZP
    End Function

    Function CARD(NAME As String, ParamArray F() As Object) As String
        Return NAME & " " & Join(F.Select(Function(O) If(TypeOf O Is Short Or TypeOf O Is Integer, CStr(O), CDbl(O).ToString("G8", INV))).ToArray(), " ")
    End Function

    ' Runs nec2c on the model at F MHz (free space or perfect ground): one execution (the cards
    ' RUN) after each excitation of EXC. Returns nec2c's printed output.
    Function NEC(F As Single, EXC As List(Of String()), RUN As String()) As String()
        Dim D As New List(Of String) From {"CM MININEC GOLD model, solver stand-in", "CE"}
        For P = 1 To NP
            D.Add(CARD("GW", P, 1, E1(P)(0), E1(P)(1), E1(P)(2), E2(P)(0), E2(P)(1), E2(P)(2), A(W(P))))
        Next
        D.AddRange(If(EnvType <> 0, {"GE 1", "GN 1"}, {"GE 0"}))
        For I = 1 To NetPort.GetUpperBound(0)
            D.Add(CARD("NT", NetPort(I, 1), 1, NetPort(I, 2), 1, NetY(I, 1), NetY(I, 2), NetY(I, 3), NetY(I, 4), NetY(I, 5), NetY(I, 6)))
        Next
        For I = 1 To TxPort.GetUpperBound(0)
            D.Add(CARD("TL", TxPort(I, 1), 1, TxPort(I, 2), 1, TxLine(I, 1), TxLine(I, 2), 0, 0, 0, 0))
        Next
        D.Add(CARD("FR", 0, 1, 0, 0, F, 0))
        Dim ZP = PULSEZ(F)
        For P = 1 To NP
            If ZP(P) <> 0 Then D.Add(CARD("LD", 4, P, 1, 1, ZP(P).Real, ZP(P).Imaginary))
        Next
        For Each EC In EXC : D.AddRange(EC) : D.AddRange(RUN) : Next
        D.Add("EN")
        Dim DECK As String = Path.GetTempFileName(), OUT As String = DECK & ".out"
        File.WriteAllLines(DECK, D)
        Using PR = Process.Start(New ProcessStartInfo("nec2c", "-i """ & DECK & """ -o """ & OUT & """") With {.UseShellExecute = False})
            PR.WaitForExit()
            If PR.ExitCode <> 0 Then Throw New Exception("nec2c failed on " & DECK & ", see " & OUT)
        End Using
        NEC = File.ReadAllLines(OUT)
        File.Delete(DECK) : File.Delete(OUT)
    End Function

    ' The numeric rows of every nec2c table whose title holds KEY, table by table.
    Function TABLES(O As String(), KEY As String) As List(Of List(Of Double()))
        TABLES = New List(Of List(Of Double()))
        Dim I As Integer = 0
        While I < O.Length
            If O(I).Contains(KEY) Then
                Dim R As New List(Of Double())
                I += 1
                While I < O.Length AndAlso Not ISROW(O(I))
                    I += 1
                End While
                While I < O.Length AndAlso ISROW(O(I))
                    R.Add(NUMS(O(I))) : I += 1
                End While
                TABLES.Add(R)
            Else
                I += 1
            End If
        End While
    End Function

    Function NUMS(L As String) As Double()
        Return Regex.Matches(L, "[-+]?(\d+\.?\d*|\.\d+)([Ee][-+]?\d+)?").Cast(Of Match).Select(Function(M) Double.Parse(M.Value, INV)).ToArray()
    End Function

    Function ISROW(L As String) As Boolean
        Return Regex.IsMatch(L, "^\s*-?\d") AndAlso NUMS(L).Length >= 3
    End Function

    ' Pulse currents (index 1..NP) of a currents table.
    Function CURVEC(R As List(Of Double())) As Complex()
        Dim I(NP) As Complex
        For Each Q In R : I(CInt(Q(0))) = New Complex(Q(6), Q(7)) : Next
        Return I
    End Function

    ' The last N magnitude/phase pairs of each row, row after row (field tables).
    Function FIELDVEC(R As List(Of Double()), N As Integer) As Complex()
        Dim F(R.Count * N - 1) As Complex
        For K = 0 To R.Count - 1
            For J = 0 To N - 1
                Dim L = R(K).Length - 2 * (N - J)
                F(K * N + J) = Complex.FromPolarCoordinates(R(K)(L), R(K)(L + 1) * PI / 180)
            Next
        Next
        Return F
    End Function

    Function COMBINE(VECS As List(Of Complex()), WT As Complex()) As Complex()
        Dim R(VECS(0).Length - 1) As Complex
        For K = 0 To WT.Length - 1
            If WT(K) = 0 Then Continue For
            For J = 0 To R.Length - 1 : R(J) += WT(K) * VECS(K)(J) : Next
        Next
        Return R
    End Function

    ' Solves the model at F: one nec2c run for the voltage sources (or one per plane-wave
    ' incidence) and one for a unit voltage at each port of UNITS (current-source ports first).
    ' Sets CUR; returns nec2c's output and, in BLOCKS, for each result block the weights of the runs.
    Function SOLVE(F As Single, RUN As String(), UNITS As List(Of Short), ByRef BLOCKS As List(Of Complex())) As String()
        Dim EXC As New List(Of String()), VS As New List(Of String)
        If PlaneWave Then
            For IZ = 0 To PZNUM - 1
                For IA = 0 To PANUM - 1
                    EXC.Add({CARD("EX", 1, 1, 1, 0, PZENITH + PZINCR * IZ, PAZIMUTH + PAINCR * IA, PETA, 0, 0, 0)})
                Next
            Next
        End If
        For I = 1 To NSOURCE
            If STYPE(I) <> 1 Then VS.Add(CARD("EX", 0, VPORT(I), 1, 0, SRC(I).Real, SRC(I).Imaginary))
        Next
        MAINRUN = If(VS.Count > 0, 1, 0)
        If VS.Count > 0 Then EXC.Add(VS.ToArray())
        For Each P In UNITS : EXC.Add({CARD("EX", 0, P, 1, 0, 1, 0)}) : Next
        SOLVE = NEC(F, EXC, RUN)
        CUR = TABLES(SOLVE, "CURRENTS AND LOCATION").Select(Function(R) CURVEC(R)).ToList()
        BLOCKS = New List(Of Complex())
        Dim WT(EXC.Count - 1) As Complex
        If PlaneWave Then
            For K = 0 To EXC.Count - 1 - UNITS.Count
                WT = New Complex(EXC.Count - 1) {} : WT(K) = PWMAG : BLOCKS.Add(WT)
            Next
            Return SOLVE
        End If
        ' current sources: Y * VC = I - I(voltage sources), Y(a, b) = current at port a for 1 V at b
        Dim N = CSRC.Count, M(N - 1, N - 1), B(N - 1, 0) As Complex
        For J = 0 To N - 1
            B(J, 0) = SRC(CSRC(J)) - If(MAINRUN = 1, CUR(0)(VPORT(CSRC(J))), 0)
            For K = 0 To N - 1 : M(J, K) = CUR(MAINRUN + UNITS.IndexOf(VPORT(CSRC(K))))(VPORT(CSRC(J))) : Next
        Next
        VC = GAUSS(M, B).Cast(Of Complex).ToArray()
        If MAINRUN = 1 Then WT(0) = 1
        For K = 0 To N - 1 : WT(MAINRUN + UNITS.IndexOf(VPORT(CSRC(K)))) += VC(K) : Next
        BLOCKS.Add(WT)
    End Function

    ' Solves M * X = B for every column of B (both overwritten; B returns X).
    Function GAUSS(M(,) As Complex, B(,) As Complex) As Complex(,)
        Dim N = M.GetLength(0), R = B.GetUpperBound(1)
        For K = 0 To N - 1
            Dim P = K
            For I = K + 1 To N - 1
                If M(I, K).Magnitude > M(P, K).Magnitude Then P = I
            Next
            For J = 0 To N - 1
                Dim TM = M(K, J) : M(K, J) = M(P, J) : M(P, J) = TM
            Next
            For J = 0 To R
                Dim TB = B(K, J) : B(K, J) = B(P, J) : B(P, J) = TB
            Next
            For I = K + 1 To N - 1
                Dim FA = M(I, K) / M(K, K)
                For J = K To N - 1 : M(I, J) -= FA * M(K, J) : Next
                For J = 0 To R : B(I, J) -= FA * B(K, J) : Next
            Next
        Next
        For K = N - 1 To 0 Step -1
            For Q = 0 To R
                For J = K + 1 To N - 1 : B(K, Q) -= M(K, J) * B(J, Q) : Next
                B(K, Q) /= M(K, K)
            Next
        Next
        Return B
    End Function

    Function UNITPORTS() As List(Of Short)
        UNITPORTS = New List(Of Short)
        For Each I In CSRC
            If Not UNITPORTS.Contains(VPORT(I)) Then UNITPORTS.Add(VPORT(I))
        Next
    End Function

    Sub CURRENT(FN As String)
        Dim CLOCK = Stopwatch.StartNew(), BLOCKS As List(Of Complex()) = Nothing
        Dim UNITS = UNITPORTS()
        Dim CP As Boolean = CPORT1 > 0 And CPORT2 > 0 And CPORT1 <> CPORT2 And CPORT1 <= NP And CPORT2 <= NP And Not PlaneWave
        Dim NET As Boolean = NetPort.GetUpperBound(0) + TxPort.GetUpperBound(0) > 0
        Dim ALLP = Enumerable.Range(1, If(MatrixFlag, NP, 0)).Select(Function(K) CShort(K))
        For Each P In If(CP, {CPORT1, CPORT2}, New Short() {}).Concat(FPORT.Skip(1).Take(NTOWERS)).Concat(ALLP)
            If Not UNITS.Contains(P) Then UNITS.Add(P)
        Next
        FileOpen(1, FN & ".CR", OpenMode.Output)
        If CSRC.Count > 0 Then FileOpen(2, FN & ".VI", OpenMode.Output)
        If NET Then FileOpen(3, FN & ".NET", OpenMode.Output)
        If CP Then FileOpen(4, FN & ".CP", OpenMode.Output)
        If NTOWERS > 0 Then FileOpen(5, FN & ".AS", OpenMode.Output)
        If MatrixFlag Then FileOpen(6, FN & ".ZM", OpenMode.Output)
        For Each F In FREQ
            Dim O = SOLVE(F, {"XQ"}, UNITS, BLOCKS)
            For Each WT In BLOCKS
                Dim I = COMBINE(CUR, WT)
                WriteLine(1, CDbl(F))
                For P = 1 To NP : WriteLine(1, I(P).Real, I(P).Imaginary) : Next
            Next
            For K = 0 To CSRC.Count - 1 : WriteLine(2, CSRC(K), VC(K).Real, VC(K).Imaginary) : Next
            If NET Then     ' current each source delivers, and the power into networks and lines
                Dim ISRC As New Dictionary(Of Integer, Complex), PIN As Double = 0
                If MAINRUN = 1 Then
                    For Each Q In TABLES(O, "ANTENNA INPUT PARAMETERS")(0) : ISRC(CInt(Q(0))) = New Complex(Q(4), Q(5)) : Next
                End If
                WriteLine(3, CDbl(F))
                For I = 1 To NSOURCE
                    Dim VV = If(STYPE(I) = 1, VC(CSRC.IndexOf(I)), SRC(I)), II = If(STYPE(I) = 1, SRC(I), ISRC(VPORT(I)))
                    WriteLine(3, I, II.Real, II.Imaginary)
                    For J = 1 To NetPort.GetUpperBound(0)
                        If NetPort(J, 1) = VPORT(I) Then PIN += (VV * Complex.Conjugate(II)).Real / 2 : Exit For
                    Next
                    For J = 1 To TxPort.GetUpperBound(0)
                        If TxPort(J, 1) = VPORT(I) Then PIN += (VV * Complex.Conjugate(II)).Real / 2 : Exit For
                    Next
                Next
                Dim LOSS = Regex.Match(Join(O, vbLf), "NETWORK LOSS\s*=\s*(\S+)")
                WriteLine(3, PIN, If(LOSS.Success, Double.Parse(LOSS.Groups(1).Value, INV) * PWMAG ^ 2, 0.0))
            End If
            If CP Then
                Dim I1 = CUR(MAINRUN + UNITS.IndexOf(CPORT1)), I2 = CUR(MAINRUN + UNITS.IndexOf(CPORT2))
                WriteLine(4, CDbl(F))
                WriteLine(4, I1(CPORT1).Real, I1(CPORT1).Imaginary, I2(CPORT1).Real, I2(CPORT1).Imaginary,
                          I1(CPORT2).Real, I1(CPORT2).Imaginary, I2(CPORT2).Real, I2(CPORT2).Imaginary)
            End If
            If NTOWERS > 0 Then     ' per column j (1 V at tower j): moments, then tower currents
                WriteLine(5, CDbl(F))
                For J = 1 To NTOWERS
                    Dim IJ = CUR(MAINRUN + UNITS.IndexOf(FPORT(J)))
                    For I = 1 To NTOWERS
                        Dim MOM As Complex = 0
                        For P = 1 To NP
                            If W(P) = W(FPORT(I)) Then MOM += IJ(P) * VZ(P)
                        Next
                        WriteLine(5, MOM.Real, MOM.Imaginary)
                    Next
                    For I = 1 To NTOWERS : WriteLine(5, IJ(FPORT(I)).Real, IJ(FPORT(I)).Imaginary) : Next
                Next
            End If
            If MatrixFlag Then      ' Z = Y^-1, Y(i, j) = current at pulse i for 1 V at pulse j
                Dim YM(NP - 1, NP - 1), ZM(NP - 1, NP - 1) As Complex
                For J = 0 To NP - 1
                    ZM(J, J) = 1
                    Dim IJ = CUR(CUR.Count - UNITS.Count + UNITS.IndexOf(J + 1))
                    For I = 0 To NP - 1 : YM(I, J) = IJ(I + 1) : Next
                Next
                GAUSS(YM, ZM)
                WriteLine(6, CDbl(F))
                For I = 0 To NP - 1
                    For J = 0 To NP - 1 : WriteLine(6, I + 1, J + 1, ZM(I, J).Real, ZM(I, J).Imaginary) : Next
                Next
            End If
        Next
        WriteLine(1, 0)
        If NET Then WriteLine(3, 0)
        If CP Then WriteLine(4, 0)
        If MatrixFlag Then WriteLine(6, 0)
        FileClose(1, 2, 3, 4, 5, 6)
        FileOpen(6, FN & ".TIM", OpenMode.Output)
        PrintLine(6, "COMPUTATION TIME")
        PrintLine(6, "current ports = " & NP & ", frequencies = " & FREQ.Count)
        PrintLine(6, "currents computed by nec2c in " & Format(CLOCK.Elapsed.TotalSeconds, "0.00") & " seconds")
        FileClose(6)
    End Sub

    Sub NEARFIELD(FN As String)
        Dim NCODE, NEARINCR, NEARTYPE, NDIMTYPE As Short, X0(3), DX(3) As Single, NX(3) As Short
        Dim BLOCKS As List(Of Complex()) = Nothing
        FileOpen(1, FN & ".DNE", OpenMode.Input)
        Input(1, NCODE) : Input(1, NEARINCR) : Input(1, NEARTYPE) : Input(1, NDIMTYPE)
        For I = 1 To 3 : Input(1, X0(I)) : Input(1, DX(I)) : Input(1, NX(I)) : Next
        FileClose(1)
        ' DimChange of SAVELOAD.vb: metres, cm, feet, inches, degrees of the first frequency
        Dim DC As Double = {1.0#, 0.01, 0.3048006096, 0.0254000508, 299.8 / FREQ(0) / 360}(NDIMTYPE)
        Dim NE As String = CARD("NE", 0, NX(1), NX(2), NX(3), X0(1), X0(2), X0(3), DX(1), DX(2), DX(3))
        FileOpen(1, FN & ".NE", OpenMode.Output)
        FileOpen(2, FN & ".NH", OpenMode.Output)
        For Each F In FREQ
            Dim O = SOLVE(F, {NE, "NH" & NE.Substring(2)}, UNITPORTS(), BLOCKS)
            For FNUM = 1 To 2       ' the first plane-wave incidence only
                Dim FV = COMBINE(TABLES(O, If(FNUM = 1, "NEAR ELECTRIC FIELDS", "NEAR MAGNETIC FIELDS")).Select(Function(R) FIELDVEC(R, 3)).ToList(), BLOCKS(0))
                WriteLine(FNUM, CDbl(F))
                For IX = 0 To NX(1) - 1
                    For IY = 0 To NX(2) - 1
                        For IZ = 0 To NX(3) - 1
                            Dim K = 3 * (IX + NX(1) * (IY + NX(2) * IZ)), FX = FV(K), FY = FV(K + 1), FZ = FV(K + 2)
                            Dim PX As Single = X0(1) + DX(1) * IX, PY As Single = X0(2) + DX(2) * IY, PZ As Single = X0(3) + DX(3) * IZ
                            Dim FMAX = Sqrt((FX.Magnitude ^ 2 + FY.Magnitude ^ 2 + FZ.Magnitude ^ 2 + (FX * FX + FY * FY + FZ * FZ).Magnitude) / 2)
                            WriteLine(FNUM, CSng(PX / DC), CSng(PY / DC), CSng(PZ / DC), FX.Magnitude, FX.Phase * 180 / PI,
                                      FY.Magnitude, FY.Phase * 180 / PI, FZ.Magnitude, FZ.Phase * 180 / PI, FMAX)
                        Next
                    Next
                Next
            Next
        Next
        WriteLine(1, 0) : WriteLine(2, 0)
        FileClose(1, 2)
    End Sub

    ' r*E (peak V, exp(-jkr) dropped) of the .CR pulse currents, each uniform over its NEC
    ' segment; over ground each piece has its image in the surface of the medium met at its
    ' reflection point (depth H, out to U from the origin, or along x for a linear boundary),
    ' weighted by the Fresnel coefficients (perfect ground: Rv = 1, Rh = -1), within a radial screen
    ' by the surface impedance of ground and screen (Wait) in parallel. Zero below the horizon.
    Sub PATTERN(FN As String)
        Dim PATTYPE, NTH, NPH, NPAT As Short, TH0, DTH, PH0, DPH, F As Single
        FileOpen(1, FN & ".DP", OpenMode.Input)
        Input(1, PATTYPE) : Input(1, TH0) : Input(1, DTH) : Input(1, NTH) : Input(1, PH0) : Input(1, DPH) : Input(1, NPH) : Input(1, NPAT)
        FileClose(1)
        Dim I(NP) As Complex, RE, IM As Double, J As New Complex(0, 1), ETA As Double = 376.73
        FileOpen(1, FN & ".CR", OpenMode.Input)
        FileOpen(2, FN & ".P", OpenMode.Output)
        Do
            Input(1, F)
            If F <= 0 Then Exit Do
            For P = 1 To NP : Input(1, RE) : Input(1, IM) : I(P) = New Complex(RE, IM) : Next
            Dim K = 2 * PI * F / 299.8, OM = 2 * PI * F * 1000000.0
            WriteLine(2, CDbl(F))
            For IP = 0 To NPH - 1
                For IT = 0 To NTH - 1
                    Dim TH As Single = TH0 + DTH * IT, PH As Single = PH0 + DPH * IP
                    Dim CT = Cos(TH * PI / 180), ST = Sin(TH * PI / 180), CP = Cos(PH * PI / 180), SP = Sin(PH * PI / 180)
                    Dim RH = {ST * CP, ST * SP, CT}, TV = {CT * CP, CT * SP, -ST}, PV = {-SP, CP, 0}
                    Dim ET As Complex = 0, EP As Complex = 0
                    If EnvType = 0 Or CT >= 0 Then
                        For P = 1 To NP
                            Dim AP = E1(P), BP = E2(P)
                            FAR(AP, BP, I(P), K, RH, TV, PV, ET, EP)
                            If EnvType <> 0 Then
                                ' image in the ground surface met at the reflection point
                                Dim M = 1, ZS, D, XR, YR, RR2 As Double, RV, RHZ As Complex
                                Do
                                    ZS = If(NM > 0, -H(M), 0)
                                    D = ((AP(2) + BP(2)) / 2 - ZS) * ST / Max(CT, 0.000001)
                                    XR = (AP(0) + BP(0)) / 2 + D * CP : YR = (AP(1) + BP(1)) / 2 + D * SP : RR2 = Sqrt(XR * XR + YR * YR)
                                    If M >= NM OrElse If(BoundaryType Mod 2 = 1, XR, RR2) < U(M) Then Exit Do
                                    M += 1
                                Loop
                                RV = 1 : RHZ = -1
                                If NM > 0 Then
                                    Dim EC As New Complex(T(M), -V(M) / (OM * 8.854E-12)), SQ = Complex.Sqrt(EC - ST * ST)
                                    RV = (EC * CT - SQ) / (EC * CT + SQ) : RHZ = (CT - SQ) / (CT + SQ)
                                    If NR > 0 And M = 1 Then    ' radial screen: Wait's surface impedance
                                        Dim ZG = ETA / Complex.Sqrt(EC), ZR As Complex = 0
                                        If RR2 > NR * RR Then ZR = J * OM * 4.0E-7 * PI * RR2 / NR * Log(RR2 / (NR * RR))
                                        Dim DL = ZG * ZR / (ZG + ZR) / ETA
                                        RV = (CT - DL) / (CT + DL) : RHZ = (DL * CT - 1) / (DL * CT + 1)
                                    End If
                                End If
                                Dim IT2 As Complex = 0, IP2 As Complex = 0
                                FAR({AP(0), AP(1), 2 * ZS - AP(2)}, {BP(0), BP(1), 2 * ZS - BP(2)}, -I(P), K, RH, TV, PV, IT2, IP2)
                                ET += RV * IT2 : EP -= RHZ * IP2
                            End If
                        Next
                    End If
                    ' r*E = -j w mu0 / (4 pi) * sum of I * (piece across r)
                    ET *= -J * OM * 0.0000001 : EP *= -J * OM * 0.0000001
                    WriteLine(2, TH, PH, ET.Real, ET.Imaginary, EP.Real, EP.Imaginary)
                Next
            Next
        Loop
        WriteLine(2, 0)
        FileClose(1, 2)
    End Sub

    ' Adds the far-field integral of current CI, uniform on the straight piece A-B, to ET, EP.
    Sub FAR(A() As Double, B() As Double, CI As Complex, K As Double, RH() As Double, TV() As Double, PV() As Double, ByRef ET As Complex, ByRef EP As Complex)
        Dim L = Sqrt((B(0) - A(0)) ^ 2 + (B(1) - A(1)) ^ 2 + (B(2) - A(2)) ^ 2)
        If L = 0 Then Return
        Dim UV = {(B(0) - A(0)) / L, (B(1) - A(1)) / L, (B(2) - A(2)) / L}
        Dim X = K * L / 2 * (RH(0) * UV(0) + RH(1) * UV(1) + RH(2) * UV(2))
        Dim FA = CI * L * If(X = 0, 1, Sin(X) / X) * Complex.Exp(New Complex(0, K * (RH(0) * (A(0) + B(0)) + RH(1) * (A(1) + B(1)) + RH(2) * (A(2) + B(2))) / 2))
        ET += FA * (UV(0) * TV(0) + UV(1) * TV(1) + UV(2) * TV(2))
        EP += FA * (UV(0) * PV(0) + UV(1) * PV(1) + UV(2) * PV(2))
    End Sub
End Module
