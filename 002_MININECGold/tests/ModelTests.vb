Option Strict Off
Imports MININEC_Gold

Public Class ModelTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub SegmentationJoinsTwoWiresAtAnEndAndImagesAWireOnPerfectGround()
        ' Two wires of two segments each, end 2 of wire 1 meeting end 1 of wire 2 (unlike ends).
        NN = 3 : NW = 2 : Array.Clear(DN, 0, DN.Length)
        DN(3, 2) = 1 : DN(3, 3) = 2
        ND(1, 1) = 1 : ND(2, 1) = 2 : ND(1, 2) = 2 : ND(2, 2) = 3
        For I = 1 To 2 : NS(I) = 2 : A(I) = 0.001 : CAP(0, I) = 1 : CAP(1, I) = 1 : Next
        SEGMENTATION()
        Assert.Equal(3, NP)
        ' The junction pulse belongs to wire 2 and joins wire 1 to it; each wire's other pulses read free ends (0).
        Assert.Equal({0S, 0S, 1S, 2S, 2S, 0S}, {C(1, 1), C(1, 2), C(2, 1), C(2, 2), C(3, 1), C(3, 2)})

        ' One vertical wire standing on perfect ground: the grounded pulse joins the wire to its image.
        INITIALIZE()
        NN = 2 : NW = 1 : EnvType = 1 : Array.Clear(DN, 0, DN.Length)
        DN(3, 2) = 1 : ND(1, 1) = 1 : ND(2, 1) = 2 : NS(1) = 2 : A(1) = 0.001 : CAP(0, 1) = 1 : CAP(1, 1) = 1
        SEGMENTATION()
        Assert.Equal(2, NP)
        Assert.Equal({-1S, 1S}, {C(1, 1), C(1, 2)})
    End Sub

    <Fact>
    Public Sub GeometryDisplayDrawsTheModel()
        Dipole()
        nChart = 650
        Dim chart As New Graph3D()
        chart.Show()
        ' One subset a wire, from end 1 to end 2 (the chart's Y axis is the model's z).
        Assert.Equal(1, chart.Pe3do1.PeData.Subsets)
        Assert.Equal({-0.25, 0.25}, {chart.Pe3do1.PeData.Y(0, 0), chart.Pe3do1.PeData.Y(0, 1)})
        chart.Close()
    End Sub
    <Fact>
    Public Sub FrequencyAddAppendsOneSelectedRowSoDeleteRemovesOnlyIt()
        NIFREQ = 3
        For I = 1 To 3 : LFREQ(I) = 100 * I : SFREQ(I) = 0 : NSFREQ(I) = 1 : TFREQ(I) = 0 : Next
        Dim form As New FREQUENCY()
        form.Show()
        form._txtINPUT_0.Text = "400" : form._txtINPUT_1.Text = "0" : form._txtINPUT_2.Text = "1"
        form.Command1.PerformClick()
        Assert.Equal({3}, form.List1.SelectedIndices.Cast(Of Integer)().ToArray())   ' appended, alone selected
        form.Command3.PerformClick()
        Assert.Equal(3, form.List1.Items.Count)
        form.Close()
    End Sub
End Class
