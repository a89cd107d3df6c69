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
        SEGMENTATION()
        MINISAVE()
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
        Assert.Equal({5.0!, 12.0!, 3.0!}, {CSng(LPORT(1)), RLOAD(1), XLOAD(1)})
        Assert.Equal(0.0001!, Resistivity)
        Assert.Equal("test dipole", PROBLEMDESC.Trim())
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
        Assert.All({".DGE", ".DCO", ".DNE", ".DP"}, Sub(ext) Assert.True(IO.File.Exists(FILENAME & ext), ext))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, IO.Path.GetFileName(chart))))
    End Sub

    <Fact>
    Public Sub FileNewForgetsThePassiveCircuits()
        CirTotal = 2 : NCOM(2) = 3 : NLO(2) = 1       ' as a model with two circuits leaves them
        Global.MININEC_Gold.My.MyProject.Forms.PARENT_Renamed.mnuNew_Click(Nothing, EventArgs.Empty)
        Assert.Equal({0S, 0S, 0S}, {CirTotal, NCOM(2), NLO(2)})
    End Sub
End Class
