Imports System.Globalization
Imports MAD_Propz.Global_Variables

''' <summary>
''' The 14 shape templates, opened from the main form's Shapes box, filled and OK'd, against section
''' properties worked out by hand (rectangles summed by parallel axes; circle, tube, fillet and
''' radius from their closed forms, met within the chord error of the program's 5 degree arcs).
''' Material 0 is Aluminum (E 70, G 26), material 2 is Steel (E 210).
''' </summary>
Public Class ShapesTests

    Private Shared ReadOnly F As MAD_Propz.My.MyProject.MyForms = MAD_Propz.My.MyProject.Forms

    ''' <summary>Clicks the shape button (if any), sets "field=value;..." and the material, and presses OK.</summary>
    Private Shared Sub Add(ByVal button As Button, ByVal form As Form, ByVal fields As String, Optional ByVal material As Integer = 0)
        If button IsNot Nothing Then button.PerformClick()
        Harness.Pump()
        For Each pair As String In fields.Split(";"c)
            Dim kv() As String = pair.Split("="c)
            Dim c As Control = form.Controls.Find(kv(0), True)(0)
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True Else c.Text = kv(1)
        Next
        For Each box As String In {"modulus", "shear_modulus", "nu"}
            CType(form.Controls.Find(box, True)(0), ComboBox).SelectedIndex = material
        Next
        Harness.Pump()
        CType(form.Controls.Find("ok", True)(0), Button).PerformClick()
        Harness.Pump()
    End Sub

    ''' <summary>The main window's Section Propz values, in the order asked, joined by spaces.</summary>
    Private Shared Function Panel(ByVal ParamArray names() As String) As String
        Dim row As Control = F.MAD_Propz.Propz_Row_2
        Return String.Join(" ", names.Select(Function(n) row.Controls(n & "_value").Text))
    End Function

    Private Shared Function Num(ByVal name As String) As Double
        Return Double.Parse(F.MAD_Propz.Propz_Row_2.Controls(name & "_value").Text, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Within rel (a fraction) of the hand value.</summary>
    Private Shared Sub Near(ByVal expected As Double, ByVal name As String, ByVal rel As Double)
        Assert.InRange(Num(name), expected - Math.Abs(expected) * rel, expected + Math.Abs(expected) * rel)
    End Sub

    ''' <summary>
    ''' On an empty section, the template behind the main-form button, filled and OK'd in
    ''' Aluminum, shows these Area, xbar, ybar, Ix, Iy, Ixy, theta and Sx.
    ''' </summary>
    Private Shared Sub Shows(ByVal button As Func(Of MAD_Propz.MAD_Propz, Button), ByVal form As Func(Of Form), ByVal fields As String, ByVal expected As String)
        Dim m = Harness.Fresh()
        Add(button(m), form(), "shape_name=S1;color_list=black;shape_x1=0;shape_y1=0;" & fields)
        Assert.Equal(expected, Panel("Area", "xbar", "ybar", "Ixavg", "Iyavg", "Ixyavg", "theta", "Sx"))
    End Sub

    ''' <summary>One shape's principal angle as the Shape Propz form shows it.</summary>
    Private Shared Function ShapeAngle(ByVal name As String) As String
        F.MAD_Propz.Shape_Propz_Button.PerformClick()
        Harness.Pump()
        F.Shape_Propz.Shape_List.SelectedItem = name
        Return F.Shape_Propz.Shape_Propz_Row_2.Controls("theta_value").Text
    End Function

    <Fact>
    Public Sub Rectangle_10_by_20()
        Dim m = Harness.Fresh()
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R1;color_list=black;shape_x1=0;shape_y1=0;d1=10;d2=20;theta=0")
        ' A = bh, Ix = bh^3/12, Iy = hb^3/12, S = I/c, Rg = sqrt(I/A)
        Assert.Equal("2.000e+2 5.000e+0 1.000e+1 6.667e+3 1.667e+3 0.000e+0 4.667e+5 6.667e+2 3.333e+2 5.774e+0 2.887e+0 7.000e+1 2.600e+1",
                     Panel("Area", "xbar", "ybar", "Ixavg", "Iyavg", "Ixyavg", "EIx", "Sx", "Sy", "Rgx", "Rgy", "Eavg", "Gavg"))
        Assert.NotNull(F.MAD_Propz.Chart.Series.FindByName("R1"))
    End Sub

    <Fact>
    Public Sub Two_rectangles_of_aluminium_and_steel_form_an_E_weighted_composite()
        Dim m = Harness.Fresh()
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R1;color_list=black;shape_x1=0;shape_y1=0;d1=10;d2=20;theta=0")
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R2;color_list=red;shape_x1=10;shape_y1=0;d1=20;d2=10;theta=0", 2)
        ' EA = 70*200 + 210*200; xbar = (14000*5 + 42000*20)/56000; EIx, EIy, EIxy by parallel axes
        ' about (16.25, 6.25); theta = atan(2 EIxy/(EIy - EIx))/2; I = EI / Eavg.
        Assert.Equal("4.000e+2 1.625e+1 6.250e+0 1.400e+2 5.600e+4 1.079e+6 3.879e+6 -7.875e+5 4.085e+6 8.729e+5 -1.468e+1 7.708e+3 2.771e+4 -5.625e+3 5.606e+2 1.705e+3",
                     Panel("Area", "xbar", "ybar", "Eavg", "EA", "EIx", "EIy", "EIxy", "EImax", "EImin", "theta", "Ixavg", "Iyavg", "Ixyavg", "Sx", "Sy"))
    End Sub

    <Fact>
    Public Sub Circle_of_radius_10()
        Dim m = Harness.Fresh()
        Add(m.Circle_Shape, F.Circular_Shape, "shape_name=C1;color_list=blue;shape_x1=0;shape_y1=0;shape_r=10")
        ' A = pi r^2, I = pi r^4 / 4
        Assert.Equal("3.142e+2 0.000e+0 7.854e+3 7.854e+3 0.000e+0", Panel("Area", "xbar", "Ixavg", "Iyavg", "Ixyavg"))
    End Sub

    <Fact>
    Public Sub Triangle_base_12_height_9()
        ' A = bh/2, centroid (b/2, h/3), Ix = bh^3/36, Iy = hb^3/48 (isosceles), Sx = Ix/(2h/3)
        Shows(Function(m) m.Tri_Shape, Function() F.Triangular_Shape, "d1=12;d2=9;theta=0", "5.400e+1 6.000e+0 3.000e+0 2.430e+2 3.240e+2 0.000e+0 0.000e+0 4.050e+1")
    End Sub

    <Fact>
    Public Sub Angle_legs_10_and_8()
        ' Plates 1x10 and 7x2, as the polygon L below: theta = atan(2*(-93.33)/(151.33 - 181.33))/2
        Shows(Function(m) m.Angle_Shape, Function() F.Angle__Shape, "shape_L1=10;shape_L2=8;shape_t1=1;shape_t2=2;shape_r1=No Radius;shape_r2=No Radius;theta=90;theta_global=0",
              "2.400e+1 2.833e+0 2.667e+0 1.813e+2 1.513e+2 -9.333e+1 4.043e+1 2.473e+1")
    End Sub

    <Fact>
    Public Sub C_section_from_its_plates()
        ' Bottom flange 0..6 x 0..2, web 0..1 x 2..7, top flange 0..4 x 7..10
        Shows(Function(m) m.C_Shape, Function() F.C__Shape, "shape_L1=10;shape_L2=6;shape_L3=4;shape_t1=1;shape_t2=2;shape_t3=3;shape_r1=No Radius;shape_r2=No Radius;shape_r3=No Radius;shape_r4=No Radius;theta_global=0",
              "2.900e+1 2.155e+0 4.707e+0 3.612e+2 7.497e+1 -4.293e+1 8.350e+0 6.824e+1")
    End Sub

    <Fact>
    Public Sub Z_section_from_its_plates()
        ' Bottom flange 0..6 x 0..2, web 0..1 x 2..7, top flange -3..1 x 7..10
        Shows(Function(m) m.Z_Shape, Function() F.Z__Shape, "shape_L1=10;shape_L2=6;shape_L3=4;shape_t1=1;shape_t2=2;shape_t3=3;shape_r1=No Radius;shape_r2=No Radius;shape_r3=No Radius;shape_r4=No Radius;theta_global=0",
              "2.900e+1 9.138e-1 4.707e+0 3.612e+2 1.495e+2 -1.795e+2 2.973e+1 6.824e+1")
    End Sub

    <Fact>
    Public Sub T_section_from_its_plates()
        ' Flange -3..3 x 0..2, web -0.5..0.5 x 2..10
        Shows(Function(m) m.T_Shape, Function() F.T__Shape, "shape_L1=10;shape_L2=6;shape_t1=1;shape_t2=2;shape_r1=No Radius;theta_global=0",
              "2.000e+1 0.000e+0 3.000e+0 1.667e+2 3.667e+1 0.000e+0 0.000e+0 2.381e+1")
    End Sub

    <Fact>
    Public Sub I_section_from_its_plates()
        ' Flanges -3..3 x 0..2 and -2..2 x 7..10, web -0.5..0.5 x 2..7
        Shows(Function(m) m.I_Shape, Function() F.I__Shape, "shape_L1=10;shape_L2=6;shape_L3=4;shape_t1=1;shape_t2=2;shape_t3=3;shape_r1=No Radius;shape_r2=No Radius;theta_global=0",
              "2.900e+1 0.000e+0 4.707e+0 3.612e+2 5.242e+1 0.000e+0 0.000e+0 6.824e+1")
    End Sub

    <Fact>
    Public Sub Polygon_L_keeps_its_own_principal_angle()
        Dim m = Harness.Fresh()
        m.Polygon_Shape.PerformClick()
        Harness.Pump()
        Dim pts() As Double = {0, 0, 0, 10, 1, 10, 1, 2, 8, 2, 8, 0, 0, 0}
        For i As Integer = 0 To 6
            F.Polygon__Shape.points_table.Rows(i).Cells(1).Value = pts(2 * i).ToString()
            F.Polygon__Shape.points_table.Rows(i).Cells(2).Value = pts(2 * i + 1).ToString()
        Next
        Add(Nothing, F.Polygon__Shape, "shape_name=P1;color_list=green")
        ' Legs 1x10 and 7x2: A = 24, centroid (68/24, 64/24), Ixy = -93.33,
        ' theta = atan(2*(-93.33)/(151.33 - 181.33))/2 = 40.43 degrees
        Assert.Equal("2.400e+1 2.833e+0 2.667e+0 1.813e+2 1.513e+2 -9.333e+1 4.043e+1",
                     Panel("Area", "xbar", "ybar", "Ixavg", "Iyavg", "Ixyavg", "theta"))
        Assert.Equal("4.043e+1", ShapeAngle("P1"))
    End Sub

    <Fact>
    Public Sub Polygon_typed_points_with_an_emptied_cell_below_them_are_taken()
        Dim m = Harness.Fresh()
        m.Polygon_Shape.PerformClick()
        Harness.Pump()
        Dim rows = F.Polygon__Shape.points_table.Rows
        Dim pts() As Double = {40, 0, 40, 10, 50, 10, 50, 0, 40, 0}
        For i As Integer = 0 To 4
            rows(i).Cells(1).Value = pts(2 * i).ToString()
            rows(i).Cells(2).Value = pts(2 * i + 1).ToString()
        Next
        ' Mono's grid leaves "" in a cell that was entered and left untouched.
        rows(5).Cells(1).Value = "60" : rows(5).Cells(2).Value = ""
        Add(Nothing, F.Polygon__Shape, "shape_name=P1;color_list=green")
        Assert.Equal("y coordinate of point 6 is blank.", Harness.Said.Last())
        rows(5).Cells(1).Value = ""
        Add(Nothing, F.Polygon__Shape, "shape_name=P1;color_list=green")
        Assert.Equal("1.000e+2 4.500e+1 5.000e+0", Panel("Area", "xbar", "ybar"))
    End Sub

    <Fact>
    Public Sub Fillet_of_radius_10_in_a_right_corner()
        Dim m = Harness.Fresh()
        Add(m.Fillet_Shape, F.Fillet__Shape, "shape_name=F1;color_list=green;shape_x1=0;shape_y1=0;shape_x2=10;shape_y2=0;theta=90")
        ' Spandrel: A = r^2 (1 - pi/4) = 21.46, centroid (10 - 3 pi) r / (12 - 3 pi) = 2.234 from
        ' each leg, Ix = Iy = 75.45, Ixy = -44.39 (integrated), principal axes at 45 degrees
        Near(21.46, "Area", 0.01) : Near(2.234, "xbar", 0.01) : Near(2.234, "ybar", 0.01)
        Near(75.45, "Ixavg", 0.02) : Near(75.45, "Iyavg", 0.02) : Near(-44.39, "Ixyavg", 0.02)
        Assert.Equal("4.500e+1", Panel("theta"))
    End Sub

    <Fact>
    Public Sub Radius_of_90_degrees_and_thickness_2()
        Dim m = Harness.Fresh()
        Add(m.Radius_Shape, F.Radius__Shape, "shape_name=Q1;color_list=green;shape_x1=0;shape_y1=0;shape_x2=10;shape_y2=0;theta=90;shape_t1=2")
        ' Quarter annulus r 10..12 about (10, 10): A = pi (R^2 - r^2)/4, centroid 4(R^3 - r^3)/(3 pi (R^2 - r^2))
        ' = 7.022 from the centre, Ix = pi (R^4 - r^4)/16 - A d^2 = 404.0, Ixy = (R^4 - r^4)/8 - A d^2 = -362.0
        Near(34.56, "Area", 0.01) : Near(2.978, "xbar", 0.01) : Near(2.978, "ybar", 0.01)
        Near(404.0, "Ixavg", 0.01) : Near(-362.0, "Ixyavg", 0.01)
    End Sub

    <Fact>
    Public Sub Hat_with_crown_radius_turned_30_degrees_stays_symmetric()
        Dim m = Harness.Fresh()
        Add(m.Hat_Shape, F.Hat__Shape, "shape_name=H1;color_list=black;shape_x1=0;shape_y1=0;shape_L1=3;shape_L2=10;shape_H=8;shape_t1=1;shape_t2=2;shape_t3=;shape_r1=No Radius;shape_r2=1;theta=0;theta_global=30")
        Assert.Equal("t3 must be a number greater than 0.", Harness.Said.Single())
        Assert.Equal(0, num_shapes)
        F.Hat__Shape.shape_t3.Text = "1"
        F.Hat__Shape.ok.PerformClick()
        Harness.Pump()
        ' Crown 10x2, walls 1x5, flanges 3x1 give A = 36; the crown corners (outer radius 3, inner 1)
        ' take 2 (1 - pi/4)(3^2 - 1^2) = 3.43. Symmetric about its own axis, so turned by 30 degrees
        ' its principal axes are at 30 degrees, for the section and the shape alike.
        Near(32.57, "Area", 0.01)
        Assert.Equal("3.000e+1", Panel("theta"))
        Assert.Equal("3.000e+1", ShapeAngle("H1"))
    End Sub

    <Fact>
    Public Sub Channel_turned_30_degrees()
        Dim m = Harness.Fresh()
        Add(m.Channel_Shape, F.Channel__Shape, "shape_name=U1;color_list=black;shape_x1=0;shape_y1=0;shape_L1=10;shape_L2=6;shape_t1=1;shape_t2=2;shape_r1=No Radius;shape_r2=No Radius;theta_global=30")
        ' Web 10x1, flanges 2x5: A = 30, centroid (0, 2.5) turned to (-1.25, 2.165); Ix = 102.5 and
        ' Iy = 410 turned: Ix' = 256.25 - 153.75 cos 60 = 179.4
        Assert.Equal("3.000e+1 -1.250e+0 2.165e+0 1.794e+2 3.000e+1", Panel("Area", "xbar", "ybar", "Ixavg", "theta"))
        Assert.Equal("3.000e+1", ShapeAngle("U1"))
    End Sub

    <Fact>
    Public Sub Channel_flipped_about_x_stays_on_the_users_point()
        Dim m = Harness.Fresh()
        Add(m.Channel_Shape, F.Channel__Shape, "shape_name=U1;color_list=black;shape_x1=0;shape_y1=0;shape_L1=10;shape_L2=6;shape_t1=1;shape_t2=2;shape_r1=No Radius;shape_r2=No Radius;theta_global=0;flip_x_check=x")
        ' Symmetric about x = x1, so the flip leaves it where it was: web -5..5
        Assert.InRange(Num("xbar"), -0.000001, 0.000001)
        Assert.Equal("3.000e+1 2.500e+0 1.025e+2 4.100e+2", Panel("Area", "ybar", "Ixavg", "Iyavg"))
    End Sub

    <Fact>
    Public Sub Tube_radii_8_and_10()
        Dim m = Harness.Fresh()
        Add(m.Tube_Shape, F.Tube__Shape, "shape_name=U1;color_list=black;shape_x1=0;shape_y1=0;shape_r1=8;shape_r2=10;shape_theta1=Closed Tube;shape_theta2=Closed Tube")
        ' A = pi (R^2 - r^2) = 113.1, I = pi (R^4 - r^4)/4 = 4637
        Near(113.1, "Area", 0.005) : Near(4637, "Ixavg", 0.005) : Near(4637, "Iyavg", 0.005)
        Assert.InRange(Num("xbar"), -0.000001, 0.000001)
    End Sub

    <Fact>
    Public Sub Rectangle_input_checks_give_their_message_and_add_nothing()
        Dim m = Harness.Fresh()
        Dim r = F.Rectangular_Section
        Add(m.Rect_Shape, r, "shape_name=;color_list=black;shape_x1=0;shape_y1=0;d1=10;d2=20;theta=0")
        r.shape_name.Text = "R1" : r.d1.Text = "ten"
        r.ok.PerformClick()
        Assert.Equal(0, num_shapes)
        Assert.Null(F.MAD_Propz.Chart.Series.FindByName("R1"))
        r.d1.Text = "10"
        r.ok.PerformClick()
        Harness.Pump()
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R1;color_list=black;shape_x1=20;shape_y1=0;d1=10;d2=20;theta=0")
        Assert.Equal({"Please give shape a name.", "d1 must be a number greater than 0.", "Please choose a unique name for this shape."}, Harness.Said)
        Assert.Equal(1, num_shapes)
        Assert.Equal("2.000e+2", Panel("Area"))
        ' A rectangle drawn around that one overlaps it, though no edges cross.
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R2;color_list=black;shape_x1=-5;shape_y1=-5;d1=20;d2=30;theta=0")
        Assert.Equal("Intersection detected with shape 'R1'. Please re-enter shape geometry.", Harness.Said.Last())
        Assert.Equal(1, num_shapes)
    End Sub

    <Fact>
    Public Sub Fillet_and_radius_with_points_1_and_2_equal_add_nothing()
        Dim m = Harness.Fresh()
        Add(m.Fillet_Shape, F.Fillet__Shape, "shape_name=F1;color_list=green;shape_x1=0;shape_y1=0;shape_x2=0;shape_y2=0;theta=90")
        Harness.CloseOthers()
        Add(m.Radius_Shape, F.Radius__Shape, "shape_name=Q1;color_list=green;shape_x1=0;shape_y1=0;shape_x2=0;shape_y2=0;theta=90;shape_t1=2")
        Harness.CloseOthers()
        Assert.Equal({"Points 1 and 2 cannnot be coincident.", "Points 1 and 2 cannnot be coincident."}, Harness.Said)
        Assert.Equal(0, num_shapes)
        ' The next totals update then finds a series for every counted shape.
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R1;color_list=black;shape_x1=0;shape_y1=0;d1=10;d2=20;theta=0")
        Assert.Equal("2.000e+2", Panel("Area"))
    End Sub

    <Fact>
    Public Sub Polygon_import_of_a_malformed_file_leaves_a_table_OK_can_read()
        Dim m = Harness.Fresh()
        Dim file As String = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllText(file, "0,0" & vbLf & """1,2" & vbLf)
            m.Polygon_Shape.PerformClick()
            Harness.Pump()
            Harness.Replies.Enqueue(file)
            Harness.Answers.Enqueue(DialogResult.Yes)
            F.Polygon__Shape.Import_File_Button.PerformClick()
            F.Polygon__Shape.shape_name.Text = "P1" : F.Polygon__Shape.color_list.Text = "black"
            F.Polygon__Shape.modulus.Text = "70" : F.Polygon__Shape.shear_modulus.Text = "26" : F.Polygon__Shape.nu.Text = "0.35"
            F.Polygon__Shape.ok.PerformClick()
            Assert.Equal({"File format not valid. Please correct and re-open file.", "Please enter point coordintes by hand or by importing a CSV text file."}, Harness.Said.Skip(1))
            Assert.Equal(300, F.Polygon__Shape.points_table.RowCount)
            Assert.Equal(0, num_shapes)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub Choose_chart_point_fills_x1_and_y1_from_the_clicked_corner()
        Dim m = Harness.Fresh()
        Add(m.Rect_Shape, F.Rectangular_Section, "shape_name=R1;color_list=black;shape_x1=0;shape_y1=0;d1=10;d2=20;theta=0")
        m.Circle_Shape.PerformClick()
        Harness.Pump()
        Dim c = F.Circular_Shape
        c.shape_x1.SelectedIndex = 0
        Assert.Equal("Choose chart point", c.shape_y1.Text)
        Harness.Pump()
        Harness.ChartMouse("OnMouseUp", 10, 20)
        Assert.Equal("10", c.shape_x1.Text)
        Assert.Equal("20", c.shape_y1.Text)
        Assert.False(waiting_for_shape_x_y_point)
    End Sub

End Class
