
''' <summary>
''' The queries of the main form: stress/strain at a point, shape and region loading, distance,
''' angle, and the chart tooltips. Picks go through the chart's own mouse events at the pixels of
''' chart values. Hand values: a 10 x 20 rectangle of E = 70 GPa at (0, 0) has EA = 14000 kN and
''' EIy = 70 * 20 * 10^3 / 12 = 116667 kN-mm^2, so Pz = 1000 N and My = 7000 N-mm give
''' sigma = 5 - 4.2 (x - 5) MPa and eps = 1000 sigma / 70 microstrain.
''' </summary>
Public Class QueriesTests

    Private Shared Function Main() As MAD_Propz.MAD_Propz
        Return MAD_Propz.My.MyProject.Forms.MAD_Propz
    End Function

    Private Shared Sub AddRect(ByVal name As String, ByVal x As String, ByVal e As String)
        Harness.AddRect(name, x, "0", "10", "20", modulus:=e)
    End Sub

    Private Shared Sub ApplyLoads(ByVal pz As String, ByVal m_y As String, Optional ByVal m_x As String = "")
        Main().Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Single_LC_Button.PerformClick()
        Dim l = MAD_Propz.My.MyProject.Forms.Loading
        l.Pz_.Text = pz : l.My_.Text = m_y : l.Mx_.Text = m_x
        l.Load_Application_Point.SelectedIndex = 0
        l.ok.PerformClick()
        Harness.Pump()
    End Sub

    ''' <summary>Stress/Strain query at (x, 10) on rectangle R1 under Pz = 1000 N and the given My.</summary>
    Private Shared Function QueryAt(ByVal m_y As String, ByVal x As String) As Stress_Query
        Harness.Fresh()
        AddRect("R1", "0", "70")
        ApplyLoads("1000", m_y)
        Main().Stress_Strain_Button.PerformClick()
        Dim s = MAD_Propz.My.MyProject.Forms.Stress_Query
        s.query_x.Text = x : s.query_y.Text = "10"
        s.query_calculate.PerformClick()
        Return s
    End Function

    ''' <summary>Clicks the chart at each (x, y) pair of chart values in turn.</summary>
    Private Shared Sub Clicks(ByVal ParamArray xy() As Double)
        For i As Integer = 0 To xy.Length - 1 Step 2
            Harness.ChartMouse("OnMouseUp", xy(i), xy(i + 1))
        Next
    End Sub

    ''' <summary>On rectangle R1 alone, opens a dimension query from the main form, starts its pick and clicks the corners.</summary>
    Private Shared Sub Measure(ByVal opener As Button, ByVal start As Button, ByVal ParamArray xy() As Double)
        Harness.Fresh()
        AddRect("R1", "0", "70")
        opener.PerformClick()
        start.PerformClick()
        Clicks(xy)
    End Sub

    ''' <summary>The chart x value under the pixel nearest to x.</summary>
    Private Shared Function PointerX(ByVal x As Double) As Double
        Dim axis = Main().Chart.ChartAreas("ChartArea1").AxisX
        Return axis.PixelPositionToValue(CInt(axis.ValueToPixelPosition(x)))
    End Function

    <Fact>
    Public Sub Stress_query_at_a_typed_point_gives_the_axial_and_bending_stress()
        Dim s = QueryAt("7000", "10")
        Assert.Equal("-1.600e+1", s.query_sigzz.Text)
        Assert.Equal("-2.286e+2", s.query_epszz.Text)
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Stress_query_refuses_a_point_off_the_section()
        Dim s = QueryAt("0", "15")
        Assert.Equal({"Entered point does not fall within any shape of the section."}, Harness.Said)
        Assert.Equal("", s.query_sigzz.Text)
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Stress_query_on_the_line_of_an_edge_but_outside_every_shape_is_refused()
        ' (0, 0) lies on the line through B's bottom edge, 20 short of its end, outside A and B.
        Harness.Fresh()
        Harness.AddRect("A", "-40", "-20", "20", "40", modulus:="70")
        Harness.AddRect("B", "20", "0", "30", "20", modulus:="70")
        ApplyLoads("14000", "-100000", "200000")
        Main().Stress_Strain_Button.PerformClick()
        Dim s = MAD_Propz.My.MyProject.Forms.Stress_Query
        s.query_x.Text = "0" : s.query_y.Text = "0"
        s.query_calculate.PerformClick()
        Assert.Equal({"Entered point does not fall within any shape of the section."}, Harness.Said)
        s.query_x.Text = "-30" : s.query_y.Text = "10"
        s.query_calculate.PerformClick()
        Assert.Equal("2.232e+1", s.query_sigzz.Text)
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Shape_loading_gives_each_shape_its_share_of_Pz_by_EA()
        ' EA = 70*200 + 210*200 = 56000 kN, so R1 carries 1000/4 N at 1.25 MPa and R2 750 N at
        ' 3.75 MPa; the strain is 1000/56000 * 1000 = 17.86 microstrain in both.
        Dim f = Harness.Fresh()
        AddRect("R1", "0", "70")
        AddRect("R2", "10", "210")
        ApplyLoads("1000", "0")
        f.Region_Analysis_Button.PerformClick()
        Dim q = MAD_Propz.My.MyProject.Forms.Shape_Loading_Query
        q.Shape_List_Selection.Text = "R1"
        Assert.Equal({"2.000e+2", "2.500e+2", "1.250e+0", "1.250e+0", "1.786e+1"}, {q.Area.Text, q.Pz.Text, q.sigzz_min.Text, q.sigzz_avg.Text, q.epszz_avg.Text})
        q.Shape_List_Selection.Text = "Choose Shape From Chart"
        Harness.ChartMouse("OnMouseUp", 20, 20)
        Assert.Equal({"R2", "2.000e+2", "7.500e+2", "3.750e+0", "3.750e+0", "1.786e+1"}, {q.Shape_List_Selection.Text, q.Area.Text, q.Pz.Text, q.sigzz_max.Text, q.sigzz_avg.Text, q.epszz_avg.Text})
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Region_loading_of_a_region_picked_round_the_section_carries_all_of_Pz()
        Dim f = Harness.Fresh()
        AddRect("R1", "0", "70")
        AddRect("R2", "10", "210")
        ' Loads applied twice, as a user who corrects them, must not change the shares.
        ApplyLoads("500", "0")
        ApplyLoads("1000", "0")
        f.Region_Analysis_Button.PerformClick()
        Dim q = MAD_Propz.My.MyProject.Forms.Shape_Loading_Query
        q.Shape_List_Selection.Text = "Choose Region From Chart"
        Clicks(-0.5, -0.5, 20.5, -0.5, 20.5, 20.5, -0.5, 20.5)
        Harness.ChartMouse("OnMouseDoubleClick", -0.5, 20.5)
        Assert.Equal({"4.000e+2", "1.000e+3", "1.250e+0", "2.500e+0", "3.750e+0", "1.786e+1"}, {q.Area.Text, q.Pz.Text, q.sigzz_min.Text, q.sigzz_avg.Text, q.sigzz_max.Text, q.epszz_avg.Text})
        Assert.InRange(Math.Abs(Val(q.Mx.Text)) + Math.Abs(Val(q.My_.Text)), 0, 0.001)
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Distance_between_two_picked_corners()
        Dim d = MAD_Propz.My.MyProject.Forms.Distance_Query
        Measure(Main().Distance_Button, d.New_Distance_Points, 0, 0, 10, 20)
        Assert.Equal({"1.000e+1", "2.000e+1", "2.236e+1"}, {d.dist_delta_x.Text, d.dist_delta_y.Text, d.dist_distance.Text})
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Angle_of_three_picked_corners()
        Dim a = MAD_Propz.My.MyProject.Forms.Angle_Query
        Measure(Main().Angle_Button, a.New_Angle_Points, 10, 0, 0, 0, 0, 20)
        Assert.Equal("90.0", a.angle_angle.Text)
        Harness.CloseOthers()
    End Sub

    <Fact>
    Public Sub Chart_tooltips_over_a_shape_show_the_stress_and_strain_at_the_pointer()
        ' The pointer sits just inside the top edge, so the hit is the outline, not a contour point.
        Dim f = Harness.Fresh()
        AddRect("R1", "0", "70")
        ApplyLoads("1000", "7000")
        Dim x As Double = PointerX(7)
        Dim sigma As Double = 5 - 4.2 * (x - 5)
        Harness.ChartMouse("OnMouseMove", 7, 20, dy:=1)
        Dim tip As String = Harness.TipText()
        Assert.StartsWith("sig_zz=", tip)
        Assert.InRange(Val(tip.Substring(7)) - sigma, -0.01, 0.01)
        Assert.Contains("x=" & Format(x, "0.000e+0"), tip)
        f.Epsilon_zz.PerformClick()
        x = PointerX(7)
        sigma = 5 - 4.2 * (x - 5)
        Harness.ChartMouse("OnMouseMove", 7, 20, dy:=1)
        tip = Harness.TipText()
        Assert.StartsWith("eps_zz=", tip)
        Assert.InRange(Val(tip.Substring(7)) - 1000 * sigma / 70, -0.1, 0.1)
        Harness.ChartMouse("OnMouseClick", 7, 20, dy:=1)
        Assert.StartsWith("   eps_zz=", Harness.TipText())
        Assert.InRange(Val(Harness.TipText().Substring(10)) - 1000 * sigma / 70, -0.1, 0.1)
    End Sub

End Class
