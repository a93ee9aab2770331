' STAND-IN: a plain replacement for the chart control of System.Windows.Forms.DataVisualization,
' whose Mono build is a skeleton that throws NotImplementedException. It holds only the types and
' members the program calls. It keeps the series and points for real, maps pixels to values through
' the axes, finds the point under a pixel, and paints each series plainly: markers, or joined lines,
' in the series' colour, inside the area that the axes span, with the point labels above all series.
' It is not the full chart library.

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        FastPoint = 1
        Bubble = 2
        Line = 3
        Spline = 4
        StepLine = 5
        FastLine = 6
        Bar = 7
        StackedBar = 8
        StackedBar100 = 9
        Column = 10
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
        Triangle = 4
        Cross = 5
        Star4 = 6
        Star5 = 7
        Star6 = 8
        Star10 = 9
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        Dot = 4
        Solid = 5
    End Enum

    Public Enum LineAnchorCapStyle
        None = 0
        Arrow = 1
        Diamond = 2
        Square = 3
        Round = 4
    End Enum

    Public Enum ChartElementType
        [Nothing] = 0
        PlottingArea = 8
        DataPoint = 16
    End Enum

    ''' <summary>A list of named chart elements, reached by index or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits ObjectModel.Collection(Of T)

        Friend Changed As Action

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Dim i As Integer = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the collection.")
                Return Me(i)
            End Get
        End Property

        Public Overloads Function IndexOf(ByVal name As String) As Integer
            For i As Integer = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function

        Public Function FindByName(ByVal name As String) As T
            Dim i As Integer = IndexOf(name)
            If i < 0 Then Return Nothing
            Return Me(i)
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If IndexOf(item.Name) >= 0 Then Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists in the collection.")
            MyBase.InsertItem(index, item)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    ''' <summary>A chart element that its collection finds by name.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)

        Public Overloads Function Add(ByVal name As String) As ChartArea
            Dim a As New ChartArea(name)
            Add(a)
            Return a
        End Function
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
    End Class

    Public Class LabelStyle
        Public Property Font As Font
        Public Property Format As String = ""
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single = 100
        Public Property Height As Single = 100
    End Class

    Public Class Axis
        Friend Owner As ChartArea
        Friend IsX As Boolean
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelStyle As New LabelStyle

        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(ByVal value As Double)
                _minimum = value
                Repaint()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(ByVal value As Double)
                _maximum = value
                Repaint()
            End Set
        End Property

        Private Sub Repaint()
            If Owner IsNot Nothing AndAlso Owner.Owner IsNot Nothing Then Owner.Owner.Invalidate()
        End Sub

        Friend ReadOnly Property Low As Double
            Get
                ' Minimum and Maximum start as NaN, as in the library, but in this stub NaN never
                ' means automatic scaling: Low falls back to 0 and High to 100, so an axis left
                ' unset spans 0 to 100 whatever the data. The library instead fits an unset axis
                ' to the points.
                Return If(Double.IsNaN(Minimum), 0.0, Minimum)
            End Get
        End Property

        Friend ReadOnly Property High As Double
            Get
                Return If(Double.IsNaN(Maximum), 100.0, Maximum)
            End Get
        End Property

        ''' <summary>The value at a pixel of the chart control (x for AxisX, y for AxisY).</summary>
        Public Function PixelPositionToValue(ByVal position As Double) As Double
            Dim r As RectangleF = Owner.PlotRectangle()
            If IsX Then Return Low + (position - r.Left) / r.Width * (High - Low)
            Return Low + (r.Bottom - position) / r.Height * (High - Low)
        End Function

        ''' <summary>The pixel of the chart control at which a value stands.</summary>
        Public Function ValueToPixelPosition(ByVal value As Double) As Double
            Dim r As RectangleF = Owner.PlotRectangle()
            If IsX Then Return r.Left + (value - Low) / (High - Low) * r.Width
            Return r.Bottom - (value - Low) / (High - Low) * r.Height
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Friend Owner As Chart
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property BorderDashStyle As ChartDashStyle
        Public Property InnerPlotPosition As New ElementPosition

        Public Sub New()
            Me.New("ChartArea")
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
            AxisX.Owner = Me : AxisX.IsX = True
            AxisY.Owner = Me
        End Sub

        ''' <summary>The pixel rectangle, in the chart control, that the axes span.</summary>
        Friend Function PlotRectangle() As RectangleF
            Dim w As Single = If(Owner Is Nothing, 100, Owner.Width)
            Dim h As Single = If(Owner Is Nothing, 100, Owner.Height)
            Dim p As ElementPosition = InnerPlotPosition
            ' Auto layout here is a fixed share of the control: a 400 by 300 chart plots from (32,
            ' 9), 356 wide and 267 high. The library sizes the plot area to fit its axis labels
            ' and titles.
            If p.Auto Then Return New RectangleF(0.08F * w, 0.03F * h, 0.89F * w, 0.89F * h)
            Return New RectangleF(p.X / 100 * w, p.Y / 100 * h, p.Width / 100 * w, p.Height / 100 * h)
        End Function
    End Class

    Public Class SmartLabelStyle
        Public Property CalloutBackColor As Color
        Public Property CalloutLineAnchorCapStyle As LineAnchorCapStyle
        Public Property CalloutLineWidth As Integer
        Public Property IsMarkerOverlappingAllowed As Boolean
    End Class

    ''' <summary>
    ''' The look a series gives its points; a point's own setting, once made, wins over the series'.
    ''' </summary>
    Public MustInherit Class DataPointCustomProperties
        Inherits ChartNamedElement
        Friend ReadOnly Values As New Dictionary(Of String, Object)

        Friend MustOverride ReadOnly Property Parent As DataPointCustomProperties

        Protected Function GetValue(Of V)(ByVal key As String, ByVal fallback As V) As V
            Dim o As Object = Nothing
            If Values.TryGetValue(key, o) Then Return CType(o, V)
            If Parent IsNot Nothing Then Return Parent.GetValue(key, fallback)
            Return fallback
        End Function

        Protected Sub SetValue(ByVal key As String, ByVal value As Object)
            Values(key) = value
            Repaint()
        End Sub

        Friend MustOverride Sub Repaint()

        Public Property Color As Color
            Get
                Return GetValue("Color", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetValue("Color", value)
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return GetValue("MarkerSize", 5)
            End Get
            Set(ByVal value As Integer)
                SetValue("MarkerSize", value)
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return GetValue("MarkerStyle", MarkerStyle.None)
            End Get
            Set(ByVal value As MarkerStyle)
                SetValue("MarkerStyle", value)
            End Set
        End Property

        Public Property MarkerColor As Color
            Get
                Return GetValue("MarkerColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetValue("MarkerColor", value)
            End Set
        End Property

        Public Property MarkerBorderColor As Color
            Get
                Return GetValue("MarkerBorderColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetValue("MarkerBorderColor", value)
            End Set
        End Property

        Public Property MarkerBorderWidth As Integer
            Get
                Return GetValue("MarkerBorderWidth", 1)
            End Get
            Set(ByVal value As Integer)
                SetValue("MarkerBorderWidth", value)
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return GetValue("BorderWidth", 1)
            End Get
            Set(ByVal value As Integer)
                SetValue("BorderWidth", value)
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return GetValue("BorderDashStyle", ChartDashStyle.Solid)
            End Get
            Set(ByVal value As ChartDashStyle)
                SetValue("BorderDashStyle", value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return GetValue(Of Font)("Font", Control.DefaultFont)
            End Get
            Set(ByVal value As Font)
                SetValue("Font", value)
            End Set
        End Property

        Public Property Label As String
            Get
                Return GetValue("Label", "")
            End Get
            Set(ByVal value As String)
                SetValue("Label", value)
            End Set
        End Property

        Public Property LabelForeColor As Color
            Get
                Return GetValue("LabelForeColor", Color.Black)
            End Get
            Set(ByVal value As Color)
                SetValue("LabelForeColor", value)
            End Set
        End Property

        Public Property LabelBackColor As Color
            Get
                Return GetValue("LabelBackColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetValue("LabelBackColor", value)
            End Set
        End Property

        Public Property LabelBorderColor As Color
            Get
                Return GetValue("LabelBorderColor", Color.Empty)
            End Get
            Set(ByVal value As Color)
                SetValue("LabelBorderColor", value)
            End Set
        End Property

        ''' <summary>
        ''' The string is stored and inherited but never parsed or applied here, while the library
        ''' reads name=value settings from it.
        ''' </summary>
        Public Property CustomProperties As String
            Get
                Return GetValue("CustomProperties", "")
            End Get
            Set(ByVal value As String)
                SetValue("CustomProperties", value)
            End Set
        End Property
    End Class

    Public Class DataPoint
        Inherits DataPointCustomProperties
        Friend Owner As Series
        Public Property XValue As Double
        Public Property YValues As Double()

        Public Sub New()
            YValues = New Double() {0.0}
        End Sub

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub

        Friend Overrides ReadOnly Property Parent As DataPointCustomProperties
            Get
                Return Owner
            End Get
        End Property

        Friend Overrides Sub Repaint()
            If Owner IsNot Nothing Then Owner.Repaint()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ObjectModel.Collection(Of DataPoint)
        Friend Owner As Series

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Owner = Owner
            MyBase.InsertItem(index, item)
            Owner.Repaint()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Owner = Owner
            MyBase.SetItem(index, item)
            Owner.Repaint()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Owner.Repaint()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Repaint()
        End Sub

        ''' <summary>Adds a point and returns its index.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint(CDbl(xValue), CDbl(yValue)))
            Return Count - 1
        End Function

        ''' <summary>Replaces the points with one point for each pair of values.</summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues As IEnumerable())
            ' Only the first Y sequence is read, and the pairing stops at the shorter input. The
            ' library binds further Y sequences as extra Y values of each point.
            Clear()
            Dim ys As New List(Of Double)
            For Each y As Object In yValues(0)
                ys.Add(CDbl(y))
            Next
            Dim i As Integer = 0
            For Each x As Object In xValue
                If i >= ys.Count Then Exit For
                Add(New DataPoint(CDbl(x), ys(i)))
                i += 1
            Next
        End Sub

        ''' <summary>The first point with the smallest first Y value.</summary>
        Public Function FindMinByValue() As DataPoint
            Dim best As DataPoint = Nothing
            For Each p As DataPoint In Me
                If best Is Nothing OrElse p.YValues(0) < best.YValues(0) Then best = p
            Next
            Return best
        End Function

        ''' <summary>The first point with the largest first Y value.</summary>
        Public Function FindMaxByValue() As DataPoint
            Dim best As DataPoint = Nothing
            For Each p As DataPoint In Me
                If best Is Nothing OrElse p.YValues(0) > best.YValues(0) Then best = p
            Next
            Return best
        End Function
    End Class

    Public Class Series
        Inherits DataPointCustomProperties
        Friend Owner As Chart
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Enabled As Boolean = True
        Public Property IsVisibleInLegend As Boolean = True
        ''' <summary>
        ''' These settings are kept but never read, so point labels are not moved apart as the
        ''' library's smart labels do.
        ''' </summary>
        Public Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
            Me.New("Series")
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
            Points.Owner = Me
        End Sub

        Friend Overrides ReadOnly Property Parent As DataPointCustomProperties
            Get
                Return Nothing
            End Get
        End Property

        Friend Overrides Sub Repaint()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class HitTestResult
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
        Public Property ChartElementType As ChartElementType
        Public Property ChartArea As ChartArea
        Public Property [Object] As Object
    End Class

    ''' <summary>The chart control: its series drawn over the first chart area's axes.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Sienna}

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        ''' <summary>
        ''' Legends are held but OnPaint never draws them, whereas the library draws each enabled
        ''' legend.
        ''' </summary>
        Public ReadOnly Property Legends As New LegendCollection

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Series.Changed = AddressOf Adopt
            ChartAreas.Changed = AddressOf Adopt
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Sub Adopt()
            For Each s As Series In Series
                s.Owner = Me
            Next
            For Each a As ChartArea In ChartAreas
                a.Owner = Me
            Next
            Invalidate()
        End Sub

        Private Function SeriesColor(ByVal s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return Palette(Math.Max(0, Series.IndexOf(s)) Mod Palette.Length)
        End Function

        Private Function MarkerOf(ByVal s As Series, ByVal p As DataPoint) As MarkerStyle
            If p.MarkerStyle <> MarkerStyle.None Then Return p.MarkerStyle
            If s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.FastLine Then Return MarkerStyle.None
            Return MarkerStyle.Circle
        End Function

        ''' <summary>The topmost point under the pixel, or a point of a line passing by it.</summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestResult
            Dim result As New HitTestResult
            If ChartAreas.Count = 0 Then Return result
            Dim area As ChartArea = ChartAreas(0)
            For k As Integer = Series.Count - 1 To 0 Step -1
                Dim s As Series = Series(k)
                If Not s.Enabled Then Continue For
                Dim isLine As Boolean = s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.FastLine
                For i As Integer = s.Points.Count - 1 To 0 Step -1
                    Dim p As DataPoint = s.Points(i)
                    If MarkerOf(s, p) = MarkerStyle.None OrElse p.MarkerSize <= 0 Then Continue For
                    Dim px As Double = area.AxisX.ValueToPixelPosition(p.XValue)
                    Dim py As Double = area.AxisY.ValueToPixelPosition(p.YValues(0))
                    Dim reach As Double = Math.Max(p.MarkerSize / 2.0 + 1, 3)
                    If Math.Abs(px - x) <= reach AndAlso Math.Abs(py - y) <= reach Then Return Found(result, s, i, area)
                Next
                If isLine Then
                    For i As Integer = 1 To s.Points.Count - 1
                        Dim ax As Double = area.AxisX.ValueToPixelPosition(s.Points(i - 1).XValue)
                        Dim ay As Double = area.AxisY.ValueToPixelPosition(s.Points(i - 1).YValues(0))
                        Dim bx As Double = area.AxisX.ValueToPixelPosition(s.Points(i).XValue)
                        Dim by As Double = area.AxisY.ValueToPixelPosition(s.Points(i).YValues(0))
                        Dim len2 As Double = (bx - ax) ^ 2 + (by - ay) ^ 2
                        Dim t As Double = If(len2 = 0, 0, ((x - ax) * (bx - ax) + (y - ay) * (by - ay)) / len2)
                        t = Math.Max(0, Math.Min(1, t))
                        Dim d As Double = Math.Sqrt((ax + t * (bx - ax) - x) ^ 2 + (ay + t * (by - ay) - y) ^ 2)
                        If d <= Math.Max(s.BorderWidth / 2.0 + 2, 3) Then Return Found(result, s, If(t < 0.5, i - 1, i), area)
                    Next
                End If
            Next
            If area.PlotRectangle().Contains(x, y) Then
                result.ChartElementType = ChartElementType.PlottingArea
                result.ChartArea = area
            End If
            Return result
        End Function

        Private Shared Function Found(ByVal result As HitTestResult, ByVal s As Series, ByVal index As Integer, ByVal area As ChartArea) As HitTestResult
            result.Series = s
            result.PointIndex = index
            result.ChartElementType = ChartElementType.DataPoint
            result.ChartArea = area
            result.Object = s.Points(index)
            Return result
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(If(BackColor.IsEmpty, Color.White, BackColor))
            If ChartAreas.Count = 0 Then Return
            Dim area As ChartArea = ChartAreas(0)
            Dim r As RectangleF = area.PlotRectangle()
            Dim ax As Axis = area.AxisX, ay As Axis = area.AxisY
            If ax.High <= ax.Low OrElse ay.High <= ay.Low OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' Grid and axis labels at each interval.
            Using grid As New Pen(Color.Gainsboro), labelBrush As New SolidBrush(Color.Black)
                ' Both axes take their label font from AxisX in this stub; the library uses each
                ' axis's own LabelStyle.Font.
                Dim labelFont As Font = If(ax.LabelStyle.Font, Font)
                For Each axis As Axis In New Axis() {ax, ay}
                    ' An Interval of 0, the default, draws no grid lines or labels here, whereas
                    ' the library treats 0 as automatic and picks an interval itself.
                    If axis.Interval <= 0 OrElse (axis.High - axis.Low) / axis.Interval > 200 Then Continue For
                    Dim v As Double = Math.Ceiling(axis.Low / axis.Interval) * axis.Interval
                    While v <= axis.High + axis.Interval * 0.000001
                        Dim pix As Single = CSng(axis.ValueToPixelPosition(v))
                        Dim text As String = v.ToString(If(String.IsNullOrEmpty(axis.LabelStyle.Format), "G4", axis.LabelStyle.Format))
                        If axis.IsX Then
                            g.DrawLine(grid, pix, r.Top, pix, r.Bottom)
                            g.DrawString(text, labelFont, labelBrush, pix - 20, r.Bottom + 2)
                        Else
                            g.DrawLine(grid, r.Left, pix, r.Right, pix)
                            g.DrawString(text, labelFont, labelBrush, 0, pix - 6)
                        End If
                        v += axis.Interval
                    End While
                Next
            End Using
            g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
            Dim oldClip As Region = g.Clip
            g.SetClip(r)
            For Each s As Series In Series
                If s.Enabled Then PaintSeries(g, s, ax, ay)
            Next
            ' Point labels last, above every series.
            For Each s As Series In Series
                If s.Enabled Then PaintLabels(g, s, ax, ay)
            Next
            g.Clip = oldClip
        End Sub

        Private Sub PaintSeries(ByVal g As Graphics, ByVal s As Series, ByVal ax As Axis, ByVal ay As Axis)
            Dim colour As Color = SeriesColor(s)
            Dim pts As New List(Of PointF)
            For Each p As DataPoint In s.Points
                Dim x As Double = ax.ValueToPixelPosition(p.XValue), y As Double = ay.ValueToPixelPosition(p.YValues(0))
                If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(x) OrElse Double.IsInfinity(y) Then Continue For
                pts.Add(New PointF(CSng(Math.Max(-100000, Math.Min(100000, x))), CSng(Math.Max(-100000, Math.Min(100000, y)))))
            Next
            ' Only Line and FastLine are joined into lines. Every other type, Column, Bar, Spline
            ' and StepLine included, gets circle markers through MarkerOf, unlike the library,
            ' which draws bars, columns, curves and steps.
            If (s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.FastLine) AndAlso pts.Count > 1 AndAlso s.BorderWidth > 0 Then
                Using pen As New Pen(colour, s.BorderWidth)
                    ' Only Dash and Dot change the pen, so DashDot and DashDotDot lines come out
                    ' solid here, though the library draws them with those patterns.
                    If s.BorderDashStyle = ChartDashStyle.Dash Then pen.DashStyle = DashStyle.Dash
                    If s.BorderDashStyle = ChartDashStyle.Dot Then pen.DashStyle = DashStyle.Dot
                    g.DrawLines(pen, pts.ToArray())
                End Using
            End If
            Dim k As Integer = 0
            For Each p As DataPoint In s.Points
                Dim x As Double = ax.ValueToPixelPosition(p.XValue), y As Double = ay.ValueToPixelPosition(p.YValues(0))
                If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Math.Abs(x) > 100000 OrElse Math.Abs(y) > 100000 Then Continue For
                Dim style As MarkerStyle = MarkerOf(s, p)
                Dim size As Single = p.MarkerSize
                If style <> MarkerStyle.None AndAlso size > 0 Then
                    Dim fill As Color = If(p.MarkerColor.IsEmpty, If(p.Color.IsEmpty, colour, p.Color), p.MarkerColor)
                    Dim box As New RectangleF(CSng(x) - size / 2, CSng(y) - size / 2, size, size)
                    Using brush As New SolidBrush(fill)
                        Select Case style
                            Case MarkerStyle.Square
                                g.FillRectangle(brush, box)
                            Case MarkerStyle.Cross
                                Using pen As New Pen(fill, Math.Max(1, size / 5))
                                    g.DrawLine(pen, box.Left, CSng(y), box.Right, CSng(y))
                                    g.DrawLine(pen, CSng(x), box.Top, CSng(x), box.Bottom)
                                End Using
                            ' Triangle and every star style share one diamond outline here,
                            ' whereas the library draws each of these shapes as named.
                            Case MarkerStyle.Diamond, MarkerStyle.Star4, MarkerStyle.Star5, MarkerStyle.Star6, MarkerStyle.Star10, MarkerStyle.Triangle
                                g.FillPolygon(brush, New PointF() {New PointF(CSng(x), box.Top), New PointF(box.Right, CSng(y)), New PointF(CSng(x), box.Bottom), New PointF(box.Left, CSng(y))})
                            Case Else
                                g.FillEllipse(brush, box)
                        End Select
                    End Using
                    ' The border is always drawn as an ellipse in this stub, even around square
                    ' and diamond markers; the library outlines a marker in its own shape.
                    If Not p.MarkerBorderColor.IsEmpty AndAlso p.MarkerBorderWidth > 0 AndAlso style <> MarkerStyle.Cross Then
                        Using pen As New Pen(p.MarkerBorderColor, p.MarkerBorderWidth)
                            g.DrawEllipse(pen, box)
                        End Using
                    End If
                End If
                k += 1
            Next
        End Sub

        Private Sub PaintLabels(ByVal g As Graphics, ByVal s As Series, ByVal ax As Axis, ByVal ay As Axis)
            For Each p As DataPoint In s.Points
                ' Label text is drawn as written, so keywords such as #VALY, which the library
                ' replaces with point values, stay literal here.
                If String.IsNullOrEmpty(p.Label) Then Continue For
                Dim x As Double = ax.ValueToPixelPosition(p.XValue), y As Double = ay.ValueToPixelPosition(p.YValues(0))
                If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse Math.Abs(x) > 100000 OrElse Math.Abs(y) > 100000 Then Continue For
                Dim box As New RectangleF(New PointF(CSng(x) + 4, CSng(y) - p.Font.Height - 2), g.MeasureString(p.Label, p.Font))
                If Not p.LabelBackColor.IsEmpty Then
                    Using back As New SolidBrush(p.LabelBackColor)
                        g.FillRectangle(back, box)
                    End Using
                End If
                If Not p.LabelBorderColor.IsEmpty Then
                    Using border As New Pen(p.LabelBorderColor)
                        g.DrawRectangle(border, box.X, box.Y, box.Width, box.Height)
                    End Using
                End If
                Using brush As New SolidBrush(p.LabelForeColor)
                    g.DrawString(p.Label, p.Font, brush, box.Location)
                End Using
            Next
        End Sub

    End Class

End Namespace
