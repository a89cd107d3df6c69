Option Strict Off
Imports MININEC_Gold

''' <summary>Results > Display options (frmTABDISPLAY): tables through VIEW, plots through Newplotdesc.</summary>
Public Class DisplayTests
    ' The viewer is cp, so each table VIEW opens (and then deletes) is kept here.
    Private ReadOnly Kept As String = IO.Path.Combine(IO.Path.GetTempPath(), "mn_6view")

    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_6")
        IO.Directory.CreateDirectory(Kept)
        Display().Close()                                ' as every menu pick closes the open windows
    End Sub

    ''' <summary>The default Display options window, as frmRUN shows it before its batch runs.</summary>
    Private Function Display() As frmTABDISPLAY
        Return Global.MININEC_Gold.My.MyProject.Forms.frmTABDISPLAY
    End Function

    ''' <summary>Picks a result and presses Table; returns the table's rows of numbers.</summary>
    Private Function Table(name As String, ext As String) As Single()()
        Dim f = Display()
        Application.DoEvents()                           ' the list made once frmRUN's batch is done
        f.List1.SelectedItem = name
        IO.File.Delete(IO.Path.Combine(Kept, "mn_6" & ext))
        Dim viewer = WWordPad
        WWordPad = "cp -t " & Kept
        f.Command1_Click(f.Command1, EventArgs.Empty)
        WWordPad = viewer
        Return (From l In IO.File.ReadAllLines(IO.Path.Combine(Kept, "mn_6" & ext))
                Let w = l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Where w.Length > 4 AndAlso IsNumeric(w(0)) AndAlso IsNumeric(w(1))
                Select w.Take(6).Select(Function(x) CSng(Val(x))).ToArray()).ToArray()
    End Function

    <Fact>
    Public Sub ImpedanceCurrentAndGainTablesHoldTheDipolesNumbers()
        Dipole() : Solve()
        Dim z = Table("impedance", ".ZZT")(0)           ' freq, R, X, |Z|, phase
        Assert.InRange(z(1), 65, 78) : Assert.InRange(z(2), -5, 5)
        Dim i = Table("current", ".CRX")                 ' port, wire, x, y, z, |I|
        Assert.Equal(10.0!, i(9)(0))
        Assert.Equal(i.Max(Function(r) r(5)), i(9)(5))
        Dim g = Table("pattern gain", ".DBT")            ' zenith, azimuth, E-theta, E-phi, total dBi
        Assert.InRange(g.First(Function(r) r(0) = 90)(4), 1.9, 2.3)
    End Sub

    <Fact>
    Public Sub RmsScalesTheCurrentTableAgainstPeak()
        Dipole() : Solve()
        Display().RMS.Checked = False
        Dim peak = Table("current", ".CRX")(0)(5)        ' port 1: three digits shown
        Display().RMS.Checked = True
        Dim rms = Table("current", ".CRX")(0)(5)
        Assert.Equal(CSng(1 / Math.Sqrt(2)), RMSPEAK)
        Assert.InRange(rms / peak * Math.Sqrt(2), 0.995, 1.005)
    End Sub

    <Fact>
    Public Sub AResultWhoseFileIsMissingIsNotOffered()
        For Each old In IO.Directory.GetFiles(IO.Path.GetTempPath(), "mn_6.*")
            IO.File.Delete(old)
        Next
        IO.File.WriteAllText(FILENAME & ".CR", "0")
        Dim f = Display()
        f.Show()
        Application.DoEvents()
        Assert.Equal({"admittance", "impedance", "current", "charge", "power"}, f.List1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub PlotOpensThePlotDescriptionOnTheComputedCurrents()
        Dipole() : Solve()
        Dim f = Display()
        Application.DoEvents()
        f.List1.SelectedItem = "current"
        f.Command3_Click(f.Command3, EventArgs.Empty)
        Assert.True(Global.MININEC_Gold.My.MyProject.Forms.Newplotdesc.Visible)
        Assert.Equal(2, DISPLAYTYPE)
        Assert.Equal(NP, CurrentTotal)
        Assert.Equal(10, Enumerable.Range(1, NP).OrderByDescending(Function(k) PDATA(3, k)).First())
    End Sub
    <Fact>
    Public Sub ShowingTheSolutionMatrixKeepsTheSavedFile()
        Dipole() : Solve(matrixFiles:=True)
        Display().ListResults()
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}     ' closes "Solution matrices are saved in ..."
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        Table("solution matrix", ".ZM")
        ok.Dispose()
        Assert.True(IO.File.Exists(FILENAME & ".ZM"))
    End Sub

    <Fact>
    Public Sub NearFieldContourOfTheXYPlanePutsEachPointInItsCell()
        NNEAR(1) = 2 : NNEAR(2) = 2 : NNEAR(3) = 1 : CURVE(1) = 1
        ReDim PDATA(9, 4)
        For v As Integer = 1 To 4                    ' x slowest, as the solver writes the near-field grid
            PDATA(0, v) = (v - 1) \ 2 : PDATA(1, v) = (v - 1) Mod 2 : PDATA(2, v) = 0.5! : PDATA(3, v) = v
        Next v
        DISTYPE = DISNFS : PD1 = 0 : PD2 = 3 : NVAL1 = 0.5! : nChart = 120
        Dim g = Global.MININEC_Gold.My.MyProject.Forms.ScienceGraph
        g.Show()
        Assert.Equal(2.0, g.Pesgo1.PeData.Z(1, 0))   ' subset y = 1, point x = 0
        Assert.Equal(4.0, g.Pesgo1.PeData.Z(1, 1))
        g.Close()
    End Sub
End Class
