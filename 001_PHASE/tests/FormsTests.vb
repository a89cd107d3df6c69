Option Strict Off
Imports PHASE

''' <summary>
''' xUnit builds a new instance for each Fact, so Start rewrites the ini file and reinitializes the
''' globals before every test.
''' </summary>
Public Class FormsTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub ScanCoverageMapDrawsTheTopAndSideArraysForItsDefaults()
        Dim map As New MODELIT()
        map.Show()
        Dim bmp As Bitmap = map.P2.Image
        ' The four side arrays sit beyond the top array's 100-pixel cone, one a quadrant.
        Dim quadrants As New HashSet(Of Integer)
        ' Only black pixels more than 120 pixels from the centre (300, 300) count. Each one maps
        ' to quadrant (x > 300) + 2 × (y > 300), e.g. (450, 200) gives 1, and all four values must
        ' appear.
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                If Math.Sqrt((x - 300) ^ 2 + (y - 300) ^ 2) > 120 AndAlso bmp.GetPixel(x, y).ToArgb() = Color.Black.ToArgb() Then
                    quadrants.Add(If(x > 300, 1, 0) + If(y > 300, 2, 0))
                End If
            Next
        Next
        map.Close()
        Assert.Equal(4, quadrants.Count)
    End Sub

    <Fact>
    Public Sub MultipleFrequencyBandsWritesTheBandEdges()
        Dim bands As New MultiRxArray()
        bands.Show()
        bands.txtFIELD(0).Text = "1" : bands.txtFIELD(1).Text = "3" : bands.txtFIELD(2).Text = "2"
        bands.Command2.PerformClick()
        bands.Close()
        ' This report is read from the program folder, not from FILENAME.
        Dim report = IO.File.ReadAllLines(IO.Path.Combine(Folder, "MultiBands.TXT"))
        ' The expected band edges split 1 to 3 at 1.732, the square root of 1 × 3.
        Assert.Matches("^ 1 +1 +1\.732\d* *$", report(5))
        Assert.Matches("^ 2 +1\.732\d* +3(\.0+\d)? *$", report(6))
    End Sub

    <Fact>
    Public Sub ZeroArraysIsRefused()
        Dim bands As New MultiRxArray()
        bands.Show()
        ' Typing 0 is refused and restores the old 1; in 2.5 the point is rejected at KeyPress, so
        ' only the 2 and the 5 reach the box.
        Assert.Equal("1", Type(bands.txtFIELD(2), "0").Text.Trim())
        Assert.Equal("25", Type(bands.txtFIELD(2), "2.5").Text.Trim())    ' a whole number of arrays
        bands.Close()
    End Sub

    <Fact>
    Public Sub ReceiveParametricAnalysisWritesItsTableForBothArchitectures()
        Dim sweep As New PRxParametric()
        sweep.Show()
        sweep.Command1.PerformClick()
        sweep.Close()
        Dim report = IO.File.ReadAllText(FILENAME & ".TXT")
        Assert.Contains("Element spacing = .566237 wavelengths", report)
        Assert.Contains("Superdirectivity spacing = .0629152 wavelengths", report)
    End Sub

    <Fact>
    Public Sub TextBoxesRejectKeysAndFallBackFromValuesOutOfRange()
        Dim sweep As New PRxParametric()
        sweep.Show()
        Assert.Equal("12", Type(sweep.Text1(2), "1-2").Text.Trim())   ' a count takes digits only
        Assert.Equal("6", Type(sweep.Text1(5), "9").Text.Trim())       ' ... and at most 6 columns
        sweep.Text1(0).Text = "4"
        ' The box was set directly to 4, so the first key saves 4 as the fallback before clearing
        ' the box.
        Assert.Equal("4", Type(sweep.Text1(0), "abc").Text.Trim())     ' nothing typed: the old value
        sweep.Close()
    End Sub

    <Fact>
    Public Sub ASavedSweepComesBackAndARestartReloadsTheLastProject()
        Dim sweep As New PRxParametric()
        sweep.Show()
        sweep.Combo3.SelectedIndex = 5
        sweep.Text1(3).Text = "50"
        sweep.Command1.PerformClick()
        sweep.Close()
        ' MINISAVE writes the project and INITIALIZE resets the globals, so the asserts pass only
        ' if the restarted window loads the values back from the project that the ini names.
        MINISAVE()
        INITIALIZE()
        Dim restarted As New PARENT_Renamed()
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "PHASE GOLD.ini"), {FILENAME, "notepad.exe"})
        restarted.Show()
        restarted.Close()
        Assert.Equal(5, ParRxCombo3)
        Assert.Equal(50.0!, ParRx3)
    End Sub

    <Fact>
    Public Sub WithNoProjectOpenASecondSweepReplacesTheReport()
        FILENAME = ""           ' the report is then ".TXT", a hidden file beside the program
        IO.File.Delete(".TXT")  ' the first sweep writes it anew, the second has to replace it
        ' The timer runs on the UI thread while a modal message box blocks the click, closing any
        ' modal form every 300 ms.
        Dim ok As New Timer With {.Interval = 300, .Enabled = True}    ' would close the calculation's error message
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        Dim sweep As New PRxParametric()
        sweep.Show()
        sweep.Command1.PerformClick()
        sweep.Text1(0).Text = "20"
        sweep.Command1.PerformClick()
        ok.Dispose()
        sweep.Close()
        ' (?m) lets ^ match at each line start, so the test needs a row beginning with 20 from the
        ' second sweep's report.
        Assert.Matches("(?m)^20 +\d+", IO.File.ReadAllText(".TXT"))
    End Sub
End Class
