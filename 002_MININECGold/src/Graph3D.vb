Imports Gigasoft.ProEssentials.Enums

''' <summary>
''' A single chart window. The nChart value decides which of three builders fills Pe3do1, and the
''' hotkeys rebuild it.
''' </summary>
Public Class Graph3D
    Dim AxisDisplay As Short
    Dim CurrentNodeDisplay As Short
    Dim SourceLoadNodeDisplay As Short
    Dim WireNumDisplay As Short

    Dim DegToRad As Single
    Dim OldTitle As String
    Private Sub Graph3D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Title As String

        WindowState = FormWindowState.Maximized
        ControlBox = True

        Title = "RIGHT-CLICK (popup menu)    LEFT-CLICK/drag rotates    HOTKEY [A] turns axes on and off"
        Text = Title
        Pe3do1.Width = ClientRectangle.Width
        Pe3do1.Height = ClientRectangle.Height

        Pe3do1.PeConfigure.PrepareImages = True
        Pe3do1.PeFunction.Reset()
        Pe3do1.PeUserInterface.Allow.Help = False             ' UserInterface [F1] will not activate HelpSystem

        Pe3do1.PePlot.Option.ZDistance = -36                         ' Rotational magnification distance

        ' Axes start on and all annotation overlays start off. The builders read these flags each
        ' time they run.
        AxisDisplay = 1
        CurrentNodeDisplay = 0
        SourceLoadNodeDisplay = 0
        WireNumDisplay = 0

        ' nChart picks the chart: 450 for near field, 650 for geometry and 750 for charge or
        ' current. Any other value leaves the chart without data.
        If nChart = 450 Then
            NearScatter()
        ElseIf nChart = 650 Then
            GeometryDisplay()
        ElseIf nChart = 750 Then
            CurrentDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Colours each near-field point by which of ten equal bands of PDATA(PD2, ...) it falls in,
    ''' using the curve block that CURVE(1) selects. Any runtime error jumps to ErrorHandler.
    ''' </summary>
    Private Sub NearScatter()
        Dim ZNEAR As Single
        Dim KFLAG As Short, IC As Short

        On Error GoTo ErrorHandler

        Pe3do1.PePlot.PolyMode = PolyMode.Scatter                                    ' Scatter polygon mode
        Pe3do1.PePlot.MarkDataPoints = True                                            ' Mark data points
        Pe3do1.PePlot.PointSize = PointSize.Medium                                    ' Datapoint display size
        Pe3do1.PePlot.Option.DxFitControlShape = True                                ' Orthographic (non-perspective aligned) views will fit most-constraining 3D Curve "Viewing Volume" control shape to the Graph Client Region.
        Pe3do1.PeColor.BitmapGradientMode = False                                    ' Use 100% solid colors for fill areas (Bar Gradient Style) instead of gradient colors
        Pe3do1.PeColor.ViewingStyle = ViewingStyle.Color                            ' Color viewing style
        Pe3do1.PeColor.GraphBackground = Color.White                            '   GRAPH BACKGROUND - Plot/Grid region background color (Similar in function to the 'BackColor' property)
        Pe3do1.PeColor.GraphForeground = Color.Black                            '   GRAPH FOREGROUND - Plot region (origin line, axes, tickmarks, boundarybox) & grid region majorgridlines color
        Pe3do1.PeColor.Desk = Color.White                                        '   APPLICATION BACKGROUND - Application area (Forms display area surrounding PE)
        Pe3do1.PeColor.GridBold = True                                            ' Bold grid lines
        Pe3do1.PeColor.GridLineColor = Color.DarkGray                            '   GRAPH GRID - Grid line color
        Pe3do1.PeConfigure.TextShadows = TextShadows.NoShadows                        ' No text shadows
        Pe3do1.PeFont.Label.Bold = True                                            ' Bold label text
        Pe3do1.PeConfigure.AntiAliasText = True

        Pe3do1.PeUserInterface.Scrollbar.ScrollSmoothness = 6                        ' VERTICAL AND HORIZONTAL LOCATOR CONTROLS SMOOTHNESS FOR ZOOM
        Pe3do1.PeUserInterface.Scrollbar.MouseWheelZoomSmoothness = 10                ' MOUSE WHEEL ZOOM CONTROL PERCENTAGE
        Pe3do1.PeUserInterface.Scrollbar.PinchZoomSmoothness = 2                    ' FINGER TOUCH PINCH ZOOM MULTIPLIER CONTROLLER -- Higher number (2-10x) will result in greater zoom change
        Pe3do1.PeUserInterface.RotationSpeed = 50                                    ' Set rotation speed (1-100 = Slow-Fast)
        Pe3do1.PeUserInterface.RotationIncrement = RotationIncrement.IncBy1             ' Set rotation increment
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingX = True
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingY = True

        Pe3do1.PeLegend.SubsetsToLegend(0) = -1                                    ' Set to Legend Color based on subset value.

        Dim KS As Short, KNN As Short, KK As Short
        ' Number of near-field points in one curve block. KS is Short, so a product above 32767
        ' raises an overflow, which goes to ErrorHandler.
        KS = NNEAR(1) * NNEAR(2) * NNEAR(3)
        Dim XMAXN As Single = -1.0E+32
        Dim XMINN As Single = +1.0E+32
        Dim YMAXN As Single = -1.0E+32
        Dim YMINN As Single = +1.0E+32
        Dim ZMAXN As Single = -1.0E+32
        Dim ZMINN As Single = +1.0E+32
        Dim xn As Single, yn As Single, zn As Single
        ' Axis bounds come from entries 1 to KS, the first block, whichever block CURVE(1)
        ' selects.
        For KNN = 0 To KS - 1
            KK = ((KNN) + 1)
            xn = PDATA(0, KK)
            yn = PDATA(1, KK)
            zn = PDATA(2, KK)
            If xn >= XMAXN Then XMAXN = xn
            If xn <= XMINN Then XMINN = xn
            If yn >= YMAXN Then YMAXN = yn
            If yn <= YMINN Then YMINN = yn
            If zn >= ZMAXN Then ZMAXN = zn
            If zn <= ZMINN Then ZMINN = zn
        Next KNN
        Pe3do1.PeData.NullDataValue = -99999.0#
        Pe3do1.PeData.NullDataValueX = -99999.0#
        Pe3do1.PeData.NullDataValueZ = -99999.0#
        ' IC stays at the start of the chosen curve's block while KK walks through it. Example:
        ' CURVE(1) = 2 and KS = 8 read entries 9 to 16.
        IC = (CURVE(1) - 1) * KS
        KK = (CURVE(1) - 1) * KS
        Dim VMAX As Single = -1.0E+38
        Dim VMIN As Single = +1.0E+38

        For KNN = 1 To KS
            KK = KK + 1
            If PDATA(PD2, KK) > VMAX Then VMAX = PDATA(PD2, KK)
            If PDATA(PD2, KK) < VMIN Then VMIN = PDATA(PD2, KK)
        Next KNN
        ' With equal extremes ZNEAR would be zero and all ten thresholds identical, so the chart
        ' is abandoned here. The window stays open with no data loaded.
        If VMAX = VMIN Then
            Msg = "There is no variation in Near Field values." + vbCrLf + "3D Near Field graph will not be generated!"
            MessageBox.Show(Msg, "NEAR FIELD SCATTER Graph", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' One subset per point, each holding a single point, so every point can carry its own band
        ' colour.
        Pe3do1.PeData.Subsets = KS
        Pe3do1.PeData.Points = 1
        For KNN = 0 To KS - 1
            KK = ((KNN) + IC) + 1
            xn = PDATA(0, KK)
            yn = PDATA(1, KK)
            zn = PDATA(2, KK)
            ' Data x goes to chart Z, y to chart X and z to chart Y. The manual scale limits and
            ' axis labels below follow the same mapping, so all three must be changed together.
            Pe3do1.PeData.Z(KNN, 0) = xn                                    ' Load values into appropriate array
            Pe3do1.PeData.X(KNN, 0) = yn
            Pe3do1.PeData.Y(KNN, 0) = zn
        Next KNN

        ' Ten equal bands, from LSSTEP(10) = VMAX down to LSSTEP(1) = VMIN + ZNEAR. Example: VMIN
        ' 0 and VMAX 10 give ZNEAR 1 and thresholds 1, 2, ... 10.
        ZNEAR = (VMAX - VMIN) / 10

        For KNN = 0 To 9
            LSSTEP(10 - KNN) = VMAX - KNN * ZNEAR
        Next KNN

        For KNN = 0 To KS - 1
            KK = ((KNN) + IC) + 1
            ' The lowest band gets colour index 9 and the highest gets 0. The legend loop lists
            ' thresholds from LSSTEP(10) down against PIColor(0) up, so both loops must keep this
            ' order for the colours to match the legend. Example with thresholds 1 to 10: a value
            ' of 9.5 gets PIColor(0) and is shown under "<= 10".
            If PDATA(PD2, KK) <= LSSTEP(1) Then
                KFLAG = 9
            ElseIf PDATA(PD2, KK) <= LSSTEP(2) Then
                KFLAG = 8
            ElseIf PDATA(PD2, KK) <= LSSTEP(3) Then
                KFLAG = 7
            ElseIf PDATA(PD2, KK) <= LSSTEP(4) Then
                KFLAG = 6
            ElseIf PDATA(PD2, KK) <= LSSTEP(5) Then
                KFLAG = 5
            ElseIf PDATA(PD2, KK) <= LSSTEP(6) Then
                KFLAG = 4
            ElseIf PDATA(PD2, KK) <= LSSTEP(7) Then
                KFLAG = 3
            ElseIf PDATA(PD2, KK) <= LSSTEP(8) Then
                KFLAG = 2
            ElseIf PDATA(PD2, KK) <= LSSTEP(9) Then
                KFLAG = 1
            Else
                KFLAG = 0
            End If
            Pe3do1.PeColor.SubsetColors(KNN) = PIColor(KFLAG)
            Pe3do1.PePlot.SubsetPointTypes(KNN) = PointType.DotSolid
            Pe3do1.PePlot.Option.SubsetPointSizes(KNN) = 1.4
        Next KNN

        Pe3do1.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax                        ' Use manual scaling on X Y Z Axis
        Pe3do1.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualMinZ = XMINN                                                    ' Min & Max Z axis values
        Pe3do1.PeGrid.Configure.ManualMaxZ = XMAXN
        Pe3do1.PeGrid.Configure.ManualMinX = YMINN                                                    ' Min & Max X axis values
        Pe3do1.PeGrid.Configure.ManualMaxX = YMAXN
        Pe3do1.PeGrid.Configure.ManualMinY = ZMINN
        Pe3do1.PeGrid.Configure.ManualMaxY = ZMAXN

        Pe3do1.PeConfigure.BorderTypes = TABorder.SingleLine                            ' Edit table border style
        Pe3do1.PeFont.FontSize = FontSize.Medium                                    ' Medium font size for text items
        Pe3do1.PeConfigure.PrepareImages = True

        Pe3do1.PeConfigure.CacheBmp = True                                                        ' CacheBmp allows high speed Reset()'ing of complex graph data
        Pe3do1.PeUserInterface.Allow.FocalRect = False                                          ' Disable rubberband zoom
        Pe3do1.PeUserInterface.RotationDetail = RotationDetail.FullDetail                 ' Rotation detail mode
        Pe3do1.PeColor.Text = Color.Black                                                    ' Set title color
        Pe3do1.PeFont.SubTitle.Font = "Arial"                                                ' Set Arial / Bold font for subtitle
        Pe3do1.PeFont.SubTitle.Bold = True


        Pe3do1.PeString.MainTitle = ""                                                            ' Set main title
        Pe3do1.PeString.SubTitle = ORDINATE                                                ' Set subtitle
        Dim SUB13 As String
        SUB13 = "|" + "frequency = " + LEG(1) + ", " + "minimum = " + NSTR(VMIN, 5) + ", " + "maximum = " + NSTR(VMAX, 8) + "|"

        Pe3do1.PeString.MultiSubTitles(0) = SUB13                                                    ' Set first line of the multi-line subtitle

        If AxisDisplay = 1 Then
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.All
        Else
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.Empty
        End If
        Pe3do1.PeString.XAxisLabel = "Y-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.YAxisLabel = "Z-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.ZAxisLabel = "X-Axis"

        ' Configure Annotation Table
        Pe3do1.PeAnnotation.ShowAllTableAnnotations = True
        Pe3do1.PeAnnotation.Table.Working = 0                                                         ' Table property array index
        Pe3do1.PeAnnotation.Table.Rows = 1
        ' Column 0 holds "LEGEND:" and columns 1 to 10 hold the bands.
        Pe3do1.PeAnnotation.Table.Columns = 2 + 9
        Pe3do1.PeAnnotation.Table.TextSize = 80
        Pe3do1.PeAnnotation.Table.Color(0, 0) = Color.Black                                        ' Font color
        Pe3do1.PeAnnotation.Table.Text(0, 0) = "LEGEND:"                                                ' Text

        For KNN = 0 To 9
            ' Column KNN + 1 pairs threshold LSSTEP(10 - KNN) with PIColor(KNN), the colour given
            ' above to values in that band.
            Pe3do1.PeAnnotation.Table.Text(0, KNN + 1) = "  <= " + NSTR(LSSTEP(10 - KNN), 8)
            Pe3do1.PeAnnotation.Table.Color(0, KNN + 1) = PIColor(KNN)
        Next KNN


        For KNN = 0 To 11
            Pe3do1.PeAnnotation.Table.Bold(0, KNN) = True
        Next KNN
        Pe3do1.PeAnnotation.Table.Show = True
        Pe3do1.PeAnnotation.Table.Location = TALocation.TopCenter                            ' Location
        Pe3do1.PeAnnotation.Table.BackColor = Color.White                                            ' Backdrop color
        Pe3do1.PeAnnotation.Table.Border = TABorder.DropShadow                                ' Border style

        Pe3do1.PeConfigure.ImageAdjustLeft = 50
        Pe3do1.PeConfigure.ImageAdjustRight = 50
        Pe3do1.PeConfigure.ImageAdjustBottom = 50

        Pe3do1.PeFunction.ReinitializeResetImage()                                                    ' Reinitialize and reset graph image

        Pe3do1.Invalidate()
        Pe3do1.Refresh()

        ' Keeps normal completion from falling into ErrorHandler.
        Exit Sub

ErrorHandler:
        ' Appends to whatever Msg already holds, then closes the window.
        Msg += "3D Near Field graph cannot be generated!"
        MessageBox.Show(Msg, "NEAR FIELD SCATTER Graph", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Draws each charge segment from PDATA as a line coloured by one of ten bands. With DISTYPE 4
    ''' the range is measured from PDATA and rescaled by a power of ten; otherwise it comes from
    ''' maximum(1) and minimum(1). CHARGE is called before DN and ND are read.
    ''' </summary>
    Private Sub CurrentDisplay()
        Dim LAB As Short
        Dim KNN As Short
        Dim DELNEW As Single


        Pe3do1.PePlot.PolyMode = PolyMode.Scatter                                    ' Scatter polygon mode
        Pe3do1.PePlot.MarkDataPoints = True                                            ' Mark data points
        Pe3do1.PePlot.PointSize = PointSize.Medium                                    ' Datapoint display size
        Pe3do1.PePlot.Option.DxFitControlShape = True                                ' Orthographic (non-perspective aligned) views will fit most-constraining 3D Curve "Viewing Volume" control shape to the Graph Client Region.
        Pe3do1.PeColor.BitmapGradientMode = False                                    ' Use 100% solid colors for fill areas (Bar Gradient Style) instead of gradient colors
        Pe3do1.PeColor.ViewingStyle = ViewingStyle.Color                            ' Color viewing style
        Pe3do1.PeColor.GraphBackground = Color.White                            '   GRAPH BACKGROUND - Plot/Grid region background color (Similar in function to the 'BackColor' property)
        Pe3do1.PeColor.GraphForeground = Color.Black                            '   GRAPH FOREGROUND - Plot region (origin line, axes, tickmarks, boundarybox) & grid region majorgridlines color
        Pe3do1.PeColor.Desk = Color.White                                        '   APPLICATION BACKGROUND - Application area (Forms display area surrounding PE)
        Pe3do1.PeColor.GridBold = True                                            ' Bold grid lines
        Pe3do1.PeColor.GridLineColor = Color.DarkGray                            '   GRAPH GRID - Grid line color
        Pe3do1.PeConfigure.TextShadows = TextShadows.NoShadows                        ' No text shadows
        Pe3do1.PeFont.Label.Bold = True                                            ' Bold label text
        Pe3do1.PeConfigure.AntiAliasText = True

        Pe3do1.PeUserInterface.Scrollbar.ScrollSmoothness = 6                        ' VERTICAL AND HORIZONTAL LOCATOR CONTROLS SMOOTHNESS FOR ZOOM
        Pe3do1.PeUserInterface.Scrollbar.MouseWheelZoomSmoothness = 10                ' MOUSE WHEEL ZOOM CONTROL PERCENTAGE
        Pe3do1.PeUserInterface.Scrollbar.PinchZoomSmoothness = 2                    ' FINGER TOUCH PINCH ZOOM MULTIPLIER CONTROLLER -- Higher number (2-10x) will result in greater zoom change
        Pe3do1.PeUserInterface.RotationSpeed = 50                                    ' Set rotation speed (1-100 = Slow-Fast)
        Pe3do1.PeUserInterface.RotationIncrement = RotationIncrement.IncBy1            ' Set rotation increment
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingX = True
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingY = True

        Pe3do1.PeLegend.SubsetsToLegend(0) = -1                                    ' Set to Legend Color based on subset value.

        Pe3do1.PeConfigure.CacheBmp = True
        Pe3do1.PeConfigure.PrepareImages = True
        Pe3do1.PeUserInterface.Allow.FocalRect = False                                          ' Disable rubberband zoom
        Pe3do1.PePlot.Option.ShowBoundingBox = ShowBoundingBox.Never                        ' Bounding box option
        Pe3do1.PeUserInterface.RotationDetail = RotationDetail.FullDetail                 ' Rotation detail mode
        Pe3do1.PeConfigure.BorderTypes = TABorder.SingleLine                            ' Edit table border style
        Pe3do1.PePlot.Method = ThreeDGraphPlottingMethod.One                                    ' Select/Set 3-D Graph Method / Mode
        Pe3do1.PeFont.FontSize = FontSize.Medium                                    ' Medium font size for text items

        Pe3do1.PeString.MainTitle = ""                                                            '   Set main title
        Pe3do1.PeColor.GraphText = Color.Black                                                    '   Set title color
        Pe3do1.PeFont.FontSubTitle.Font = "Arial"                                                    ' Set Arial / Bold font for subtitle
        Pe3do1.PeFont.FontSubTitle.Bold = True

        ' CONFIGURE(1)=TOTAL CHARGES(BFCM)==(NS+4*NC) & SINCE EACH CHARGE IS SINC(2)=NC&CSIN(2)=NC
        ' VROTOR(1)=TOTAL ROTATIONS (NROD=1,NDONUT=2)
        ' NS=# OF TOTAL SEGMENTS, NC=# OF CHARGES PER SEGMENT, NW=# OF WIRES, N=# OF BASES (# NEW)

        CHARGE()
        Dim K As Short, KK As Short, M As Short
        Dim XMAXN As Single, XMINN As Single, YMAXN As Single, YMINN As Single, ZMAXN As Single, ZMINN As Single
        Dim zx As Single
        Dim zy As Single
        Dim zz As Single
        Dim x1 As Single
        Dim z1 As Single
        Dim x_new As Single

        Dim DAT3(ChargeTotal) As Single
        XMAXN = -1.0E+32
        ' Minimums start at 0, not +1E32, so each axis range reaches down to at least 0 even when
        ' all coordinates are positive.
        XMINN = 0.0#
        YMAXN = -1.0E+32
        YMINN = 0.0#
        ZMAXN = -1.0E+32
        ZMINN = 0.0#
        Dim labelymax As String
        For K = 0 To NW - 1
            M = K + 1
            ' CoorType 0 takes DN(1) and DN(2) as x and y. Types 1 and 2 take DN(1) as a radius
            ' and DN(2) as an angle for COSR and SINR, and type 2 passes the negated angle to SINR
            ' only.
            Select Case CoorType
                Case 0                                                                ' NEW = CHARGE # & CHARGE # ==> NC FOR EACH WIRE --- DN(3,N) AFTER CALL CHARGE
                    ' Both the ND(1,M) and ND(2,M) points of wire M go into the bounds.
                    zx = DN(1, ND(1, M))
                    zy = DN(2, ND(1, M))
                    x1 = DN(1, ND(2, M))
                    z1 = DN(2, ND(2, M))
                Case 1
                    zx = DN(1, ND(1, M)) * COSR(DN(2, ND(1, M)))
                    zy = DN(1, ND(1, M)) * SINR(DN(2, ND(1, M)))
                    x1 = DN(1, ND(2, M)) * COSR(DN(2, ND(2, M)))
                    z1 = DN(1, ND(2, M)) * SINR(DN(2, ND(2, M)))
                Case 2
                    zx = DN(1, ND(1, M)) * COSR(DN(2, ND(1, M)))
                    zy = DN(1, ND(1, M)) * SINR(-DN(2, ND(1, M)))
                    x1 = DN(1, ND(2, M)) * COSR(DN(2, ND(2, M)))
                    z1 = DN(1, ND(2, M)) * SINR(-DN(2, ND(2, M)))
            End Select
            zz = DN(3, ND(1, M))
            x_new = DN(3, ND(2, M))
            For KK = 0 To 1
                If KK = 0 Then
                    If zx < XMINN Then XMINN = zx
                    If zy < YMINN Then YMINN = zy
                    If zz < ZMINN Then ZMINN = zz
                    If zx > XMAXN Then XMAXN = zx
                    If zy > YMAXN Then YMAXN = zy
                    If zz > ZMAXN Then ZMAXN = zz
                Else
                    If x1 < XMINN Then XMINN = x1
                    If z1 < YMINN Then YMINN = z1
                    If x_new < ZMINN Then ZMINN = x_new
                    If x1 > XMAXN Then XMAXN = x1
                    If z1 > YMAXN Then YMAXN = z1
                    If x_new > ZMAXN Then ZMAXN = x_new
                End If
            Next KK
        Next K

        Dim k0 As Short
        Dim ym2_max As Single, ym2_min As Single
        Dim zmax As Single

        If DISTYPE = 4 Then
            PD2 = PD2 + 5
            ym2_max = -1.0E+32
            ' Starting at 0 makes the band range always include 0.
            ym2_min = 0.0#
            For K0 = 1 To ChargeTotal
                ' Only the block for CURVE(1), which starts at offset (CURVE(1) - 1) *
                ' ChargeTotal, sets the value range.
                K = (CURVE(1) - 1) * ChargeTotal + K0
                If PDATA(PD2, K) < ym2_min Then ym2_min = PDATA(PD2, K)
                If PDATA(PD2, K) > ym2_max Then ym2_max = PDATA(PD2, K)
            Next K0
            ScaleMaxY = 1.0                               ' SCALE = PRINT SCALE FACTOR USED FOR LABEL
            LabelMaxY = ""                                 ' LABEL = CHAR STRING APPENDED TO HEADING NAME

            ' The scale follows the largest value unless every value is negative. Only then is the
            ' magnitude of the minimum used.
            If ym2_max < 0.0# Then
                zmax = Math.Abs(ym2_min)
            Else
                zmax = ym2_max
            End If

            ' Takes the first K0 from -30 upward for which zmax < 10^(K0+1), then scales by
            ' 10^-K0. Example: zmax = 0.0034 stops at K0 = -3, so ScaleMaxY = 1000, the label
            ' reads [E-3] and the value shows as 3.4. A zmax of 1 or more passes through this loop
            ' without a label.
            For K0 = -30 To -1
                If zmax < 10.0 ^ (k0 + 1) Then
                    ScaleMaxY = 10.0 ^ (-K0)
                    LabelMaxY = " [E-" + NSTR(-K0, 4) + "]"
                    Exit For
                End If
            Next K0
            If LabelMaxY = "" Then
                If zmax > 1000.0# Then
                    ' Steps K0 up while zmax >= 10^(K0+1), then divides by 10^K0. Example: zmax =
                    ' 25000 skips K0 = 3 and stops at K0 = 4, giving ScaleMaxY = 1E-4, label [E+4]
                    ' and a shown value of 2.5. A zmax from 1 to 1000 is left unscaled, with
                    ' ScaleMaxY = 1.
                    For K0 = 3 To 30
                        If zmax >= 10.0 ^ (k0 + 1) Then
                            If K0 = 30 And LabelMaxY = "" Then
                                ScaleMaxY = 10.0 ^ (+32)
                                LabelMaxY = " [E+32]"
                            End If
                            Continue For
                        End If
                        ScaleMaxY = 10.0 ^ (-K0)
                        LabelMaxY = " [E+" + NSTR(K0, 4) + "]"
                        Exit For

                    Next K0
                End If
            End If
            ' A zmax of 0 runs the first loop all the way to K0 = -30, so ScaleMaxY = 1E30 and the
            ' label is cleared here.
            If ScaleMaxY > 1.0E+20 Then LabelMaxY = ""              ' PRINT ZERO IF TOO SMALL (RTF ******)
        Else
            ym2_max = maximum(1)                                                    ' NOT DISPLACEMENT PLOT
            ym2_min = minimum(1)
        End If

        ym2_max = ym2_max * ScaleMaxY
        ym2_min = ym2_min * ScaleMaxY
        Pe3do1.PeData.NullDataValue = -99999.0#
        Pe3do1.PeData.NullDataValueX = -99999.0#
        Pe3do1.PeData.NullDataValueZ = -99999.0#
        ' Each of the ChargeTotal subsets has three points: a start, an end, and a third at
        ' NullDataValue that is not drawn, so segments are not joined to one another.
        Pe3do1.PeData.Subsets = ChargeTotal
        Pe3do1.PeData.Points = 3
        For K = 0 To Pe3do1.PeData.Subsets - 1
            For K0 = 0 To 2
                If K0 = 0 Then
                    Pe3do1.PeData.Z(K, 0) = PDATA(0, K + 1)                                ' Load values into appropriate array
                    Pe3do1.PeData.X(K, 0) = PDATA(1, K + 1)
                    Pe3do1.PeData.Y(K, 0) = PDATA(2, K + 1)
                ElseIf K0 = 1 Then
                    Pe3do1.PeData.Z(K, 1) = PDATA(3, K + 1)                                ' Load values into appropriate array
                    Pe3do1.PeData.X(K, 1) = PDATA(4, K + 1)
                    Pe3do1.PeData.Y(K, 1) = PDATA(5, K + 1)
                Else
                    Pe3do1.PeData.X(K, 2) = -99999.0#
                    Pe3do1.PeData.Y(K, 2) = -99999.0#
                    Pe3do1.PeData.Z(K, 2) = -99999.0#
                    ' DAT3 gets the same ScaleMaxY factor as the limits, so the band comparisons
                    ' below use the same units.
                    DAT3(K) = PDATA(PD2, (CURVE(1) - 1) * ChargeTotal + K + 1) * ScaleMaxY              ' SCALE FOR LEGEND LIMITS
                End If
            Next K0
        Next K
        If DISTYPE = 4 Then PD2 = PD2 - 5

        ' The data x range drives chart Z, y drives X and z drives Y, matching how the points were
        ' loaded.
        Pe3do1.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax          ' Use manual scaling on X Y Z Axis
        Pe3do1.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualMinZ = XMINN              ' Min & Max Z axis values
        Pe3do1.PeGrid.Configure.ManualMaxZ = XMAXN
        Pe3do1.PeGrid.Configure.ManualMinX = YMINN              ' Min & Max X axis values
        Pe3do1.PeGrid.Configure.ManualMaxX = YMAXN
        Pe3do1.PeGrid.Configure.ManualMinY = ZMINN              ' Min & Max Y axis values
        Pe3do1.PeGrid.Configure.ManualMaxY = ZMAXN

        For K = 0 To Pe3do1.PeData.Subsets - 1
            Pe3do1.PePlot.SubsetColors(K) = Color.Black
            Pe3do1.PePlot.SubsetPointTypes(K) = PointType.DotSolid
            Pe3do1.PePlot.Option.SubsetPointSizes(K) = 0.7
            Pe3do1.PePlot.SubsetLineTypes(K) = LineType.MediumSolid
        Next K


        ' Configure Annotation Table
        Pe3do1.PeAnnotation.ShowAllTableAnnotations = True
        Pe3do1.PeAnnotation.Table.Working = 0                                                         ' Set active table property
        Pe3do1.PeAnnotation.Table.Rows = 1
        Pe3do1.PeAnnotation.Table.Columns = 11
        Pe3do1.PeAnnotation.Table.TextSize = 80
        Pe3do1.PeAnnotation.Table.Show = True
        Pe3do1.PeAnnotation.Table.Location = TALocation.TopCenter                            ' Location
        Pe3do1.PeAnnotation.Table.BackColor = Color.White                                            ' Backdrop color
        Pe3do1.PeAnnotation.Table.Border = TABorder.DropShadow                                ' Border style

        ' Configure Color Contour Fill Ranges
        ym2_max = ym2_max + 0.01
        DELNEW = (ym2_max - ym2_min) / 10
        For KNN = 0 To 9
            ' Same threshold scheme as the near-field chart, with LSSTEP(10) at the lifted
            ' maximum.
            LSSTEP(10 - KNN) = ym2_max - KNN * DELNEW
        Next KNN

        For KNN = 0 To ChargeTotal - 1
            If DAT3(KNN) <= LSSTEP(1) Then
                LAB = 9
            ElseIf DAT3(KNN) <= LSSTEP(2) Then
                LAB = 8
            ElseIf DAT3(KNN) <= LSSTEP(3) Then
                LAB = 7
            ElseIf DAT3(KNN) <= LSSTEP(4) Then
                LAB = 6
            ElseIf DAT3(KNN) <= LSSTEP(5) Then
                LAB = 5
            ElseIf DAT3(KNN) <= LSSTEP(6) Then
                LAB = 4
            ElseIf DAT3(KNN) <= LSSTEP(7) Then
                LAB = 3
            ElseIf DAT3(KNN) <= LSSTEP(8) Then
                LAB = 2
            ElseIf DAT3(KNN) <= LSSTEP(9) Then
                LAB = 1
            Else
                LAB = 0
            End If

            Pe3do1.PeColor.SubsetColors(KNN) = PIColor(LAB)
        Next KNN
        Pe3do1.PeAnnotation.Table.Color(0, 0) = Color.Black                                            '   FONT COLOR
        Pe3do1.PeAnnotation.Table.Text(0, 0) = "LEGEND:"                                                ' TEXT
        For KNN = 0 To 9
            Pe3do1.PeAnnotation.Table.Text(0, KNN + 1) = "  <= " + NSTR(LSSTEP(10 - KNN), 6)
            Pe3do1.PeAnnotation.Table.Color(0, KNN + 1) = PIColor(KNN)
        Next KNN

        For KNN = 0 To 11
            Pe3do1.PeAnnotation.Table.Bold(0, KNN) = True
        Next KNN

        If DISTYPE = 4 Then
            labelymax = "Current Density " + ORDINATE
        Else
            labelymax = "Charge Density " + ORDINATE
        End If

        If ScaleMaxY <> 0.0# Then labelymax += LabelMaxY

        Pe3do1.PeString.SubTitle = labelymax                                                 ' Set subtitle
        labelymax = "|" + "frequency = " + LEG(1) + ", " + "minimum = " + NSTR(ym2_min, 6) + ", " + "maximum = " + NSTR(ym2_max, 6) + "|"
        Pe3do1.PeString.MultiSubTitles(0) = labelymax                                                 ' Set first line of the multi-line subtitle

        If AxisDisplay = 1 Then
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.All
        Else
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.Empty
        End If

        Pe3do1.PeString.XAxisLabel = "Y-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.YAxisLabel = "Z-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.ZAxisLabel = "X-Axis"

        ReDim DAT3(0)

        Pe3do1.PeConfigure.ImageAdjustLeft = 50
        Pe3do1.PeConfigure.ImageAdjustRight = 50
        Pe3do1.PeConfigure.ImageAdjustBottom = 50

        Pe3do1.PeFunction.ReinitializeResetImage()                                                    ' Reinitialize and reset graph image

        Pe3do1.Invalidate()
        Pe3do1.Refresh()

    End Sub

    ''' <summary>
    ''' Builds the wire geometry chart with one subset per wire, plus an optional node, source and
    ''' load, or wire-number overlay. SEGMENTATION is called before DN, ND and W are read.
    ''' </summary>
    Private Sub GeometryDisplay()
        Dim KNN As Single
        Dim AREA1 As Single, AREA2 As Single, KMN As Single, IERR As Single, KNT As Single
        Dim MaxXx As Single
        Dim MinXx As Single
        Dim MaxYy As Single
        Dim MinYy As Single
        Dim MaxZz As Single
        Dim MinZz As Single


        Pe3do1.PePlot.PolyMode = PolyMode.Scatter                                    ' Scatter polygon mode
        Pe3do1.PePlot.MarkDataPoints = True                                            ' Mark data points
        Pe3do1.PePlot.PointSize = PointSize.Medium                                    ' Datapoint display size
        Pe3do1.PePlot.Option.DxFitControlShape = True                                ' Orthographic (non-perspective aligned) views will fit most-constraining 3D Curve "Viewing Volume" control shape to the Graph Client Region.
        Pe3do1.PeColor.BitmapGradientMode = False                                    ' Use 100% solid colors for fill areas (Bar Gradient Style) instead of gradient colors
        Pe3do1.PeColor.ViewingStyle = ViewingStyle.Color                            ' Color viewing style
        Pe3do1.PeColor.GraphBackground = Color.White                            '   GRAPH BACKGROUND - Plot/Grid region background color (Similar in function to the 'BackColor' property)
        Pe3do1.PeColor.GraphForeground = Color.Black                            '   GRAPH FOREGROUND - Plot region (origin line, axes, tickmarks, boundarybox) & grid region majorgridlines color
        Pe3do1.PeColor.Desk = Color.White                                        '   APPLICATION BACKGROUND - Application area (Forms display area surrounding PE)
        Pe3do1.PeColor.GridBold = True                                            ' Bold grid lines
        Pe3do1.PeColor.GridLineColor = Color.DarkGray                            '   GRAPH GRID - Grid line color
        Pe3do1.PeConfigure.TextShadows = TextShadows.NoShadows                        ' No text shadows
        Pe3do1.PeFont.Label.Bold = True                                            ' Bold label text
        Pe3do1.PeConfigure.AntiAliasText = True

        Pe3do1.PeUserInterface.Scrollbar.ScrollSmoothness = 6                        ' VERTICAL AND HORIZONTAL LOCATOR CONTROLS SMOOTHNESS FOR ZOOM
        Pe3do1.PeUserInterface.Scrollbar.MouseWheelZoomSmoothness = 10                ' MOUSE WHEEL ZOOM CONTROL PERCENTAGE
        Pe3do1.PeUserInterface.Scrollbar.PinchZoomSmoothness = 2                    ' FINGER TOUCH PINCH ZOOM MULTIPLIER CONTROLLER -- Higher number (2-10x) will result in greater zoom change
        Pe3do1.PeUserInterface.RotationSpeed = 50                                    ' Set rotation speed (1-100 = Slow-Fast)
        Pe3do1.PeUserInterface.RotationIncrement = RotationIncrement.IncBy1             ' Set rotation increment
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingX = True
        Pe3do1.PeUserInterface.Scrollbar.MouseDraggingY = True

        Pe3do1.PeLegend.SubsetsToLegend(0) = -1                                    ' Set to Legend Color based on subset value.

        Pe3do1.PeConfigure.CacheBmp = True
        Pe3do1.PeConfigure.PrepareImages = True
        Pe3do1.PeUserInterface.Allow.FocalRect = False                                          ' Disable rubberband zoom
        Pe3do1.PePlot.Option.ShowBoundingBox = ShowBoundingBox.Never                        ' Bounding box option
        Pe3do1.PeUserInterface.RotationDetail = RotationDetail.FullDetail                 ' Rotation detail mode
        Pe3do1.PeConfigure.BorderTypes = TABorder.SingleLine                            ' Edit table border style
        Pe3do1.PePlot.Method = ThreeDGraphPlottingMethod.One                                    ' Select/Set 3-D Graph Method / Mode

        SEGMENTATION()

        Dim K As Short, M As Short, KK As Short, JC As Short, MM As Short

        ' AREA1 and AREA2 collect the lowest and highest x over both ends of every wire, KNT and
        ' IERR do the same for y, and KNN and KMN for z. The minimums start at 0, so each axis
        ' range always reaches down to at least 0.
        AREA2 = -1.0E+32
        AREA1 = 0.0#
        IERR = -1.0E+32
        KNT = 0.0#
        KMN = -1.0E+32
        KNN = 0.0#
        For K = 0 To NW - 1
            JC = K + 1
            Select Case CoorType
                Case 0                                                                ' NEW = CHARGE # & CHARGE # ==> NC FOR EACH WIRE --- DN(3,N) AFTER CALL CHARGE
                    ' MaxXx, MaxYy and MaxZz hold the ND(1,JC) end, and MinXx, MinYy and MinZz
                    ' hold the ND(2,JC) end. They are not maxima or minima.
                    MaxXx = DN(1, ND(1, JC))
                    MaxYy = DN(2, ND(1, JC))
                    MinXx = DN(1, ND(2, JC))
                    MinYy = DN(2, ND(2, JC))
                Case 1
                    MaxXx = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                    MaxYy = DN(1, ND(1, JC)) * SINR(DN(2, ND(1, JC)))
                    MinXx = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                    MinYy = DN(1, ND(2, JC)) * SINR(DN(2, ND(2, JC)))
                Case 2
                    MaxXx = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                    MaxYy = DN(1, ND(1, JC)) * SINR(-DN(2, ND(1, JC)))
                    MinXx = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                    MinYy = DN(1, ND(2, JC)) * SINR(-DN(2, ND(2, JC)))
            End Select
            MaxZz = DN(3, ND(1, JC))
            MinZz = DN(3, ND(2, JC))
            For KK = 0 To 1
                If KK = 0 Then
                    If MaxXx < AREA1 Then AREA1 = MaxXx
                    If MaxYy < KNT Then KNT = MaxYy
                    If MaxZz < KNN Then KNN = MaxZz
                    If MaxXx > AREA2 Then AREA2 = MaxXx
                    If MaxYy > IERR Then IERR = MaxYy
                    If MaxZz > KMN Then KMN = MaxZz
                Else
                    If MinXx < AREA1 Then AREA1 = MinXx
                    If MinYy < KNT Then KNT = MinYy
                    If MinZz < KNN Then KNN = MinZz
                    If MinXx > AREA2 Then AREA2 = MinXx
                    If MinYy > IERR Then IERR = MinYy
                    If MinZz > KMN Then KMN = MinZz
                End If
            Next KK
        Next K

        Pe3do1.PeData.NullDataValue = -99999.0#
        Pe3do1.PeData.NullDataValueX = -99999.0#
        Pe3do1.PeData.NullDataValueZ = -99999.0#
        Pe3do1.PeData.Subsets = NW                                ' SUBSET IS NC, THE NUMBER OF CHARGES PER WIRE  "NW" SHOULD = "NWIRE"
        Pe3do1.PeData.Points = 3
        For K = 0 To Pe3do1.PeData.Subsets - 1                    '  POINT IS NW, THE NUMBER OF WIRES. 
            JC = K + 1
            Select Case CoorType
                Case 0                                                                ' NEW = CHARGE # & CHARGE # ==> NC FOR EACH WIRE --- DN(3,N) AFTER CALL CHARGE
                    MaxXx = DN(1, ND(1, JC))                     ' GET AFTER CALL CHARGE
                    MaxYy = DN(2, ND(1, JC))
                    MinXx = DN(1, ND(2, JC))
                    MinYy = DN(2, ND(2, JC))
                Case 1
                    MaxXx = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                    MaxYy = DN(1, ND(1, JC)) * SINR(DN(2, ND(1, JC)))
                    MinXx = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                    MinYy = DN(1, ND(2, JC)) * SINR(DN(2, ND(2, JC)))
                Case 2
                    MaxXx = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                    MaxYy = DN(1, ND(1, JC)) * SINR(-DN(2, ND(1, JC)))
                    MinXx = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                    MinYy = DN(1, ND(2, JC)) * SINR(-DN(2, ND(2, JC)))
            End Select
            MaxZz = DN(3, ND(1, JC))
            MinZz = DN(3, ND(2, JC))
            For KK = 0 To 2
                If KK = 2 Then
                    Pe3do1.PeData.X(K, 2) = -99999.0                     ' SET TO -99999 FOR NEXT SUBSET -99999 DONT PLOT IN 3D NULL FOR 2D PLOTS
                    Pe3do1.PeData.Y(K, 2) = -99999.0
                    Pe3do1.PeData.Z(K, 2) = -99999.0
                Else
                    If KK = 0 Then
                        Pe3do1.PeData.Z(K, KK) = MaxXx                               ' Data.Z(X,Y) INDEXES SUBSET # (CC # ) & POINT (1ST&2ND CHG PER SEG)
                        Pe3do1.PeData.X(K, KK) = MaxYy
                        Pe3do1.PeData.Y(K, KK) = MaxZz
                    Else
                        Pe3do1.PeData.Z(K, KK) = MinXx
                        Pe3do1.PeData.X(K, KK) = MinYy
                        Pe3do1.PeData.Y(K, KK) = MinZz
                    End If
                End If
            Next KK
        Next K

        Pe3do1.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax          ' Use manual scaling on X Y Z Axis
        Pe3do1.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        Pe3do1.PeGrid.Configure.ManualMinZ = AREA1              ' Min & Max Z axis values
        Pe3do1.PeGrid.Configure.ManualMaxZ = AREA2
        Pe3do1.PeGrid.Configure.ManualMinX = KNT              ' Min & Max X axis values
        Pe3do1.PeGrid.Configure.ManualMaxX = IERR
        Pe3do1.PeGrid.Configure.ManualMinY = KNN              ' Min & Max Y axis values
        Pe3do1.PeGrid.Configure.ManualMaxY = KMN

        Pe3do1.PeAnnotation.Graph.Show = True

        For K = 0 To Pe3do1.PeData.Subsets - 1
            Pe3do1.PePlot.SubsetColors(K) = Color.Black
            Pe3do1.PePlot.SubsetPointTypes(K) = PointType.DotSolid
            Pe3do1.PePlot.Option.SubsetPointSizes(K) = 0.7
            Pe3do1.PePlot.SubsetLineTypes(K) = LineType.MediumSolid
        Next K

        Pe3do1.PePlot.Method = ThreeDGraphPlottingMethod.One
        Pe3do1.PeFont.FontSize = FontSize.Medium                                    ' Medium font size for text items
        Pe3do1.PeString.MainTitle = ""                                                            '   Set main title
        Pe3do1.PeColor.Text = Color.Black                                                    '   Set title color
        Pe3do1.PeFont.SubTitle.Font = "Arial"                                                    ' Set Arial / Bold font for subtitle
        Pe3do1.PeFont.SubTitle.Bold = True
        Pe3do1.PeString.SubTitle = "Geometry Display (Cartesian coordinates)"

        If AxisDisplay = 1 Then
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.All
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.All
        Else
            Pe3do1.PeGrid.Option.ShowXAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowYAxis = ShowAxis.Empty
            Pe3do1.PeGrid.Option.ShowZAxis = ShowAxis.Empty
        End If

        Pe3do1.PeString.XAxisLabel = "Y-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.YAxisLabel = "Z-Axis"                                                        ' Transposed data - Switch X/Y Axis label
        Pe3do1.PeString.ZAxisLabel = "X-Axis"

        Dim XA As Single, XB As Single, YA As Single, YB As Single, XP As Single, YP As Single, ZP As Single, ZA As Single, ZB As Single

        ' The G, E and W overlays each write annotation slots starting at index 0. That is why the
        ' key handler turns the other two off when one is turned on.
        If CurrentNodeDisplay = 1 Then
            Pe3do1.PeAnnotation.Show = True
            Pe3do1.PeAnnotation.InFront = True
            Pe3do1.PeUserInterface.Menu.AnnotationControl = True
            For M = 1 To NP
                K = M - 1
                ' The index into x, y and Z is 2 * W(M) - 1 + M; for example, W(M) = 3 and M = 5
                ' give 10. Annotations use the same transposition as the data: y to X, Z to Y and
                ' x to Z.
                KK = 2 * W(M) - 1 + M
                Pe3do1.PeAnnotation.Graph.X(K) = y(KK)
                Pe3do1.PeAnnotation.Graph.Y(K) = Z(KK)
                Pe3do1.PeAnnotation.Graph.Z(K) = x(KK)
                Pe3do1.PeAnnotation.Graph.Type(K) = 16
                Pe3do1.PeAnnotation.Graph.Color(K) = Color.Blue
            Next M
        End If

        If SourceLoadNodeDisplay = 1 Then
            Pe3do1.PeAnnotation.Show = True
            Pe3do1.PeAnnotation.InFront = True
            Pe3do1.PeUserInterface.Menu.AnnotationControl = True

            Dim LABK As Short
            LABK = 0
            ' Sources are marked only when PLMAG is 0, and only those with VSECTOR(M) = 1. LABK
            ' counts them so the loads below start after them.
            If PLMAG = 0.0# Then
                For M = 1 To NSOURCE
                    If VSECTOR(M) = 1 Then
                        LABK = LABK + 1
                        KK = VPORT(M)
                        K = LABK - 1
                        MM = 2 * W(KK) - 1 + KK
                        Pe3do1.PeAnnotation.Graph.X(K) = y(MM)
                        Pe3do1.PeAnnotation.Graph.Y(K) = Z(MM)
                        Pe3do1.PeAnnotation.Graph.Z(K) = x(MM)
                        Pe3do1.PeAnnotation.Graph.Type(K) = 16
                        Pe3do1.PeAnnotation.Graph.Color(K) = Color.Red
                    End If
                Next M
            End If

            For M = 1 To NLOADS
                KK = LPORT(M)
                ' Load slots begin at LABK.
                K = M - 1 + LABK
                MM = 2 * W(KK) - 1 + KK
                Pe3do1.PeAnnotation.Graph.X(K) = y(MM)
                Pe3do1.PeAnnotation.Graph.Y(K) = Z(MM)
                Pe3do1.PeAnnotation.Graph.Z(K) = x(MM)
                Pe3do1.PeAnnotation.Graph.Type(K) = 16
                Pe3do1.PeAnnotation.Graph.Color(K) = Color.Green

            Next M

        End If

        If WireNumDisplay = 1 Then
            Pe3do1.PeAnnotation.Show = True
            Pe3do1.PeAnnotation.InFront = True
            Pe3do1.PeUserInterface.Menu.AnnotationControl = True
            ' Above 10 wires the annotation text is made smaller.
            If NW > 10 Then
                Pe3do1.PeFont.GraphAnnotationTextSize = 75
            Else
                Pe3do1.PeFont.GraphAnnotationTextSize = 100
            End If
            For K = 0 To NW - 1
                JC = K + 1
                Select Case CoorType
                    Case 0                                                                ' NEW = CHARGE # & CHARGE # ==> NC FOR EACH WIRE --- DN(3,N) AFTER CALL CHARGE
                        XA = DN(1, ND(1, JC))
                        YA = DN(2, ND(1, JC))
                        XB = DN(1, ND(2, JC))
                        YB = DN(2, ND(2, JC))
                    Case 1
                        XA = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                        YA = DN(1, ND(1, JC)) * SINR(DN(2, ND(1, JC)))
                        XB = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                        YB = DN(1, ND(2, JC)) * SINR(DN(2, ND(2, JC)))
                    Case 2
                        XA = DN(1, ND(1, JC)) * COSR(DN(2, ND(1, JC)))
                        YA = DN(1, ND(1, JC)) * SINR(-DN(2, ND(1, JC)))
                        XB = DN(1, ND(2, JC)) * COSR(DN(2, ND(2, JC)))
                        YB = DN(1, ND(2, JC)) * SINR(-DN(2, ND(2, JC)))
                End Select
                ZA = DN(3, ND(1, JC))
                ZB = DN(3, ND(2, JC))
                ' COSR...SINR IN DEGREES
                XP = (YB - YA) / 2 + YA
                YP = (ZB - ZA) / 2 + ZA
                ZP = (XB - XA) / 2 + XA
                Pe3do1.PeAnnotation.Graph.X(K) = XP
                Pe3do1.PeAnnotation.Graph.Y(K) = YP
                Pe3do1.PeAnnotation.Graph.Z(K) = ZP
                Pe3do1.PeAnnotation.Graph.Type(K) = 0
                Pe3do1.PeAnnotation.Graph.Color(K) = Color.Red
                ' Str puts a leading space before a positive number.
                Pe3do1.PeAnnotation.Graph.Text(K) = Str(JC)
            Next K
        End If

        Pe3do1.PeConfigure.ImageAdjustLeft = 50
        Pe3do1.PeConfigure.ImageAdjustRight = 50
        Pe3do1.PeConfigure.ImageAdjustBottom = 50
        Pe3do1.PeFunction.ReinitializeResetImage()
        Pe3do1.Invalidate()
        Pe3do1.Refresh()

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so these keys arrive here even while the chart has focus.
    ''' </summary>
    Private Sub Plot3D_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.A                                                     ' TOGGLE AXES DISPLAY
                If AxisDisplay = 1 Then
                    AxisDisplay = 0
                Else
                    AxisDisplay = 1
                End If
                ' The flags are read only while a chart is built, so each toggle resets the chart
                ' and reruns the matching builder.
                Pe3do1.PeConfigure.PrepareImages = True
                Pe3do1.PeFunction.Reset()       '   TELL SYSTEM TO RE-PLOT GRAPH
                If nChart = 450 Then
                    NearScatter()
                ElseIf nChart = 650 Then
                    GeometryDisplay()
                ElseIf nChart = 750 Then
                    CurrentDisplay()
                End If
            Case Keys.G                                                    ' TOGGLE CURRENT NODE LOCATIONS
                If CurrentNodeDisplay = 1 Then
                    CurrentNodeDisplay = 0
                Else
                    CurrentNodeDisplay = 1
                    ' Only one annotation kind is kept on at a time, because all three fill the
                    ' same slots from index 0.
                    If SourceLoadNodeDisplay = 1 Then SourceLoadNodeDisplay = 0
                    If WireNumDisplay = 1 Then WireNumDisplay = 0
                End If
                ' Only the geometry chart reads these flags. In the other charts the flag changes
                ' but nothing is redrawn.
                If nChart = 650 Then
                    Pe3do1.PeConfigure.PrepareImages = True
                    Pe3do1.PeFunction.Reset()       '   TELL SYSTEM TO RE-PLOT GRAPH
                    GeometryDisplay()
                End If
            Case Keys.E                                                    ' TOGGLE SOURCE AND LOAD NODE LOCATIONS
                If SourceLoadNodeDisplay = 1 Then
                    SourceLoadNodeDisplay = 0
                Else
                    SourceLoadNodeDisplay = 1
                    If CurrentNodeDisplay = 1 Then CurrentNodeDisplay = 0
                    If WireNumDisplay = 1 Then WireNumDisplay = 0
                End If
                If nChart = 650 Then
                    Pe3do1.PeConfigure.PrepareImages = True
                    Pe3do1.PeFunction.Reset()       '   TELL SYSTEM TO RE-PLOT GRAPH
                    GeometryDisplay()
                End If
            Case Keys.W                                                    ' TOGGLE WIRE NUMBER DISPLAY
                If WireNumDisplay = 1 Then
                    WireNumDisplay = 0
                Else
                    WireNumDisplay = 1
                    If CurrentNodeDisplay = 1 Then CurrentNodeDisplay = 0
                    If SourceLoadNodeDisplay = 1 Then SourceLoadNodeDisplay = 0
                End If
                If nChart = 650 Then
                    Pe3do1.PeConfigure.PrepareImages = True
                    Pe3do1.PeFunction.Reset()       '   TELL SYSTEM TO RE-PLOT GRAPH
                    GeometryDisplay()
                End If
            Case Keys.R                                                    ' REDRAW GRAPH
                Pe3do1.PeConfigure.PrepareImages = True
                Pe3do1.PeFunction.Reset()       '   TELL SYSTEM TO RE-PLOT GRAPH
                If nChart = 450 Then
                    NearScatter()
                ElseIf nChart = 650 Then
                    GeometryDisplay()
                ElseIf nChart = 750 Then
                    CurrentDisplay()
                End If
        End Select
    End Sub
End Class
