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
        ' a file gone before it is opened leaves the last project in the settings file
        FILENAME = IO.Path.Combine(IO.Path.GetTempPath(), "phase_gone")
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        MINILOAD()
        ok.Dispose()
        Assert.Equal(IO.Path.Combine(IO.Path.GetTempPath(), "phase_saveload"), IO.File.ReadLines(DIRNAME & "PHASE GOLD.ini").First())
        Assert.EndsWith("[NO FILE LOADED]", Global.PHASE.My.MyProject.Forms.PARENT_Renamed.Text)
    End Sub

    <Fact>
    Public Sub SaveAsKeepsAChosenNameThatLacksTheExtension()
        Start()
        Dim chosen = IO.Path.Combine(IO.Path.GetTempPath(), "phase_case.b")
        IO.File.Delete(chosen & ".dpa")
        ' The name is typed into the dialog and Save pressed by a timer, as a user would.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler ok.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                    f.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = chosen
                                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                Next
                            End Sub
        SaveFileDialog()
        ok.Dispose()
        Assert.Equal(chosen, FILENAME)
        Assert.True(IO.File.Exists(chosen & ".dpa"))
    End Sub
End Class
