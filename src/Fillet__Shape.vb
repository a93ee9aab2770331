''' <summary>
''' Adds a fillet shape to the cross-section plotted on MAD_Propz.Chart, or replaces the shape being
''' edited. The shape is a region bounded by an arc and closed at a corner point. On load the form
''' fills the material combos from homo_mat_array and compo_mat_array, and picking a material copies
''' its moduli and Poisson's ratio into the boxes through a deferred Update_Material_Properties.
''' ok_Click validates the inputs, builds the outline from the corner, a tangent point and the angle
''' theta, adds it as a chart series and stores its modulus-weighted section properties in row
''' num_shapes of the shared arrays. It then refreshes totals, overlays and load and stress displays
''' before testing for intersections. The coordinate combos switch to chart point-picking mode, and
''' closing the form returns control to Modify_Shapes or MAD_Propz.
''' </summary>
Public Class Fillet__Shape

#Region " Loading And Closing Form "

    Private Sub Fillet__Shape_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form refuses to open once more than 30 shapes exist, unless it is replacing an
        ' existing shape. Close is posted with BeginInvoke because a form cannot be closed
        ' directly while its Load handler is still running.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Return
        End If

        ' The main form is disabled while this dialog is open, so input goes only here until
        ' FormClosed re-enables a parent.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        TopMost = True

        Location = MAD_Propz.centerForm(Me)
        If units_toggle <> "metric" Then
            x1_label.Text = "in"
            y1_label.Text = "in"
            x2_label.Text = "in"
            y2_label.Text = "in"
            E_label.Text = "Msi"
            G_label.Text = "Msi"
        End If

        ' With no shapes yet there are no chart points to pick, so the coordinate combos become
        ' plain text entry.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
            shape_x2.DropDownStyle = ComboBoxStyle.Simple
            shape_y2.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' Homogeneous materials are listed first and composites after them;
        ' Update_Material_Properties searches in the same order, so a name present in both
        ' resolves to the homogeneous entry.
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

    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties every TextBox and ComboBox except color_list, then reloads the eleven color names,
    ''' which match the cases handled in ok_Click.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        Dim c As Control

        For Each c In Controls
            If c.Name <> "color_list" Then
                If TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox" Then c.Text = ""
            End If
        Next

        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})

    End Sub

    ''' <summary>
    ''' Runs on every close, whether from OK, Cancel or the load-time limit. In edit mode it returns
    ''' to Modify_Shapes if that form still exists, otherwise to the main form, and always clears
    ''' editing_shape.
    ''' </summary>
    Private Sub Fillet__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()
        If editing_shape Then
            If Modify_Shapes.Created Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If
            editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If

        MAD_Propz.Chart.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Validates input, builds the fillet outline and registers it as shape number num_shapes
    ''' across shape_names, shape_colors, shape_types, sect_props and shape_form_data. It then
    ''' redraws the dependent chart overlays and clears loads and results, because they no longer
    ''' match the changed section. Any early Return leaves the form open so the user can correct the
    ''' field that was focused.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        Dim c As Object
        Dim cx, cy, area As Double
        Dim c_array(2) As Double
        Dim EIxx, EIyy, EIxy As Double
        Dim inertia_array(3) As Double
        Dim n As Integer
        Dim ixx, ixy, iyy As Double
        Dim x_chart() As Double
        Dim y_chart() As Double
        Dim E_mod As Double
        Dim prin_angle As Double
        Dim x_pts(,) As Double
        Dim max_range, max_range_x, delta_x, axis_len, x_fold, y_fold, corner_x, corner_y, fold_dist, dist_center_x, dist_center_y, alpha, rad, c_x, c_y As Double
        Dim arc2 As Double
        Dim i As Integer

        ' The magnitude check runs over all numeric fields before the per-field checks. c is an
        ' Object, so Text and Focus are late-bound, and the comparison converts the text to a
        ' number.
        For Each c In Controls
            If (TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox") And (c.Name <> "color_list" And c.Name <> "shape_name") Then
                If IsNumeric(c.text) AndAlso (c.text > 1E+10 Or c.text < -1E+10) Then
                    MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                    c.focus()
                    Return
                End If
            End If
        Next

        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Return
        ElseIf Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Return
        ElseIf color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Return
        ElseIf (Strings.Right(shape_name.Text, 5) = "_fill") Or (shape_name.Text = "epszz") Or (shape_name.Text = "sigzz") Or (shape_name.Text = "centroid") Or (shape_name.Text = "centroids") Or (shape_name.Text = "prin1") Or (shape_name.Text = "prin2") Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Return
        ElseIf IsNumeric(shape_x1.Text) = False Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Return
        ElseIf IsNumeric(shape_y1.Text) = False Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Return
        ElseIf IsNumeric(shape_x2.Text) = False Then
            MsgBox("x2 must be a number.", MsgBoxStyle.Exclamation)
            shape_x2.Focus()
            Return
        ElseIf IsNumeric(shape_y2.Text) = False Then
            MsgBox("y2 must be a number.", MsgBoxStyle.Exclamation)
            shape_y2.Focus()
            Return
        ElseIf Not (IsNumeric(theta.Text) And Val(theta.Text) >= 5 And Val(theta.Text) <= 175) Then
            MsgBox("Theta must be an angle between 5 and 175 degrees.", MsgBoxStyle.Exclamation)
            theta.Focus()
            Return
        ElseIf Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Return
        ElseIf Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Return
        ElseIf IsNumeric(nu.Text) = False Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Return
        Else
            ' When editing, the old shape is deleted first, so the uniqueness loop below does not
            ' reject the shape's own unchanged name. name_taken_by_another_shape guards against
            ' renaming onto a different existing shape.
            If editing_shape Then
                If name_taken_by_another_shape(shape_name) Then Return
                Modify_Shapes.Close()
                Shape_Modify.delete_shape(shape_for_editing)
                editing_shape = False
            End If

            ' The count is incremented before the geometry is checked. Every later failure must
            ' undo it, either through the decrement on coincident points or through delete_shape.
            If num_shapes = 0 Then
                num_shapes = 1
                shape_names(num_shapes) = shape_name.Text
            Else
                For i = 1 To num_shapes
                    If shape_names(i) = shape_name.Text Then
                        MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                        shape_name.Text = ""
                        shape_name.Focus()
                        Return
                    End If
                Next
                num_shapes = num_shapes + 1
                shape_names(num_shapes) = shape_name.Text
            End If

            shape_colors(num_shapes) = color_list.Text
            ' E_mod holds the axial modulus as entered, so every stiffness value below is
            ' modulus-weighted.
            E_mod = Val(modulus.Text)
            shape_types(num_shapes) = "Fillet"
            ' Point 1 is the corner where the two straight edges meet, and point 2 is where the
            ' arc touches the first edge. alpha is the opening angle theta in radians.
            alpha = (3.14159265 / 180) * Val(theta.Text)
            x_fold = Val(shape_x2.Text)
            y_fold = Val(shape_y2.Text)
            corner_x = Val(shape_x1.Text)
            corner_y = Val(shape_y1.Text)
            If corner_x = x_fold And corner_y = y_fold Then
                MsgBox("Points 1 and 2 cannnot be coincident.", MsgBoxStyle.Exclamation)
                num_shapes = num_shapes - 1
                shape_x1.Focus()
                Return
            End If

            fold_dist = distance_2points(corner_x, corner_y, x_fold, y_fold)
            ' rad is the distance from the corner to the arc centre, not the arc radius: the
            ' centre lies on the angle bisector at fold_dist / cos(alpha/2). Example: with the
            ' corner at (0,0), point 2 at (1,0) and theta = 90, fold_dist = 1 and rad = 1.414.
            rad = fold_dist / Math.Cos(alpha / 2)
            delta_x = fold_dist * Math.Tan(alpha / 2)
            ' arc2 is used as the direction of the edge from the corner to point 2, measured from
            ' +x. Because GetAngle's absolute value covers only 0 to pi, points below the corner
            ' are mapped to 2*pi - arc2 so that the direction spans the full circle.
            arc2 = Math.Abs(GetAngle(x_fold, y_fold, corner_x, corner_y, corner_x + 1, corner_y))
            If y_fold < corner_y Then
                arc2 = 3.14159265 + (3.14159265 - arc2)
            End If

            ' The centre lies along the bisector at arc2 + alpha/2. In the example, arc2 = 0 gives
            ' the centre 1.414*(cos 45, sin 45) = (1,1).
            dist_center_x = corner_x + rad * Math.Cos(arc2 + alpha / 2)
            dist_center_y = corner_y + rad * Math.Sin(arc2 + alpha / 2)

            ' The second tangent point sits on the other edge at the same distance from the
            ' corner, at arc2 + alpha. In the example that is (0,1), so the arc of radius 1 about
            ' (1,1) runs from (1,0) to (0,1).
            c_x = corner_x + fold_dist * Math.Cos(arc2 + alpha)
            c_y = corner_y + fold_dist * Math.Sin(arc2 + alpha)

            x_pts = draw_arc_3points(dist_center_x, dist_center_y, x_fold, y_fold, c_x, c_y, theta_step)
            ' x_pts rows run from 1 to n, while the chart arrays start at 0. The arrays hold n arc
            ' points, then the corner at index n, then a copy of the first point at n + 1 to close
            ' the outline.
            n = UBound(x_pts)
            ReDim x_chart(n + 1), y_chart(n + 1)
            For i = 1 To n
                x_chart(i - 1) = x_pts(i, 1)
                y_chart(i - 1) = x_pts(i, 2)
            Next

            x_chart(n) = corner_x
            y_chart(n) = corner_y
            x_chart(n + 1) = x_chart(0)
            y_chart(n + 1) = y_chart(0)

            MAD_Propz.Chart.Series.Add(shape_name.Text)
            MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
            MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(x_chart, y_chart)
            MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

            ' The polygon routines give a signed area, and a negative value means the points run
            ' the other way. Reversing the points makes the stored area and the inertia terms come
            ' out with consistent signs.
            If Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text)) < 0 Then
                reverse_points(shape_name.Text)
            End If

            area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))
            c_array = polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
            cx = c_array(1)
            cy = c_array(2)
            inertia_array = polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))
            ixx = inertia_array(1)
            EIxx = ixx * E_mod
            iyy = inertia_array(2)
            EIyy = iyy * E_mod
            ixy = inertia_array(3)
            EIxy = ixy * E_mod

            ' sect_props row layout: 0 modulus, 1 area, 2 and 3 centroid, then 4 to 9 the
            ' E-weighted area moments EA, EA*cx, EA*cx^2, EA*cy, EA*cy^2 and EA*cx*cy, and 10 to
            ' 12 EIxx, EIyy and EIxy.
            sect_props(num_shapes, 0) = Val(modulus.Text)
            sect_props(num_shapes, 1) = area
            sect_props(num_shapes, 2) = cx
            sect_props(num_shapes, 3) = cy

            sect_props(num_shapes, 4) = area * E_mod
            sect_props(num_shapes, 5) = area * E_mod * cx
            sect_props(num_shapes, 6) = area * E_mod * cx ^ 2
            sect_props(num_shapes, 7) = area * E_mod * cy
            sect_props(num_shapes, 8) = area * E_mod * cy ^ 2
            sect_props(num_shapes, 9) = area * E_mod * cx * cy
            sect_props(num_shapes, 10) = EIxx
            sect_props(num_shapes, 11) = EIyy
            sect_props(num_shapes, 12) = EIxy

            ' These are the principal values (EIxx+EIyy)/2 +/- sqrt(EIxy^2 + ((EIxx-EIyy)/2)^2).
            ' Example: EIxx = 4, EIyy = 4, EIxy = 1 gives 5 and 3.
            sect_props(num_shapes, 13) = (1 / 2) * (EIxx + EIyy) + ((EIxy ^ 2 + ((1 / 2) * (EIxx - EIyy)) ^ 2) ^ 0.5)
            sect_props(num_shapes, 14) = (1 / 2) * (EIxx + EIyy) - ((EIxy ^ 2 + ((1 / 2) * (EIxx - EIyy)) ^ 2) ^ 0.5)

            shape_min_x(num_shapes) = x_chart.Min
            shape_max_x(num_shapes) = x_chart.Max

            ' When EIxx and EIyy agree within a relative 1e-4, the atan formula would divide by
            ' nearly zero. In that case the angle is set to 45 degrees if EIxy is non-zero, or 0
            ' if it is not.
            If Math.Abs(1 - EIxx / EIyy) < 0.0001 Then
                If Not (EIxy < 1E-08 And EIxy > -1E-08) Then
                    sect_props(num_shapes, 15) = 45
                Else
                    sect_props(num_shapes, 15) = 0
                End If
            Else
                ' The principal angle is half of atan(2*EIxy/(EIyy-EIxx)), in degrees. Example:
                ' EIxx = 2, EIyy = 4, EIxy = 1 gives 0.5*atan(1) = 22.5.
                sect_props(num_shapes, 15) = (1 / 2) * (180 / 3.14159265) * Math.Atan(2 * EIxy / (EIyy - EIxx))
            End If

            ' Columns 16 to 18 are assigned from the box text and converted implicitly; validation
            ' above has already confirmed the text is numeric.
            sect_props(num_shapes, 16) = shear_modulus.Text
            sect_props(num_shapes, 17) = nu.Text
            sect_props(num_shapes, 18) = theta.Text
            sect_props(num_shapes, 19) = 0
            sect_props(num_shapes, 20) = 0
            ' shape_form_data keeps the raw entered coordinates, so the shape can be reloaded into
            ' this form for editing. Slots 3 and 4 are zeroed because a fillet has no third point.
            shape_form_data(num_shapes, 1) = shape_x1.Text
            shape_form_data(num_shapes, 2) = shape_y1.Text
            shape_form_data(num_shapes, 3) = 0
            shape_form_data(num_shapes, 4) = 0
            shape_form_data(num_shapes, 5) = shape_x2.Text
            shape_form_data(num_shapes, 6) = shape_y2.Text

            ' This must run after the row is fully written, because the principal-axis code below
            ' reads row 0 of sect_props.
            update_propz_tot()

            ' Color names not listed here leave the series at the chart's default color. The fill
            ' series created below copies whatever color is set here, so this step must come
            ' first.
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

            ' The first shape sets the plot extents outright; later shapes only widen them.
            ' max_range and max_range_x add 10% padding and are used only to size the principal
            ' axes.
            If num_shapes = 1 Then
                xmin = x_chart.Min
                xmax = x_chart.Max
                ymin = y_chart.Min
                ymax = y_chart.Max
            Else
                If x_chart.Min() < xmin Then xmin = x_chart.Min()
                If x_chart.Max() > xmax Then xmax = x_chart.Max()
                If y_chart.Min() < ymin Then ymin = y_chart.Min()
                If y_chart.Max() > ymax Then ymax = y_chart.Max()
            End If

            max_range = 1.1 * Math.Abs(ymin - ymax)
            max_range_x = 1.1 * Math.Abs(xmin - xmax)

            center_chart()

            ' A companion "<name>_fill" point series is created for every shape, even when fill is
            ' off. fill_shapes then redraws all fills so that the new shape is included.
            MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
            MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
            MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
            MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
            MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

            If fill_toggle Then
                clear_fill()
                fill_shapes()
            End If

            ' The first shape turns the principal axes on. Each axis is drawn as three points
            ' through the point in columns 2 and 3 of row 0, reaching axis_len in both directions.
            ' prin2 uses the sin/cos swap to lie perpendicular to prin1, at the angle taken from
            ' column 13 of row 0 in degrees.
            If principal_toggle Or num_shapes = 1 Then

                axis_len = 2 * Math.Max(max_range_x, max_range)
                prin_angle = (3.14159265 / 180) * sect_props(0, 13)

                MAD_Propz.Chart.Series("prin1").Points.Clear()
                MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + axis_len * Math.Cos(prin_angle), sect_props(0, 3) + axis_len * Math.Sin(prin_angle))
                MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
                MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - axis_len * Math.Cos(prin_angle), sect_props(0, 3) - axis_len * Math.Sin(prin_angle))

                MAD_Propz.Chart.Series("prin2").Points.Clear()
                MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + axis_len * Math.Sin(prin_angle), sect_props(0, 3) - axis_len * Math.Cos(prin_angle))
                MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
                MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - axis_len * Math.Sin(prin_angle), sect_props(0, 3) + axis_len * Math.Cos(prin_angle))

                principal_toggle = True

            End If

            ' The centroid overlays are refreshed by removing their series and toggling them back
            ' on, so the redraw picks up the new totals. For the first shape the flag is forced
            ' off so the toggle turns the overlay on.
            If num_shapes = 1 Then
                centroid_toggle = False
                Call toggle_centroid()
            Else
                If centroid_toggle Then
                    MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
                    centroid_toggle = False
                    toggle_centroid()
                End If
            End If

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

            ' The label goes on the second outline point, Points(1), which is an arc point and not
            ' the corner.
            If names_toggle Then
                MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
                MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
                MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
                MAD_Propz.Chart.Series(shape_name.Text).Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            End If

            If coord_sys_toggle Then update_coord_sys()
            clear_stress_strain_plots()

            ' The section has changed, so loads, stress and strain extremes, and twist results
            ' from the previous section are reset rather than left showing values that no longer
            ' apply.
            sect_loads(1) = 0
            sect_loads(2) = 0
            sect_loads(3) = 0
            sect_loads(4) = 0
            sect_loads(5) = 0
            sect_loads(6) = 0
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

            Call clear_batch_results()

            ' Flips are applied about the corner after the properties are stored. Both boxes can
            ' be checked together.
            If flip_x_check.Checked Then
                flip_shape(shape_name.Text, corner_x, corner_y, "Vertical")
            End If

            If flip_y_check.Checked Then
                flip_shape(shape_name.Text, corner_x, corner_y, "Horizontal")
            End If

            ' Intersection tests run on the fully registered shape, so a failure must call
            ' delete_shape to remove its series, its array entries and its count.
            If shape_intersects_another(shape_name.Text) Then
                MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
                delete_shape(shape_name.Text)
                Return
            End If

            If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
                MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
                delete_shape(shape_name.Text)
                Return
            End If

            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Choosing an item in any of the four coordinate combos starts point-picking: this form is
    ''' disabled and sent back, MAD_Propz is enabled with enlarged markers and chart, and
    ''' waiting_for_shape_x_y_point is set. The pair shows placeholder text until it is replaced,
    ''' and ok_Click rejects that text as non-numeric.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        Call clear_stress_strain_plots()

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

    Private Sub shape_y1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        Call clear_stress_strain_plots()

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

    Private Sub shape_x2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_x2.SelectedIndexChanged
        Call clear_stress_strain_plots()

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

    Private Sub shape_y2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_y2.SelectedIndexChanged
        Call clear_stress_strain_plots()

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
    ''' The update is posted with BeginInvoke so it runs after this handler returns. Otherwise the
    ''' combo would write the selected material name into its Text after the numbers had been set.
    ''' mat_switch carries the selected name to the deferred call.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Delegate Sub combodelegate()

    ''' <summary>
    ''' Fills the modulus, shear modulus and Poisson boxes from the material named in mat_switch.
    ''' Homogeneous materials use columns 2, 4 and 5, and composites use columns 11, 13 and 14.
    ''' </summary>
    Private Sub Update_Material_Properties()
        Dim i As Integer

        For i = 1 To num_materials
            If homo_mat_array(i, 1) = mat_switch Then Exit For
        Next

        ' If the loop finishes without Exit For, i equals num_materials + 1, which is how the code
        ' detects that no homogeneous material matched. If no composite matches either, the boxes
        ' keep their current text.
        If i > num_materials Then
            For i = 1 To num_composites
                If compo_mat_array(i, 1) = mat_switch Then
                    modulus.Text = compo_mat_array(i, 11)
                    shear_modulus.Text = compo_mat_array(i, 13)
                    nu.Text = compo_mat_array(i, 14)
                    Return
                End If
            Next
            Return
        End If

        modulus.Text = homo_mat_array(i, 2)
        shear_modulus.Text = homo_mat_array(i, 4)
        nu.Text = homo_mat_array(i, 5)
    End Sub

End Class
