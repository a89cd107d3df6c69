''' <summary>
''' Chart window that shows either a polar pattern plot or a Smith chart in one ProEssentials Pepso
''' control, chosen at load time from nChart.
''' </summary>
Public Class PolarGraph

    Private OldTitle As String
    Private OldSubTitle As String

    Private Sub PolarGraph_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Select Case KeyCode
            Case Windows.Forms.Keys.Escape
                Close()
        End Select
    End Sub

    Private Sub PolarGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        ControlBox = True
        Text = "RIGHT-CLICK (popup menu)   LEFT-CLICK & drag (zoom; HOTKEY z: undo zoom)"
        ' The chart is sized to the client area only here. Nothing in this form resizes it
        ' afterwards.
        Pepso1.Width = ClientRectangle.Width
        Pepso1.Height = ClientRectangle.Height

        Pepso1.PeConfigure.PrepareImages = 1
        ' Pepso1's default theme is for customized grading and
        ' useful for most applications. It is not required to "PeFunction.Reset".

        ' But here we want "no theme" which is "normal" in plain colors
        ' so we do this to set everything back to default.
        Pepso1.PeFunction.Reset()

        Pepso1.PeUserInterface.Allow.Help = 0

        ' The chart is built only after the Reset above. The Smith routine warns that resetting
        ' after data is loaded loses that data, so no Reset may follow these calls.
        If nChart = 500 Then
            smithPlot()
        Else
            Polar()
        End If

    End Sub

    Public Sub Polar()

        Dim J, J4, J5 As Short
        Dim M As Short
        Dim I, J2, [IS] As Short
        Dim VMIN As Single
        Dim VMAX As Single
        Dim VRANGE As Single
        Dim MAXDYNAMIC As Single = 60.0
        Dim VVALUE As Single
        Dim TITLA, TITLB As String

        On Error GoTo ErrorHandler

        ' Set graph parameters
        Pepso1.PeData.Subsets = NUMPLOT 'inApprox frequency points,
        If PD1 = 0 Then                                        '  pattern vs. angle
            Pepso1.PeData.Points = NPAT(1)
        Else                                                    'Pattern vs. frequency
            Pepso1.PeData.Points = NPAT(2)
        End If
        ' PNUMB is the number of stored samples per subset, so it is the search length in both
        ' modes, whatever the axis.
        PNUMB = NPAT(1) * NPAT(2)

        VMIN = minimum(1)
        VMAX = maximum(1)
        VRANGE = VMAX - VMIN
        ' Limits the plotted span to MAXDYNAMIC below the peak. For example, a maximum of 0 and a
        ' minimum of -80 give VMIN = -60, and every value below -60 is drawn at -60.
        If VRANGE > MAXDYNAMIC Then VMIN = VMAX - MAXDYNAMIC
        For j2 = 1 To NUMPLOT                                    '...plot each subset
            PSUR = j2
            If PD1 = 0 Then                                   '...vs. angle:
                J4 = 0                                          '...count angle data points
                For M = 0 To PNUMB - 1                          'first find all points at that angle
                    If PLMAG = 0 Then                           'single frequency
                        ' Subsets are stored as consecutive 1-based blocks of PNUMB entries. With
                        ' PNUMB = 360, subset 2 at M = 0 reads entry 361.
                        J5 = (PSUR - 1) * PNUMB + M + 1
                    Else                                        'plot magnitude
                        ' In this layout each subset holds PANUM * PZNUM blocks of PNUMB entries,
                        ' and IPWZ and IPWA pick one block.
                        J5 = (PSUR - 1) * (PNUMB * PANUM * PZNUM) _
                               + (IPWZ - 1) * (PNUMB * PANUM) + (IPWA - 1) * PNUMB + M + 1
                    End If
                    ' Only samples whose angle exactly equals PLOTANGLE are kept, because the test
                    ' is on exact equality. J4 counts the kept samples and packs them from point 0
                    ' upward.
                    If PDATA(1, J5) = PLOTANGLE Then
                        Pepso1.PeData.X(j2 - 1, J4) = PDATA(PD1, J5)
                        VVALUE = PDATA(PD2, J5)                   ' ...Volts; correct mini 
                        ' Clamping to VMIN keeps the data inside the manual Y range set further
                        ' down.
                        If VVALUE < VMIN Then VVALUE = VMIN
                        Pepso1.PeData.Y(j2 - 1, J4) = VVALUE
                        J4 = J4 + 1
                    End If
                Next M
            Else                                            ' vs. frequency:
                J4 = 0
                For M = 1 To PNUMB                          ' search for a single angle 
                    J5 = (PSUR - 1) * PNUMB + M
                    ' The frequency mode filters on row 0 rather than row 1 and uses the same
                    ' 1-based block layout as the angle mode.
                    If PDATA(0, J5) = PLOTANGLE Then

                        Pepso1.PeData.X(j2 - 1, J4) = PDATA(PD1, J5)
                        VVALUE = PDATA(PD2, J5)
                        If VVALUE < VMIN Then VVALUE = VMIN
                        Pepso1.PeData.Y(j2 - 1, J4) = VVALUE
                        J4 = J4 + 1
                    End If
                Next M
            End If
        Next j2

        ' Set plotting method
        Pepso1.PePlot.Method = Gigasoft.ProEssentials.Enums.PSGraphPlottingMethod.Line

        ' Easiest way to set the color is to pre-fill an array with the
        ' desired colors, then assign the array to the control.
        For M = 0 To NUMPLOT - 1
            Pepso1.PeColor.SubsetColors(M) = PIColor(M)
        Next M

        For M = 0 To NUMPLOT - 1
            Pepso1.PePlot.SubsetLineTypes(M) = Gigasoft.ProEssentials.Enums.LineType.MediumSolid
        Next M
        ' Any X or Y equal to -999 is treated as a gap. Y is clamped at VMIN, so a Y of -999 can
        ' only reach the chart when VMIN is -999 or lower.
        Pepso1.PeData.NullDataValueX = -999            ' This is default
        Pepso1.PeData.NullDataValue = -999             ' do not plot -999 values

        ' Configure differences for V vs. angle:
        If PD1 = 0 Then
            ' Only angle plots rotate and invert the angular axis. Frequency plots keep the
            ' default orientation.
            Pepso1.PeGrid.Configure.ZeroDegreeOffset = 90
            Pepso1.PeGrid.Option.InvertedXAxis = True
        End If
        Pepso1.PeGrid.Configure.ManualXAxisTicknLine = True
        Pepso1.PeGrid.Configure.ManualXAxisLine = 15
        Pepso1.PeGrid.Configure.ManualXAxisTick = 3
        Pepso1.PeGrid.Configure.ManualScaleControlY = 3
        ' The Y range runs from the clamped VMIN to the true maximum, so the plotted data and the
        ' axis agree.
        Pepso1.PeGrid.Configure.ManualMinY = VMIN
        Pepso1.PeGrid.Configure.ManualMaxY = maximum(1)
        Pepso1.PeGrid.Configure.ManualYAxisLine = 5
        Pepso1.PeGrid.Configure.ManualYAxisTick = 2
        Pepso1.PeGrid.Configure.GridLineMultiples = True
        Pepso1.PeGrid.Configure.ManualYAxisTicknLine = True
        Pepso1.PeGrid.Option.XAxisLongTicks = True
        Pepso1.PeGrid.Option.YAxisLongTicks = True

        Pepso1.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
        ' The first subtitle line gets used for the source information.
        Pepso1.PeFont.SubTitle.Bold = True
        Pepso1.PeFont.SubTitle.Font = "Arial"

        ' We do not want to graph shadows.
        Pepso1.PePlot.DataShadows = 0

        ' We will update the label font to have the same look as the subtitle
        Pepso1.PeFont.Label.Bold = True
        Pepso1.PeFont.Label.Font = "Arial"

        ' Make the grid number labels bigger to help compensate
        ' for the squishing effect in wide graphs (especially
        ' on polar coordinates)
        Pepso1.PeFont.SizeGridNumberCntl = 1.2

        ' We use very minimal themes in this demo, so we turn on
        ' a quick gradient to give the data area a nice look
        ' similar to that found in windows.
        Pepso1.PeColor.BitmapGradientMode = 1

        ' Start the graph in dark inset style
        Pepso1.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.DarkInset

        ' Image prepare mode is the most efficient mode for
        ' high resolution/complicated graph displays.
        Pepso1.PeConfigure.PrepareImages = 1

        ' We must use caching to combine custom-drawings
        ' with image-prepared data.
        Pepso1.PeConfigure.CacheBmp = 1

        ' customize the background colors
        Pepso1.PeUserInterface.Allow.FocalRect = 0
        Pepso1.PeColor.Text = Color.Black                    ' Forces text to BLACK
        Pepso1.PeColor.Desk = Color.White                    ' The area surrounding the graph
        Pepso1.PeColor.GraphBackground = Color.White         ' Should be same as above for Excel-Look
        Pepso1.PeColor.GraphForeground = Color.Black         ' Color of axes and tick marks
        Pepso1.PeColor.GridBold = True                 ' Makes gridlines thicker and darker

        ' Allow zooming in both directions
        Pepso1.PeUserInterface.Allow.Zooming = Gigasoft.ProEssentials.Enums.AllowZooming.HorzAndVert
        Pepso1.PeUserInterface.Allow.ZoomStyle = Gigasoft.ProEssentials.Enums.ZoomStyle.FramedRect

        ' Legend menu settings
        Pepso1.PeUserInterface.Menu.ShowLegend = CType(-1, Gigasoft.ProEssentials.Enums.MenuControl)
        Pepso1.PeUserInterface.Menu.LegendLocation = Gigasoft.ProEssentials.Enums.MenuControl.Grayed

        ' Since the simple legend doesn't support multiple-line
        ' text items, we use LineStyle for the source information.
        Pepso1.PeLegend.SimpleLine = True
        Pepso1.PeLegend.SimplePoint = True
        Pepso1.PeLegend.Style = 0
        Pepso1.PeFont.SizeLegendCntl = 0.8

        For M = 0 To NUMPLOT - 1
            Pepso1.PeString.SubsetLabels(M) = LEG(M + 1)
        Next M
        Pepso1.PeString.MainTitle = ""
        Pepso1.PeString.SubTitle = ""

        ' The title depends on wether it is GEO or Spherical based
        '....Subtitle line 1: source
        If PATTYPE = 0 Then
            TITLA = "spherical coordinates: "
        Else
            TITLA = "geographic coordinates: "
        End If
        If PD1 = 0 Then
            TITLB = "azimuth = "
            If I = 0 Then
                TITLB = TITLB & NSTR(PLOTANGLE, 2) & " degrees"
            Else
                TITLB = TITLB & NSTR(PLOTANGLE, 2) & ", " & NSTR(J, 2) _
                             & " degrees"
            End If
        Else
            If PATTYPE = 0 Then
                TITLB = "zenith = "
            Else
                TITLB = "elevation = "
            End If
            TITLB = TITLB & NSTR(PLOTANGLE, 2) & " degrees"
        End If
        Pepso1.PeString.MultiSubTitles(0) = TITLA & ORDINATE & ", " & TITLB & "|"

        '....Subtitle line 2: dBV Range
        TITLB = "minimum = " & NSTR(minimum(1), 5) & ", " _
                    & "maximum = " & NSTR(maximum(1), 5)
        ' The range shown is capped the same way as the clamp. A true range of 80 is shown as 60.
        If VRANGE < MAXDYNAMIC Then
            TITLB = TITLB & ", dynamic range = " & NSTR(VRANGE, 5)
        Else
            TITLB = TITLB & ", dynamic range = " & NSTR(MAXDYNAMIC, 5)
        End If
        [IS] = 2
        Pepso1.PeString.MultiSubTitles(1) = TITLB & "|"
        ' With a single subset, its legend text is shown as the frequency on a separate subtitle
        ' line.
        If NUMPLOT = 1 Then
            [IS] = 3
            Pepso1.PeString.MultiSubTitles(2) = "frequency = " & LEG(1) & "|"
        End If

        ' Change the display margins to give more room for the source
        ' information.
        Pepso1.PeConfigure.ImageAdjustLeft = 150
        Pepso1.PeConfigure.ImageAdjustRight = 150
        Pepso1.PeConfigure.ImageAdjustTop = 10
        Pepso1.PeConfigure.ImageAdjustBottom = 150

        ' We need the new 3D drawings for this new stuff to look good.
        ' This is not required however to make use of the polar or smith
        ' chart type plotting methods.
        Pepso1.PeConfigure.RenderEngine = 4
        Pepso1.PeConfigure.AntiAliasGraphics = 1
        Pepso1.PeConfigure.AntiAliasText = 1

        Exit Sub

