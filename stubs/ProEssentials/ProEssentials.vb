' Stand-in for Gigasoft ProEssentials (the charting library, not to be had here): the Pe3do (3-D),
' Pesgo (x-y and contour) and Pepso (polar and Smith) controls, with only the members that MININEC
' GOLD's Graph3D, ScienceGraph and PolarGraph use. It keeps what is set and draws the data plainly:
' the titles as text, each subset's points joined, the axes with their numbers.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms
Imports Gigasoft.ProEssentials.Enums

Namespace Gigasoft.ProEssentials.Enums
    Public Enum AllowZooming : HorzAndVert : End Enum
    Public Enum BestFitDegree : Third : End Enum
    Public Enum ContourLegendPrecision : GDF : End Enum
    Public Enum DataShadows : None : End Enum
    Public Enum FontSize : Medium : End Enum
    Public Enum GridLineControl : Both : None : End Enum
    Public Enum GridStyle : Thick : Dot : End Enum
    Public Enum LegendLocation : Top : End Enum
    Public Enum LegendStyle : AutoPlaceTransBackground : End Enum
    Public Enum LineType : MediumSolid : End Enum
    Public Enum ManualScaleControl : MinMax = 3 : End Enum
    Public Enum MenuControl : Checked : Show : Grayed : End Enum
    Public Enum PointSize : Medium : End Enum
    Public Enum PointType : DotSolid : End Enum
    Public Enum PolyMode : Scatter : End Enum
    Public Enum PSGraphPlottingMethod : Line : PointsPlusLine : End Enum
    Public Enum QuickStyle : WhiteBackground : DarkInset : End Enum
    Public Enum RenderEngine : GdiPlus : End Enum
    Public Enum RotationDetail : FullDetail : End Enum
    Public Enum RotationIncrement : IncBy1 : End Enum
    Public Enum SGraphPlottingMethod : Line : Contour : End Enum
    Public Enum ShowAxis : All : Empty : End Enum
    Public Enum ShowBoundingBox : Never : End Enum
    Public Enum SmithChart : Smith = 1 : End Enum
    Public Enum TABorder : SingleLine : Classic3D : DropShadow : End Enum
    Public Enum TALocation : TopCenter : End Enum
    Public Enum TextShadows : NoShadows : End Enum
    Public Enum ThreeDGraphPlottingMethod : One : End Enum
    Public Enum ViewingStyle : Color : End Enum
    Public Enum ZoomStyle : GDF : Fast : FramedRect : End Enum
End Namespace

