Option Strict Off
Imports MININEC_Gold

''' <summary>Models saved by MINISAVE and run through Computation options > OK, read back by the Results' own readers.</summary>
Public Class SolverTests
    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_4")
        DISPLAYTYPE = 2
    End Sub

    <Fact>
    Public Sub TheHalfWaveDipoleShowsSeventyOhmsTwoDBiBroadsideAndAFiniteNearField()
        Dipole()
        Solve()
        Assert.True(IO.File.Exists(FILENAME & ".P") And IO.File.Exists(FILENAME & ".NE"))
        DISTYPE = 1 : ADMITTANCE()
        Assert.InRange(PDATA(1, 1), 60.0!, 80.0!)
        Assert.InRange(PDATA(2, 1), -15.0!, 15.0!)
        DISTYPE = 10 : PATDISPLAY()
        Dim best = Enumerable.Range(1, PNUMB).OrderBy(Function(i) -PDATA(4, i)).First()
        Assert.Equal(90.0!, PDATA(0, best))
        Assert.InRange(PDATA(4, best), 1.9!, 2.3!)
        DISTYPE = 7 : NEARDISPLAY()
        Assert.Equal(6, PNUMB)
        Assert.All(Enumerable.Range(1, PNUMB), Sub(i) Assert.InRange(PDATA(6, i), 0.001!, 1000.0!))
    End Sub

    <Fact>
    Public Sub ACurrentSourceDrivesItsCurrentAndItsVoltageGivesTheSameImpedance()
        Dipole()
        Dim form As New VSOURCE()          ' the source made a current source on the screen
        form.Show()
        form.SOURCETYPE.PerformClick() : form._txtINPUT_2.Text = "0.01" : form._txtINPUT_3.Text = "30"
        form.Command2.PerformClick() : form.Command4.PerformClick()
        Assert.Equal(1S, SOURCEFLAG)        ' as MINILOAD sets it: the results read the source's voltage from .VI
        Solve()
        Assert.True(IO.File.Exists(FILENAME & ".VI"))
        DISTYPE = 1 : ADMITTANCE()
        Assert.Equal(0.01 * Math.Cos(Math.PI / 6), CR(10), 4)
        Assert.Equal(0.01 * Math.Sin(Math.PI / 6), CI(10), 4)
        Assert.InRange(PDATA(1, 1), 60.0!, 80.0!)
        Assert.InRange(PDATA(2, 1), -15.0!, 15.0!)
    End Sub

    <Fact>
    Public Sub ALinesInputPowerAndLossShowInThePowerDisplay()
        ' the dipole fed through a 50-ohm line, a quarter metre long, from a short wire 2 m away
        Dipole()
        NN = 4 : NW = 2
        DN(1, 3) = 2 : DN(3, 3) = -0.01 : DN(1, 4) = 2 : DN(3, 4) = 0.01
        ND(1, 2) = 3 : ND(2, 2) = 4 : NS(2) = 2 : A(2) = 0.001 : CAP(0, 2) = 1 : CAP(1, 2) = 1
        SEGMENTATION()
        VPORT(1) = 20
        NTxLines = 1 : TxPort1(1) = 20 : TxPort2(1) = 10 : TxLenZo(1) = 50 : TxLength(1) = 0.25
        Solve()
        PWRDISPLAY()
        ' the quarter-wave line turns the dipole's 72 ohms into about 50^2/72 = 35 ohms: 1 V gives 14 mW
        Dim shown = IO.File.ReadAllLines(FILENAME & ".DET").Where(Function(l) l.Contains(" power ") Or l.Contains(" loss ")).Select(Function(l) Val(l.Split("="c)(1))).ToArray()
        Assert.InRange(shown(0), 0.013, 0.015)
        Assert.InRange(shown(2), 0, 0.000001)       ' NEC-2's line is lossless
        Assert.Equal(shown(0), PowerInput(1), 0.000001)
    End Sub

    <Fact>
    Public Sub SolutionMatrixFilesHoldTheSymmetricImpedanceMatrixOfAllPulses()
        Dipole()
        Solve(matrixFiles:=True)
        Assert.Equal(2S, MatrixFlag)
        Dim lines = IO.File.ReadAllLines(FILENAME & ".ZM")
        Assert.Equal(19S, NP)     ' 20 segments, 19 pulses: a 19 x 19 matrix
        Assert.Equal(2 + NP * NP, lines.Length)
        Assert.Equal({"285", "0"}, {lines(0), lines.Last()})
        Dim z = lines.Skip(1).Take(NP * NP).Select(Function(l) l.Split(","c).Select(Function(v) Val(v)).ToArray()).ToDictionary(Function(r) (CInt(r(0)), CInt(r(1))), Function(r) New Numerics.Complex(r(2), r(3)))
        ' symmetric to NEC-2's reciprocity: 3% of the largest term at the stretched free-end pulses
        Dim largest = z.Values.Max(Function(v) v.Magnitude)
        Assert.All(z, Sub(e) Assert.InRange((e.Value - z((e.Key.Item2, e.Key.Item1))).Magnitude, 0, 0.05 * largest))
        DISTYPE = 1 : ADMITTANCE()      ' CR, CI: the .CR currents of 1 V at pulse 10; Z times them gives that back
        For i = 1 To NP
            Dim v = Enumerable.Range(1, NP).Aggregate(Numerics.Complex.Zero, Function(sum, j) sum + z((i, j)) * New Numerics.Complex(CR(j), CI(j)))
            Assert.Equal(If(i = 10, 1.0, 0.0), v.Real, 3) : Assert.Equal(0.0, v.Imaginary, 3)
        Next
        Global.MININEC_Gold.My.MyProject.Forms.frmTABDISPLAY.ListResults()
        Assert.Contains("solution matrix", Global.MININEC_Gold.My.MyProject.Forms.frmTABDISPLAY.List1.Items.Cast(Of String)())
    End Sub
    <Fact>
    Public Sub ComputationOptionsSolvesAnEditedModelAsEdited()
        Dipole() : Solve()
        LFREQ(1) = 300 : DIRTY = 1                   ' edited after the last save
        Dim run As New frmRUN()
        run.Show()
        run.Command1_Click(run.Command1, EventArgs.Empty)
        run.Close()
        Assert.Equal(300, Val(IO.File.ReadAllLines(FILENAME & ".CR")(0)))
    End Sub
End Class
