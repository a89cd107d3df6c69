Option Strict Off
Imports System.Reflection
Imports MININEC_Gold

Public Class SynthesisTests
    Public Sub New()
        Start()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "mn_10")
    End Sub

    ''' <summary>Two vertical wires at x = 0 and x = X from Z1 to Z2, NSEG segments, fed at pulses P1 and P2.</summary>
    Private Sub Pair(X As Single, Z1 As Single, Z2 As Single, NSEG As Short, RADIUS As Single, MHZ As Single, P1 As Short, P2 As Short)
        NN = 4 : NW = 2
        DN(1, 3) = X : DN(1, 4) = X : DN(3, 1) = Z1 : DN(3, 3) = Z1 : DN(3, 2) = Z2 : DN(3, 4) = Z2
        For I As Short = 1 To 2
            ND(1, I) = 2 * I - 1 : ND(2, I) = 2 * I : NS(I) = NSEG : A(I) = RADIUS : CAP(0, I) = 1 : CAP(1, I) = 1
        Next
        NIFREQ = 1 : NFREQ = 1 : LFREQ(1) = MHZ : NSFREQ(1) = 1
        NSOURCE = 2 : VPORT(1) = P1 : VPORT(2) = P2 : MAG(1) = 1 : MAG(2) = 1
        ' the pattern on the horizon towards azimuth 0 and 180
        PINIT(1) = 90 : PINCR(1) = 0 : NPAT(1) = 1 : PINIT(2) = 0 : PINCR(2) = 180 : NPAT(2) = 2
        SEGMENTATION()
    End Sub

    ''' <summary>Types Text into Box of form F as a user would (Enter, a key, the text, Leave).</summary>
    Private Sub Type(F As Form, Box As TextBox, Text As String)
        Dim Handler = Function(N As String) F.GetType().GetMethod("txtINPUT_" & N, BindingFlags.NonPublic Or BindingFlags.Instance)
        Handler("Enter").Invoke(F, {Box, EventArgs.Empty})
        Handler("KeyPress").Invoke(F, {Box, New KeyPressEventArgs(Text(0))})
        Box.Text = Text
        Handler("Leave").Invoke(F, {Box, EventArgs.Empty})
    End Sub

    ''' <summary>Far field (r x E-theta) on the horizon at azimuth 0 and 180 from the last run's FILENAME.P.</summary>
    Private Function Horizon() As Double()
        Dim V = IO.File.ReadAllText(FILENAME & ".P").Split({","c, " "c, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(S) Double.Parse(S, Globalization.CultureInfo.InvariantCulture)).ToArray()
        Return {Math.Sqrt(V(3) ^ 2 + V(4) ^ 2), Math.Sqrt(V(9) ^ 2 + V(10) ^ 2)}
    End Function

    <Fact>
    Public Sub ArraySynthesisGivesTheTowersTheFieldRatios()
        ' quarter-wave towers a quarter wave apart over perfect ground at 1 MHz, fed at their bases
        EnvType = 1
        Pair(75, 0, 75, 10, 0.1, 1, 1, 11)
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.towers_Click()
        Dim F = Global.MININEC_Gold.My.MyProject.Forms.FARRAY
        F.List1.SelectedIndex = 1
        Type(F, F._txtINPUT_1, "90")
        F.Command4.PerformClick()
        Assert.True(IO.File.Exists(FILENAME & ".AST"))
        Solve()
        MOMENTS()
        ' wire, moment, phase, vertical moment, phase
        Dim M = IO.File.ReadAllLines(FILENAME & ".TCM").Select(Function(L) L.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)).Where(Function(L) L.Length = 5 AndAlso IsNumeric(L(0))).ToArray()
        Assert.InRange(CDbl(M(1)(3)) / CDbl(M(0)(3)), 0.99, 1.01)
        Assert.InRange((CDbl(M(1)(4)) - CDbl(M(0)(4)) + 360) Mod 360, 89.5, 90.5)
        ' a quarter wave apart, tower 2 leading by 90 degrees: a null beyond tower 2 (azimuth 0)
        Dim E = Horizon()
        Assert.True(E(0) < 0.01 * E(1))
    End Sub

    <Fact>
    Public Sub PatternSynthesisPutsANullWhereAsked()
        ' half-wave dipoles a quarter wave apart at 285 MHz in free space, fed at their centres
        Pair(0.263, -0.25, 0.25, 20, 0.001, 285, 10, 29)
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.mnuPSynthesis_Click(Nothing, EventArgs.Empty)
        Dim F = Global.MININEC_Gold.My.MyProject.Forms.PSynthesis
        ' source 1: nothing towards azimuth 0; source 2: 1 V towards azimuth 180 (the defaults)
        Type(F, F._txtINPUT_2, "0")
        F.Command4.PerformClick()
        Assert.True(IO.File.Exists(FILENAME & ".SYN"))
        Assert.False(IO.File.Exists(FILENAME & "1.DGE"))
        Solve()
        Dim E = Horizon()
        Assert.True(E(0) < 0.001)
        Assert.InRange(E(1), 0.99, 1.01)
    End Sub
End Class
