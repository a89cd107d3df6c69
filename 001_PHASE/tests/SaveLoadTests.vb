Option Strict Off
Imports PHASE

Public Class SaveLoadTests
    <Fact>
    Public Sub SaveThenOpenKeepsTheValues()
        INITIALIZE()
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "phase_saveload")
        FDESIG = ".dpa"
        EIRPFreq = 3.5 : GTNumElements = 128 : ParRx5 = 7 : NumArray = 3
        MINISAVE()
        INITIALIZE()
        MINILOAD()
        Assert.Equal(3.5!, EIRPFreq)
        Assert.Equal(128, GTNumElements)
        Assert.Equal(7.0!, ParRx5)
        Assert.Equal(3.0!, NumArray)
    End Sub
End Class
