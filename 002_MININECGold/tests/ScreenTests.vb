Option Strict Off
Imports MININEC_Gold

''' <summary>The screens as Mono draws and drives them: designed sizes, picks from the side lists, a form that closes itself while loading.</summary>
Public Class ScreenTests
    Public Sub New()
        Start()
        Dipole()
        DIRTY = 0
    End Sub

    <Fact>
    Public Sub ComputationOptionsKeepsItsDesignedWidth()
        Dim run As New frmRUN()
        run.Show()
        Assert.InRange(run.Width, 323, 340)          ' designed 323 wide inside; about 2/3 of it when scaled from its designed font
        run.Close()
    End Sub

    <Fact>
    Public Sub APortPickedInTheSideListLandsInPassiveLoads()
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.mnuLoads_Click()
        Global.MININEC_Gold.My.MyProject.Forms.currentNode.List1.SelectedIndex = 6       ' port 7
        Application.DoEvents()
        Assert.Equal("7", Global.MININEC_Gold.My.MyProject.Forms.LOADS._txtINPUT_0.Text.Trim())
        Global.MININEC_Gold.My.MyProject.Forms.LOADS.Close()
    End Sub

    <Fact>
    Public Sub ImpedanceInterpolationOfTwoSamplesSaysSoAndCloses()
        Zname = IO.Path.Combine(IO.Path.GetTempPath(), "mn_two.ZZ")
        IO.File.WriteAllLines(Zname, {"285,71.7,-0.1", "300,80.2,25.3"})
        Dim said As String = Nothing          ' the caption of the message box that the timer closes
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(m) m.Modal).ToList()
                                    said = f.Text
                                    f.Close()
                                Next
                            End Sub
        Dim form = Global.MININEC_Gold.My.MyProject.Forms.mbpe
        form.Show()                                  ' as AUXILIARY > Impedance interpolation shows it
        form.SetBounds(0, 0, 0, 0, BoundsSpecified.Location)
        Application.DoEvents()
        ok.Dispose()
        Assert.Equal("IMPEDANCE INTERPOLATION (MBPE)", said)    ' the message box, "There are insufficient samples!"
        Assert.True(form.IsDisposed)
    End Sub
    <Fact>
    Public Sub ANearFieldGridOf200By200PointsIsSaved()
        Dim near As New NEARFIELD()
        near.Show()
        near._txtFIELD_2.Text = "200" : near._txtFIELD_5.Text = "200" : near._txtFIELD_8.Text = "1"
        near.Command1.PerformClick()                 ' 200 * 200 overflowed a Short
        Assert.Equal(200S, NNEAR(1)) : Assert.Equal(200S, NNEAR(2))
        Assert.True(near.IsDisposed)
    End Sub
End Class
