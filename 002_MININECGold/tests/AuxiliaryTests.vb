Option Strict Off
Imports MININEC_Gold

''' <summary>Auxiliary > Tower footing impedance (ZFOOT.EXE) and Impedance interpolation (MBPE.EXE), through their forms.</summary>
Public Class AuxiliaryTests
    Implements IDisposable
    ' The work folder of these jobs, and the report viewer (the INI's text application) copying each report it shows into Shown.
    Private ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "mn_5"), Shown As String = IO.Path.Combine(Work, "shown")

    Public Sub New()
        Start()
        If IO.Directory.Exists(Work) Then IO.Directory.Delete(Work, True)
        IO.Directory.CreateDirectory(Shown)
        UserDir = Work & "/" : WWordPad = "cp -t " & Shown
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UserDir = DIRNAME : WWordPad = "notepad.exe"
    End Sub

    <Fact>
    Public Sub AtLowFrequencyTheFootingIsTheFourLegsResistance()
        ' no ZFOOT.IN yet: the form's defaults, 20 mmhos/m, permittivity 15, side 10 m, leg radius 1 m
        NIFREQ = 1 : LFREQ(1) = 0.001 : NSFREQ(1) = 1 : TFREQ(1) = 0
        Dim footing As New FOOTING()
        footing.Show()
        footing.Command2.PerformClick()
        footing.Close()
        Dim row = IO.File.ReadAllLines(IO.Path.Combine(Shown, "ZFOOT.OUT")).Last().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(0.001, Val(row(0)), 6)
        Assert.Equal((1 / 1 + 2 / 10 + 1 / (10 * Math.Sqrt(2))) / (8 * Math.PI * 0.02), Val(row(1)), 4)
        Assert.InRange(Val(row(2)), -0.001, 0)
    End Sub

    <Fact>
    Public Sub MBPEOnASeriesRLCReproducesItBetweenSamplesInTheTextAndThePlot()
        ' 50 ohms, 1 uH and the C resonating at 10 MHz, sampled at 5, 6.67, ... 15 MHz in the .ZZ layout
        Dim X = Function(f As Double) 2 * Math.PI * f * (1 - 100 / f / f)
        Zname = IO.Path.Combine(Work, "rlc.ZZ")
        FileOpen(1, Zname, OpenMode.Output)
        For i = 0 To 6
            WriteLine(1, 5 + 10 * i / 6, 50, X(5 + 10 * i / 6))
        Next i
        FileClose(1)
        Dim form As New mbpe()
        form.Show()
        form.Command1.PerformClick()
        For i = 8 To 18         ' after the 7 samples: the 11 interpolated rows, 5 to 15 MHz
            Assert.Equal(i - 3.0!, PDATA(0, i))
            Assert.Equal(50, PDATA(1, i), 2)
            Assert.Equal(X(i - 3), PDATA(2, i), 2)
        Next i
        form.Command2.PerformClick()
        Dim text = IO.File.ReadAllText(IO.Path.Combine(Shown, "ZZ.OUT"))
        Assert.Contains("Resonant frequency= 10", text)
        Assert.Contains("Number of denominator coefficients = 2", text)
        form._Option1_1.Checked = True      ' reactance
        form.Command5.PerformClick()
        Dim plot = Global.MININEC_Gold.My.MyProject.Forms.ScienceGraph.Pesgo1.PeData
        Assert.Equal(11, plot.Points)
        Assert.Equal(X(6), plot.Y(0, 1), 2)
        Global.MININEC_Gold.My.MyProject.Forms.ScienceGraph.Close()
        form.Close()
    End Sub
    <Fact>
    Public Sub AMultiplicativeSweepIsWrittenWithItsFactor()
        NIFREQ = 1 : LFREQ(1) = 0.001 : SFREQ(1) = 2 : NSFREQ(1) = 3 : TFREQ(1) = 1     ' 0.001, 0.002, 0.004 MHz
        Dim footing As New FOOTING()
        footing.Show()
        footing.Command2.PerformClick()
        footing.Close()
        Dim f = IO.File.ReadAllLines(IO.Path.Combine(Shown, "ZFOOT.OUT")).Skip(6).Select(Function(r) Math.Round(Val(r.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(0)), 6))
        Assert.Equal({0.001, 0.002, 0.004}, f)
    End Sub
End Class
