Option Strict Off
Imports System.Reflection
Imports MININEC_Gold

''' <summary>Issue 7: Geometry points (NODE), Problem Description (PROBLEM), Geometry guidelines (GUIDE).</summary>
Public Class GeometryTests
    Implements IDisposable
    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_7")
        Array.Clear(DN, 0, DN.Length)                ' Dipole() takes x and y of its points as 0
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Array.Clear(DN, 0, DN.Length)
        GEOWARN(1) = 0.05                            ' as Start()'s INI, which only a restart reads
    End Sub

    ' A point typed into NODE's editors and added, as a user would.
    Private Sub AddPoint(form As NODE, X As String, Y As String, Z As String)
        form._txtINPUT_0.Text = X : form._txtINPUT_1.Text = Y : form._txtINPUT_2.Text = Z
        form.Command1.PerformClick()
    End Sub

    <Fact>
    Public Sub PointsEnteredThroughNodeAreSavedAndComeBackFromTheDge()
        Dipole()                                     ' its frequency and source, and then
        NN = 0 : NW = 0                              ' no geometry
        Dim form As New NODE()
        form.Show()
        form.cmdUNIT.SelectedIndex = 2 : form.cmdCOOR.SelectedIndex = 1 : form.cmdENV.SelectedIndex = 1   ' feet, cylindrical, perfect ground
        AddPoint(form, "0", "0", "1") : AddPoint(form, "0", "0", "2.5") : AddPoint(form, "3", "-4", "2.5")
        form.Command4.PerformClick()
        Assert.Equal({3S, 1S}, {NN, DIRTY})
        NW = 1                                       ' Dipole()'s wire, from point 1 to point 2
        MINISAVE()
        INITIALIZE()
        MINILOAD()
        Assert.Equal({3S, 2S, 1S, 1S}, {NN, DimType, CoorType, EnvType})
        Assert.Equal({1.0!, 2.5!, 3.0!, -4.0!, 2.5!}, {DN(3, 1), DN(3, 2), DN(1, 3), DN(2, 3), DN(3, 3)}.Select(Function(v) CSng(Math.Round(v, 4))))
    End Sub

    <Fact>
    Public Sub APointAWireEndsOnIsKeptAndDeletingAnotherRenumbersTheWire()
        NN = 3 : DN(3, 1) = 9 : DN(3, 2) = 1 : DN(3, 3) = 2
        NW = 1 : ND(1, 1) = 2 : ND(2, 1) = 3
        Dim form As New NODE()
        form.Show()
        form.List1.ClearSelected() : form.List1.SetSelected(1, True)        ' point 2, the wire's first end
        ' The refusal's message box is closed by a timer, as a user would press OK.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form AndAlso f.Modal).ToList().ForEach(Sub(f) f.Close())
        form.Command3.PerformClick()
        ok.Dispose()
        Assert.Equal(3, form.List1.Items.Count)
        form.List1.ClearSelected() : form.List1.SetSelected(0, True)        ' point 1, on no wire
        form.Command3.PerformClick()
        form.Command4.PerformClick()
        Assert.Equal({2S, 1S, 2S}, {NN, ND(1, 1), ND(2, 1)})
        Assert.Equal({1.0!, 2.0!}, {DN(3, 1), DN(3, 2)})
    End Sub

    <Fact>
    Public Sub StructureScalingAfterNodesOkScalesTheStoredPoints()
        Dim main = Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed
        main.mnuNode_Click()
        Dim form = Global.MININEC_Gold.My.MyProject.Forms.NODE
        AddPoint(form, "1", "2", "3") : AddPoint(form, "-1", ".5", "4")
        form.Command4.PerformClick()
        main.mnuStructureScale_Click(Nothing, EventArgs.Empty)
        Dim scale = Global.MININEC_Gold.My.MyProject.Forms.Structure_Scale
        scale._txtSYMMETRY_0.Text = "2"
        scale.Command1.PerformClick()
        Assert.Equal(2S, NN)
        Assert.Equal({2.0!, 4.0!, 6.0!, -2.0!, 1.0!, 8.0!}, {DN(1, 1), DN(2, 1), DN(3, 1), DN(1, 2), DN(2, 2), DN(3, 2)})
    End Sub

    <Fact>
    Public Sub TheProblemDescriptionIsSavedAndPrintedInTheDefinitionSummary()
        Dipole()
        Dim form As New PROBLEM()
        form.Show()
        form.txtDESC.Text = "Half-wave dipole" & vbCrLf & "fed at its centre"
        form.Command1.PerformClick()
        MINISAVE()
        INITIALIZE()
        MINILOAD()
        DESCRIBE()
        Assert.Contains("Half-wave dipole" & vbCrLf & "fed at its centre" & vbCrLf, IO.File.ReadAllText(FILENAME & ".DST"))
    End Sub

    ' The verdict under "segment length to wavelength ratio" in the evaluation report.
    Private Function SegmentVerdict() As String
        Dim L = IO.File.ReadAllLines(FILENAME & ".GEV")
        Return L(Array.FindIndex(L, Function(s) s.Contains("segment length to wavelength")) + 1).Trim()
    End Function

    <Fact>
    Public Sub ATighterGuidelineFlagsASegmentItPassedBeforeAndIsKeptOverARestart()
        Dipole()                                     ' segments of 0.025 m at 285 MHz: 0.024 wavelength
        DIAGNOSTIC()
        Assert.Equal("No detected violations!", SegmentVerdict())
        Dim form As New GUIDE()
        form.Show()
        form._txtFIELD_0.Text = ".02"
        form.Command1.PerformClick()
        DIAGNOSTIC()
        Assert.StartsWith("wire 1 - warning", SegmentVerdict())
        GEOWARN(1) = 0.05                            ' a restart reads the INI again
        GetType(PARENT_Renamed).GetMethod("STARTUP", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed, Nothing)
        Assert.Equal({0.02!, 0.2!}, {GEOWARN(1), GEOERROR(1)})
    End Sub
    <Fact>
    Public Sub AWireEndCapSetToYesIsStored()
        Dipole()
        CAP(0, 1) = 0                                ' first end capped: its row shows "yes"
        Dim form As New WIRE()
        form.Show()
        Assert.Equal(form.Width + 5, Global.MININEC_Gold.My.MyProject.Forms.currentNode.Left)   ' 100 twips to its right
        form.Command4.PerformClick()                 ' Store
        Assert.Equal({0S, 1S}, {CAP(0, 1), CAP(1, 1)})
    End Sub
End Class

''' <summary>Canonical structure mesh, flat plate (BOX.PlateMesh).</summary>
Public Class PlateMeshTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub APlateAfterAWireKeepsItsPointsAndHasCellsOfLengthByWidth()
        Dipole()                                     ' a wire on points 1 and 2, (0, 0, -0.25) to (0, 0, 0.25)
        Dim main = Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed
        main.mnubox_Click()
        Dim form = Global.MININEC_Gold.My.MyProject.Forms.BOX
        form.Combo1.SelectedIndex = 3                ' flat plate
        form._txtINPUT_0.Text = "2" : form._txtINPUT_1.Text = "1" : form._txtINPUT_2.Text = ".5"   ' length, width, height
        form._txtINPUT_8.Text = "2" : form._txtINPUT_9.Text = "1"                                 ' cells along the length and the width
        form.Command4.PerformClick()
        ' 3 x 2 points after the 2, and 2*2*1 + 2 + 1 = 7 wires of 1 m: radius = 2 m² / (2*pi * 7 m).
        Assert.Equal({8S, 8S}, {NN, NW})
        Assert.Equal({-0.25!, 0.5!, 1.0!, 0.0!, 2.0!, 1.0!}, {DN(3, 1), DN(3, 3), DN(1, 5), DN(2, 5), DN(1, 8), DN(2, 8)})
        Assert.Equal(2 / (2 * Math.PI * 7), A(8), 5)
    End Sub
End Class
