' Shows one ProEssentials scientific graph in a maximized form, chosen at load time from the
' module-level values nChart and DISTYPE: a Cartesian line chart, a far-field pattern contour, or
' a near-field plane contour. Each builder finds the selected curve's block in the shared PDATA
' array using CURVE and a count such as NPAT, NNEAR or NFREQ. It can keep only samples whose fixed
' coordinate lies within AbsCheck of a chosen value, then copies columns PD1 and PD2 into the
' chart's X, Y and Z grids. Failed input checks show a message and close the form, while runtime
' errors jump to a handler that only reports failure.
Imports Gigasoft.ProEssentials.Enums

Public Class ScienceGraph
    ''' <summary>
    ''' Tolerance for matching a stored coordinate against a chosen slice value. Load sets it to
    ''' 0.001, so a stored 10.0004 still matches a requested 10 in the near-field and Cartesian
    ''' filters.
    ''' </summary>
    Dim AbsCheck As Single
    ''' <summary>
    ''' Limit on how far below the maximum pattern values are shown, in the units of the plotted
    ''' data. Load resets it to 60, and the DISTYPE 10 branches overwrite it with the actual spread
    ''' when the data span less.
    ''' </summary>
    Dim DynamicRange As Single
    Dim ZoomStart As Double
    Dim ZoomEnd As Double
    Dim ZoomInterval As Double
    Dim ZoomSmallInterval As Double
    Dim BFC As String
    '-----------------------------------------------
    'Stores values for Zoom Cancel
    Dim OldTitle As String
    Dim OldSubTitle As String
    '-----------------------------------------------
    Private Sub ScienceGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = True

        Dim GText As String
        ' The caption doubles as the usage hint because the chart's own help menu is switched off
        ' further down.
        GText = "RIGHT-CLICK (popup menu)   LEFT-CLICK & drag (zoom; HOTKEY [z]: undo zoom)"
        Me.Text = GText
        '-----------------------------------------------
        Pesgo1.Width = Me.ClientRectangle.Width
        Pesgo1.Height = Me.ClientRectangle.Height
        'Insures that PESGO will let user 'do a Save As PicImage button
        'Speed up rendering, as well turn ON the button so that PESGO
        'will aloow the user to Save Content
        '----------------------------------------------------------------
        Pesgo1.PeConfigure.PrepareImages = True
        Pesgo1.PeFunction.Reset()
        'Turn OFF button so user so that PESGO will NOT aloow
        'the use to see PESGO Help Menu
        '----------------------------------------------------------------
        Pesgo1.PeUserInterface.Allow.Help = False

        'SET General Graph Scientific Constants

        AbsCheck = 0.001 'accounts for round-off error
        ' Reset on every load because the DISTYPE 10 branches can shrink this field to the data's
        ' own spread.
        DynamicRange = 60


        ' nChart 100 builds the Cartesian chart. nChart 120 builds a contour, taking the pattern
        ' path when DISTYPE is above 8 and the near-field path otherwise. Any other nChart value
        ' leaves the chart with only the settings above.
        If (nChart = 100) Then
            X_Y()
        ElseIf (nChart = 120) Then
            If (DISTYPE > 8) Then
                PATTERN_CONTOUR()
            Else
                Near_Field_CONTOUR()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Draws a filled contour of one far-field pattern block, with NPAT(1) zenith steps as subsets,
    ''' NPAT(2) azimuth steps as points, and Z from column PD2. It scans the block twice: first for
    ''' its extremes, then to load the grid. Color_Map is called before RGBColor is read for the 100
    ''' contour colors.
    ''' </summary>
    Private Sub PATTERN_CONTOUR()
        Dim f1, ZScale, ZOneLineValue As Single
        Dim BOTTOM As Single
        Dim k, z, a, i As Short
        Dim TEST1, TEST2 As Single
        Dim MSTR1, MSTR2, UNUSED As String
        Dim Label1, Label2, MSTR4, MSTR5 As String

        '----------------------------------------------------------------------
        On Error GoTo ContourError
        ' A single sample along either angle cannot form a contour grid, so the form closes before
        ' any data is loaded.
        If (NPAT(1) = 1) Then
            Msg = "There are not enough zenith pattern points." + ControlChars.CrLf + "Pattern COUNTOR GRAPH cannot be generated!"
            MessageBox.Show(Msg, "2D PATTERN COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        If (NPAT(2) = 1) Then
            Msg = "There are not enough azimuth pattern points." + ControlChars.CrLf + "Pattern COUNTOR GRAPH cannot be generated!"
            MessageBox.Show(Msg, "2D PATTERN COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Pesgo1.PeData.Subsets = NPAT(1)
        Pesgo1.PeData.Points = NPAT(2)


        ' These are the seeds for the extreme search. DISTYPE 9 uses ±1e38 so that any real value
        ' replaces them. Other types start at -999 and +999, so the reported maximum is never
        ' below -999 and the minimum never above 999.
        If (DISTYPE = 9) Then
            TEST1 = -1.0E+38
            TEST2 = 1.0E+38 'set max & minimum values
        Else
            TEST1 = -999
            TEST2 = +999 'set max & minimum values
        End If

        ' The selected curve's block starts after (CURVE(1)-1) whole grids. For example,
        ' CURVE(1)=2 with 19 zenith and 37 azimuth steps gives an offset of 703, so the first
        ' sample read is PDATA(PD2, 704).
        PNUMB = (CURVE(1) - 1) * (NPAT(1) * NPAT(2))
        z = PNUMB

        ' Azimuth is the outer loop and zenith the inner one, so within a block the zenith index
        ' varies fastest. The fill loop below walks in the same order.
        For a = 0 To NPAT(2) - 1
            For k = 0 To NPAT(1) - 1
                z = z + 1
                f1 = PDATA(PD2, z)
                If f1 > TEST1 Then
                    TEST1 = f1
                End If
                If f1 < TEST2 Then
                    TEST2 = f1
                End If
            Next k
        Next a

        ' Equal extremes mean a flat pattern, and crossed extremes mean no sample was scanned.
        ' Either case would give a zero or negative ZScale, so the graph is refused.
        If TEST1 = TEST2 Or (TEST2 > TEST1) Then
            Msg = "There is no variation in dependent variable." + ControlChars.CrLf + "Pattern graph cannot be generated!"
            MessageBox.Show(Msg, "2D PATTERN COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' For DISTYPE 10, values too far below the top are clamped. Extremes of 5 and -80 give a
        ' spread of 85, which exceeds 60, so BOTTOM becomes maximum(1) - 60. A spread of 40 leaves
        ' BOTTOM at the minimum and stores 40 as the dynamic range shown in the title.
        If (DISTYPE = 10) Then
            '--------------------------------------------------------------
            '---  Changes 10/10/2006
            BOTTOM = TEST2
            Dim DRTest As Single = TEST1 - TEST2
            If (DRTest) > DynamicRange Then
                BOTTOM = maximum(1) - DynamicRange
            Else
                DynamicRange = DRTest
            End If
            '--------------------------------------------------------------
        End If

        ' -999 marks missing samples, and the chart draws gaps where a value equals it instead of
        ' plotting the value.
        Pesgo1.PePlot.Option.NullDataGaps = True
        Pesgo1.PeData.NullDataValue = -999
        Pesgo1.PeData.NullDataValueZ = -999

        ' This pass restarts at the same block offset as the extreme scan, so both passes see
        ' identical samples in the same order.
        PNUMB = (CURVE(1) - 1) * (NPAT(1) * NPAT(2))
        z = PNUMB
        For a = 0 To NPAT(2) - 1
            For k = 0 To NPAT(1) - 1
                z = z + 1
                ' DISTYPE 9 plots raw values. Other types raise anything below BOTTOM up to
                ' BOTTOM, so the colored span never reaches further down than the chosen dynamic
                ' range.
                If (DISTYPE = 9) Then
                    Pesgo1.PeData.Z(k, a) = PDATA(PD2, z)
                Else
                    If (PDATA(PD2, z) < BOTTOM) Then ' User chooses NOT to display values less than minimum.
                        Pesgo1.PeData.Z(k, a) = BOTTOM
                    Else
                        Pesgo1.PeData.Z(k, a) = PDATA(PD2, z) ' User chooses display all values 
                    End If
                End If
                ' Column 1 goes to X and column 0 to Y, matching the azimuth X label and the
                ' zenith or elevation Y label set further down.
                Pesgo1.PeData.X(k, a) = PDATA(1, z)
                Pesgo1.PeData.Y(k, a) = PDATA(0, z)
            Next k
        Next a
        ' The shown Z span is split into 98 steps for the manual Z axis line spacing. Extremes of
        ' 10 and -50 give 60/98 ≈ 0.612, and DISTYPE 10 measures the span from BOTTOM instead of
        ' the minimum.
        If (DISTYPE = 9) Then
            ZScale = ((TEST1 - TEST2) / 98)
        Else
            If (DISTYPE = 10) Then
                ZScale = ((TEST1 - BOTTOM) / 98)
            End If
        End If

        Pesgo1.PeLegend.ContourLegendPrecision = ContourLegendPrecision.GDF
        Pesgo1.PeGrid.Configure.ManualZAxisLine = ZScale
        ' Color_Map runs before the loop reads RGBColor. Entries 28, 30, … 226 (2*i+28 for i = 0
        ' to 99) become the 100 subset colors used by the contour.
        Color_Map()
        i = 0
        Do
            Pesgo1.PeColor.SubsetColors(i) = RGBColor((2 * i + 28))
            i = i + 1
        Loop Until i > 99


        ' Sets the contour style, the white theme and a thick white grid drawn in front, and
        ' allows zooming on both axes. Every line, point, bar, area, spline, best-fit and stick
        ' method is disallowed, so the user cannot switch away from the contour.
        Pesgo1.PeLegend.ContourStyle = True
        Pesgo1.PeColor.BitmapGradientMode = True
        Pesgo1.PeColor.QuickStyle = QuickStyle.WhiteBackground

        Pesgo1.PeConfigure.BorderTypes = TABorder.Classic3D

        Pesgo1.PePlot.Allow.ContourColors = True
        Pesgo1.PePlot.Allow.ContourLines = True
        Pesgo1.PeColor.Desk = System.Drawing.Color.White
        Pesgo1.PeColor.Text = System.Drawing.Color.Black
        Pesgo1.PeColor.GraphBackground = System.Drawing.Color.White

        Pesgo1.PePlot.Method = SGraphPlottingMethod.Contour
        Pesgo1.PeLegend.Location = LegendLocation.Top

        Pesgo1.PeGrid.InFront = True
        Pesgo1.PeGrid.LineControl = GridLineControl.Both
        Pesgo1.PeGrid.Style = GridStyle.Thick
        Pesgo1.PeColor.GridLineColor = System.Drawing.Color.White
        Pesgo1.PeConfigure.PrepareImages = True
        Pesgo1.PeConfigure.CacheBmp = True
        Pesgo1.PeUserInterface.Allow.ZoomStyle = ZoomStyle.GDF
        Pesgo1.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        Pesgo1.PePlot.Allow.Line = False
        Pesgo1.PePlot.Allow.Point = False
        Pesgo1.PePlot.Allow.Bar = False
        Pesgo1.PePlot.Allow.Area = False
        Pesgo1.PePlot.Allow.Spline = False
        Pesgo1.PePlot.Allow.SplineArea = False
        Pesgo1.PePlot.Allow.PointsPlusLine = False
        Pesgo1.PePlot.Allow.PointsPlusSpline = False
        Pesgo1.PePlot.Allow.BestFitCurve = False
        Pesgo1.PePlot.Allow.BestFitLine = False
        Pesgo1.PePlot.Allow.Stick = False
        Pesgo1.PeFont.FontSize = FontSize.Medium
        Pesgo1.PeFont.Label.Bold = True
        Pesgo1.PeFont.Label.Font = "Arial"
        Pesgo1.PeString.MainTitle = ""
        Pesgo1.PeString.SubTitle = ""
        Pesgo1.PeFont.SubTitle.Font = "Arial"
        Pesgo1.PeFont.SubTitle.Bold = True

        ' The coordinate-system name in the first subtitle follows PATTYPE, as does the Y axis
        ' label set below.
        If (PATTYPE = pat.Spherical) Then 'Polarization from maximum power gain/1 Theta=90 Phi=0
            MSTR4 = ", spherical coordinates "
        Else
            MSTR4 = ", geographic coordinates "
        End If

        MSTR2 = ""
        MSTR1 = ""

        ' DISTYPE 9 titles the graph with ORDINATE. DISTYPE 10 names the field component when PD2
        ' is 2, 3 or 4. A nonzero PLMAG replaces the whole text with the RCS unit, so the
        ' component name is dropped.
        If (DISTYPE = 9) Then
            MSTR1 = (ORDINATE)
        ElseIf (DISTYPE = 10) Then

            If (PD2 < 5) Then
                Select Case PD2
                    Case 2
                        MSTR2 = "E-theta"
                    Case 3
                        MSTR2 = "E-phi"
                    Case 4
                        MSTR2 = "E-total"
                End Select
            End If

            If (PLMAG <> 0) Then 'Case 1 -- Plane Wave, Polarization from maximum power gain/1 Theta=90 Phi=0
                MSTR1 = "RCS (dBsm)"
            Else
                MSTR1 = MSTR2 + " Power Gain Pattern (dBi)"
            End If
        End If
        ' The minimum and maximum shown are the raw extremes from the first scan, not the clamped
        ' values. DISTYPE 10 also appends the possibly reduced DynamicRange.
        Label1 = "minimum = " + NSTR(TEST2, 5) + ", maximum = " + NSTR(TEST1, 5)

        If (DISTYPE = 10) Then
            Label1 = Label1 + ", dynamic range = " + NSTR(DynamicRange, 5)
        End If

        MSTR5 = ""

        MSTR2 = ", frequency = " + LEG(1)
        ' Each subtitle is wrapped in vertical bars, the ProEssentials form that puts the text in
        ' the center slot of a subtitle line with empty left and right slots.
        Pesgo1.PeString.MultiSubTitles(0) = "|" + MSTR1 + MSTR4 + MSTR2 + "|"
        Pesgo1.PeString.MultiSubTitles(1) = "|" + Label1 + "|"

        If (PATTYPE = pat.Spherical) Then
            Pesgo1.PeString.YAxisLabel = "zenith angle (degrees)"
        Else
            Pesgo1.PeString.YAxisLabel = "elevation angle (degrees)"
        End If

        Pesgo1.PeString.XAxisLabel = "azimuth angle (degrees)"

        ' Data labels are turned on, and the axis, style and subset dialogs are hidden from the
        ' user.
        Pesgo1.PePlot.Option.GraphDataLabels = True ' User wants Data LABELS displayed 
        Pesgo1.PeGrid.Configure.AutoMinMaxPadding = 0
        Pesgo1.PeUserInterface.Dialog.Axis = False
        Pesgo1.PeUserInterface.Dialog.Style = False
        Pesgo1.PeUserInterface.Dialog.Subsets = False
        ' Margins around the image are zero at the top and 150 on the other sides; the other two
        ' builders use the same values.
        Pesgo1.PeConfigure.ImageAdjustTop = 0
        Pesgo1.PeConfigure.ImageAdjustLeft = 150
        Pesgo1.PeConfigure.ImageAdjustRight = 150
        Pesgo1.PeConfigure.ImageAdjustBottom = 150
        Pesgo1.PeConfigure.RenderEngine = RenderEngine.GdiPlus
        Pesgo1.PeConfigure.AntiAliasGraphics = True
        Pesgo1.PeConfigure.AntiAliasText = True

        Exit Sub

' Reached only through On Error. The form stays open with whatever chart state was set before the
' failing statement.
ContourError:         'Proecess Contour Error
        Msg = "2D pattern COUNTOR GRAPH cannot be generated!"
        MessageBox.Show(Msg, "2D PATTERN COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub 'CONTOUR end of module

    ''' <summary>
    ''' Draws a contour of one plane cut through a three-dimensional near-field grid of NNEAR(1) ×
    ''' NNEAR(2) × NNEAR(3) samples. PD1 picks the plane and ChosenShift the PDATA column held
    ''' fixed. Only samples whose fixed coordinate lies within AbsCheck of NVAL1 are scanned for
    ''' extremes and copied into the chart.
    ''' </summary>
    Private Sub Near_Field_CONTOUR()
        Dim TEST3, ZScale As Single
        Dim BOTTOM As Single
        Dim m, k, z, i As Short
        Dim TEST1, TEST2 As Single
        Dim UNUSED, Label1, Label2, Label3 As String
        Dim MSTR4 As String
        Dim ValueA, ValueB As Single
        Dim Limit As Short


        '--- PropertyAxisSet
        Dim ChosenShift As Short = 0
        Dim DimX, DimY, DimZ As Short
        '-----
        On Error GoTo ContourError
        MSTR4 = ""
        ' PD1 0 is the x-y plane with column 2 fixed, 1 is x-z with column 1 fixed, and 2 is y-z
        ' with column 0 fixed. In each plane the first axis count becomes Points and the second
        ' Subsets. A plane with a single sample along either axis is refused.
        Select Case PD1
            Case 0
                If (NNEAR(1) = 1 Or NNEAR(2) = 1) Then
                    Msg = "There are not enough near field points for x-y plane." + ControlChars.CrLf + "Near field X-Y Plane COUNTOR GRAPH cannot be generated!"
                    MessageBox.Show(Msg, "2D NEAR FIELD COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
                Pesgo1.PeData.Subsets = NNEAR(2)
                Pesgo1.PeData.Points = NNEAR(1)
                ChosenShift = 2

            Case 1
                If (NNEAR(1) = 1 Or NNEAR(3) = 1) Then
                    Msg = "There are not enough near field points for x-z plane." + ControlChars.CrLf + "Near field X-Z Plane COUNTOR GRAPH cannot be generated!"
                    MessageBox.Show(Msg, "2D NEAR FIELD COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
                Pesgo1.PeData.Subsets = NNEAR(3)
                Pesgo1.PeData.Points = NNEAR(1)
                ChosenShift = 1
            Case 2
                If (NNEAR(2) = 1 Or NNEAR(3) = 1) Then
                    Msg = "There are not enough near field points for y-z plane." + ControlChars.CrLf + "Near field Y-Z Plane COUNTOR GRAPH cannot be generated!"
                    MessageBox.Show(Msg, "2D NEAR FIELD COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
                Pesgo1.PeData.Subsets = NNEAR(3)
                Pesgo1.PeData.Points = NNEAR(2)
                ChosenShift = 0
        End Select

        ' Limit is the size of one whole grid. For example, NNEAR = 3, 4, 5 gives 60, so with
        ' CURVE(1)=2 reading starts at index 61.
        Limit = NNEAR(1) * NNEAR(2) * NNEAR(3)
        z = (CURVE(1) - 1) * Limit
        TEST1 = -1.0E+38
        TEST2 = 1.0E+38
        For k = 1 To Limit
            z = z + 1
            ' Extremes come only from the chosen slice, so values elsewhere in the grid do not
            ' stretch the color scale.
            If (Math.Abs(PDATA(ChosenShift, z) - NVAL1) < AbsCheck) Then
                If (PDATA(PD2, z) > TEST1) Then
                    TEST1 = PDATA(PD2, z)
                End If
                If (PDATA(PD2, z) < TEST2) Then
                    TEST2 = PDATA(PD2, z)
                End If
            End If
        Next k

        ' A flat slice, or no sample matching NVAL1 (which leaves the ±1e38 seeds crossed), makes
        ' a contour impossible, so the form closes.
        If TEST1 = TEST2 Or (TEST2 > TEST1) Then
            Msg = "There is no variation in independent variable." + ControlChars.CrLf + "Near field COUNTOR GRAPH cannot be generated!"
            MessageBox.Show(Msg, "2D NEAR FIELD COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Pesgo1.PePlot.Option.NullDataGaps = True
        Pesgo1.PeData.NullDataValue = -999
        Pesgo1.PeData.NullDataValueZ = -999
        ' The fill loop starts from the same offset as the extreme scan.
        z = (CURVE(1) - 1) * Limit
        ' The nested loops walk PDATA in storage order, with the NNEAR(3) index fastest. Each case
        ' addresses the chart by the two varying indices only, so every cell is filled by the one
        ' sample that passes the slice match. For PD1=0, cell (m, k) is y step m and x step k.
        Select Case PD1
            Case 0
                For k = 0 To NNEAR(1) - 1
                    For m = 0 To NNEAR(2) - 1
                        For i = 0 To NNEAR(3) - 1
                            z = z + 1
                            If (Math.Abs(PDATA(ChosenShift, z) - NVAL1) < AbsCheck) Then
                                Pesgo1.PeData.X(m, k) = PDATA(0, z)
                                Pesgo1.PeData.Y(m, k) = PDATA(1, z)
                                Pesgo1.PeData.Z(m, k) = PDATA(PD2, z)
                            End If
                        Next i
                    Next m
                Next k

            Case 1
                For k = 0 To NNEAR(1) - 1
                    For m = 0 To NNEAR(2) - 1
                        For i = 0 To NNEAR(3) - 1
                            z = z + 1
                            If (Math.Abs(PDATA(ChosenShift, z) - NVAL1) < AbsCheck) Then
                                ' For the x-z plane, the subset index is the z step i and the
                                ' point index the x step k, with X from column 0 and Y from column
                                ' 2.
                                Pesgo1.PeData.X(i, k) = PDATA(0, z)
                                Pesgo1.PeData.Y(i, k) = PDATA(2, z)
                                Pesgo1.PeData.Z(i, k) = PDATA(PD2, z)
                            End If
                        Next i
                    Next m
                Next k
            Case 2
                For k = 0 To NNEAR(1) - 1
                    For m = 0 To NNEAR(2) - 1
                        For i = 0 To NNEAR(3) - 1
                            z = z + 1
                            If (Math.Abs(PDATA(ChosenShift, z) - NVAL1) < AbsCheck) Then
                                ' For the y-z plane, the subset index is the z step i and the
                                ' point index the y step m, with X from column 1 and Y from column
                                ' 2.
                                Pesgo1.PeData.X(i, m) = PDATA(1, z)
                                Pesgo1.PeData.Y(i, m) = PDATA(2, z)
                                Pesgo1.PeData.Z(i, m) = PDATA(PD2, z)
                            End If
                        Next i
                    Next m
                Next k
        End Select

        ' The Z axis uses the same 98-step spacing as the pattern contour, taken from the slice
        ' extremes with no clamping.
        ZScale = ((TEST1 - TEST2) / 98)
        Pesgo1.PeLegend.ContourLegendPrecision = ContourLegendPrecision.GDF
        Pesgo1.PeGrid.Configure.ManualZAxisLine = ZScale
        ' The colors come from the same RGBColor entries 28 to 226 as in the pattern contour.
        Color_Map()
        k = 0
        Do
            Pesgo1.PeColor.SubsetColors(k) = RGBColor((2 * k + 28))
            k = k + 1
        Loop Until k > 99


        Pesgo1.PeLegend.ContourStyle = True
        Pesgo1.PeColor.BitmapGradientMode = True
        Pesgo1.PeColor.QuickStyle = QuickStyle.WhiteBackground
        Pesgo1.PeConfigure.BorderTypes = TABorder.Classic3D
        Pesgo1.PePlot.Allow.ContourColors = True
        Pesgo1.PePlot.Allow.ContourLines = True
        Pesgo1.PeColor.Desk = System.Drawing.Color.White
        Pesgo1.PeColor.Text = System.Drawing.Color.Black
        Pesgo1.PeColor.GraphBackground = System.Drawing.Color.White
        Pesgo1.PePlot.Method = SGraphPlottingMethod.Contour
        Pesgo1.PeLegend.Location = LegendLocation.Top
        Pesgo1.PeGrid.InFront = True
        Pesgo1.PeGrid.LineControl = GridLineControl.Both
        Pesgo1.PeGrid.Style = GridStyle.Thick
        Pesgo1.PeColor.GridLineColor = System.Drawing.Color.White
        Pesgo1.PeConfigure.PrepareImages = True
        Pesgo1.PeConfigure.CacheBmp = True
        Pesgo1.PeUserInterface.Allow.ZoomStyle = ZoomStyle.GDF
        Pesgo1.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        Pesgo1.PePlot.Allow.Line = False
        Pesgo1.PePlot.Allow.Point = False
        Pesgo1.PePlot.Allow.Bar = False
        Pesgo1.PePlot.Allow.Area = False
        Pesgo1.PePlot.Allow.Spline = False
        Pesgo1.PePlot.Allow.SplineArea = False
        Pesgo1.PePlot.Allow.PointsPlusLine = False
        Pesgo1.PePlot.Allow.PointsPlusSpline = False
        Pesgo1.PePlot.Allow.BestFitCurve = False
        Pesgo1.PePlot.Allow.BestFitLine = False
        Pesgo1.PePlot.Allow.Stick = False
        Pesgo1.PeFont.FontSize = FontSize.Medium
        Pesgo1.PeFont.Label.Bold = True
        Pesgo1.PeFont.Label.Font = "Arial"
        Pesgo1.PeString.MainTitle = ""
        Pesgo1.PeString.SubTitle = ""
        Pesgo1.PeFont.SubTitle.Font = "Arial"
        Pesgo1.PeFont.SubTitle.Bold = True
        ' Label4 names the fixed axis for the title, while Label5 and Label6 label the two plotted
        ' axes, all using the unit string FU(NDIMTYPE).
        Dim Label4 As String = ""
        Dim Label5 As String = ""
        Dim Label6 As String = ""
        Select Case PD1
            Case 0
                Label5 = "x-axis (" + FU(NDIMTYPE) + ")"
                Label6 = "y-axis (" + FU(NDIMTYPE) + ")"
                Label4 = "z-axis (" + FU(NDIMTYPE) + ")"
            Case 1
                Label5 = "x-axis (" + FU(NDIMTYPE) + ")"
                Label6 = "z-axis (" + FU(NDIMTYPE) + ")"
                Label4 = "y-axis (" + FU(NDIMTYPE) + ")"
            Case 2
                Label5 = "y-axis (" + FU(NDIMTYPE) + ")"
                Label6 = "z-axis (" + FU(NDIMTYPE) + ")"
                Label4 = "x-axis (" + FU(NDIMTYPE) + ")"
        End Select

        Pesgo1.PeString.XAxisLabel = Label5
        Pesgo1.PeString.YAxisLabel = Label6
        Label2 = Label4 + " = " + NSTR(NVAL1, 5) + ", "
        MSTR4 = Label2 + "frequency = " + LEG(1)
        Pesgo1.PeString.MainTitle = ""
        Pesgo1.PeString.SubTitle = ""
        Pesgo1.PeFont.SubTitle.Font = "Arial"
        Pesgo1.PeFont.SubTitle.Bold = True
        ' There are three subtitle lines: ORDINATE, then the slice position and frequency, then
        ' the slice extremes printed with 8 digits.
        Pesgo1.PeString.MultiSubTitles(0) = "|" + ORDINATE + "|"
        Pesgo1.PeString.MultiSubTitles(1) = "|" + MSTR4 + "|"

        MSTR4 = "minimum = " + NSTR(TEST2, 8) + ", maximum = " + NSTR(TEST1, 8)
        Pesgo1.PeString.MultiSubTitles(2) = "|" + MSTR4 + "|"

        Pesgo1.PePlot.Option.GraphDataLabels = True ' User wants Data LABELS displayed 


        Pesgo1.PeGrid.Configure.AutoMinMaxPadding = 0
        Pesgo1.PeUserInterface.Dialog.Axis = False
        Pesgo1.PeUserInterface.Dialog.Style = False
        Pesgo1.PeUserInterface.Dialog.Subsets = False
        Pesgo1.PeConfigure.ImageAdjustTop = 0
        Pesgo1.PeConfigure.ImageAdjustLeft = 150
        Pesgo1.PeConfigure.ImageAdjustRight = 150
        Pesgo1.PeConfigure.ImageAdjustBottom = 150
        Pesgo1.PeConfigure.RenderEngine = RenderEngine.GdiPlus
        Pesgo1.PeConfigure.AntiAliasGraphics = True
        Pesgo1.PeConfigure.AntiAliasText = True

        Exit Sub

' Reached only through On Error, and the form is left open.
ContourError:         'Proecess Contour Error
        Msg = "2D near field COUNTOR GRAPH cannot be generated!"
        MessageBox.Show(Msg, "2D NEAR FIELD COUNTOR GRAPH", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub 'CONTOUR end of module

    ''' <summary>
    ''' Builds a Cartesian line chart. DISTYPE 19 draws interpolated and sampled curves as two
    ''' subsets. Every other type draws |NUMPLOT| subsets, one per CURVE entry, each read from a
    ''' PNUMB-long block of PDATA with X from column PD1 and Y from column PD2, scaled by ScaleMaxX
    ''' and ScaleMaxY. Subtitles are assembled from DISTYPE-specific pieces in Label1, Label2 and
    ''' Label3.
    ''' </summary>
    Private Sub X_Y()
        Dim i, k, z As Short
        Dim TEST1, TEST3, SET1, SET2 As Single
        Dim colorB As Integer
        Dim m, DimX, DimY, DimZ As Short
        Dim MinZ, MaxZ, ZOneLineValue As Single
        Dim DRTest, mB As Single
        Dim PlotStart As Short

        Dim Label1, Label2, Label3 As String
        Dim Label4, Label5, UNUSED As String
        Dim MSTR1, MSTR2, MSTR3, MSTR4 As String
        Dim Limit As Short
        MSTR1 = ""
        MSTR2 = ""
        MSTR3 = ""
        MSTR4 = ""

        On Error GoTo XYError
        'Make sure plot type is NOT the default Line/Point typ
        '---------------------------------------------------------------------
        'Kludge, use result for initial call....
        'This will prevent drawing all sorts of warning msg...
        Pesgo1.PeFunction.ResetImage(0, 0)
        Pesgo1.PePlot.Method = SGraphPlottingMethod.Line

        ' With automatic scaling off, the plotted values are the scaled PDATA values as stored.
        ' -99999 marks gaps in both X and Y and is used below to pad the samples subset.
        Pesgo1.PeData.AutoScaleData = False
        Pesgo1.PePlot.Option.NullDataGaps = True
        Pesgo1.PeData.NullDataValue = -99999

        Pesgo1.PeData.NullDataValueX = -99999 'added u/5/14/09


        '-----------------------------------------------------
        'This limits the amount of time - user spends off screen
        Pesgo1.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        Pesgo1.PeUserInterface.Allow.ZoomStyle = ZoomStyle.Fast
        '-----------------------------------------------------


        Pesgo1.PePlot.Allow.Area = False 'do NOT show check for Area 
        Pesgo1.PePlot.Allow.BestFitLine = False 'do NOT show check for Bestfitline

        Pesgo1.PePlot.Allow.Stick = False
        Pesgo1.PePlot.Allow.Bar = False
        Pesgo1.PePlot.Allow.Bubble = False 'do not draw Bubbles


        ' Third-degree best-fit curves, lines, points, and points plus lines stay available in the
        ' menu; area, best-fit line, stick, bar, bubble and the spline variants are disallowed.
        Pesgo1.PePlot.Allow.BestFitCurve = True
        Pesgo1.PePlot.Option.BestFitDegree = BestFitDegree.Third
        Pesgo1.PePlot.Allow.Line = True
        Pesgo1.PePlot.Allow.Point = True
        Pesgo1.PePlot.Allow.PointsPlusLine = True
        Pesgo1.PePlot.Allow.PointsPlusSpline = False 'do NOT show check for PointsPlusSpline 
        Pesgo1.PePlot.Allow.Spline = False 'do NOT show check for spline values

        Pesgo1.PeColor.Text = System.Drawing.Color.Black
        Pesgo1.PeColor.Desk = System.Drawing.Color.White
        Pesgo1.PeColor.GraphBackground = System.Drawing.Color.White

        'Set black border around graphbackground
        Pesgo1.PeConfigure.BorderTypes = TABorder.Classic3D

        '-------------------------------------
        'Data Shadows are shaded and are raked, use of optimal view setting will change Y Value for Data Shadows
        'In order to prevent the Scaling of the X and Y Values on screen,I will Set the Data Shadows Area to off.
        '-------------------------------------
        Pesgo1.PePlot.DataShadows = DataShadows.None

        Pesgo1.PeUserInterface.Allow.FocalRect = False

        Pesgo1.PeGrid.LineControl = GridLineControl.None
        Pesgo1.PeGrid.Style = GridStyle.Dot
        Pesgo1.PeGrid.Option.LogScaleExpLabels = True
        Pesgo1.PeFont.Label.Bold = True

        Pesgo1.PeUserInterface.Menu.ShowLegend = MenuControl.Checked
        Pesgo1.PeLegend.SimpleLine = True
        Pesgo1.PeLegend.SimplePoint = True
        Pesgo1.PeLegend.Style = LegendStyle.AutoPlaceTransBackground
        Pesgo1.PeFont.SizeLegendCntl = 0.8
        Pesgo1.PeUserInterface.Menu.LegendLocation = MenuControl.Show

        'Set unique styles for each subset
        '---------------------------------------------------------------------
        For i = 0 To 9
            Pesgo1.PePlot.SubsetLineTypes(i) = LineType.MediumSolid
            Pesgo1.PePlot.SubsetPointTypes(i) = PointType.DotSolid
        Next i
        'Set unique colors for each subset
        '---------------------------------------------------------------------

        If (NUMPLOT > 1) Then
            For i = 0 To 9
                Pesgo1.PeColor.SubsetColors(i) = PIColor(i)
            Next i
        Else
            Pesgo1.PeColor.SubsetColors(0) = System.Drawing.Color.Black
        End If

        Pesgo1.PeString.MainTitle = ""
        Pesgo1.PeString.SubTitle = ""
        Pesgo1.PeFont.FontSize = FontSize.Medium
        Pesgo1.PeFont.SubTitle.Bold = True
        Pesgo1.PeFont.SubTitle.Font = "Arial"

        ' DISTYPE 19 replaces the title and uses exactly two subsets, green for the interpolation
        ' and blue for the samples.
        If (DISTYPE = 19) Then 'Adaptive curve fitting
            Label2 = "Impedance Interpolation (MBPE)"

            'Set color and label for 2 subsets
            Pesgo1.PeData.Subsets = 2
            Pesgo1.PeString.SubsetLabels(0) = "interpolation"
            Pesgo1.PeString.SubsetLabels(1) = "samples"

            Pesgo1.PeData.Points = NumInterpolate + 1
            Pesgo1.PeColor.SubsetColors(0) = System.Drawing.Color.Green
            Pesgo1.PeColor.SubsetColors(1) = System.Drawing.Color.Blue

            ' PDATA holds NumSamples samples first, followed by NumInterpolate+1 interpolated
            ' points. With NumSamples=5 and NumInterpolate=20, the interpolation subset reads
            ' indices 6 to 26 into points 0 to 20.
            Limit = NumSamples + NumInterpolate + 1
            For i = 1 To 2
                If (i = 1) Then
                    m = 0
                    For z = NumSamples + 1 To Limit
                        Pesgo1.PeData.X(0, m) = PDATA(PD1, z)
                        Pesgo1.PeData.Y(0, m) = PDATA(PD2, z)
                        m = m + 1
                    Next z

                Else
                    ' The samples subset fills its first NumSamples points with real data and pads
                    ' the rest with -99999, so both subsets share the same Points count. In the
                    ' example above, points 5 to 20 become gaps.
                    m = 1
                    For z = 1 To Pesgo1.PeData.Points
                        m = z - 1
                        If (z < NumSamples + 1) Then
                            Pesgo1.PeData.X(1, m) = PDATA(PD1, z)
                            Pesgo1.PeData.Y(1, m) = PDATA(PD2, z)
                        ElseIf (z <= Pesgo1.PeData.Points) Then
                            Pesgo1.PeData.X(1, m) = -99999
                            Pesgo1.PeData.Y(1, m) = -99999
                        End If
                    Next z
                End If
            Next i
        Else
            ' Every other DISTYPE gets one subset per plotted curve, and the absolute value guards
            ' a negative NUMPLOT.
            Pesgo1.PeData.Subsets = Math.Abs(NUMPLOT)
            '-------------------------------------------------------------------------------------------
            '----  Sub-title1 reflect source of excitation   ---------------------------------------------------------
            Label1 = "" 'not enough room to put more than one title
            ' Label1 collects the DISTYPE-specific prefix of the main subtitle and stays empty for
            ' types not listed here.
            Select Case (DISTYPE)
                Case 4, 5   'current vs angle for base-fed or offset fed
                    If (PLMAG <> 0) Then 'Case 1 -- Plane Wave, Polarization from maximum power gain/1 Theta=90 Phi=0
                        'Add plane wave magnitude and azimuth to title
                        '-----------------------------------------------------
                        Dim TempElevation As Single = PZENITH + (PZINCR * (IPWZ - 1))
                        MSTR3 = "plane wave zenith = " + NSTR(TempElevation, 2) + " degrees, "
                        TempElevation = PAZIMUTH + (PAINCR * (IPWA - 1))
                        Label1 = MSTR3 + "plane wave azimuth = " + NSTR(TempElevation, 2) + " degrees, "
                        '-----------------------------------------------------
                    Else
                        Label1 = ""
                        'Add Power Source Value
                        '-----------------------------------------------------
                        If (NUMPLOT = 1) Then
                            Dim Ptemp As Single = POWERLEVEL
                            If (POWERLEVEL = 0) Then
                                Ptemp = PowerInput(CURVE(1))
                            End If
                            Label1 = NSTR(Ptemp, 5) + " watts, "
                        End If

                    End If
                    '--------------------------------------------------------------------------------------
                Case 7, 8
                    ' DimX and DimY are the two columns other than PD1, which are held fixed. For
                    ' example, PD1=0 fixes columns 1 and 2 and titles them y and z. The title
                    ' shows ListBoxValue2 and ListBoxValue3, while the filter below matches NVAL1
                    ' and NVAL2.
                    Label2 = "z-axis (" + FU(NDIMTYPE) + ")"
                    Label4 = "x-axis (" + FU(NDIMTYPE) + ")"
                    Label5 = "y-axis (" + FU(NDIMTYPE) + ")"
                    Select Case (PD1)
                        Case 0 'x-axis
                            Label4 = Label5
                            Label5 = Label2
                            DimX = 1
                            DimY = 2
                        Case 1 'y-axis
                            Label4 = Label4
                            Label5 = Label2
                            DimX = 0
                            DimY = 2
                        Case 2 'z-axis
                            Label4 = Label4
                            Label5 = Label5
                            DimX = 0
                            DimY = 1
                    End Select

                    Label4 = Label4 + " = " + NSTR(ListBoxValue2, 5)
                    Label5 = Label5 + " = " + NSTR(ListBoxValue3, 5)
                    Label1 = MSTR3 + Label4 + ",  " + Label5 + ",  "

                Case 9, 10
                    ' The baseline mB follows the same dynamic-range rule as the pattern contour,
                    ' using minimum(1) and maximum(1). DRTest keeps the full spread for the last
                    ' subtitle.
                    If (DISTYPE = 10) Then
                        '--------------------------------------------------------------
                        '---  Changes 10/10/2006
                        mB = minimum(1)
                        DRTest = maximum(1) - minimum(1)
                        If (DRTest) > DynamicRange Then
                            mB = maximum(1) - DynamicRange
                        Else
                            DynamicRange = DRTest
                        End If
                        '--------------------------------------------------------------
                    End If

                    '-------------------------------------------------------------
                    If (PLMAG <> 0) Then 'Plane wave
                        ' For a plane wave, Label3 becomes its own subtitle line, shown only for
                        ' DISTYPE 9 and 10.
                        Label3 = "PLANE WAVE: zenith = " + NSTR(MZenith, 2) + " deg, "
                        Label3 = Label3 + "azimuth = " + NSTR(MAzimuth, 2) + " deg, "
                        Label3 = Label3 + "polarization = " + NSTR(MAzimuth, 2) + " deg"
                    End If
                    '----------------------------------------
                    'Adds coordinate system to pattern output
                    '----------------------------------------
                    If (PATTYPE = pat.Spherical) Then
                        MSTR1 = "spherical coordinates, "
                    Else
                        MSTR1 = "geographic coordinates, "
                    End If
                    '------------------------------------------------
                    Select Case (PD1)
                        Case 0
                            'subsets=plot azimuths
                            SET2 = NPAT(1)


                            DimZ = 1                   '--- this values decides polarization
                            SET1 = PINIT(2) + (PINCR(2) * (IPWA - 1))
                            Label4 = "azimuth = "
                        Case 1

                            'subsets=plot zeniths
                            SET2 = NPAT(2)

                            DimZ = 0
                            If (PATTYPE = pat.Spherical) Then
                                Label4 = "zenith = "
                                SET1 = PINIT(1) + (PINCR(1) * (IPWZ - 1))
                            Else
                                'Adds the variable phi to label4
                                Label4 = "elevation = "
                                SET1 = 90 - PINIT(1) - (PINCR(1) * (IPWZ - 1))
                            End If
                    End Select
                    Label1 = MSTR1 + MSTR3 + Label4 + NSTR(SET1, 2) + " deg, "

            End Select
            '-------------------------------------------------------------------------------
            '----- Sub-title2 end -------------------------------------------
            '-------------------------------------------------------------------------------
            Label2 = ""
            If (NUMPLOT = 1) Then 'distype = 0,1,3
                Select Case (DISTYPE)
                    Case 0, 1
                        Label2 = "source " + LEG(1)

                    Case 3
                        Label2 = "coupling port " + Str(CPORT1) + " to port " + Str(CPORT2)

                    Case Else
                        Label2 = Label1 + "frequency = " + LEG(1)

                End Select

            Else 'number of subsets >1
                Select Case (DISTYPE)
                    Case 0, 1
                        ' A string compares greater than "" whenever it is non-empty, so the
                        ' separator is added only after existing text.
                        If (Label1 > "") Then
                            Label1 = Label1 + ",  "
                        End If
                        Label2 = Label1 + "source ports"
                    Case 4, 5, 7, 8, 9, 10
                        Label2 = Label1 + " frequencies"
                End Select
                ' Subset labels come from LEG(1) to LEG(NUMPLOT), matching the order of the
                ' subsets filled below.
                For i = 1 To NUMPLOT
                    Pesgo1.PeString.SubsetLabels(i - 1) = LEG(i)
                Next i
            End If

            '---------------------------------------------------------------------------------------
            '--- end of subset label
            '---------------------------------------------------------------------
            '---------------------------------------------------------------------
            k = Math.Abs(NUMPLOT)
            If (k = 0) Then
                k = 1
            End If

            ' PNUMB is the length of one curve's block and Points the number plotted. For
            ' near-field and pattern types, Points is the count along the swept axis, which is far
            ' smaller than PNUMB because the filter drops every sample off the slice.
            Select Case (DISTYPE)
                Case 4, 5 'Current plots
                    If (DISTYPE = 5) Then
                        PNUMB = Int(ChargeTotal)
                    Else
                        PNUMB = NP
                    End If
                    Pesgo1.PeData.Points = PNUMB

                Case 7, 8 'Near field plots
                    PNUMB = NNEAR(1) * NNEAR(2) * NNEAR(3)
                    Select Case PD1
                        Case 0
                            Pesgo1.PeData.Points = NNEAR(1)
                        Case 1
                            Pesgo1.PeData.Points = NNEAR(2)
                        Case 2
                            Pesgo1.PeData.Points = NNEAR(3)
                    End Select

                Case 9, 10 'Pattern plots
                    PNUMB = NPAT(1) * NPAT(2)
                    Select Case PD1
                        Case 0
                            Pesgo1.PeData.Points = NPAT(1)
                        Case 1
                            Pesgo1.PeData.Points = NPAT(2)
                    End Select
                Case Else
                    PNUMB = NFREQ
                    Pesgo1.PeData.Points = NFREQ
            End Select
            ' Each curve's sample m sits at (CURVE(i)-1)*PNUMB + m + 1. With CURVE(i)=3 and
            ' PNUMB=50, point 0 reads PDATA index 101.
            For i = 1 To NUMPLOT
                z = 0
                colorB = 0 'used for Left/Right Current plot
                For m = 0 To PNUMB - 1
                    k = (CURVE(i) - 1) * PNUMB + m + 1
                    If (DISTYPE = 0 Or DISTYPE = 1 Or DISTYPE = 3) Then
                        Pesgo1.PeData.X(i - 1, m) = (PDATA(PD1, k)) * ScaleMaxX
                        Pesgo1.PeData.Y(i - 1, m) = (PDATA(PD2, k)) * ScaleMaxY
                    ElseIf (DISTYPE = 4 Or DISTYPE = 5) Then
                        ' When PLMAG is nonzero, each curve holds PANUM*PZNUM blocks. With
                        ' PANUM=2, PZNUM=3, PNUMB=10, CURVE(i)=1, IPWZ=2 and IPWA=1, PlotStart is
                        ' 0 and k = 20 - 10 + m + 1 = 11 + m. X is simply the 1-based position.
                        If (PLMAG <> 0) Then 'When plane wave magnitude default value of zero used, only first z represents different zenith/azimuth pair combinations: k=(curve(i)-1)*pnumb+z+1
                            k = (PANUM * PZNUM)
                            k = k * PNUMB 'get size of PDATA array+1
                            PlotStart = k * (CURVE(i) - 1)
                            k = PlotStart + (IPWZ * IPWA) * PNUMB - PNUMB + (m + 1) 'point directly to "i-zenith-azimuth" data
                        End If
                        Pesgo1.PeData.X(i - 1, m) = m + 1
                        Pesgo1.PeData.Y(i - 1, m) = (PDATA(PD2, k)) * ScaleMaxY
                    ElseIf (DISTYPE = 7 Or DISTYPE = 8) Then
                        ' Both fixed coordinates must lie within AbsCheck of NVAL1 and NVAL2.
                        ' colorB packs the matches, so the nth match lands in point n-1 wherever
                        ' it sits in PDATA.
                        TEST1 = Math.Abs(PDATA(DimX, k) - NVAL1)
                        TEST3 = Math.Abs(PDATA(DimY, k) - NVAL2)

                        If (TEST1 < AbsCheck And TEST3 < AbsCheck) Then
                            Pesgo1.PeData.X(i - 1, colorB) = PDATA(PD1, k) * ScaleMaxX
                            Pesgo1.PeData.Y(i - 1, colorB) = PDATA(PD2, k) * ScaleMaxY
                            colorB = colorB + 1
                        End If
                    ElseIf (DISTYPE = 9) Then
                        ' A single fixed angle is matched, and matching samples are packed the
                        ' same way.
                        TEST1 = Math.Abs(PDATA(DimZ, k) - SET1)
                        If (TEST1 < AbsCheck) Then

                            Pesgo1.PeData.X(i - 1, colorB) = PDATA(PD1, k) * ScaleMaxX
                            Pesgo1.PeData.Y(i - 1, colorB) = PDATA(PD2, k) * ScaleMaxY
                            colorB = colorB + 1
                        End If

                    ElseIf (DISTYPE = 10) Then

                        ' Y values are raised to mB*ScaleMaxY. With mB=-55 and ScaleMaxY=1, a
                        ' value of -70 is plotted as -55.
                        TEST1 = Math.Abs(PDATA(DimZ, k) - SET1)
                        If (TEST1 < AbsCheck) Then

                            Pesgo1.PeData.X(i - 1, colorB) = PDATA(PD1, k) * ScaleMaxX
                            'Remove negative source based on DR from user

                            TEST3 = (PDATA(PD2, k) * ScaleMaxY)
                            If TEST3 < mB * ScaleMaxY Then
                                TEST3 = mB * ScaleMaxY
                            End If
                            Pesgo1.PeData.Y(i - 1, colorB) = TEST3
                            colorB = colorB + 1
                        End If

                    End If ' end eliminate extra plots
                Next m
            Next i
        End If
        '<======================================================================================================
        Label1 = "minimum = " + NSTR(minimum(1), 5) + ", maximum = " + NSTR(maximum(1), 5)
        If (DISTYPE = 10) Then
            Label1 = Label1 + ", dynamic range = " + NSTR(DRTest, 5)
        Else
            Label1 = Label1 + ", scale = " + NSTR(ScaleMaxY, 5)
        End If
        If (PLMAG <> 0) And (DISTYPE = 9 Or DISTYPE = 10) Then
            Pesgo1.PeString.MultiSubTitles(0) = "|" + Label3 + "|"
            Pesgo1.PeString.MultiSubTitles(1) = "|" + Label2 + "|"
            If DISTYPE = 10 Then
                Pesgo1.PeString.MultiSubTitles(2) = "|" + Label1 + "|"
            End If
        Else
            Pesgo1.PeString.MultiSubTitles(0) = "|" + Label2 + "|"
        End If
        ' The axis labels are ABSCISSA and ORDINATE, each followed by its LabelMaxX or LabelMaxY
        ' suffix.
        Pesgo1.PeString.XAxisLabel = ABSCISSA + LabelMaxX + " "
        Pesgo1.PeString.YAxisLabel = ORDINATE + LabelMaxY + " "

        Pesgo1.PeConfigure.ImageAdjustTop = 0
        Pesgo1.PeConfigure.ImageAdjustLeft = 150
        Pesgo1.PeConfigure.ImageAdjustRight = 150
        Pesgo1.PeConfigure.ImageAdjustBottom = 150

        Exit Sub

' Reached only through On Error, and the form is left open.
XYError:         'Proecess Contour Error

        Msg = "Cartestian graph  cannot be generated!"
        MessageBox.Show(Msg, "Cartestian graph ", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub 'X_Y end of module

    ''' <summary>
    ''' Escape closes the graph form and every other key is ignored. e.KeyCode holds a Keys value
    ''' that is compared directly with Keys.Escape.
    ''' </summary>
    Private Sub ScienceGraph_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown ' Test to see if user Clicked on a key
        Dim intKeyValue As Integer
        intKeyValue = e.KeyCode '<-- Gets the ASCII Value of the Key
        If (intKeyValue = Keys.Escape) Then
            Me.Close() 'close form if ESC key is pressed
        End If

    End Sub

End Class
