Option Strict Off
Imports System.Text.RegularExpressions
Imports PHASE

''' <summary>
''' The receive forms as the menus open them: shown under PARENT_Renamed, Compute pressed, the
''' report read back.
''' </summary>
Public Class ReceiveTests
    Public Sub New()
        Start()
        INITIALIZE()
    End Sub

    Private Function Compute(F As Form, Command1 As Button, Optional Ext As String = ".TXT") As String
        IO.File.Delete(FILENAME & Ext)
        Command1.PerformClick()
        F.Close()
        Return IO.File.ReadAllText(FILENAME & Ext)
    End Function

    Private Function Value(Report As String, Pattern As String) As Double
        Return Val(Regex.Match(Report, Pattern, RegexOptions.Multiline).Groups(1).Value)
    End Function

    <Fact>
    Public Sub RxGTDefaultsGiveElementGainAndSystemTemperature()
        PRxElementGain = 0 : PRxTemp = 0
        Dim F As New RxGT
        F.Show()
        Dim R As String = Compute(F, F.Command1)
        Assert.Equal(3.52724, PRxElementGain, 4)
        Assert.Equal(933.006, PRxTemp, 2)
        ' 10 log 64 + 3.527 + 10 log cos 50 - 10 log 933.006
        Assert.Equal(-10.0291, Value(R, "^Array G/T \(dB/K\) +(\S+)"), 3)
    End Sub

    <Fact>
    Public Sub RxPhasedArrayAndPRxParametricGiveTheSameElementCount()
        PRxGT = 7.5 : PRxScanAngle = 30 : PRxLattice = 0
        ParRxCombo1 = 0 : ParRxCombo2 = 0 : ParRxCombo3 = 6
        ParRx0 = 7.5 : ParRx1 = 1 : ParRx2 = 1 : ParRx3 = 30 : ParRx4 = 10 : ParRx5 = 1
        Dim P As New PRxParametric
        P.Show()
        Dim Rows As MatchCollection = Regex.Matches(Compute(P, P.Command1), "^7\.5 +(\d+)", RegexOptions.Multiline)
        Dim F As New RxPhasedArray
        F.Show()
        Dim R As String = Compute(F, F.Command1)
        Assert.Equal(Val(Rows(0).Groups(1).Value), Value(R, "^Mechanical +(\d+)"))
        ' 10^((7.5 + 10 log 933.006 - 3.52724) / 10) = 2328.95, rounded up
        Assert.Equal(2329.0, Value(R, "^Superdirectivity +(\d+)"))
        Assert.Equal(Val(Rows(1).Groups(1).Value), 2329.0)
    End Sub

    <Fact>
    Public Sub ASweepStoppedByTheCalculationPutsTheInputsBack()
        ParRxCombo1 = 0 : ParRxCombo2 = 0 : ParRxCombo3 = 6
        ParRx0 = 4 : ParRx1 = 50 : ParRx2 = 3 : ParRx3 = 0 : ParRx4 = 10 : ParRx5 = 2   ' 104 dB/K overflows the element count
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        Dim P As New PRxParametric
        P.Show()
        P.Command1.PerformClick()
        ok.Dispose()
        P.Close()
        Assert.Equal({4.0!, 50.0!}, {PRxGT, PRxScanAngle})
    End Sub

    <Fact>
    Public Sub TwoStageChainCascadesByFriis()
        Dim F As New NoiseFigure
        F.Show()
        F.Text1(0).Text = "2"
        F.Text2(0).Text = "LNA" : F.Text1(1).Text = "20" : F.Text1(2).Text = "1"
        F.Text2(1).Text = "Mixer" : F.Text1(3).Text = "-7" : F.Text1(4).Text = "10"
        Dim R As String = Compute(F, F.Command1)
        ' F = F1 + (F2 - 1) / G1
        Dim Total As Double = 10 ^ 0.1 + (10 - 1) / 100
        Assert.Equal(10 * Math.Log10(Total), Value(R, "^Total noise figure \(dB\) +(\S+)"), 3)
        Assert.Equal(290 * (Total - 1), Value(R, "^Total noise temperature \(K\) +(\S+)"), 2)
        Assert.Equal(13.0, Value(R, "^Total gain \(dB\) +(\S+)"), 3)
    End Sub

    <Fact>
    Public Sub Vswr2GivesReflectionReturnLossAndMismatchLoss()
        Dim F As New VSWRCalc
        F.Show()
        F._txtSYMMETRY_0.Text = "2" : F._txtSYMMETRY_1.Text = ".1" : F._txtSYMMETRY_2.Text = "1"
        Dim Row As Match = Regex.Match(Compute(F, F.Command1, ".VSR"), "^2\.? +(\S+) +(\S+) +\S+ +(\S+)", RegexOptions.Multiline)
        Assert.Equal(0.333, Val(Row.Groups(1).Value), 3)
        Assert.Equal(9.54, Val(Row.Groups(2).Value), 2)
        Assert.Equal(0.51, Val(Row.Groups(3).Value), 2)
    End Sub

    <Fact>
    Public Sub PRxParametricGivesTheSuperdirectivitySpacingOfTheHeadersBand()
        ParRxCombo2 = 1 : ParRx0 = 2 : ParRx1 = 1 : ParRx2 = 3     ' low frequency swept 2 to 4 GHz
        Dim P As New PRxParametric
        P.Show()
        ' 1 / (1 + sin 50) * 2 / 18
        Assert.Equal(0.0629152, Value(Compute(P, P.Command1), "^Superdirectivity spacing = (\S+)"), 6)
    End Sub
End Class