Namespace Gigasoft.ProEssentials

    ''' <summary>An indexed property, by one index or two (subset, point); an index never set reads Dflt.</summary>
    Public Class PeArray(Of T)
        Friend ReadOnly Items As New Dictionary(Of String, T)
        Private ReadOnly Dflt As T
        Public Sub New()
        End Sub
        Public Sub New(ByVal dflt As T)
            Me.Dflt = dflt
        End Sub
        Default Public Property Item(ByVal i As Integer, ByVal ParamArray j() As Integer) As T
            Get
                Dim v As T
                Return If(Items.TryGetValue(i & ":" & String.Join(",", j), v), v, Dflt)
            End Get
            Set(ByVal value As T)
                Items(i & ":" & String.Join(",", j)) = value
            End Set
        End Property
    End Class

    Public Class AnnotationProps
        Public Show, InFront, ShowAllTableAnnotations As Boolean
        Public ReadOnly Graph As New GraphAnnotation, Table As New TableAnnotation
    End Class
    Public Class GraphAnnotation
        Public Show As Boolean
        Public ReadOnly X, Y, Z As New PeArray(Of Double)(Double.NaN)
        Public ReadOnly Type As New PeArray(Of Integer), Text As New PeArray(Of String), Color As New PeArray(Of System.Drawing.Color)
    End Class
    Public Class TableAnnotation
        Public Working, Rows, Columns, TextSize As Integer, Show As Boolean
        Public Location As TALocation, BackColor As System.Drawing.Color, Border As TABorder
        Public ReadOnly Text As New PeArray(Of String), Bold As New PeArray(Of Boolean), Color As New PeArray(Of System.Drawing.Color)
    End Class
    Public Class ColorProps
        Public BitmapGradientMode, GridBold As Boolean, ViewingStyle As ViewingStyle, QuickStyle As QuickStyle
        Public Desk, GraphBackground, GraphForeground, GridLineColor, Text, GraphText As Color
        Public ReadOnly SubsetColors As New PeArray(Of Color)
    End Class
    Public Class ConfigureProps
        Public AntiAliasGraphics, AntiAliasText, CacheBmp, PrepareImages As Boolean
        Public ImageAdjustLeft, ImageAdjustRight, ImageAdjustTop, ImageAdjustBottom As Integer
        Public BorderTypes As TABorder, TextShadows As TextShadows, RenderEngine As RenderEngine
    End Class
    Public Class DataProps
        Public Subsets, Points As Integer, AutoScaleData As Boolean
        Public NullDataValue As Double = -99999, NullDataValueX As Double = -99999, NullDataValueZ As Double = -99999
        Public ReadOnly X, Y, Z As New PeArray(Of Double)(Double.NaN)
    End Class
    Public Class FontProps
        Public FontSize As FontSize, GraphAnnotationTextSize As Integer, SizeGridNumberCntl, SizeLegendCntl As Double
        Public ReadOnly Label, SubTitle, FontSubTitle As New FontItem
    End Class
    Public Class FontItem
        Public Bold As Boolean, Font As String
    End Class
    Public Class FunctionProps
        Private ReadOnly Owner As Control, Defaults As Action
        Friend Sub New(ByVal owner As Control, ByVal defaults As Action)
            Me.Owner = owner
            Me.Defaults = defaults
        End Sub
        ''' <summary>Every property back to its default, the data included.</summary>
        Public Sub Reset()
            Defaults()
        End Sub
        Public Sub ReinitializeResetImage()
            Owner.Invalidate()
        End Sub
        Public Sub ResetImage(ByVal x As Integer, ByVal y As Integer)
            Owner.Invalidate()
        End Sub
    End Class
    Public Class GridProps
        Public InFront As Boolean, LineControl As GridLineControl, Style As GridStyle
        Public ReadOnly Configure As New GridConfigure, [Option] As New GridOption
    End Class
    Public Class GridConfigure
        Public ManualScaleControlX, ManualScaleControlY, ManualScaleControlZ As ManualScaleControl
        Public ManualMinX, ManualMaxX, ManualMinY, ManualMaxY, ManualMinZ, ManualMaxZ, ManualZAxisLine As Double
        Public ManualXAxisLine, ManualXAxisTick, ManualYAxisLine, ManualYAxisTick, ZeroDegreeOffset As Double
        Public AutoMinMaxPadding As Integer, GridLineMultiples, ManualXAxisTicknLine, ManualYAxisTicknLine As Boolean
    End Class
    Public Class GridOption
        Public ShowXAxis, ShowYAxis, ShowZAxis As ShowAxis
        Public InvertedXAxis, SmartSmithGrid, XAxisLongTicks, YAxisLongTicks, LogScaleExpLabels As Boolean
    End Class
    Public Class LegendProps
        Public ContourLegendPrecision As ContourLegendPrecision, ContourStyle, SimpleLine, SimplePoint As Boolean
        Public Location As LegendLocation, Style As LegendStyle
        Public ReadOnly SubsetsToLegend As New PeArray(Of Integer)
    End Class
    ''' <summary>PePlot; M is the control's plotting-method enum.</summary>
    Public Class PlotProps(Of M As Structure)
        Public Method As M, MarkDataPoints As Boolean, PointSize As PointSize, PolyMode As PolyMode
        Public DataShadows As DataShadows, SmithChart As SmithChart
        Public ReadOnly SubsetColors As PeArray(Of Color)
        Public ReadOnly SubsetLineTypes As New PeArray(Of LineType), SubsetPointTypes As New PeArray(Of PointType)
        Public ReadOnly Allow As New PlotAllow, [Option] As New PlotOption
        Friend Sub New(ByVal colors As PeArray(Of Color))
            SubsetColors = colors
        End Sub
    End Class
    Public Class PlotAllow
        Public Area, Bar, BestFitCurve, BestFitLine, Bubble, ContourColors, ContourLines, Line, Point As Boolean
        Public PointsPlusLine, PointsPlusSpline, Spline, SplineArea, Stick As Boolean
    End Class
    Public Class PlotOption
        Public BestFitDegree As BestFitDegree, GraphDataLabels, NullDataGaps, DxFitControlShape As Boolean
        Public ShowBoundingBox As ShowBoundingBox, ZDistance As Double
        Public ReadOnly SubsetPointSizes As New PeArray(Of Double)
    End Class
    Public Class StringProps
        Public MainTitle, SubTitle, XAxisLabel, YAxisLabel, ZAxisLabel As String
        Public ReadOnly MultiSubTitles, SubsetLabels As New PeArray(Of String)
    End Class
    Public Class UserInterfaceProps
        Public RotationDetail As RotationDetail, RotationIncrement As RotationIncrement, RotationSpeed As Integer
        Public ReadOnly Allow As New UIAllow, Dialog As New UIDialog, Menu As New UIMenu, Scrollbar As New UIScrollbar
    End Class
    Public Class UIAllow
        Public FocalRect, Help As Boolean, ZoomStyle As ZoomStyle, Zooming As AllowZooming
    End Class
    Public Class UIDialog
        Public Axis, Style, Subsets As Boolean
    End Class
    Public Class UIMenu
        Public AnnotationControl As Boolean, LegendLocation, ShowLegend As MenuControl
    End Class
    Public Class UIScrollbar
        Public MouseDraggingX, MouseDraggingY As Boolean, MouseWheelZoomSmoothness, PinchZoomSmoothness, ScrollSmoothness As Integer
    End Class

    ''' <summary>What the three charts share: the property objects, the titles and legend, the drawing of subsets.</summary>
    Public MustInherit Class PeChart(Of M As Structure)
        Inherits Control
        Public PeAnnotation As AnnotationProps, PeColor As ColorProps, PeConfigure As ConfigureProps, PeData As DataProps
        Public PeFont As FontProps, PeFunction As FunctionProps, PeGrid As GridProps, PeLegend As LegendProps
        Public PePlot As PlotProps(Of M), PeString As StringProps, PeUserInterface As UserInterfaceProps

        Public Sub New()
            ResizeRedraw = True
            SetDefaults()
        End Sub

        Private Sub SetDefaults()
            PeAnnotation = New AnnotationProps : PeColor = New ColorProps : PeConfigure = New ConfigureProps
            PeData = New DataProps : PeFont = New FontProps : PeFunction = New FunctionProps(Me, AddressOf SetDefaults)
            PeGrid = New GridProps : PeLegend = New LegendProps : PePlot = New PlotProps(Of M)(PeColor.SubsetColors)
            PeString = New StringProps : PeUserInterface = New UserInterfaceProps
            Invalidate()
        End Sub

        ''' <summary>Draws the chart's own part (axes, grid, data) in r, the place left under the titles.</summary>
        Protected MustOverride Sub Plot(ByVal g As Graphics, ByVal r As RectangleF, ByVal ink As Color)

        ''' <summary>
        ''' Only titles, legend texts and the plot are drawn, with GDI+ text and lines. The stored
        ''' render engine, quick style, anti-alias and shadow settings are never read, unlike
        ''' ProEssentials, which applies them when drawing.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics, ink As Color = Pick(Pick(PeColor.Text, PeColor.GraphText), Color.Black)
            Dim y As Single = 4, x As Single = 10, i, j As Integer, s As String
            g.Clear(Pick(PeColor.Desk, Color.White))
            Dim titles As New List(Of String) From {PeString.MainTitle, PeString.SubTitle}
            For i = 0 To 9 : titles.Add(PeString.MultiSubTitles(i)) : Next
            For Each s In titles
                s = Trim(Replace(s & "", "|", "   "))
                If s <> "" Then Say(g, s, ink, Width / 2, y, StringAlignment.Center) : y += Font.Height
            Next
            ' one line: the annotation table's texts (Graph3D's legend), then the subsets' labels
            For i = 0 To PeAnnotation.Table.Rows - 1
                For j = 0 To PeAnnotation.Table.Columns - 1
                    s = PeAnnotation.Table.Text(i, j) & "  "
                    Say(g, s, Pick(PeAnnotation.Table.Color(i, j), ink), x, y)
                    x += g.MeasureString(s, Font).Width
                Next
            Next
            For i = 0 To PeData.Subsets - 1
                s = PeString.SubsetLabels(i)
                If s <> "" Then Say(g, "— " & s, Pick(PeColor.SubsetColors(i), ink), x, y) : x += g.MeasureString("— " & s & "  ", Font).Width
            Next
            If x > 10 Then y += Font.Height
            Dim r As New RectangleF(80, y + 20, Width - 160, Height - y - 80)
            If r.Width < 20 Or r.Height < 20 Then Return
            Using b As New SolidBrush(Pick(PeColor.GraphBackground, Color.White)) : g.FillRectangle(b, r) : End Using
            Plot(g, r, ink)
        End Sub

        Protected Shared Function Pick(ByVal c As Color, ByVal dflt As Color) As Color
            Return If(c.A = 0, dflt, c)
        End Function

        Protected Sub Say(ByVal g As Graphics, ByVal s As String, ByVal c As Color, ByVal x As Single, ByVal y As Single, Optional ByVal a As StringAlignment = StringAlignment.Near)
            If s = "" Then Return
            Using b As New SolidBrush(c), f As New StringFormat With {.Alignment = a}
                g.DrawString(s, Font, b, x, y, f)
            End Using
        End Sub

        ''' <summary>Point p of subset s, False when a value is missing or the null value.</summary>
        Protected Function Got(ByVal s As Integer, ByVal p As Integer, ByRef x As Double, ByRef y As Double, ByRef z As Double) As Boolean
            x = PeData.X(s, p) : y = PeData.Y(s, p) : z = PeData.Z(s, p)
            Return Not (Double.IsNaN(x) Or Double.IsNaN(y) Or x = PeData.NullDataValueX Or y = PeData.NullDataValue Or z = PeData.NullDataValueZ)
        End Function

        ''' <summary>The box holding every point as map places it (at least 2 wide each way).</summary>
        Protected Function Box(ByVal map As Func(Of Double, Double, Double, PointF)) As RectangleF
            Dim x, y, z As Double, q As PointF, lo As New PointF(Single.MaxValue, Single.MaxValue), hi As New PointF(Single.MinValue, Single.MinValue)
            For s = 0 To PeData.Subsets - 1
                For p = 0 To PeData.Points - 1
                    If Got(s, p, x, y, z) Then
                        q = map(x, y, z)
                        lo = New PointF(Math.Min(lo.X, q.X), Math.Min(lo.Y, q.Y)) : hi = New PointF(Math.Max(hi.X, q.X), Math.Max(hi.Y, q.Y))
                    End If
                Next
            Next
            If lo.X > hi.X Then lo = New PointF(0, 0) : hi = lo
            If hi.X = lo.X Then lo.X -= 1 : hi.X += 1
            If hi.Y = lo.Y Then lo.Y -= 1 : hi.Y += 1
            Return RectangleF.FromLTRB(lo.X, lo.Y, hi.X, hi.Y)
        End Function

        ''' <summary>Each subset's points joined in order (a null point breaks the line), each point marked.</summary>
        Protected Sub Series(ByVal g As Graphics, ByVal map As Func(Of Double, Double, Double, PointF), ByVal ink As Color)
            Dim x, y, z As Double, q As PointF, last As PointF?
            For s = 0 To PeData.Subsets - 1
                last = Nothing
                Using pen As New Pen(Pick(PeColor.SubsetColors(s), ink), 2)
                    For p = 0 To PeData.Points - 1
                        If Got(s, p, x, y, z) Then
                            q = map(x, y, z)
                            If last.HasValue Then g.DrawLine(pen, last.Value, q)
                            g.DrawEllipse(pen, q.X - 1.5F, q.Y - 1.5F, 3, 3)
                            last = q
                        Else
                            last = Nothing
                        End If
                    Next
                End Using
            Next
        End Sub

        ''' <summary>The graph annotations: a ring at each and its text.</summary>
        Protected Sub Notes(ByVal g As Graphics, ByVal map As Func(Of Double, Double, Double, PointF), ByVal ink As Color)
            Dim a As GraphAnnotation = PeAnnotation.Graph, i As Integer, q As PointF, c As Color
            For Each k In a.X.Items.Keys
                i = Val(k)
                q = map(a.X(i), a.Y(i), If(Double.IsNaN(a.Z(i)), 0, a.Z(i)))
                c = Pick(a.Color(i), ink)
                Using pen As New Pen(c, 2) : g.DrawEllipse(pen, q.X - 4, q.Y - 4, 8, 8) : End Using
                Say(g, a.Text(i), c, q.X + 5, q.Y - Font.Height)
            Next
        End Sub
    End Class

    ''' <summary>3-D chart: X to the right, Y up, Z toward the viewer, in a fixed oblique view.</summary>
    Public Class Pe3do
        Inherits PeChart(Of ThreeDGraphPlottingMethod)
        ''' <summary>
        ''' One fixed oblique projection is used. The rotation settings kept in PeUserInterface are
        ''' never read, unlike the ProEssentials 3-D control, which the user can rotate.
        ''' </summary>
        Protected Overrides Sub Plot(ByVal g As Graphics, ByVal r As RectangleF, ByVal ink As Color)
            Dim w As Func(Of Double, Double, Double, PointF) = Function(x, y, z) New PointF(0.866 * x - 0.5 * z, 0.94 * y - 0.342 * (0.5 * x + 0.866 * z))
            Dim xy = Box(Function(x, y, z) New PointF(x, y)), zz = Box(Function(x, y, z) New PointF(z, 0))
            Dim lo() As Double = {xy.Left, xy.Top, zz.Left}, hi() As Double = {xy.Right, xy.Bottom, zz.Right}, c(2) As Double
            Dim b As RectangleF
            For n = 0 To 7      ' the box's eight corners, as seen
                Dim q As New RectangleF(w(If(n And 1, hi(0), lo(0)), If(n And 2, hi(1), lo(1)), If(n And 4, hi(2), lo(2))), SizeF.Empty)
                b = If(n = 0, q, RectangleF.Union(b, q))
            Next
            Dim k = Math.Min(r.Width / b.Width, r.Height / b.Height)
            Dim map As Func(Of Double, Double, Double, PointF) = Function(x, y, z)
                                                                      Dim q = w(x, y, z)
                                                                      Return New PointF(r.Left + r.Width / 2 + (q.X - b.Left - b.Width / 2) * k, r.Top + r.Height / 2 - (q.Y - b.Top - b.Height / 2) * k)
                                                                  End Function
            If PeGrid.Option.ShowXAxis = ShowAxis.All Then
                Dim names() As String = {PeString.XAxisLabel, PeString.YAxisLabel, PeString.ZAxisLabel}
                For a = 0 To 2
                    c = lo.Clone() : c(a) = hi(a)
                    g.DrawLine(Pens.Gray, map(lo(0), lo(1), lo(2)), map(c(0), c(1), c(2)))
                    Say(g, names(a) & " " & lo(a).ToString("G4") & " .. " & hi(a).ToString("G4"), ink, map(c(0), c(1), c(2)).X, map(c(0), c(1), c(2)).Y)
                Next
            End If
            Series(g, map, ink)
            Notes(g, map, ink)
        End Sub
    End Class

    ''' <summary>x-y chart (X against Y), or with the Contour method each grid value as a cell coloured by its size.</summary>
    Public Class Pesgo
        Inherits PeChart(Of SGraphPlottingMethod)
        Protected Overrides Sub Plot(ByVal g As Graphics, ByVal r As RectangleF, ByVal ink As Color)
            Dim b = Box(Function(u, v, w) New PointF(u, v)), x, y, z, zlo, zhi As Double
            Dim map As Func(Of Double, Double, Double, PointF) = Function(u, v, w) New PointF(r.Left + (u - b.Left) / b.Width * r.Width, r.Bottom - (v - b.Top) / b.Height * r.Height)
            ' Contour fills one grey cell per point, shaded by z from 0 to 99 steps. Unlike
            ' ProEssentials, it draws no interpolated contour lines.
            If PePlot.Method = SGraphPlottingMethod.Contour Then
                zlo = Double.MaxValue : zhi = Double.MinValue
                For s = 0 To PeData.Subsets - 1
                    For p = 0 To PeData.Points - 1
                        If Got(s, p, x, y, z) And Not Double.IsNaN(z) Then zlo = Math.Min(zlo, z) : zhi = Math.Max(zhi, z)
                    Next
                Next
                Dim cw = r.Width / Math.Max(PeData.Points - 1, 1), ch = r.Height / Math.Max(PeData.Subsets - 1, 1)
                For s = 0 To PeData.Subsets - 1
                    For p = 0 To PeData.Points - 1
                        If Got(s, p, x, y, z) And Not Double.IsNaN(z) Then
                            Dim n = CInt(If(zhi > zlo, (z - zlo) / (zhi - zlo), 0) * 99), q = map(x, y, z)
                            Using br As New SolidBrush(Pick(PeColor.SubsetColors(n), Color.FromArgb(n * 2, n * 2, n * 2)))
                                g.FillRectangle(br, q.X - cw / 2, q.Y - ch / 2, cw, ch)
                            End Using
                        End If
                    Next
                Next
            Else
                Series(g, map, ink)
            End If
            g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
            For i = 0 To 4
                Say(g, (b.Left + i * b.Width / 4).ToString("G4"), ink, r.Left + i * r.Width / 4, r.Bottom + 4, StringAlignment.Center)
                Say(g, (b.Top + i * b.Height / 4).ToString("G4"), ink, r.Left - 4, r.Bottom - i * r.Height / 4 - Font.Height / 2, StringAlignment.Far)
            Next
            Say(g, PeString.XAxisLabel, ink, r.Left + r.Width / 2, r.Bottom + 4 + Font.Height, StringAlignment.Center)
            Say(g, PeString.YAxisLabel, ink, r.Left, r.Top - Font.Height - 2)
        End Sub
    End Class

    ''' <summary>Polar chart (X an angle in degrees, Y the radius), or with SmithChart normalised impedances X + jY
    ''' drawn at their reflection coefficient (z - 1) / (z + 1).</summary>
    Public Class Pepso
        Inherits PeChart(Of PSGraphPlottingMethod)
        Protected Overrides Sub Plot(ByVal g As Graphics, ByVal r As RectangleF, ByVal ink As Color)
            Dim rr As Single = Math.Min(r.Width, r.Height) / 2, c As New PointF(r.Left + r.Width / 2, r.Top + r.Height / 2)
            Dim map As Func(Of Double, Double, Double, PointF), lo, hi As Double
            g.DrawEllipse(Pens.Gray, c.X - rr, c.Y - rr, 2 * rr, 2 * rr)
            ' The Smith mode draws only the outer circle, the real axis and the unit-resistance
            ' circle. Unlike ProEssentials' Smith chart, it draws no full grid of resistance and
            ' reactance circles.
            If PePlot.SmithChart = SmithChart.Smith Then
                map = Function(x, y, z) New PointF(c.X + rr * (x * x + y * y - 1) / ((x + 1) ^ 2 + y * y), c.Y - rr * 2 * y / ((x + 1) ^ 2 + y * y))
                g.DrawLine(Pens.Gray, c.X - rr, c.Y, c.X + rr, c.Y)
                g.DrawEllipse(Pens.Gray, c.X, c.Y - rr / 2, rr, rr)
            Else
                Dim b = Box(Function(x, y, z) New PointF(0, y))
                lo = b.Top : hi = b.Bottom
                If PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax Then lo = PeGrid.Configure.ManualMinY : hi = PeGrid.Configure.ManualMaxY
                If hi <= lo Then hi = lo + 1
                map = Function(x, y, z)
                          Dim a = (PeGrid.Configure.ZeroDegreeOffset + If(PeGrid.Option.InvertedXAxis, -x, x)) * Math.PI / 180, q = (y - lo) / (hi - lo) * rr
                          Return New PointF(c.X + q * Math.Cos(a), c.Y - q * Math.Sin(a))
                      End Function
                For i = 1 To 4
                    g.DrawEllipse(Pens.LightGray, c.X - rr * i / 4, c.Y - rr * i / 4, rr * i / 2, rr * i / 2)
                    Say(g, (lo + i * (hi - lo) / 4).ToString("G4"), ink, map(0, lo + i * (hi - lo) / 4, 0).X, map(0, lo + i * (hi - lo) / 4, 0).Y)
                Next
                For i = 0 To 330 Step 30
                    g.DrawLine(Pens.LightGray, c, map(i, hi, 0))
                    Say(g, i.ToString(), ink, map(i, hi + (hi - lo) / 12, 0).X, map(i, hi + (hi - lo) / 12, 0).Y - Font.Height / 2, StringAlignment.Center)
                Next
            End If
            Series(g, map, ink)
            Notes(g, map, ink)
        End Sub
    End Class
End Namespace
