Option Strict Off
Imports PHASE

Public Class TransmitTests
    Public Sub New()
        Start()
        INITIALIZE()
    End Sub

    Private Function Report() As String()
        Return IO.File.ReadAllLines(FILENAME & ".TXT")
    End Function

    <Fact>
    Public Sub TheDefaultElementsGiveTheDefaultElementEIRP()
        PTxElementEIRP = 0
        Dim eirp As New TxEIRP()
        eirp.Show()
        eirp.Command1.PerformClick()
        eirp.Close()
        Assert.Equal(10.5169, Math.Round(PTxElementEIRP, 4))
        Assert.Contains(Report(), Function(l) l.StartsWith("Element EIRP (dBW)") AndAlso l.EndsWith(" 10.5169"))
    End Sub

    <Fact>
    Public Sub ThirtyFiveDBWFromDefaultElementsNeedsSeventeen()
        Dim array As New TxPhasedArray()
        array.Show()
        array.Command1.PerformClick()
        array.Close()
        Assert.Contains(Report(), Function(l) l.StartsWith("Superdirectivity") AndAlso l.Substring(19).Trim().StartsWith("17 "))
    End Sub

    <Fact>
    Public Sub TheDefaultSweepWritesTenBySixForEachArchitectureAndRestoresTheInputs()
        Dim sweep As New PTxParametric()
        sweep.Show()
        sweep.Command1.PerformClick()
        sweep.Close()
        ' Rows: the swept EIRP then six scan-angle columns; headers: the six scan angles.
        Dim fields = Report().Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
        Dim numeric = fields.Where(Function(f) f.Length > 0 AndAlso f.All(Function(v) IsNumeric(v)))
        Assert.Equal(20, numeric.Count(Function(f) f.Length = 7))
        Assert.Equal(2, numeric.Count(Function(f) f.Length = 6))
        Assert.Equal({35.0!, 50.0!}, {PEIRP, PTxScanAngle})
    End Sub

    <Fact>
    Public Sub TheSameIndependentVariableTwiceIsRefused()
        Dim sweep As New PTxParametric()
        sweep.Show()
        sweep.Combo3.SelectedIndex = 0
        IO.File.Delete(FILENAME & ".TXT")
        ' The refusal's message box is closed by a timer, as a user would press OK.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot sweep AndAlso f.Modal).ToList().ForEach(Sub(f) f.Close())
        sweep.Command1.PerformClick()
        ok.Dispose()
        sweep.Close()
        Assert.False(IO.File.Exists(FILENAME & ".TXT"))
        Assert.Equal(5, ParTxCombo3)
    End Sub
End Class
