Option Strict Off
Imports System.Reflection
Imports MININEC_Gold

''' <summary>
''' Checks circuits entered through LPAli: their impedance polynomials, NumCir's check of the
''' circuit number, and save and load of a load that uses a circuit.
''' </summary>
Public Class CircuitTests
    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_9")
        CirTotal = 0      ' INITIALIZE leaves the circuits of an earlier test
    End Sub

    ' Passive circuits > Add: one row "type value +node -node" per component (ohms, mH, uF), then OK.
    Private Sub AddCircuit(ParamArray rows As String())
        ICIR = 0
        Dim f As New LPAli()
        f.Show()
        For Each r In rows
            Dim v = r.Split(" "c)
            f._txtINPUT_0.Text = v(0) : f._txtINPUT_1.Text = v(1) : f._txtINPUT_2.Text = v(2) : f._txtINPUT_3.Text = v(3)
            f.Command1.PerformClick()
        Next
        f.Command4.PerformClick()
    End Sub

    ' |N(jw)/D(jw) - Z| / |Z| for circuit K, with w = 2 pi f[MHz] as PowerCalc takes it.
    Private Function Mismatch(K As Short, f As Double, zr As Double, zi As Double) As Double
        ' pr + j·pj holds (jw)^i: 1, then jw, then -w², each step multiplying by jw.
        Dim w = 2 * Math.PI * f, pr = 1.0, pj = 0.0, t, nr, ni, dr, di As Double
        For i As Integer = 0 To NLO(K)
            nr += LAN(K, i) * pr : ni += LAN(K, i) * pj : dr += LAD(K, i) * pr : di += LAD(K, i) * pj
            t = pr : pr = -pj * w : pj = t * w
        Next
        Dim d = dr * dr + di * di
        ' N/D by complex division over |D|², then the distance to Z relative to |Z|.
        Return Math.Sqrt(((nr * dr + ni * di) / d - zr) ^ 2 + ((ni * dr - nr * di) / d - zi) ^ 2) / Math.Sqrt(zr * zr + zi * zi)
    End Function

    <Fact>
    Public Sub SeriesAndParallelRLCGiveTheirImpedance()
        AddCircuit("1 50 1 2", "2 .001 2 3", "3 .0001 3 0")     ' 50 ohm, 1 uH, 100 pF in series
        AddCircuit("1 50 1 0", "2 .001 1 0", "3 .0001 0 1")     ' the same in parallel
        Assert.Equal(2S, CirTotal)
        Assert.Equal(2S, NLO(1))                                ' (LCs^2 + RCs + 1) / Cs
        For Each f In {5.0, 15.9, 40.0}
            ' Resonance is 1/(2π·sqrt(1e-6·1e-10)) ≈ 15.9 MHz, so one frequency sits at resonance
            ' with one on each side; w here is in rad/s, unlike Mismatch's.
            Dim w = 2 * Math.PI * f * 1000000.0, B = w * 0.0000000001 - 1 / (w * 0.000001)
            Assert.InRange(Mismatch(1, f, 50, w * 0.000001 - 1 / (w * 0.0000000001)), 0, 0.0001)
            ' Parallel: Y = 0.02 + jB, so Z = (0.02 - jB)/(0.0004 + B²).
            Assert.InRange(Mismatch(2, f, 0.02 / (0.0004 + B * B), -B / (0.0004 + B * B)), 0, 0.0001)
        Next
    End Sub

    <Fact>
    Public Sub ModifyTakesOnlyADefinedCircuit()
        AddCircuit("1 50 1 0")
        Dim boxes = 0
        ' Every 300 ms the timer closes any modal box and counts it, standing in for a user
        ' pressing OK.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                    f.Close() : boxes += 1
                                Next
                            End Sub
        Dim n As New NumCir()
        n.Show()
        For Each typed In {"2", "1"}          ' typed into the circuit number box, then the box is left
            boxes = 0
            ' The handlers are private, so they are called by reflection: the key first, then the
            ' text, then leaving the box.
            GetType(NumCir).GetMethod("txtSYMMETRY_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(n, {n, New KeyPressEventArgs(typed(0))})
            n._txtSYMMETRY_0.Text = typed
            GetType(NumCir).GetMethod("txtSYMMETRY_Leave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(n, {n, EventArgs.Empty})
            ' With only one circuit defined, "2" raises one message box and the box returns to
            ' "1"; "1" raises none.
            Assert.Equal(If(typed = "2", 1, 0), boxes)
            Assert.Equal("1", n._txtSYMMETRY_0.Text)
        Next
        ok.Dispose()
        n.Command3.PerformClick()
        Assert.Equal(1S, ICIR)
        Assert.Equal(1, Global.MININEC_Gold.My.MyProject.Forms.LPAli.List1.Items.Count)
        Global.MININEC_Gold.My.MyProject.Forms.LPAli.Close()
    End Sub

    <Fact>
    Public Sub ALoadUsingACircuitIsSavedAndLoadedWithItsCoefficients()
        Dipole()
        AddCircuit("1 50 1 2", "2 .001 2 3", "3 .0001 3 0")
        NLOADS = 1 : ReDim LPORT(1), RLOAD(1), XLOAD(1), DLOAD(1), CLOAD(1), LCIRCUIT(1)
        LPORT(1) = 10 : LCIRCUIT(1) = 1
        MINISAVE()
        Dim saved = {LAN(1, 0), LAN(1, 1), LAN(1, 2), LAD(1, 0), LAD(1, 1), LAD(1, 2)}
        INITIALIZE()
        ' The circuit data is cleared after INITIALIZE so the checked values can only have come
        ' from MINILOAD reading the file.
        Array.Clear(LAN, 0, LAN.Length) : Array.Clear(LAD, 0, LAD.Length) : NLO(1) = 0 : CirTotal = 0
        MINILOAD()
        Assert.Equal({10S, 1S, 2S, 1S}, {LPORT(1), LCIRCUIT(1), NLO(1), CirTotal})
        Assert.Equal(saved, {LAN(1, 0), LAN(1, 1), LAN(1, 2), LAD(1, 0), LAD(1, 1), LAD(1, 2)})
    End Sub
End Class
