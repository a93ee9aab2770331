Imports System.Windows.Forms.DataVisualization.Charting
Imports MAD_Propz.Global_Variables

''' <summary>
''' Chart toggles (Centroids, Principal Axes, Coord System, Shape Names, Shape Fill) and chart tools
''' (Pan/Zoom and its group, double-click recentring, mouse move tips). The 10 x 20 rectangle at
''' (0, 0) gives, by center_chart, X -7.32..17.32, Y -1..21 and an interval of 2.464.
''' </summary>
Public Class ChartToolsTests

    ''' <summary>
    ''' The warning each shape-dependent button shows on an empty section; the first test expects it
    ''' exactly five times, once for each of the five buttons it clicks.
    ''' </summary>
    Private Const Warn As String = "Please add a shape to the section first."

    ''' <summary>
    ''' Most tests start here. The rectangle's centroid (5, 10) is the point that the recentring and
    ''' rectangle principal-axis checks measure from.
    ''' </summary>
    Private Shared Function FreshRect() As MAD_Propz.MAD_Propz
        Dim f = Harness.Fresh()
        Rect(f, "R1", "0", "red")
        Return f
    End Function

    ''' <summary>
    ''' Every rectangle is 10 wide and 20 tall with its bottom edge on y = 0, and only its left edge
    ''' moves. So R2 at x1 = 20 has its centroid at (25, 10), as the shape-centroid test expects.
    ''' </summary>
    Private Shared Sub Rect(ByVal f As MAD_Propz.MAD_Propz, ByVal name As String, ByVal x1 As String, ByVal colour As String)
        Harness.AddRect(name, x1, "0", "10", "20", colour)
    End Sub

    ''' <summary>An angle: legs 100 (up) and 60 (along x), 10 thick, corner at (0, 0).</summary>
    Private Shared Sub Angle(ByVal f As MAD_Propz.MAD_Propz)
        f.Angle_Shape.PerformClick()
        Dim a = MAD_Propz.My.MyProject.Forms.Angle__Shape
        a.shape_name.Text = "A1" : a.color_list.Text = "blue"
        ' The upright leg is 100 x 10 (area 1000, centroid (5, 50)). The horizontal leg adds 50 x
        ' 10 beyond it (area 500, centroid (35, 5)). Together they give the area of 1500 and the
        ' centroid (15, 35) that the centroid and principal-axis tests use.
        a.shape_x1.Text = "0" : a.shape_y1.Text = "0" : a.shape_L1.Text = "100" : a.shape_L2.Text = "60"
        a.shape_r1.Text = "No Radius" : a.shape_r2.SelectedIndex = 1
        a.shape_t1.Text = "10" : a.shape_t2.Text = "10" : a.theta.Text = "90"
        a.modulus.SelectedIndex = 0 : a.shear_modulus.SelectedIndex = 0 : a.nu.SelectedIndex = 0
        Harness.Pump()
        a.ok.PerformClick()
    End Sub

    ''' <summary>
    ''' Every axis limit and interval in these tests is read from this one chart area, named
    ''' "ChartArea1".
    ''' </summary>
    Private Shared Function Axes(ByVal f As MAD_Propz.MAD_Propz) As ChartArea
        Return f.Chart.ChartAreas("ChartArea1")
    End Function

    ''' <summary>
    ''' The limits are compared to 6 decimals, so each expected value must match the pan or zoom
    ''' arithmetic exactly, for example -7.32 + 24.64 / 15 = -5.67733.
    ''' </summary>
    Private Shared Sub AssertAxes(ByVal f As MAD_Propz.MAD_Propz, ByVal x0 As Double, ByVal x1 As Double, ByVal y0 As Double, ByVal y1 As Double)
        Assert.Equal(x0, Axes(f).AxisX.Minimum, 6)
        Assert.Equal(x1, Axes(f).AxisX.Maximum, 6)
        Assert.Equal(y0, Axes(f).AxisY.Minimum, 6)
        Assert.Equal(y1, Axes(f).AxisY.Maximum, 6)
    End Sub

    ''' <summary>
    ''' The rectangle, with the coord system on, on the big chart with its Chart Tools; runs the
    ''' tool, then goes back to the small chart and puts the coord system toggle back.
    ''' </summary>
    Private Shared Sub WithTools(ByVal tool As Action(Of MAD_Propz.MAD_Propz))
        ' coord_sys_toggle is shared global state, so it is recorded and switched on here and put
        ' back in Finally. The pan-right test can then check the redrawn coord system, and later
        ' tests still see the toggle as they left it, even when an assertion fails. Cancel in
        ' Finally likewise returns the chart to its small size.
        Dim f = FreshRect()
        Dim was = coord_sys_toggle
        If Not coord_sys_toggle Then f.Coord_sys.PerformClick()
        f.zoom.PerformClick()
        Try
            Assert.True(f.Chart_Control_Group.Visible)
            tool(f)
        Finally
            f.Point_Picking_Cancel.PerformClick()
            If coord_sys_toggle <> was Then f.Coord_sys.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Toggles_and_PanZoom_warn_and_change_nothing_with_no_shape()
        Dim f = Harness.Fresh()
        ' These three shared toggles are captured so the test can show that a warned click leaves
        ' them unchanged.
        Dim before = {fill_toggle, names_toggle, principal_toggle}
        Dim buttons() As Button = {f.Centroid, f.Principal_axes, f.Shape_Names_Button, f.shape_fill_button, f.zoom}
        For Each b In buttons
            b.PerformClick()
        Next
        Assert.Equal(Enumerable.Repeat(Warn, 5), Harness.Said)
        ' With a shape present, the Centroid button opens Centroid_Toggles; with none, it must not
        ' open.
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is MAD_Propz.Centroid_Toggles)
        Assert.False(f.Chart_Control_Group.Visible)
        Assert.Equal(before, {fill_toggle, names_toggle, principal_toggle})
    End Sub

    <Fact>
    Public Sub Section_centroid_toggle_removes_and_puts_back_the_marker_at_the_centroid()
        Dim f = Harness.Fresh()
        Angle(f)
        ' The centroid marker exists as soon as the angle is added. The first Section toggle click
        ' therefore removes it, and the second draws it again.
        Assert.NotNull(Harness.SeriesOf("centroid"))
        f.Centroid.PerformClick()
        Dim ct = MAD_Propz.My.MyProject.Forms.Centroid_Toggles
        Assert.True(ct.Visible)
        ct.Section_Centroid_Toggle.PerformClick()
        Assert.Null(Harness.SeriesOf("centroid"))
        ct.Section_Centroid_Toggle.PerformClick()
        ' Single fails if the marker was drawn twice, so re-adding must not stack a second point.
        Dim p = Harness.SeriesOf("centroid").Points.Single()
        ' Area 1500; x = (1000*5 + 500*35)/1500 = 15, y = (1000*50 + 500*5)/1500 = 35.
        Assert.Equal(15.0, p.XValue, 6)
        Assert.Equal(35.0, p.YValues(0), 6)
        ct.Close()
        ' The main form must be usable again once the toggles dialog closes.
        Assert.True(f.Enabled)
    End Sub

    <Fact>
    Public Sub Shape_centroids_toggle_puts_a_circle_and_a_star_at_each_shape_centroid()
        Dim f = FreshRect()
        Rect(f, "R2", "20", "blue")
        f.Centroid.PerformClick()
        Dim ct = MAD_Propz.My.MyProject.Forms.Centroid_Toggles
        ' Shape centroids start on, so the first click removes the "centroids" series and the
        ' second redraws it.
        ct.Shape_Centroid_Toggle.PerformClick()
        Assert.Null(Harness.SeriesOf("centroids"))
        ct.Shape_Centroid_Toggle.PerformClick()
        ct.Close()
        Dim pts = Harness.SeriesOf("centroids").Points
        ' Each shape gives two points at its centroid, first the coloured circle and then the
        ' star. Indices 0 and 1 are R1's pair, and 2 and 3 are R2's pair.
        Assert.Equal({5.0, 5.0, 25.0, 25.0}, pts.Select(Function(p) p.XValue))
        Assert.Equal({10.0, 10.0, 10.0, 10.0}, pts.Select(Function(p) p.YValues(0)))
        Assert.Equal(Color.Red, pts(0).MarkerColor)
        Assert.Equal(Color.Blue, pts(2).MarkerColor)
        Assert.Equal(MarkerStyle.Star4, pts(3).MarkerStyle)
    End Sub

    <Fact>
    Public Sub Principal_axes_are_drawn_through_the_centroid_at_the_panel_angle()
        Dim f = Harness.Fresh()
        Angle(f)
        f.Principal_axes.PerformClick()
        ' The axes start on for the angle. The first click leaves both series in place with no
        ' points, and the second draws them again.
        Assert.Equal(0, Harness.SeriesOf("prin1").Points.Count)
        Assert.Equal(0, Harness.SeriesOf("prin2").Points.Count)
        f.Principal_axes.PerformClick()
        ' Ix 1.5125e6, Iy 4.125e5, Ixy -4.5e5: theta = atan(9e5 / 1.1e6) / 2 = 19.644 degrees, as
        ' the panel shows (1.964e+1). Half-length 5 * 123.2, the x span center_chart gives.
        Assert.Equal("1.964e+1", f.Propz_Row_2.Controls("theta_value").Text)
        ' Each axis is three points: an end at pts(0), the centroid at pts(1), and the mirror end
        ' at pts(2), so pts(2).X = 15 - dx. prin2 is perpendicular, at 19.644 - 90 = -70.356
        ' degrees, and the angles are checked to 2 decimals.
        For Each line In {New With {.Name = "prin1", .Deg = 19.644}, New With {.Name = "prin2", .Deg = 19.644 - 90}}
            Dim pts = Harness.SeriesOf(line.Name).Points
            Assert.Equal(15.0, pts(1).XValue, 6)
            Assert.Equal(35.0, pts(1).YValues(0), 6)
            Dim dx = pts(0).XValue - 15.0, dy = pts(0).YValues(0) - 35.0
            Assert.Equal(line.Deg, Math.Atan2(dy, dx) * 180 / Math.PI, 2)
            Assert.Equal(616.0, Math.Sqrt(dx * dx + dy * dy), 6)
            Assert.Equal(15.0 - dx, pts(2).XValue, 6)
        Next
    End Sub

    <Fact>
    Public Sub Coord_system_is_drawn_in_the_lower_left_corner_and_removed()
        Dim f = FreshRect()
        Dim was = coord_sys_toggle
        Try
            ' Forcing the toggle on gives a known starting state, so the next click turns it off
            ' whatever earlier tests left.
            If Not coord_sys_toggle Then f.Coord_sys.PerformClick()
            f.Coord_sys.PerformClick()
            Assert.Equal(0, Harness.SeriesOf("coord_sys").Points.Count)
            f.Coord_sys.PerformClick()
            Dim pts = Harness.SeriesOf("coord_sys").Points
            Assert.Equal(9, pts.Count)
            ' Y tip (x min + 2% of 24.64, y min + 15% of 22), X tip (x min + 15%, y min + 2%).
            Assert.Equal(-6.8272, pts(1).XValue, 6)
            Assert.Equal(2.3, pts(1).YValues(0), 6)
            Assert.Equal(-3.624, pts(5).XValue, 6)
            Assert.Equal(-0.56, pts(5).YValues(0), 6)
            Assert.Equal("Y (mm)", pts(1).Label)
            Assert.Equal("X (mm)", pts(5).Label)
        Finally
            If coord_sys_toggle <> was Then f.Coord_sys.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Shape_names_label_each_shape_and_are_removed()
        Dim f = FreshRect()
        Try
            f.Shape_Names_Button.PerformClick()
            ' The shape's name is carried as the label of point 1 of its own series. Turning names
            ' off leaves that label null or empty.
            Assert.Equal("R1", Harness.SeriesOf("R1").Points(1).Label)
            f.Shape_Names_Button.PerformClick()
            Assert.True(String.IsNullOrEmpty(Harness.SeriesOf("R1").Points(1).Label))
        Finally
            ' names_toggle is global, so it is switched back off if an assertion left it on.
            If names_toggle Then f.Shape_Names_Button.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Shape_fill_fills_inside_the_shape_and_clears()
        Dim f = FreshRect()
        Try
            f.shape_fill_button.PerformClick()
            Dim pts = Harness.SeriesOf("R1_fill").Points
            ' The fill is a cloud of many points, each inside the rectangle's bounds 0..10 by
            ' 0..20, edges included.
            Assert.True(pts.Count > 100)
            Assert.All(pts, Sub(p) Assert.InRange(p.XValue, 0.0, 10.0))
            Assert.All(pts, Sub(p) Assert.InRange(p.YValues(0), 0.0, 20.0))
            f.shape_fill_button.PerformClick()
            ' Clearing the fill empties the "R1_fill" series but keeps it in the chart.
            Assert.Equal(0, Harness.SeriesOf("R1_fill").Points.Count)
        Finally
            If fill_toggle Then f.shape_fill_button.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub PanZoom_shows_the_tools_over_a_big_chart_and_Cancel_puts_it_back()
        Dim f = FreshRect()
        Dim before As Rectangle = f.Chart.Bounds
        f.zoom.PerformClick()
        Assert.True(f.Chart_Control_Group.Visible)
        Assert.True(f.cover_panel.Visible)
        ' The big chart is 98% of the form's height, rounded to an Integer by CInt.
        Assert.Equal(CInt(0.98 * f.Height), f.Chart.Height)
        f.Point_Picking_Cancel.PerformClick()
        Assert.False(f.Chart_Control_Group.Visible)
        ' Back where it stood as Mono scaled the form at load, clear of the button column.
        Assert.Equal(before, f.Chart.Bounds)
        ' The restored chart starts right of the button column and inside the client area.
        Assert.InRange(f.Chart.Left, f.Toolbox.Right, f.ClientSize.Width)
    End Sub

    <Fact>
    Public Sub Pan_up_moves_y_by_a_fifteenth()
        WithTools(Sub(f)
                      f.chart_pan_up.PerformClick()
                      ' A pan step is a fifteenth of the span, here 22 / 15 = 1.4667 on Y. Both
                      ' ends move by it, so the span stays 22.
                      AssertAxes(f, -7.32, 17.32, -1 + 22 / 15, 21 + 22 / 15)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Pan_down_moves_y_by_a_fifteenth()
        WithTools(Sub(f)
                      f.chart_pan_down.PerformClick()
                      AssertAxes(f, -7.32, 17.32, -1 - 22 / 15, 21 - 22 / 15)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Pan_left_moves_x_by_a_fifteenth()
        WithTools(Sub(f)
                      f.chart_pan_left.PerformClick()
                      ' On X the step is 24.64 / 15 = 1.64267.
                      AssertAxes(f, -7.32 - 24.64 / 15, 17.32 - 24.64 / 15, -1, 21)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Pan_right_moves_x_by_a_fifteenth_and_redraws_the_coord_system()
        WithTools(Sub(f)
                      f.chart_pan_right.PerformClick()
                      AssertAxes(f, -7.32 + 24.64 / 15, 17.32 + 24.64 / 15, -1, 21)
                      ' The coord system follows the view: its Y tip keeps its 2% offset from the
                      ' new x minimum.
                      Assert.Equal(-6.8272 + 24.64 / 15, Harness.SeriesOf("coord_sys").Points(1).XValue, 6)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Zoom_in_shrinks_each_edge_by_a_25th_and_redraws_the_principal_axes()
        WithTools(Sub(f)
                      f.chart_zoom_in.PerformClick()
                      ' Each edge moves in by a 25th of its span: 24.64 / 25 = 0.9856 and 22 / 25
                      ' = 0.88. The new X span 22.6688 gives an interval of a tenth, 2.26688, and
                      ' Y takes that same interval.
                      AssertAxes(f, -7.32 + 0.9856, 17.32 - 0.9856, -1 + 0.88, 21 - 0.88)
                      Assert.Equal(2.26688, Axes(f).AxisX.Interval, 6)
                      Assert.Equal(2.26688, Axes(f).AxisY.Interval, 6)
                      ' Half-length 5 * the new x span 22.6688, from the centroid (5, 10).
                      Dim p0 = Harness.SeriesOf("prin1").Points(0)
                      Assert.Equal(113.344, Math.Sqrt((p0.XValue - 5) ^ 2 + (p0.YValues(0) - 10) ^ 2), 6)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Zoom_out_grows_each_edge_by_a_25th()
        WithTools(Sub(f)
                      f.chart_zoom_out.PerformClick()
                      AssertAxes(f, -7.32 - 0.9856, 17.32 + 0.9856, -1 - 0.88, 21 + 0.88)
                      ' Zooming out widens X to 26.6112, so both intervals become 2.66112.
                      Assert.Equal(2.66112, Axes(f).AxisY.Interval, 6)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Mouse_wheel_zooms_in_forward_and_out_back()
        WithTools(Sub(f)
                      ' A forward notch (delta 120) matches one Zoom In step exactly. The backward
                      ' notch is checked only loosely, as X max growing again.
                      Harness.ChartMouse("OnMouseWheel", 0, 0, MouseButtons.None, delta:=120)
                      AssertAxes(f, -7.32 + 0.9856, 17.32 - 0.9856, -1 + 0.88, 21 - 0.88)
                      Harness.ChartMouse("OnMouseWheel", 0, 0, MouseButtons.None, delta:=-120)
                      Assert.True(Axes(f).AxisX.Maximum > 17.32 - 0.9856)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Reset_centres_the_chart_on_the_shapes()
        WithTools(Sub(f)
                      f.chart_pan_up.PerformClick()
                      f.chart_zoom_in.PerformClick()
                      ' Reset restores center_chart's limits and interval of 2.464, whatever pans
                      ' and zooms came before.
                      f.chart_reset.PerformClick()
                      AssertAxes(f, -7.32, 17.32, -1, 21)
                      Assert.Equal(2.464, Axes(f).AxisX.Interval, 6)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Center_tells_of_the_double_click_which_recentres_on_the_clicked_point()
        WithTools(Sub(f)
                      f.chart_center.PerformClick()
                      ' The Center button only shows this message and leaves the axes as they are.
                      ' Recentring waits for the double-click.
                      Assert.Equal({"Double-clicking anywhere on the chart will re-center the chart about the clicked location."}, Harness.Said)
                      AssertAxes(f, -7.32, 17.32, -1, 21)
                      Harness.ChartMouse("OnMouseDoubleClick", 10, 15)
                      ' The centre (5, 10) moves to (10, 15), to within a pixel.
                      Assert.Equal(-2.32, Axes(f).AxisX.Minimum, 1)
                      Assert.Equal(22.32, Axes(f).AxisX.Maximum, 1)
                      Assert.Equal(4.0, Axes(f).AxisY.Minimum, 1)
                      Assert.Equal(26.0, Axes(f).AxisY.Maximum, 1)
                  End Sub)
    End Sub

    ''' <summary>Pz = 1000 N at the centroid of the rectangle: sigma zz = 1000 / 200 = 5 MPa everywhere.</summary>
    Private Shared Sub AxialLoad(ByVal f As MAD_Propz.MAD_Propz)
        ' After ok, the stress contours are posted (sigzz_toggle is True). The mouse-tip and
        ' fill-refusal tests depend on this.
        f.Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Single_LC_Button.PerformClick()
        Dim l = MAD_Propz.My.MyProject.Forms.Loading
        l.Pz_.Text = "1000"
        l.Load_Application_Point.SelectedIndex = 0
        l.ok.PerformClick()
    End Sub

    <Fact>
    Public Sub Mouse_move_over_the_contours_shows_the_stress_and_coordinates()
        Dim f = FreshRect()
        AxialLoad(f)
        Assert.True(sigzz_toggle)
        ' Off the centroid markers at (5, 10), which lie over the contour there.
        Harness.ChartMouse("OnMouseMove", 2.5, 5)
        Dim tip = Harness.TipText()
        ' The tip has two lines, the stress first, then the picked point's coordinates, each value
        ' in the app's e-notation.
        Dim m = System.Text.RegularExpressions.Regex.Match(tip, "^sig_zz=(\S+)\r\nx=(\S+), y=(\S+)$")
        Assert.True(m.Success, tip)
        Assert.Equal("5.000e+0", m.Groups(1).Value)
        ' The nearest contour point, within a marker of the pointer.
        Assert.InRange(CDbl(m.Groups(2).Value), 2.0, 3.0)
        Assert.InRange(CDbl(m.Groups(3).Value), 4.5, 5.5)
    End Sub

    <Fact>
    Public Sub Shape_fill_is_refused_while_contours_are_posted()
        Dim f = FreshRect()
        AxialLoad(f)
        Harness.Said.Clear()
        ' Earlier messages are cleared so that only the refusal is compared.
        f.shape_fill_button.PerformClick()
        Assert.Equal({"Cannot fill shapes while stress/strain contours are posted."}, Harness.Said)
        ' The refusal leaves the global fill toggle off and draws no fill points.
        Assert.False(fill_toggle)
        Assert.Equal(0, Harness.SeriesOf("R1_fill").Points.Count)
    End Sub

End Class
