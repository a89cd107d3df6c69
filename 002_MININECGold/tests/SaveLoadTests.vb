Option Strict Off
Imports MININEC_Gold

Public Class SaveLoadTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub AModelIsSavedAndLoadedWithEveryFieldKept()
        Dipole()
        EnvType = 1 : DN(3, 1) = 0 : CoorType = 0 : DimType = 0
        stype(1) = 2 : PHASE(1) = 30 : CPORT1 = 2 : CPORT2 = 9
        NLOADS = 1 : ReDim LPORT(1), RLOAD(1), XLOAD(1), DLOAD(1), CLOAD(1), LCIRCUIT(1)
        LPORT(1) = 5 : RLOAD(1) = 12 : XLOAD(1) = 3
        Resistivity = 0.0001 : PROBLEMDESC = "test dipole"
        ' SEGMENTATION runs before the save so that NS and NP are worked out for this geometry and
        ' can be compared after loading.
        SEGMENTATION()
        MINISAVE()
        ' INITIALIZE runs between the save and the load, so the values checked below are the ones
        ' MINILOAD reads back.
        INITIALIZE()
        MINILOAD()
        Assert.Equal(1, EnvType)
        Assert.Equal(0.25!, DN(3, 2))
        Assert.Equal(20, NS(1))
        Assert.Equal(20, NP)          ' 19 interior pulses and the grounded end
        Assert.Equal(285.0!, LFREQ(1))
        Assert.Equal({10S, 2S}, {VPORT(1), stype(1)})
        Assert.Equal(30.0!, PHASE(1))
        Assert.Equal({2S, 9S}, {CPORT1, CPORT2})
        ' LPORT(1) goes through CSng so all three entries are Single, like the literals they are
        ' compared with.
        Assert.Equal({5.0!, 12.0!, 3.0!}, {CSng(LPORT(1)), RLOAD(1), XLOAD(1)})
        Assert.Equal(0.0001!, Resistivity)
        ' Trimmed before comparing, so padding around the loaded text does not fail the test.
        Assert.Equal("test dipole", PROBLEMDESC.Trim())
    End Sub

    <Fact>
    Public Sub LengthsInFeetAndARadiusInDegreesComeBackAfterSavingTwice()
        Dipole()
        EnvType = 1 : NR = 4 : RR = 0.01 : NM = 1 : T(1) = 13 : V(1) = 0.005 : U(1) = 10 ^ 30 : H(1) = 2
        NTxLines = 1 : TxPort1(1) = 1 : TxPort2(1) = 10 : TxLenZo(1) = 50 : TxLength(1) = 10
        DimType = 2                         ' feet
        ' Two saves in a row before the load. The assertions therefore also catch any change a
        ' save makes to the values held in memory.
        MINISAVE() : MINISAVE()
        INITIALIZE() : MINILOAD()
        ' The third argument is the number of decimal places compared. Ten feet must come back as
        ' 10, not as a metre value.
        Assert.Equal(10, TxLength(1), 4)
        Assert.Equal(0.01, RR, 6)
        Assert.Equal(2, H(1), 5)
        DimType = 4 : A(1) = 0.001          ' degrees, where a wire's radius stays in meters
        MINISAVE()
        INITIALIZE() : MINILOAD()
        Assert.Equal(0.001, A(1), 7)
    End Sub

    <Fact>
    Public Sub ABatchRunKeepsTheResultsOfTheLoadedProblem()
        Dim loaded = IO.Path.Combine(IO.Path.GetTempPath(), "mn_27"), batch = loaded & "b"
        FILENAME = loaded
        Dipole()
        Solve()
        FILENAME = batch : MINISAVE() : FILENAME = loaded
        IO.File.Delete(batch & ".P")
        ' BatchRunDialog opens a modal dialog. This timer runs inside that dialog's message loop,
        ' types the batch .DGE into the empty combo box and presses Open.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}     ' picks the batch problem in the dialog
        AddHandler ok.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                    f.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = batch & ".DGE"
                                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                Next
                            End Sub
        BatchRunDialog()
        ok.Dispose()
        Assert.True(IO.File.Exists(batch & ".P"))
        Assert.True(IO.File.Exists(loaded & ".P"))
    End Sub

    <Fact>
    Public Sub DeletingTheWorkingFilesKeepsTheProblemDescriptionFiles()
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "mn_17")).FullName
        FILENAME = folder & "\dw"             ' joined as the program joins it, so the form finds the folder
        Dipole()
        MINISAVE()
        Dim chart = GetType(Gigasoft.ProEssentials.Pesgo).Assembly.Location   ' a model saved beside the program
        IO.File.Copy(chart, IO.Path.Combine(folder, IO.Path.GetFileName(chart)), True)
        Dim form As New Delete_Working()
        form.Show()
        form.Command1.PerformClick()
        ' Assert.All passes each extension as the message, so a failure names the file that went
        ' missing.
        Assert.All({".DGE", ".DCO", ".DNE", ".DP"}, Sub(ext) Assert.True(IO.File.Exists(FILENAME & ext), ext))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, IO.Path.GetFileName(chart))))
    End Sub

    <Fact>
    Public Sub FileNewForgetsThePassiveCircuits()
        CirTotal = 2 : NCOM(2) = 3 : NLO(2) = 1       ' as a model with two circuits leaves them
        ' The menu handler is called directly, with no sender.
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.mnuNew_Click(Nothing, EventArgs.Empty)
        Assert.Equal({0S, 0S, 0S}, {CirTotal, NCOM(2), NLO(2)})
    End Sub
End Class