' Any runtime error while building the chart shows a message and closes the form, so the user
' never sees a half-configured chart.
ErrorHandler:
        Msg = "Polar Chart graph cannot be generated!"
        MessageBox.Show(Msg, "Polar Chart Graph", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Close()
    End Sub

    ''' <summary>
    ''' Plots one impedance trace per subset on a Smith chart and adds two annotation markers
    ''' derived from VSWRCircle.
    ''' </summary>
    Public Sub smithPlot()

        Dim I, J2, jj As Short
        Dim TITLA As String
        Dim Y, RHO, Z As Single
        Dim rhoReal, rhoImag As Single
        Dim oneMinusRhoReal, oneMinusRhoImag As Single
        Dim den, zReal, zImag As Single

        On Error GoTo ErrorHandler

        ' turn on the Smith Chart plotting
        Pepso1.PePlot.SmithChart = Gigasoft.ProEssentials.Enums.SmithChart.Smith

        Pepso1.PeString.MainTitle = "SMith Chart"

        ' Next two lines should always be set ON!
        Pepso1.PeConfigure.PrepareImages = 1
        Pepso1.PeConfigure.CacheBmp = 1

        ' Most of the background coloring controls should not
        ' be adjusted when using the smith charts

        ' customize the background colors
        Pepso1.PeUserInterface.Allow.FocalRect = 0

        ' Note: don't reset peFunction, or data will be lost.

        Pepso1.PeColor.Text = Color.Black                    ' Forces text to BLACK
        Pepso1.PeColor.Desk = Color.White                    ' The area surrounding the graph
        Pepso1.PeColor.GraphBackground = Color.White         ' Should be same as above for Excel-Look
        Pepso1.PeColor.GraphForeground = Color.Black         ' Color of axes and tick marks
        Pepso1.PeColor.GridBold = True                 ' Makes gridlines thicker and darker
        Pepso1.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.SingleLine
        ' Smith data includes legitimate negative values, so the gap marker must lie far outside
        ' any real data. -999 would not be safe here.
        Pepso1.PeData.NullDataValueX = -99999          ' This is very important!
        Pepso1.PeData.NullDataValue = -99999           ' Many data values in Smith are negative

        Pepso1.PePlot.Method = Gigasoft.ProEssentials.Enums.PSGraphPlottingMethod.PointsPlusLine

        ' turn off smartsmith grid
        Pepso1.PeGrid.Option.SmartSmithGrid = 0

        ' Allow zooming in both directions
        Pepso1.PeUserInterface.Allow.Zooming = Gigasoft.ProEssentials.Enums.AllowZooming.HorzAndVert
        Pepso1.PeUserInterface.Allow.ZoomStyle = Gigasoft.ProEssentials.Enums.ZoomStyle.FramedRect

        ' NOTE: For Smith Charts The Y Axis is always in terms of Z
        '  so YInTermsOfPercentage not applicable.

        ' set overall graph characteristics
        Pepso1.PeData.Subsets = NUMPLOT
        ' The extra point holds a -99999 gap after each subset's NFREQ samples, so consecutive
        ' traces are not joined by a line.
        Pepso1.PeData.Points = NFREQ + 1
        For j2 = 0 To NUMPLOT - 1
            Pepso1.PePlot.SubsetLineTypes(j2) = Gigasoft.ProEssentials.Enums.LineType.MediumSolid
            Pepso1.PePlot.SubsetPointTypes(j2) = Gigasoft.ProEssentials.Enums.PointType.DotSolid
        Next j2

        ' if necessary, change the default color array to user's color selections
        For j2 = 0 To 8
            Pepso1.PeColor.SubsetColors(j2) = PIColor(j2)
        Next j2
        For j2 = 0 To NUMPLOT - 1
            Pepso1.PeString.SubsetLabels(j2) = LEG(j2 + 1)
        Next j2

        ' load data
        For jj = 1 To NUMPLOT
            PSUR = jj
            For j2 = 1 To NFREQ
                ' Each subset is a 1-based block of NFREQ entries. With NFREQ = 10, subset 2 at j2
                ' = 1 reads entry 11.
                I = (PSUR - 1) * NFREQ + j2
                ' Dividing by NORMVSWR gives normalised impedance. For example, 100 ohms with a 50
                ' ohm normalisation plots at 2.
                Pepso1.PeData.X(jj - 1, j2 - 1) = PDATA(1, I) / NORMVSWR
                Pepso1.PeData.Y(jj - 1, j2 - 1) = PDATA(2, I) / NORMVSWR
            Next j2
            ' set up for a break
            Pepso1.PeData.X(jj - 1, NFREQ) = -99999
            Pepso1.PeData.Y(jj - 1, NFREQ) = -99999
        Next jj

        Pepso1.PeString.MainTitle = ""
        Pepso1.PeString.SubTitle = ""
        Pepso1.PeFont.SubTitle.Font = "Arial"
        Pepso1.PeFont.SubTitle.Bold = True

        '....Subtitle line 1: name of dataset for which editor is displaying data
        TITLA = "Smith Chart"

        Pepso1.PeString.MultiSubTitles(0) = TITLA & "|"

        '....Subtitle line 2: normalization impedance
        TITLA = "normalization = " & Str(NORMVSWR) & " ohms"

        Pepso1.PeString.MultiSubTitles(1) = TITLA & "|"

        '....Subtitle line 3: if single frequence, show excitation source
        If NUMPLOT > 1 Then
            TITLA = "source:"

        Else

            TITLA = "source: " & LEG(1)

        End If
        Pepso1.PeString.MultiSubTitles(2) = TITLA & "|"

        Pepso1.PeUserInterface.Menu.ShowLegend = CType(-1, Gigasoft.ProEssentials.Enums.MenuControl)
        Pepso1.PeLegend.SimpleLine = 1
        Pepso1.PeFont.SizeLegendCntl = 0.9
        Pepso1.PeUserInterface.Menu.LegendLocation = Gigasoft.ProEssentials.Enums.MenuControl.Grayed

        '
        ' ****************************************************
        ' ADD VSWR Circle labels
        ' ****************************************************
        '
        Y = (VSWRCircle - 1) / (VSWRCircle + 1)

        ' convert to rectangular
        Z = Y * COSR(135)
        RHO = Y * SINR(135)
        ' Z + j*RHO acts as the reflection coefficient G. The lines below form 1 + G and 1 - G, so
        ' that z = (1 + G) / (1 - G) gives the normalised impedance for the marker.
        rhoReal = 1 + Z
        rhoImag = RHO
        ' reflection coefficient should now be in terms of Z
        oneMinusRhoReal = 1 - Z
        oneMinusRhoImag = -RHO

        ' Complex division is done by multiplying by the conjugate of 1 - G. For G = 0.5: den =
        ' 0.25, zReal = (1.5 * 0.5) / 0.25 = 3, and zImag = 0. For G = 0 the marker lands at z =
        ' 1.
        den = oneMinusRhoReal * oneMinusRhoReal + oneMinusRhoImag * oneMinusRhoImag ' complex division
        zReal = (rhoReal * oneMinusRhoReal + rhoImag * oneMinusRhoImag) / den
        zImag = (rhoImag * oneMinusRhoReal - rhoReal * oneMinusRhoImag) / den
        ' Annotation positions are given in impedance terms, since the Smith Y axis is expressed
        ' in Z, not in G.
        Pepso1.PeAnnotation.Graph.Show = True
        Pepso1.PeAnnotation.Graph.X(0) = zReal
        Pepso1.PeAnnotation.Graph.Y(0) = zImag
        Pepso1.PeAnnotation.Graph.Type(0) = 46    ' circle slash type

        ' convert to rectangular
        Z = Y * COSR(-45)
        ' The second marker uses the same magnitude Y as the first, taken at the second angle, and
        ' goes through the same conversion to impedance.
        RHO = Y * SINR(-45)
        rhoReal = 1 + Z
        rhoImag = RHO
        ' reflection coefficient should now be in terms of Z
        oneMinusRhoReal = 1 - Z
        oneMinusRhoImag = -RHO

        den = oneMinusRhoReal * oneMinusRhoReal + oneMinusRhoImag * oneMinusRhoImag ' complex division
        zReal = (rhoReal * oneMinusRhoReal + rhoImag * oneMinusRhoImag) / den
        zImag = (rhoImag * oneMinusRhoReal - rhoReal * oneMinusRhoImag) / den

        Pepso1.PeAnnotation.Graph.X(1) = zReal
        Pepso1.PeAnnotation.Graph.Y(1) = zImag
        Pepso1.PeAnnotation.Graph.Type(1) = 47      ' rho type

        ' start the graph wholly displaced to the right
        ' so that if later annotations are displayed, the graphs contents will
        ' not have to be reduced in size to accomodate the annotations
        Pepso1.PeConfigure.ImageAdjustLeft = 100
        Pepso1.PeConfigure.ImageAdjustRight = 100
        Pepso1.PeConfigure.ImageAdjustBottom = 100

        Exit Sub

ErrorHandler:
        Msg = "Smith Chart cannot be generated!"
        MessageBox.Show(Msg, "SMITH Chart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Close()
    End Sub
End Class
