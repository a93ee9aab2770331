''' <summary>
''' Dialog that turns two entered points, an angle theta and a thickness t into a curved band, draws
''' it as a closed line series on the MAD_Propz chart, and stores its geometry, material and section
''' properties in shared arrays indexed by num_shapes. Loading disables the main window and fills
''' the material combo boxes, and closing gives control back to Modify_Shapes or MAD_Propz depending
''' on editing_shape. ok_Click validates each input and builds the outline from draw_arc_3points and
''' draw_circle. It then computes area, centroid and rigidities from the chart series and refreshes
''' totals, fill, principal axes, centroids and labels before testing for intersections. Choosing a
''' coordinate combo item hands control to the chart with waiting_for_shape_x_y_point set, and
''' choosing a material fills modulus, shear modulus and Poisson's ratio through a deferred call.
''' </summary>
Public Class Radius__Shape

    ''' <summary>
    ''' Parameterless delegate used with BeginInvoke so that Update_Material_Properties runs only
    ''' after the current combo box event has finished.
    ''' </summary>
    Delegate Sub combodelegate()

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blanks every text box and combo box except color_list, then rebuilds the color list; these
    ''' names are the ones the Select Case in ok_Click maps to chart colors, and a name with no
    ''' matching Case there leaves the series color unchanged.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If Not ctrl.Name = "color_list" And (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") Then
                ctrl.Text = ""
            End If
        Next

        ' Items are cleared before AddRange so that repeated presses do not duplicate the colors.
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})

    End Sub

    ''' <summary>
    ''' restore_shape_for_editing runs first, and only then is it decided which window gets control
    ''' back.
    ''' </summary>
    Private Sub Radius__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()

        ' When a shape was being edited and the Modify_Shapes list still exists, that list is
        ' brought back on top; if it has been closed, MAD_Propz is re-enabled instead. A
        ' successful ok_Click closes Modify_Shapes and clears editing_shape before closing this
        ' form, so that path reaches the outer Else.
        If editing_shape Then
            If Modify_Shapes.Created Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If

            ' Reset so that the next opening of the dialog starts as a new shape rather than an
            ' edit.
            editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If

        MAD_Propz.Chart.Focus()

    End Sub

    Private Sub Radius__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only new shapes are limited, because an edited shape is deleted and added again in
        ' ok_Click; the test is strictly greater than 30, so the dialog still opens while
        ' num_shapes is 30.
        If num_shapes > 30 And Not editing_shape Then

            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' Close is queued with BeginInvoke rather than called directly, so it runs after the
            ' Load handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub

        Else
            ' The main window stays disabled while this dialog is open; FormClosed re-enables it
            ' or Modify_Shapes.
            MAD_Propz.Enabled = False
            MAD_Propz.TopMost = True

            Me.TopMost = True
            Me.Location = MAD_Propz.centerForm(Me)

            'CHANGES lABELS ON FORM TO IMPERIAL UNITS
            If Not units_toggle = "metric" Then
                x1_label.Text = "in"
                y1_label.Text = "in"
                x2_label.Text = "in"
                y2_label.Text = "in"
                t_label.Text = "in"
                E_label.Text = "Msi"
                G_label.Text = "Msi"
            End If

            ' With no shapes yet, the Simple style shows no drop-down list, so coordinates can
            ' only be typed; otherwise choosing an item starts chart point picking through the
            ' SelectedIndexChanged handlers below.
            If num_shapes = 0 Then
                shape_x1.DropDownStyle = ComboBoxStyle.Simple
                shape_y1.DropDownStyle = ComboBoxStyle.Simple
                shape_x2.DropDownStyle = ComboBoxStyle.Simple
                shape_y2.DropDownStyle = ComboBoxStyle.Simple
            End If

            Dim i As Integer

            ' The same material names go into all three property combos, homogeneous materials
            ' first and then composites, which is also the order Update_Material_Properties
            ' searches; both arrays are 1-based with the name in column 1.
            For i = 1 To num_materials
                modulus.Items.Add(homo_mat_array(i, 1))
                shear_modulus.Items.Add(homo_mat_array(i, 1))
                nu.Items.Add(homo_mat_array(i, 1))
            Next

            For i = 1 To num_composites
                modulus.Items.Add(compo_mat_array(i, 1))
                shear_modulus.Items.Add(compo_mat_array(i, 1))
                nu.Items.Add(compo_mat_array(i, 1))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Validates inputs, registers the shape in the shared arrays, builds its outline and derived
    ''' properties, then updates the chart; any Exit Sub in the validation block leaves num_shapes
    ''' unchanged and the dialog open.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        Dim xc, yc, area As Double
        Dim shape_centroid(2) As Double
        Dim i As Integer
        Dim Ixx, Iyy, Ixy, EIxx, EIyy, EIxy As Double
        Dim shape_inertias(3) As Double

        'VERIFY VALUES BEING ENTERED ARE NOT TOO BIG
        Dim ctrl As Object
        ' Only controls whose text parses as a number are range-checked here; non-numeric text is
        ' left to the specific checks below, and the name and color fields are skipped since their
        ' text is not a quantity.
        For Each ctrl In Me.Controls
            If ((TypeName(ctrl) = "TextBox") Or (TypeName(ctrl) = "ComboBox")) And ((ctrl.name <> "color_list") And (ctrl.name <> "shape_name")) Then
                If IsNumeric(ctrl.text) Then
                    If (ctrl.text > 1.0E+10) Or (ctrl.text < -1.0E+10) Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        ctrl.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

        'ALL THE ERROR CHECKING BELOW VERIFY VALID PARAMETERS ARE ENTERED IN TEXT BOX ###############################################################################################
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        If color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        ' Names ending in "_fill" or equal to "centroid", "centroids", "prin1" or "prin2" would
        ' clash with series this form adds or looks up on the same chart, for example the
        ' companion series shape_name + "_fill".
        If Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        If Not IsNumeric(shape_x1.Text) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(shape_y1.Text) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(shape_x2.Text) Then
            MsgBox("x2 must be a number.", MsgBoxStyle.Exclamation)
            shape_x2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(shape_y2.Text) Then
            MsgBox("y2 must be a number.", MsgBoxStyle.Exclamation)
            shape_y2.Focus()
            Exit Sub
        End If

        If Not IsNumeric(shape_t1.Text) Then
            MsgBox("t must be a number.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        ' IsNumeric has already passed, so CDbl here cannot fail on the text.
        If Not CDbl(shape_t1.Text) > 0 Then
            MsgBox("t must be greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        If Not IsNumeric(theta.Text) Then
            MsgBox("Theta must be a angle (in degrees).", MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub
        End If

        ' Within 5 to 175 degrees both cos(theta/2) and tan(theta/2) stay at least about 0.044, so
        ' Radius below is at most about 23 times L and the arc radius Delta at least about 0.044
        ' times L.
        If Not (CDbl(theta.Text) >= 5 And CDbl(theta.Text) <= 175) Then
            MsgBox("Theta must be between 5 and 175 degrees.", MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub
        End If


        ' The value must also be strictly positive; a modulus of 0 would make EA and every
        ' rigidity computed below zero.
        If Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If

        If Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If

        If Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        ' For an edit, the name is checked with name_taken_by_another_shape, and the old shape is
        ' then removed with delete_shape so the edited one is added again as a new entry;
        ' editing_shape is cleared here so FormClosed takes the new-shape path.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False
        End If

        ' num_shapes becomes the 1-based index of the new shape in shape_names, shape_colors,
        ' shape_types, sect_props and shape_form_data; it is incremented before any of them is
        ' written.
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
            Dim j As Integer
            ' A duplicate clears the name field and exits before num_shapes changes.
            For j = 1 To num_shapes
                If shape_names(j) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next
            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text
        End If

        'ADD NAMES, COLORS AND TYPE TO GLOBAL ARRAYS
        shape_colors(num_shapes) = color_list.Text

        Dim E_mod As Double
        E_mod = Val(modulus.Text)

        shape_types(num_shapes) = "Radius"

        Dim theta_rad, L As Double
        ' pi/180 converts degrees to radians.
        theta_rad = 0.0174532925 * Val(theta.Text)

        ' Point 1 (xback, yback) is the corner where the two tangent legs start, and point 2
        ' (xontop, yontop) is where the first leg touches the arc.
        Dim xontop, yontop, xback, yback, t1, Radius As Double
        xontop = Val(shape_x2.Text)
        yontop = Val(shape_y2.Text)
        xback = Val(shape_x1.Text)
        yback = Val(shape_y1.Text)
        t1 = Val(shape_t1.Text)

        ' Coincident points give L = 0 and no direction; num_shapes is decremented to undo the
        ' increment above, since this check runs after the name was stored.
        If xback = xontop And yback = yontop Then
            MsgBox("Points 1 and 2 cannnot be coincident.", MsgBoxStyle.Exclamation)
            num_shapes = num_shapes - 1
            shape_x1.Focus()
            Exit Sub
        End If

        ' Radius is the distance from point 1 to the arc centre, not the arc radius: the centre
        ' lies on the bisector of theta at point 1, and both legs of length L are tangent to a
        ' circle of radius Delta = L tan(theta/2) there. Example: L = 1 and theta = 90 give Radius
        ' = 1.414 and Delta = 1.
        L = distance_2points(xback, yback, xontop, yontop)
        Radius = L / Math.Cos(theta_rad / 2)

        Dim Delta, angle_from_point_1_to_point_2 As Double
        Delta = L * Math.Tan(theta_rad / 2)

        ' GetAngle is given point 2, point 1 and a point one unit to the right of point 1; the
        ' absolute value loses the side, so when point 2 lies below point 1 the angle is mirrored
        ' to 2*pi minus it, e.g. pi/2 becomes 3*pi/2, giving a direction between 0 and 2*pi.
        angle_from_point_1_to_point_2 = Math.Abs(GetAngle(xontop, yontop, xback, yback, xback + 1, yback))
        If yontop < yback Then
            angle_from_point_1_to_point_2 = 3.14159265 + (3.14159265 - angle_from_point_1_to_point_2)
        End If

        ' The centre sits Radius away from point 1, half of theta past the first leg. Example:
        ' point 1 at (0,0), point 2 at (1,0) and theta 90 give a direction of 0 and a centre at
        ' (1,1).
        xc = xback + Radius * Math.Cos(angle_from_point_1_to_point_2 + theta_rad / 2)
        yc = yback + Radius * Math.Sin(angle_from_point_1_to_point_2 + theta_rad / 2)

        Dim xontop_radius, yontop_radius As Double
        ' Point 2 rotated about point 1 by theta is the second tangent point, also L from point 1;
        ' in the example it is (0,1), which is Delta = 1 from the centre (1,1), just as point 2
        ' is.
        xontop_radius = xback + L * Math.Cos(angle_from_point_1_to_point_2 + theta_rad)
        yontop_radius = yback + L * Math.Sin(angle_from_point_1_to_point_2 + theta_rad)

        ' Inner arc of radius Delta from point 2 to the rotated point around the centre, sampled
        ' with theta_step; rows are 1-based with x in column 1 and y in column 2, as the copy loop
        ' below reads them.
        Dim arc_array As Double(,) = draw_arc_3points(xc, yc, xontop, yontop, xontop_radius, yontop_radius, theta_step)

        Dim end_angle_1 As Double
        ' Directions of the two tangent points seen from the centre, in degrees; as with the leg
        ' angle, the absolute value is mirrored to 360 minus it when the point is below the
        ' centre, so both lie between 0 and 360.
        end_angle_1 = Math.Abs(degrees(GetAngle(xc - 1, yc, xc, yc, xontop, yontop)))
        If yontop < yc Then
            end_angle_1 = 360 - end_angle_1
        End If

        Dim end_angle_2 As Double
        end_angle_2 = Math.Abs(degrees(GetAngle(xc - 1, yc, xc, yc, xontop_radius, yontop_radius)))
        If yontop_radius < yc Then
            end_angle_2 = 360 - end_angle_2
        End If

        ' Directions more than 180 apart straddle the 0/360 seam, so the smaller one is raised by
        ' 360 to keep the outer arc on the same short side as the inner arc. Example: 350 and 10
        ' become 350 and 370, a 20 degree span.
        If Math.Abs(end_angle_1 - end_angle_2) > 180 Then
            If end_angle_1 < end_angle_2 Then
                end_angle_1 = end_angle_1 + 360
            Else
                end_angle_2 = end_angle_2 + 360
            End If
        End If

        Dim arc_start As Double
        Dim arc_end As Double

        ' draw_circle is given the two angles in increasing order.
        If end_angle_1 < end_angle_2 Then
            arc_start = end_angle_1
            arc_end = end_angle_2
        Else
            arc_start = end_angle_2
            arc_end = end_angle_1
        End If

        ' Outer arc of radius Delta + t1 around the same centre over the same span, so the band
        ' between the two arcs is t1 thick.
        Dim circle_array As Double(,) = draw_circle(xc, yc, Delta + t1, arc_start, arc_end, theta_step)
        Dim countbottom, counttop As Integer
        countbottom = UBound(arc_array, 1)
        counttop = UBound(circle_array, 1)

        ' VB array bounds are upper indexes, so each array has countbottom + counttop + 1 slots:
        ' the inner arc, then the outer arc, then one closing point.
        Dim xs(countbottom + counttop), ys(countbottom + counttop) As Double
        For i = 1 To countbottom
            xs(i - 1) = arc_array(i, 1)
            ys(i - 1) = arc_array(i, 2)
        Next
        ' The outer arc is copied in reverse so that the outline runs along the inner arc and back
        ' along the outer one without crossing. Example: 3 arc rows and 3 circle rows fill slots
        ' 0-2 with arc rows 1-3 and slots 3-5 with circle rows 3, 2, 1.
        For i = countbottom + 1 To countbottom + counttop
            xs(i - 1) = circle_array(countbottom + counttop - i + 1, 1)
            ys(i - 1) = circle_array(countbottom + counttop - i + 1, 2)
        Next

        ' Repeating the first point closes the polygon that the area, centroid and inertia
        ' routines read from the series.
        xs(countbottom + counttop) = xs(0)
        ys(countbottom + counttop) = ys(0)

        'ADD SERIES TO CHART
        MAD_Propz.Chart.Series.Add(shape_name.Text)

        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line

        ' The chart series is where the geometry is read from: area, centroid and inertias below
        ' are all computed from it, after any reversal.
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(xs, ys)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        '#################################################################################################

        'IF THE POINTS ARE ENTERED IN CW DIRECTION, REVERSE ORDER OF POINT DEFINITIONS SO TRIANGULATION ROUTINE WORKS

        If Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) < 0 Then
            reverse_points(shape_name.Text)
        End If

        '#################################################################################################

        area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))

        'CALCULATES SECTION CENTROID #####################################################################
        shape_centroid = polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
        ' xc and yc are reused; from here on they hold the shape centroid, not the arc centre.
        xc = shape_centroid(1)
        yc = shape_centroid(2)

        'CALCULATES AREA MOMENTS OF INERTIA AND BENDING RIGIDITIES OF A SHAPE #################################

        shape_inertias = polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))
        Ixx = shape_inertias(1)
        ' Each bending rigidity is the matching area moment scaled by the axial modulus E_mod.
        EIxx = Ixx * E_mod

        Iyy = shape_inertias(2)
        EIyy = Iyy * E_mod

        Ixy = shape_inertias(3)
        EIxy = Ixy * E_mod

        'CALCULATES SECTION PROPERTIES, PRINCPLE CENTROIDAL AREA MOMENTS OF INERTIA AND THERE ORIENTATION#################################################################

        sect_props(num_shapes, 0) = Val(modulus.Text)
        sect_props(num_shapes, 1) = area
        sect_props(num_shapes, 2) = xc
        sect_props(num_shapes, 3) = yc
        sect_props(num_shapes, 4) = area * E_mod
        sect_props(num_shapes, 5) = area * E_mod * xc
        sect_props(num_shapes, 6) = area * E_mod * xc ^ 2
        sect_props(num_shapes, 7) = area * E_mod * yc
        sect_props(num_shapes, 8) = area * E_mod * yc ^ 2
        sect_props(num_shapes, 9) = area * E_mod * xc * yc

        sect_props(num_shapes, 10) = EIxx
        sect_props(num_shapes, 11) = EIyy
        sect_props(num_shapes, 12) = EIxy

        ' Principal rigidities come from Mohr's circle: the mean plus and minus sqrt(EIxy^2 +
        ' ((EIxx - EIyy)/2)^2). Example: EIxx = 4, EIyy = 2 and EIxy = 0 give 4 and 2.
        sect_props(num_shapes, 13) = 0.5 * (EIxx + EIyy) + (EIxy ^ 2 + (0.5 * (EIxx - EIyy)) ^ 2) ^ 0.5
        sect_props(num_shapes, 14) = 0.5 * (EIxx + EIyy) - (EIxy ^ 2 + (0.5 * (EIxx - EIyy)) ^ 2) ^ 0.5
        ' The shape's x range is stored from the outline as built, before any flip below.
        shape_min_x(num_shapes) = xs.Min
        shape_max_x(num_shapes) = xs.Max

        ' When EIxx and EIyy agree to within 0.01 percent, the atan argument would divide by
        ' nearly zero, so the angle is set directly: 45 degrees if EIxy is not within 1e-8 of
        ' zero, otherwise 0.
        If Math.Abs(1.0 - (EIxx / EIyy)) < 0.0001 Then
            If Not (EIxy < 0.00000001 And EIxy > -0.00000001) Then
                sect_props(num_shapes, 15) = 45.0
            Else
                sect_props(num_shapes, 15) = 0.0
            End If
        Else
            ' 28.6478... is 90/pi, so this is half of atan(2 EIxy / (EIyy - EIxx)) in degrees.
            ' Example: EIxx = 3, EIyy = 1 and EIxy = 1 give atan(-1) = -45 degrees, halved to
            ' -22.5.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * EIxy / (EIyy - EIxx))
        End If

        ' Columns 16-18 hold shear modulus, Poisson's ratio and theta; columns 19-20 are set to
        ' zero.
        sect_props(num_shapes, 16) = CDbl(shear_modulus.Text)
        sect_props(num_shapes, 17) = CDbl(nu.Text)
        sect_props(num_shapes, 18) = CDbl(theta.Text)
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        ' Raw form inputs are kept per shape: point 1 in columns 1-2, point 2 in 5-6 and t in 7,
        ' with 3-4 set to zero.
        shape_form_data(num_shapes, 1) = CDbl(shape_x1.Text)
        shape_form_data(num_shapes, 2) = CDbl(shape_y1.Text)
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = CDbl(shape_x2.Text)
        shape_form_data(num_shapes, 6) = CDbl(shape_y2.Text)
        shape_form_data(num_shapes, 7) = CDbl(shape_t1.Text)

        'call script to update total section properties propz_tot#######################################
        update_propz_tot()

        '############ change the shape color
        Select Case color_list.Text
            Case "black"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Black
            Case "red"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Red
            Case "yellow"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Yellow
            Case "blue"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Blue
            Case "orange"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Orange
            Case "green"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Green
            Case "magenta"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Magenta
            Case "cyan"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Cyan
            Case "purple"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Purple
            Case "coral"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Coral
            Case "gray"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Gray
        End Select

        ' xmin, xmax, ymin and ymax are the running extents over all shapes; the first shape sets
        ' them outright.
        If num_shapes = 1 Then 'if first shape added to chart then set xmin, xmax, ymin, ymax to shape min and max values
            xmin = xs.Min
            xmax = xs.Max
            ymin = ys.Min
            ymax = ys.Max
        Else 'else, reset xmin, xmax, ymin, ymax if shape has min and max values outside of current range for these
            If xs.Min < xmin Then
                xmin = xs.Min
            End If
            If xs.Max > xmax Then
                xmax = xs.Max
            End If
            If ys.Min < ymin Then
                ymin = ys.Min

            End If
            If ys.Max > ymax Then
                ymax = ys.Max
            End If
        End If

        'THE Y AND X LIMITS FOR THE CHART ARE JUST BARELY LARGER THAN NEEDED TO FIT SERIES IN CHART
        Dim ylimit As Double
        ' ylimit and xlimit only size the principal axis lines below. Example: extents of 10 by 4
        ' give xlimit 11, ylimit 4.4 and an arrow_length of 22.
        ylimit = 1.1 * Math.Abs(ymin - ymax)

        Dim xlimit As Double
        xlimit = 1.1 * Math.Abs(xmin - xmax)

        'center the chart so that max and min coordinates of all shapes are equally distance from
        'each horizontal axis edge
        center_chart()

        'ADD CHART FILL POINTS FOR SERIES IN CASE USER CHOOSES TO FILL COMPLETE SECTION######################
        MAD_Propz.Chart.Series.Add(shape_name.Text + "_fill")
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerStyle = Global.System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color


        'if shapes are filled, fill new shape
        If fill_toggle Then
            clear_fill()
            fill_shapes()
        End If

        'ADD PRINCIPLE DIRECTIONS TO CHART########################################
        If principal_toggle = True Or num_shapes = 1 Then
            Dim arrow_length As Double
            arrow_length = 2 * Math.Max(xlimit, ylimit)

            Dim arrow_angle As Double
            ' Column 13 of row 0 is multiplied by pi/180 to give the axis angle in radians.
            arrow_angle = 0.0174532925 * sect_props(0, 13)
            'PLOT PRINCIPLE AXES AT SECTIONS CENTROID
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            ' Each axis is three points: one end, the centroid and the opposite end, with each end
            ' arrow_length from the centroid.
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + arrow_length * Math.Cos(arrow_angle), sect_props(0, 3) + arrow_length * Math.Sin(arrow_angle))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - arrow_length * Math.Cos(arrow_angle), sect_props(0, 3) - arrow_length * Math.Sin(arrow_angle))

            MAD_Propz.Chart.Series("prin2").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + arrow_length * Math.Sin(arrow_angle), sect_props(0, 3) - arrow_length * Math.Cos(arrow_angle))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - arrow_length * Math.Sin(arrow_angle), sect_props(0, 3) + arrow_length * Math.Cos(arrow_angle))

            principal_toggle = True

        End If

        'add section and shape centroids to chart if the have been added before #################################

        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        Else
            If centroid_toggle Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
                centroid_toggle = False
                toggle_centroid()
            End If
        End If

        ' Same pattern for the per-shape "centroids" series.
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        Else
            If shape_centroids_toggle Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If
        End If

        ' add names to shape if name are toggled on #############################################################################
        If names_toggle Then
            ' The label goes on the zero-based Points(1), the second point of the series.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color

            MAD_Propz.Chart.Series(shape_name.Text).Font = New Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        'REDRAW COORDINATES SYSTEM AFTER ADDING NEW SHAPE
        If coord_sys_toggle Then
            update_coord_sys()
        End If

        'clear stress strain plot ...
        clear_stress_strain_plots()

        'SET LOADS BACK TO ZERO THEN RIGHT STRESS AND STRAIN LIMIT VALUES
        sect_loads(1) = 0 'Vx
        sect_loads(2) = 0 'Vy
        sect_loads(3) = 0 'Pz
        sect_loads(4) = 0 'Mx
        sect_loads(5) = 0 'My
        sect_loads(6) = 0 'Mz

        MAD_Propz.Loads_row2.Controls("Vx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = ""

        MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = ""
        sect_stress(5) = 0
        sect_stress(6) = 0

        MAD_Propz.stress_row2.Controls("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("epszz_max_value").Text = ""

        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = ""
        MAD_Propz.twist_row2.Controls("twist_value").Text = ""
        sect_stress(7) = 0
        sect_stress(8) = 0

        'Update Batch Results
        clear_batch_results()

        ' Flips use point 1 (xback, yback) as the pivot.
        If flip_x_check.Checked Then
            flip_shape(shape_name.Text, xback, yback, "Vertical")
        End If

        If flip_y_check.Checked Then
            flip_shape(shape_name.Text, xback, yback, "Horizontal")
        End If

        ' The intersection tests run last, on the final and possibly flipped outline; on failure
        ' the shape is removed with delete_shape and the dialog stays open for corrections.
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" + intersected_shape + "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            'remove the new shape from the chart
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        'determine if the new section is intersect or no ########################################################
        If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
        Else

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Choosing from a coordinate combo hands control to the chart: this form is disabled and sent
    ''' back, the point 1 fields show a prompt, and waiting_for_shape_x_y_point is set for the chart
    ''' side; the x1 and y1 handlers are identical, so either combo starts picking point 1.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged

        clear_stress_strain_plots()

        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        clear_stress_strain_plots()

        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' Same steps as the point 1 handlers, but the prompt goes into the point 2 fields.
    ''' </summary>
    Private Sub shape_x2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x2.SelectedIndexChanged

        clear_stress_strain_plots()

        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x2.Text = "Choose chart point"
        shape_y2.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True

    End Sub

    Private Sub shape_y2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y2.SelectedIndexChanged

        clear_stress_strain_plots()

        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x2.Text = "Choose chart point"
        shape_y2.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' mat_switch carries the chosen name to Update_Material_Properties, and BeginInvoke defers
    ''' that call until this event returns, so the combo box's own selection handling does not
    ''' overwrite the text written there.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    ''' <summary>
    ''' Looks up mat_switch among homogeneous materials first and then composites, and on the first
    ''' match fills all three property fields; the loop index i keeps its value through the GoTo and
    ''' selects the row. A name found in neither list changes nothing.
    ''' </summary>
    Private Sub Update_Material_Properties()

        Dim i As Integer

        For i = 1 To num_materials
            If homo_mat_array(i, 1) = mat_switch Then
                GoTo found_homo_material
            End If
        Next

        For i = 1 To num_composites
            If compo_mat_array(i, 1) = mat_switch Then
                GoTo found_composite_material
            End If
        Next
        Exit Sub

found_homo_material:
        ' Columns 2, 4 and 5 of a homogeneous row feed the axial modulus, shear modulus and
        ' Poisson's ratio fields.
        modulus.Text = homo_mat_array(i, 2)
        shear_modulus.Text = homo_mat_array(i, 4)
        nu.Text = homo_mat_array(i, 5)
        Exit Sub

found_composite_material:
        ' Composite rows use columns 11, 13 and 14 for the same three fields.
        modulus.Text = compo_mat_array(i, 11)
        shear_modulus.Text = compo_mat_array(i, 13)
        nu.Text = compo_mat_array(i, 14)

    End Sub
End Class
