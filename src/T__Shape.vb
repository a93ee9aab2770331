Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Dialog that builds a T section as a closed polygon, stores its modulus-weighted area, centroid
''' and inertia at index num_shapes in the shared arrays, plots it and refreshes the section totals.
''' </summary>
Public Class T__Shape

    ' This form will set up a new "T" cross-sectional element for the MAD_Propz chart.
    ' The variable "num_shapes" is incremented following the completion of this subroutine.

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub T__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' More than 30 existing shapes stops the set-up here.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' The main form is disabled while this dialog is open and re-enabled in FormClosed.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        'center the form
        Me.Location = MAD_Propz.centerForm(Me)

        'label dimensions with inches if english units are used.
        If units_toggle <> "metric" Then
            x1_label.Text = "in"
            y1_label.Text = "in"
            L1_label.Text = "in"
            L2_label.Text = "in"
            r1_label.Text = "in"
            t1_label.Text = "in"
            t2_label.Text = "in"
            rect_E_label.Text = "Msi"
            rect_G_label.Text = "Msi"
        End If

        'When the first shape is generated, then the option to choose x1 and y1 is set to zero to force the user to generate the first shape in the position x1 = 0, y1 = 0 to minimize user error.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        'populate the material name list with the created materials
        Dim count As Integer
        ' The same names go into all three material boxes, homogeneous first and then composites.
        ' Both arrays are read from index 1.
        For count = 1 To num_materials
            modulus.Items.Add(homo_mat_array(count, 1))
            shear_modulus.Items.Add(homo_mat_array(count, 1))
            nu.Items.Add(homo_mat_array(count, 1))

        Next

        'populate the material name list with created composites
        For count = 1 To num_composites
            modulus.Items.Add(compo_mat_array(count, 1))
            shear_modulus.Items.Add(compo_mat_array(count, 1))
            nu.Items.Add(compo_mat_array(count, 1))
        Next

    End Sub

    ''' <summary>
    ''' Control returns to Modify_Shapes when editing and that form still exists, otherwise to the
    ''' main form. editing_shape is cleared on every close.
    ''' </summary>
    Private Sub T__Shape_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        restore_shape_for_editing()

        'Show Modify_Shapes form or MAD_Propz form if not modifying shape.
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

    ''' <summary>
    ''' Clearing the color_list items drops its selection, so ok_Click asks for a colour again. The
    ''' other combo boxes keep their items and lose only their text.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click

        'reset all TextBoxes to an empty string.
        For Each ctrlItem As Control In Me.Controls
            If ctrlItem.Name <> "color_list" And (TypeName(ctrlItem) = "TextBox" Or TypeName(ctrlItem) = "ComboBox") Then
                ctrlItem.text = ""
            End If
        Next

        'reset the color list.
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})

    End Sub

    ''' <summary>
    ''' All entries are validated before any shared array or chart series is changed. Checks that
    ''' need the shape built or plotted come after it has been registered.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        'This sub is the main subroutine for creating a T shape.

        Dim shape_area As Double
        Dim centroid(2) As Double
        Dim xcentroid As Double
        Dim ycentroid As Double
        Dim E_mod As Double
        Dim theta_global_rad As Double
        Dim Ixx_c As Double
        Dim Iyy_c As Double
        Dim Ixy_c As Double
        Dim Ixx_c_mat As Double
        Dim Iyy_c_mat As Double
        Dim Ixy_c_mat As Double
        Dim inertias(3) As Double
        Dim pt_index As Integer
        Dim num_shape_corner_pts As Integer
        Dim Corner_Pts_Array(100, 2) As Double


        'check if any TextBoxes other than shape_name have been left blank or if values are greater than 10,000,000,000 (1e10) or less than -10,000,000,000.
        'If so, exit the sub.
        For Each child In Me.Controls
            If (TypeName(child) = "TextBox" Or TypeName(child) = "ComboBox") And child.Name <> "color_list" And child.Name <> "shape_name" Then
                If IsNumeric(child.text) Then
                    If child.text > 10000000000.0 Or child.text < -10000000000.0 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        child.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

        'check that the user entered a name for the shape, and start the shape creation process.
        If shape_name.text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'check shape name length.
        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'check that the user entered a color for the shape, and start the shape creation process.
        If color_list.text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        'Check the name of the shape doesn't end in "_fill", equal "epszz", "sigzz", "centroids", or "centroid".
        If Strings.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'check for numeric entry of x1, y1 and r1, t1, t2, L1, L2.
        If IsNumeric(shape_x1.Text) = 0 Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If
        If IsNumeric(shape_y1.Text) = 0 Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If
        ' And binds tighter than Or, so this reads (numeric And > 0) Or "No Radius". Val returns 0
        ' for text, so the non-short-circuit And does not throw.
        If Not (IsNumeric(shape_r1.Text) And Val(shape_r1.Text) > 0 Or shape_r1.Text = "No Radius") Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shape_t1.Text) And Val(shape_t1.Text) > 0) Then
            MsgBox("t1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shape_t2.Text) And Val(shape_t2.Text) > 0) Then
            MsgBox("t2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shape_L1.Text) And Val(shape_L1.Text) > 0) Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shape_L2.Text) And Val(shape_L2.Text) > 0) Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub
        End If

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

        If IsNumeric(nu.Text) = 0 Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        'check theta is numeric
        If IsNumeric(theta_global.Text) = 0 And theta_global.Text <> "" Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
            Exit Sub
        End If

        'check for proper orientation of t2 and t1, L1 and L2, r1.
        If Val(shape_t2.Text) >= Val(shape_L1.Text) Then
            MsgBox("t2 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If
        If Val(shape_t1.Text) >= Val(shape_L2.Text) Then
            MsgBox("t1 must be less than L2.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If
        ' Each fillet takes r1 of stem height and r1 of flange top on each side of the stem. For
        ' example, L2 = 100 and t1 = 10 allow r1 up to just under 45.
        If IsNumeric(shape_r1.Text) Then
            If Val(shape_t2.Text) + Val(shape_r1.Text) >= Val(shape_L1.Text) Then
                MsgBox("The sum of t2 and r1 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
            If Val(shape_t1.Text) + 2 * Val(shape_r1.Text) >= Val(shape_L2.Text) Then
                MsgBox("The sum of t1 and 2 x r1 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
        End If

        'delete a previous shape if it is not being created for the first time.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'the first time a shape is generated into the array.  When num_shapes = 0, set the 1st index to the name of the shape.  
        'Otherwise, update the shape list.
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else

            'check that the shape_name is not already one of the shape_names.
            Dim i As Integer
            For i = 1 To num_shapes
                If shape_names(i) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next

            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text
        End If

        'record shape color and GUI point data.  
        shape_colors(num_shapes) = color_list.Text

        'save the axial modulus:
        E_mod = Val(modulus.Text)

        'Collect all the data from the form
        shape_types(num_shapes) = "T"      'mark shape as being a "T" type in the array.

        ' 0.0174532925 is π/180, e.g. 90 → 1.5708 rad. A blank entry gives Val("") = 0, so there
        ' is no rotation.
        theta_global_rad = 0.0174532925 * Val(theta_global.Text)
        Dim L1 = Val(shape_L1.Text)
        Dim L2 = Val(shape_L2.Text)
        Dim x1 = Val(shape_x1.Text)
        Dim y1 = Val(shape_y1.Text)
        Dim t1 = Val(shape_t1.Text)
        Dim t2 = Val(shape_t2.Text)

        'Run the shape geometry and section properties.
        pt_index = 1

        ' Left fillet: a concave arc centred at (x1 − t1/2 − r1, y1 + t2 + r1). It runs between
        ' the stem face point (x1 − t1/2, y1 + t2 + r1) and the flange-top point (x1 − t1/2 − r1,
        ' y1 + t2). The centre and both ends go to draw_arc_3points with 10 as its last argument.
        If shape_r1.Text <> "No Radius" Then
            Dim r1 = Val(shape_r1.Text)
            Dim theta As Double
            Dim a As Double
            Dim xo As Double
            Dim yo As Double
            Dim hip As Double
            Dim x2_temp As Double
            Dim x3 As Double
            Dim y2_temp As Double
            Dim y3 As Double
            Dim arc_pts(,) As Double
            Dim num_arc_pts As Integer
            Dim q As Integer

            a = r1 / Math.Tan(theta / 2.0)              'find distance between points.
            x3 = x1 - t1 / 2
            y3 = y1 + t2 + r1
            x2_temp = x1 - t1 / 2 - r1
            y2_temp = y1 + t2
            hip = ((a ^ 2 + r1 ^ 2) ^ 0.5)              ' dist between start/end pts and center
            xo = x3 - r1
            yo = y2_temp + r1

            'Run Arc Subroutine
            arc_pts = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(xo, yo, x3, y3, x2_temp, y2_temp, 10))
            ' UBound gives the last row index; rows 1 to UBound are copied and row 0 is not.
            num_arc_pts = UBound(arc_pts, 1)

            For q = 1 To num_arc_pts
                Corner_Pts_Array(pt_index, 1) = arc_pts(q, 1)
                Corner_Pts_Array(pt_index, 2) = arc_pts(q, 2)
                pt_index = pt_index + 1
            Next
        Else
            'no radius
            Corner_Pts_Array(pt_index, 1) = x1 - t1 / 2
            Corner_Pts_Array(pt_index, 2) = y1 + t2
            pt_index = pt_index + 1
        End If

        Corner_Pts_Array(pt_index, 1) = x1 - t1 / 2 'bottom left outer corner
        Corner_Pts_Array(pt_index, 2) = y1 + L1

        Corner_Pts_Array(pt_index + 1, 1) = x1 + t1 / 2 'bottom right outer corner
        Corner_Pts_Array(pt_index + 1, 2) = y1 + L1

        ' pt_index now points at the right stem-end corner, which is already filled. The
        ' right-hand block therefore writes from pt_index + 1 onward.
        pt_index = pt_index + 1

        ' Right fillet, the mirror image: centre (x1 + t1/2 + r1, y1 + t2 + r1), from the
        ' flange-top point (x1 + t1/2 + r1, y1 + t2) to the stem face point (x1 + t1/2, y1 + t2 +
        ' r1).
        If shape_r1.Text <> "No Radius" Then

            Dim r1 = Val(shape_r1.Text)
            Dim theta As Double
            Dim a As Double
            Dim xo As Double
            Dim yo As Double
            Dim hip As Double
            Dim x2_temp As Double
            Dim x3 As Double
            Dim y2_temp As Double
            Dim y3 As Double
            Dim arc_pts(,) As Double
            Dim num_arc_pts As Integer
            Dim q As Integer

            a = r1 / Math.Tan(theta / 2.0)              'find distance between points.
            x3 = x1 + t1 / 2 + r1
            y3 = y1 + t2
            x2_temp = x1 + t1 / 2
            y2_temp = y1 + t2 + r1
            hip = ((a ^ 2 + r1 ^ 2) ^ 0.5)              ' dist between start/end pts and center
            xo = x2_temp + r1
            yo = y3 + r1

            'Run Arc Subroutine
            arc_pts = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(xo, yo, x3, y3, x2_temp, y2_temp, 10))
            num_arc_pts = UBound(arc_pts, 1)

            For q = 1 To num_arc_pts
                Corner_Pts_Array(pt_index + q, 1) = arc_pts(q, 1)
                Corner_Pts_Array(pt_index + q, 2) = arc_pts(q, 2)
            Next
            pt_index = pt_index + q

        Else
            'no radius
            Corner_Pts_Array(pt_index + 1, 1) = x1 + t1 / 2
            Corner_Pts_Array(pt_index + 1, 2) = y1 + t2
            pt_index = pt_index + 2
        End If

        pt_index = pt_index - 1

        Corner_Pts_Array(pt_index + 1, 1) = x1 + L2 / 2 'upper right inner top corner
        Corner_Pts_Array(pt_index + 1, 2) = y1 + t2

        Corner_Pts_Array(pt_index + 2, 1) = x1 + L2 / 2 'lower right inner top corner
        Corner_Pts_Array(pt_index + 2, 2) = y1

        ' This point lies on the straight flange edge between its neighbours, so it adds no area
        ' or inertia.
        Corner_Pts_Array(pt_index + 3, 1) = x1 'centerline of stem top
        Corner_Pts_Array(pt_index + 3, 2) = y1

        Corner_Pts_Array(pt_index + 4, 1) = x1 - L2 / 2 'lower left inner top corner
        Corner_Pts_Array(pt_index + 4, 2) = y1

        Corner_Pts_Array(pt_index + 5, 1) = x1 - L2 / 2 'upper left inner top corner        
        Corner_Pts_Array(pt_index + 5, 2) = y1 + t2

        pt_index = pt_index + 5

        ' The closing row repeats the starting corner, or the flange-side end of the left fillet.
        ' This makes the Line series draw a closed outline.
        If shape_r1.Text = "No Radius" Then
            'close the shape
            Corner_Pts_Array(pt_index + 1, 1) = x1 - t1 / 2
            Corner_Pts_Array(pt_index + 1, 2) = y1 + t2
            ' Row count: 10 with no radius (1 start, 2 stem ends, 1 right corner, 5 flange points,
            ' 1 closing). With fillets of n rows each it is 2n + 8. It must stay within the 100
            ' rows of Corner_Pts_Array.
            num_shape_corner_pts = pt_index + 1
        Else
            'close the shape
            Corner_Pts_Array(pt_index + 1, 1) = x1 - t1 / 2 - Val(shape_r1.Text)
            Corner_Pts_Array(pt_index + 1, 2) = y1 + t2
            num_shape_corner_pts = pt_index + 1
        End If

        'Enter dimensions so that the shapes contour and coordinates may be written as arrays.
        'Once the shape is finished, fill the shapes real coordinates into the array Corner_Pts_Array.
        Dim contour_x(num_shape_corner_pts - 1) As Double
        Dim contour_y(num_shape_corner_pts - 1) As Double

        shape_area = Polygon_Operations.Polygon_Area(Corner_Pts_Array)
        inertias = Polygon_Operations.polygon_inertia(Corner_Pts_Array)
        Ixx_c = inertias(1)
        Iyy_c = inertias(2)

        'check if polygon area or inertia is negative. If so, print an error message.
        If shape_area < 0 Or Ixx_c < 0 Or Iyy_c < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        'Rotate and translate shape coordinates globally if necessary.
        Dim dx As Double
        Dim dy As Double

        ' Rotation about (x1, y1) by theta_global_rad radians. For example, at 90° the point
        ' (x1 + 10, y1) maps to (x1, y1 + 10).
        For pt_index = 1 To num_shape_corner_pts
            dx = Corner_Pts_Array(pt_index, 1) - x1
            dy = Corner_Pts_Array(pt_index, 2) - y1
            contour_x(pt_index - 1) = dx * Math.Cos(theta_global_rad) - dy * Math.Sin(theta_global_rad) + x1
            contour_y(pt_index - 1) = dx * Math.Sin(theta_global_rad) + dy * Math.Cos(theta_global_rad) + y1
        Next

        'save the shapes coordinates to the MAD_Propz chart.
        'First add the shapes name to the chart.
        MAD_Propz.Chart.Series.Add(shape_name.Text)

        'Set the shape type to a line for the plot
        MAD_Propz.Chart.Series.Item(shape_name.Text).ChartType = SeriesChartType.Line

        'Plot the shape
        MAD_Propz.Chart.Series.Item(shape_name.Text).Points.DataBindXY(contour_x, contour_y)

        'Set the shape's initial border width to 3 point.
        MAD_Propz.Chart.Series.Item(shape_name.Text).BorderWidth = 3

        'run the area, centroid, and inertia programs.  Add the material properties.
        shape_area = Polygon_Operations.Polygon_Area_Chart(MAD_Propz.Chart.Series.Item(shape_name.Text))
        centroid = Polygon_Operations.polygon_centroid_chart(MAD_Propz.Chart.Series.Item(shape_name.Text))
        xcentroid = centroid(1)
        ycentroid = centroid(2)
        inertias = Polygon_Operations.polygon_inertia_chart(MAD_Propz.Chart.Series.Item(shape_name.Text))
        Ixx_c = inertias(1)
        ' E_mod holds the axial modulus, so each _mat value is modulus-weighted (E·A, E·I). Summed
        ' over shapes, they give the properties of a mixed-material section.
        Ixx_c_mat = Ixx_c * E_mod
        Iyy_c = inertias(2)
        Iyy_c_mat = Iyy_c * E_mod
        Ixy_c = inertias(3)
        Ixy_c_mat = Ixy_c * E_mod

        'Update the central section properties matrix and syncronize the units.
        sect_props(num_shapes, 0) = Val(modulus.Text)                                                      'Axial modulus
        sect_props(num_shapes, 1) = shape_area                                                       'Area
        sect_props(num_shapes, 2) = xcentroid                                                        'xcentroid
        sect_props(num_shapes, 3) = ycentroid                                                        'ycentroid
        sect_props(num_shapes, 4) = shape_area * E_mod                                               'Area_mat
        sect_props(num_shapes, 5) = shape_area * E_mod * xcentroid                                   'Area_x_mat
        sect_props(num_shapes, 6) = shape_area * E_mod * xcentroid ^ 2                               'Area_x2_mat
        sect_props(num_shapes, 7) = shape_area * E_mod * ycentroid                                   'Area_y_mat
        sect_props(num_shapes, 8) = shape_area * E_mod * ycentroid ^ 2                               'Area_y2_mat
        sect_props(num_shapes, 9) = shape_area * E_mod * xcentroid * ycentroid                       'Area_xy_mat
        sect_props(num_shapes, 10) = Ixx_c_mat                                                  'Ixx_c_mat
        sect_props(num_shapes, 11) = Iyy_c_mat                                                  'Iyy_c_mat
        sect_props(num_shapes, 12) = Ixy_c_mat                                                  'Ixy_c_mat
        ' Principal values are the mean of Ixx and Iyy ± √(Ixy² + ((Ixx − Iyy)/2)²). For example,
        ' Ixx = 4, Iyy = 2 and Ixy = 0 give 4 and 2.
        sect_props(num_shapes, 13) = 0.5 * (Ixx_c_mat + Iyy_c_mat) + ((Ixy_c_mat ^ 2 + (0.5 * (Ixx_c_mat - Iyy_c_mat)) ^ 2) ^ 0.5)   'I1_c_mat
        sect_props(num_shapes, 14) = 0.5 * (Ixx_c_mat + Iyy_c_mat) - ((Ixy_c_mat ^ 2 + (0.5 * (Ixx_c_mat - Iyy_c_mat)) ^ 2) ^ 0.5)   'I2_c_mat
        shape_min_x(num_shapes) = contour_x.Min()                                                                       'shape min x
        shape_max_x(num_shapes) = contour_x.Max()                                                                       'shape max x
        ' 28.647889789276146 is 90/π, i.e. half of 180/π, so this is θp = ½·atan(2·Ixy/(Iyy −
        ' Ixx)) in degrees. When Ixx and Iyy agree to within 0.01 % the denominator is near zero.
        ' A non-zero Ixy then gives 45°. A zero Ixy gives 0°, because every axis is principal.
        If Math.Abs(1 - Ixx_c_mat / Iyy_c_mat) < 0.0001 Then                                    'theta_p1
            If Not (Ixy_c_mat < 1.0E-08 And Ixy_c_mat > -1.0E-08) Then
                sect_props(num_shapes, 15) = 45.0 '45 degrees
            Else
                sect_props(num_shapes, 15) = 0.0 'unknown:  arbitrarily set to 0 degrees to avoid Nan.
            End If
        Else
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * Ixy_c_mat / (Iyy_c_mat - Ixx_c_mat))
        End If
        sect_props(num_shapes, 16) = shear_modulus.Text
        sect_props(num_shapes, 17) = nu.Text
        sect_props(num_shapes, 18) = 0.0
        sect_props(num_shapes, 19) = 0.0
        sect_props(num_shapes, 20) = 0.0

        'Update coordinate and shape definition information arrays.
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = 0.0 'not used for T shapes
        shape_form_data(num_shapes, 4) = 0.0
        shape_form_data(num_shapes, 5) = 0.0
        shape_form_data(num_shapes, 6) = 0.0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = L1
        shape_form_data(num_shapes, 10) = L2
        If IsNumeric(shape_r1.Text) Then
            shape_form_data(num_shapes, 11) = shape_r1.Text
        Else
            shape_form_data(num_shapes, 11) = 0.0
        End If
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)

        'Update the overall section properties table.
        update_propz_tot()

        'set the color of the shape based on the index of the combobox menu chosen by the user.
        Select Case color_list.Text
            Case "black"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Black

            Case "red"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Red

            Case "yellow"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Yellow

            Case "blue"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Blue

            Case "orange"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Orange

            Case "green"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Green

            Case "magenta"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Magenta

            Case "cyan"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Cyan

            Case "purple"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Purple

            Case "coral"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Coral

            Case "gray"
                MAD_Propz.Chart.Series.Item(shape_name.Text).Color = Color.Gray

        End Select

        'if this is the first shape, set the chart boundaries.
        If num_shapes = 1 Then
            xmin = contour_x.Min
            xmax = contour_x.Max
            ymin = contour_y.Min
            ymax = contour_y.Max
        Else
            'set new chart bounds
            If contour_x.Min < xmin Then xmin = contour_x.Min
            If contour_x.Max > xmax Then xmax = contour_x.Max
            If contour_y.Min < ymin Then ymin = contour_y.Min
            If contour_y.Max > ymax Then ymax = contour_y.Max
        End If

        'center the chart and build the preferred square chart size that fits all shapes if this is the last shape generated.
        Dim xrange As Double
        Dim yrange As Double
        yrange = 1.1 * Math.Abs(ymin - ymax)
        xrange = 1.1 * Math.Abs(xmin - xmax)

        center_chart()

        'add the fill series
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")

        'set the fill ChartType to scatter and remove the leged marker.
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").ChartType = SeriesChartType.Point
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerStyle = MarkerStyle.Circle
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerBorderWidth = 0

        'set the fill marker equal to the shape just made.
        MAD_Propz.Chart.Series.Item(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color

        'fill the shapes again if shapes are filled.
        If fill_toggle = True Then
            'clear the current fill and re-fill the sections if the sections were filled prior to this shapes generation.
            clear_fill()
            fill_shapes()
        End If

        'Draw the L1 and L2 contours of the section on the plot if they have already been created and add 4 vertical and horizontal lines for ease of reading.
        If principal_toggle = True Or num_shapes = 1 Then
            Dim theta As Double

            'set the line length to the maximum shape dimension in the x or y direction.  Set the max line length to twice the largest dimension.
            Dim max_line_length As Double
            max_line_length = 2 * Math.Max(xrange, yrange)

            'convert the principal rotation angle to radians.
            theta = sect_props(0, 13) * 0.0174532925

            'delete all existing principal lines from the chart if they exist, and draw new ones if the user has preference them toggled on.  
            'First three points are the x-y coordinates of the first principal axes and last three points are the x-y coordinates of the second principal axes.
            ' points are centroid - positive direction, centroid, centroid - negative direction.
            MAD_Propz.Chart.Series.Item("prin1").Points.Clear()
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY((sect_props(0, 2) + max_line_length * Math.Cos(theta)), (sect_props(0, 3) + max_line_length * Math.Sin(theta)))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY((sect_props(0, 2) - max_line_length * Math.Cos(theta)), (sect_props(0, 3) - max_line_length * Math.Sin(theta)))

            MAD_Propz.Chart.Series.Item("prin2").Points.Clear()
            ' The direction (sin θ, −cos θ) is θ turned by −90°, so prin2 is drawn perpendicular
            ' to prin1.
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY((sect_props(0, 2) + max_line_length * Math.Sin(theta)), (sect_props(0, 3) - max_line_length * Math.Cos(theta)))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY((sect_props(0, 2) - max_line_length * Math.Sin(theta)), (sect_props(0, 3) + max_line_length * Math.Cos(theta)))

            'Set the global principal variable to true because the first principal axes has need plotted and set to visible.
            principal_toggle = True
        End If

        'Delete all existing centroids from the chart if they exist, and draw a single one if the user has preference them toggled on.
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        Else
            ' A true centroid_toggle is taken to mean the "centroid" series exists. IndexOf
            ' returns −1 otherwise, and RemoveAt would throw.
            If centroid_toggle = True Then
                'remove the centroid object.
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))

                'preference the user to have a centroid shown.
                centroid_toggle = False
                toggle_centroid()
            End If
        End If

        'Delete all existing shape centroids from the chart if they exist, and draw a single one if the user has preference them toggled on.
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        Else
            ' The same rule applies to the "centroids" series and shape_centroids_toggle.
            If shape_centroids_toggle = True Then
                'Remove the shape centroids series from the chart.
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))

                'preference the user to not have the shape centroids shown.
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If
        End If

        'If the names toggle switch is true, label the shape.
        If names_toggle = True Then
            ' Index 1 is the second plotted point, since chart points are zero-based.
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).Label = shape_name.Text
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelBorderColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color
            MAD_Propz.Chart.Series.Item(shape_name.Text).Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelForeColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color
        End If

        'if the coord_sys_toggle variable is true, then the user wants the coord sys present.  Update the coord sys arrow.
        If coord_sys_toggle Then
            update_coord_sys()
        End If

        'Clear the current strss-strain plots.  They must be rebuilt for the new shape/inertia properties.
        clear_stress_strain_plots()

        'clear the user defined loads on the cross section.  They have been reset to zero.
        sect_loads(1) = 0.0
        sect_loads(2) = 0.0
        sect_loads(3) = 0.0
        sect_loads(4) = 0.0
        sect_loads(5) = 0.0
        sect_loads(6) = 0.0
        MAD_Propz.Loads_row2.Controls.Item("Vx_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Mz_value").Text = ""

        'clear the sigmazz values.
        MAD_Propz.stress_row2.Controls.Item("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigzz_max_value").Text = ""
        sect_stress(5) = 0.0
        sect_stress(6) = 0.0
        'clear epszz values
        MAD_Propz.stress_row2.Controls.Item("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("epszz_max_value").Text = ""

        'clear sigxz values
        MAD_Propz.stress_row2.Controls.Item("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigxz_max_value").Text = ""

        'clear sigyz values
        MAD_Propz.stress_row2.Controls.Item("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigyz_max_value").Text = ""

        'clear the twist and the resultant shear.
        MAD_Propz.twist_row2.Controls.Item("twist_value").Text = ""
        sect_stress(7) = 0.0
        sect_stress(8) = 0.0

        'Clear the results after geometry is modified.
        clear_batch_results()

        'flip the shape as needed.
        If flip_x_check.Checked = True Then
            flip_shape(shape_name.Text, x1, y1, "Vertical")
        End If

        If flip_y_check.Checked = True Then
            flip_shape(shape_name.Text, x1, y1, "Horizontal")
        End If

        'check if shape intersects with any other shape.  If so, delete the shape.
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        'run the intersection test again for the shape drawn in the chart.  If the shape intersects itself, then notify the user with a message and delete the shape.
        If polygon_intersects_itself(MAD_Propz.Chart.Series.Item(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' One chart point supplies both x1 and y1, so either box starts the same picking mode. This
    ''' form stays disabled until the chart pick is handled.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        'if the user wants to let a chart point define the x1 of the shape, then zoom the chart, enlarge the shape markers, disable this form until the user has chosen an x1 point, and send this form to the back.

        'clear the current strss-strain plots.  They must be rebuilt for the new shape/inertia properties.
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
        'if the user wants to let a chart point define the y1 of the shape, then select the defined point on the chart.

        'clear the current strss-strain plots.  They must be rebuilt for the new shape/inertia properties.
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

    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged

        mat_switch = modulus.Text
        ' BeginInvoke defers the update until the ComboBox has finished committing the selected
        ' item. Text set directly inside this handler can be replaced by that commit.
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged

        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged

        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Delegate Sub combodelegate()

    ''' <summary>
    ''' Picking a material name in any of the three boxes fills all three with that material's
    ''' numbers. Homogeneous materials use columns 2, 4 and 5; composites use 11, 13 and 14.
    ''' </summary>
    Private Sub Update_Material_Properties()
        'this subroutine exists to minimize peculiar behaviour by the combobox.

        Dim i As Integer


        'search for the material in the homogeneous and then the composite list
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

        'update material properties
        modulus.Text = homo_mat_array(i, 2)
        shear_modulus.Text = homo_mat_array(i, 4)
        nu.Text = homo_mat_array(i, 5)

        Exit Sub

found_composite_material:

        'update material properties
        modulus.Text = compo_mat_array(i, 11)
        shear_modulus.Text = compo_mat_array(i, 13)
        nu.Text = compo_mat_array(i, 14)

    End Sub

End Class
