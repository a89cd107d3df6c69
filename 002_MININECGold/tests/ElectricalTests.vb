Option Strict Off
Imports MININEC_Gold

''' <summary>Issue 8: Catenary, Plane wave source (PWAVE) and Loading individual wires (Resist_Wires).</summary>
Public Class ElectricalTests
    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_8")
    End Sub

    <Fact>
    Public Sub ACatenarySagsToItsLowPointWithItsWiresJoinedEndToEnd()
        XW1 = 0 : YW1 = 0 : ZW1 = 10 : XW2 = 30 : YW2 = 40 : ZW2 = 20 : ZMP = 5 : CWRad = 0.001 : CNWire = 40
        Dim form As New Catenary()
        form.Show()
        form.Command2.PerformClick()
        Assert.Equal({41S, 40S}, {NN, NW})
        For K = 1 To 3                               ' the ends are the points given
            Assert.Equal({0, 0, 10}(K - 1), DN(K, 1), 3)
            Assert.Equal({30, 40, 20}(K - 1), DN(K, 41), 3)
        Next
        Dim low As Single = 99, len1 As Single = Dist(1)
        For I = 1 To NW
            If I > 1 Then Assert.Equal(ND(2, I - 1), ND(1, I))
            Assert.Equal(len1, Dist(I), 3)          ' equal lengths along the curve
            low = Math.Min(low, DN(3, ND(2, I)))
        Next
        Assert.InRange(low, 5.0!, 5.05!)             ' the lowest node sits at the given low point
        Assert.Equal(1, DIRTY)
    End Sub

    <Fact>
    Public Sub APlaneWaveIsSavedLoadedAndSolvedForEveryIncidence()
        Dipole()
        NSOURCE = 0                                  ' as PARENT's handler cancels the sources
        Dim form As New PWAVE()
        form.Show()
        form._txtFIELD_0.Text = "30" : form._txtFIELD_1.Text = "45" : form._txtFIELD_2.Text = "3"
        form._txtFIELD_3.Text = "10" : form._txtFIELD_4.Text = "90" : form._txtFIELD_5.Text = "2"
        form._txtFIELD_6.Text = "20" : form._txtFIELD_7.Text = "2"
        form.Command1.PerformClick()
        MINISAVE()
        INITIALIZE()
        MINILOAD()
        Assert.NotEqual(0.0!, PLMAG)
        Assert.Equal({30.0!, 45.0!, 3.0!, 10.0!, 90.0!, 2.0!, 20.0!, 2.0!}, {PZENITH, PZINCR, PZNUM, PAZIMUTH, PAINCR, PANUM, PETA, PWMAG})
        Solve()
        ' .CR: per incidence the frequency and NP current pairs; a lone 0 ends it.
        Dim T = IO.File.ReadAllText(FILENAME & ".CR").Split({" "c, ","c, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim blocks = 0, I = 0
        Do While Val(T(I)) <> 0
            blocks += 1 : I += 1 + 2 * NP
        Loop
        Assert.Equal(6, blocks)
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}     ' closes the error box of an overflowing plot buffer
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        DISPLAYTYPE = 2 : CURRENT()
        ok.Dispose()
        Assert.Equal(6 * NP, CurrentTotal)           ' the current plot holds every incidence
    End Sub

    <Fact>
    Public Sub OneWireLoadedIsSavedLoadedAndItsLossShownInThePowerTable()
        Dipole()                                     ' made two wires of 10 segments, fed at their junction
        NN = 3 : NW = 2 : DN(3, 2) = 0 : DN(3, 3) = 0.25 : NS(1) = 10 : NS(2) = 10
        ND(1, 2) = 2 : ND(2, 2) = 3 : A(2) = 0.001 : CAP(0, 2) = 1 : CAP(1, 2) = 1
        SEGMENTATION()
        WResist(2) = 0.000009                        ' stainless steel on wire 2 only
        Dim form As New Resist_Wires()
        form.Show()
        form.Command1.PerformClick()
        MINISAVE()
        INITIALIZE()
        MINILOAD()
        Assert.Equal({1S, 0S, 2S}, {WLoad, WLoaded(1), WLoaded(2)})
        Assert.Equal({0.0!, 0.000009!}, {WResist(1), WResist(2)})
        Solve()
        PWRDISPLAY()
        Dim loss = PowerResistLoss(1)
        Assert.InRange(loss, 0.0001!, PowerInput(1) / 10)
        Assert.InRange(Efficiency(1), 90.0!, 99.99!)
        Assert.Contains("wire resistivity loss = " & NSTR(loss, 3), IO.File.ReadAllText(FILENAME & ".DET"))
        PWRDISPLAY()                                 ' shown again: still wire 2 alone, not all wires
        Assert.Equal(loss, PowerResistLoss(1))
        Assert.Equal(0.0!, Resistivity)
    End Sub

    Private Function Dist(I As Integer) As Single
        Dim a = ND(1, I), b = ND(2, I)
        Return Math.Sqrt((DN(1, b) - DN(1, a)) ^ 2 + (DN(2, b) - DN(2, a)) ^ 2 + (DN(3, b) - DN(3, a)) ^ 2)
    End Function

    <Fact>
    Public Sub ALoadsInductanceInMHAndCapacitanceInUFAreStoredInHAndF()
        Dipole()
        Dim form As New LOADS()
        form.Show()
        form._txtINPUT_0.Text = "5" : form._txtINPUT_3.Text = "1" : form._txtINPUT_4.Text = "2"
        form.Command1.PerformClick()
        form.Command4.PerformClick()
        Assert.Equal({0.001!, 0.000002!}, {DLOAD(1), CLOAD(1)})
        form = New LOADS()                           ' reopened, the list shows what was typed
        form.Show()
        Assert.Equal({"1", "2"}, {form._txtINPUT_3.Text, form._txtINPUT_4.Text})
        form.Command7.PerformClick()
    End Sub
End Class
