' Collects a tube or partial-tube cross-section (center, inner and outer radius, optional angles,
' material properties, color) and adds it to the section plotted on MAD_Propz's chart. Load
' prepares the dialog and fills the material lists, and ok_Click validates every input, builds a
' closed outline from two arcs and plots it as a named series. ok_Click then writes the shape's
' E-weighted area and inertia terms into the shared arrays at index num_shapes, refreshes section
' totals and overlays, and removes the shape again if it intersects anything. FormClosed returns
' control to Modify_Shapes or MAD_Propz, and the material combos pass their selection through
' mat_switch to Update_Material_Properties.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Tube__Shape

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub Tube__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This check fires only when more than 30 shapes already exist and none is being edited.
        If num_shapes > 30 And Not editing_shape Then
            ' Adding a shape is refused here, but editing is still allowed because an edit deletes
            ' the old shape before the new one is stored.
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' Close is queued with BeginInvoke so it runs after Load returns; Exit Sub skips the
            ' setup below, and FormClosed still re-enables MAD_Propz.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' The main form is disabled while the wizard is open and both stay on top; FormClosed
        ' undoes the disabling.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        ' Metric labels come from the form's initial design; only the imperial case relabels
        ' lengths to inches and moduli to Msi.
        If units_toggle <> "metric" Then
            x1_label.Text = "in"
            y1_label.Text = "in"
            r1_label.Text = "in"
            r2_label.Text = "in"
            E_label.Text = "Msi"
            G_label.Text = "Msi"
        End If

        ' With no shapes yet, x1 and y1 lose their drop-down list and act as plain text entries.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' Material names from the homogeneous list come first, then composite names, in all three
        ' property combos; Update_Material_Properties searches in the same order, so a name found
        ' in both lists resolves to the homogeneous entry.
        Dim i As Integer
        For i = 1 To num_materials
            modulus.Items.Add(homo_mat_array(i, 1))
            shear_modulus.Items.Add(homo_mat_array(i, 1))
            nu.Items.Add(homo_mat_array(i, 1))
        Next i

        For i = 1 To num_composites
            modulus.Items.Add(compo_mat_array(i, 1))
            shear_modulus.Items.Add(compo_mat_array(i, 1))
            nu.Items.Add(compo_mat_array(i, 1))
        Next i
    End Sub

    ''' <summary>
    ''' restore_shape_for_editing runs first, then focus goes back to whichever form opened the
    ''' wizard.
    ''' </summary>
    Private Sub Tube__Shape_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        restore_shape_for_editing()

        ' A successful ok_Click has already set editing_shape to False, so this branch only runs
        ' when an edit is cancelled or abandoned, returning to Modify_Shapes if that form still
        ' exists.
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

    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        'puts all the text boxes and combo boxes into their original state

        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ' color_list is skipped here because its items are rebuilt below rather than blanked.
            If ctrl.Name <> "color_list" And (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") Then
                ctrl.Text = ""
            End If
        Next ctrl

        color_list.Items.Clear()
        ' These eleven names are exactly the cases handled by the Select Case in ok_Click that
        ' sets the series color.
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
    End Sub

    ''' <summary>
    ''' Validates the inputs in order and stops at the first failure with focus on that control, so
    ''' nothing shared is changed until every check has passed (or, when editing, until the old
    ''' shape has been deleted).
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        Dim area As Double

        'check if any text boxes (other than name and color) contain numbers greater than 1e10 or less than -1e10, to avoid
        'maxing outs on things like the double data type and running into problems
        Dim ctrl As Object
        For Each ctrl In Me.Controls
            If (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") And (ctrl.Name <> "color_list" And ctrl.Name <> "shape_name") Then
                ' AndAlso keeps non-numeric text from reaching the numeric comparison, where the
                ' late-bound string would have to be converted to a number.
                If IsNumeric(ctrl.text) AndAlso (ctrl.text > 1.0E+10 Or ctrl.text < -1.0E+10) Then
                    MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                    ctrl.focus()
                    Exit Sub
                End If
            End If
        Next ctrl

        'check to see that all the data in the input boxes is there and correct
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        ' Rejected names leave the dialog open with focus on the name box so the user can retype
        ' it.
        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        If color_list.text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        ' Chart series are looked up by name, and names ending in "_fill" and these fixed names
        ' belong to other series on the same chart, so a shape with one of them would clash with
        ' that series.
        If Strings.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or _
            shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then

            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If
        If IsNumeric(shape_x1.text) = False Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If
        If IsNumeric(shape_y1.text) = False Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If
        ' Val returns 0 for text it cannot read, so the <= 0 test together with IsNumeric rejects
        ' both non-numbers and non-positive values.
        If IsNumeric(modulus.text) = False Or Val(modulus.text) <= 0 Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If
        If IsNumeric(shear_modulus.text) = False Or Val(shear_modulus.text) <= 0 Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If
        If IsNumeric(nu.text) = False Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If
        If IsNumeric(shape_r1.text) = False Or Val(shape_r1.text) <= 0 Then
            MsgBox("r1 must be a number greater than zero", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        End If
        If IsNumeric(shape_r2.text) = False Or Val(shape_r2.text) <= 0 Then
            MsgBox("r2 must be a number greater than zero", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If
        ' Both radii are already known to be positive here; requiring r2 > r1 keeps the wall
        ' thickness positive.
        If Val(shape_r2.text) <= Val(shape_r1.text) Then
            MsgBox("r2 must be greater than r1.", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If
        If shape_theta1.text <> "Closed Tube" Then
            ' Val alone would turn text like "abc" into 0 and pass the range test, so IsNumeric is
            ' part of the same condition; 0 and 360 themselves are accepted.
            If (Val(shape_theta1.text) >= 0 And Val(shape_theta1.text) <= 360 And IsNumeric(shape_theta1.text)) = False Then
                MsgBox("Theta1 must either be 'Closed Tube' or an angle between 0 and 360 degrees.", MsgBoxStyle.Exclamation)
                shape_theta1.Focus()
                Exit Sub
            End If
        End If
        If shape_theta2.text <> "Closed Tube" Then
            If (Val(shape_theta2.text) >= 0 And Val(shape_theta2.text) <= 360 And IsNumeric(shape_theta2.text)) = False Then
                MsgBox("Theta2 must either be 'Closed Tube' or an angle between 0 and 360 degrees.", MsgBoxStyle.Exclamation)
                shape_theta2.Focus()
                Exit Sub
            End If
        End If
        ' The two checks below enforce that "Closed Tube" is chosen for both angles or for
        ' neither; the SelectedIndexChanged handlers keep them paired when picked from the list.
        If shape_theta1.text = "Closed Tube" And shape_theta2.text <> "Closed Tube" Then
            MsgBox("If one theta is 'Closed Tube' the other theta must also be 'Closed Tube'", MsgBoxStyle.Exclamation)
            shape_theta1.Focus()
            Exit Sub
        End If
        If shape_theta2.text = "Closed Tube" And shape_theta1.text <> "Closed Tube" Then
            MsgBox("If one theta is 'Closed Tube' the other theta must also be 'Closed Tube'", MsgBoxStyle.Exclamation)
            shape_theta1.Focus()
            Exit Sub
        End If

        ' When editing, the name is checked against the other shapes, then the old shape is
        ' deleted before the new one is added, so the uniqueness loop below no longer sees the old
        ' entry.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'Make a name and color array for the shape, then increment the number of shapes 
        Dim h As Integer

        ' Shape data lives at indices 1 to num_shapes, and the new shape always takes the next
        ' index; a duplicate name blanks the name box and stops before num_shapes changes.
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
            'make sure the name is unique
            For h = 1 To num_shapes
                If shape_names(h) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next h
            num_shapes += 1
            shape_names(num_shapes) = shape_name.Text
        End If

        shape_colors(num_shapes) = color_list.Text
        ' Axial modulus used to weight every area and inertia term below.
        Dim E_main As Double = Val(modulus.Text)
        shape_types(num_shapes) = "Tube"

        '''''Find coordinates of points to generate the shape''''

        Dim x1 As Double = Val(shape_x1.Text)
        Dim y1 As Double = Val(shape_y1.Text)
        Dim r1 As Double = Val(shape_r1.Text)
        Dim r2 As Double = Val(shape_r2.Text)

        Dim from_theta As Double
        Dim to_theta As Double

        ' from_theta is theta2 and to_theta is theta1 + 360, with theta2 also raised by 360 when
        ' it is the smaller angle, so to_theta never falls below from_theta. Example: theta1 = 90
        ' and theta2 = 0 give 360 to 450, a 90 degree span, while theta1 = 0 and theta2 = 90 give
        ' 90 to 360, a 270 degree span; equal angles give a full 360 sweep.
        If shape_theta1.Text = "Closed Tube" Then
            from_theta = 0
            to_theta = 360
        Else
            If Val(shape_theta2.text) < Val(shape_theta1.text) Then
                from_theta = Val(shape_theta2.text) + 360
                to_theta = Val(shape_theta1.text) + 360
            Else
                from_theta = Val(shape_theta2.text)
                to_theta = Val(shape_theta1.text) + 360
            End If
        End If

        'Find array of points for a generic circle (not filled, only outer circumference)
        Dim circleArray1(,) As Double = draw_circle_TUBE(x1, y1, r1, from_theta, to_theta, theta_step)
        ' The r2 arc goes through reverse_rows before stacking so the outline can run along r1 and
        ' come back along r2, joining the ends of the two arcs into one loop.
        Dim circleArray2(,) As Double = reverse_rows(draw_circle_TUBE(x1, y1, r2, from_theta, to_theta, theta_step))

        'Stack the two arrays together, (and change the counter value as the array)
        Dim counter As Integer = UBound(circleArray1, 1) + UBound(circleArray2, 1)
        ' Arc rows are read from index 1, and the combined arrays are 0-based with one extra slot.
        ' Example: 5 rows in each arc give counter = 10, inner points in 0-4, outer points in 5-9
        ' and slot 10 reserved for the closing point.
        Dim x_array(counter) As Double
        Dim y_array(counter) As Double

        Dim i As Integer
        For i = 1 To UBound(circleArray1, 1)
            x_array(i - 1) = circleArray1(i, 1)
            y_array(i - 1) = circleArray1(i, 2)
        Next i

        For i = UBound(circleArray1, 1) + 1 To counter
            x_array(i - 1) = circleArray2(i - UBound(circleArray1, 1), 1)
            y_array(i - 1) = circleArray2(i - UBound(circleArray1, 1), 2)
        Next i

        'Set the end points as equal to the beginning points to complete the area
        x_array(counter) = x_array(0)
        ' Repeating the first point closes the polygon, which the area, centroid and inertia
        ' routines read from the series.
        y_array(counter) = y_array(0)


        'Add x_array to Chart1
        MAD_Propz.Chart.Series.Add(shape_name.Text)

        MAD_Propz.Chart.Series(shape_name.Text).ChartType = SeriesChartType.Line

        ' The series must be filled before the property calls below, which take their geometry
        ' from it.
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(x_array, New System.Collections.IEnumerable() {y_array})

        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        'gets the area, centroid, and inertia data for the shape and puts it in the appropirate arrays
        area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))
        ' The centroid and inertia results are read from indices 1 to 3, so index 0 of the
        ' returned arrays is unused here.
        Dim centroid() As Double = polygon_centroid_chart(Mad_Propz.Chart.Series(shape_name.Text))
        Dim centroid_x As Double = centroid(1)
        Dim centroid_y As Double = centroid(2)
        Dim inertia() As Double = polygon_inertia_chart(Mad_Propz.Chart.Series(shape_name.Text))
        Dim I_prime_prime_x As Double = inertia(1)
        ' Double-primed values are purely geometric; single-primed values are the same moments
        ' multiplied by E_main.
        Dim I_prime_x As Double = I_prime_prime_x * E_main
        Dim I_prime_prime_y As Double = inertia(2)
        Dim I_prime_y As Double = I_prime_prime_y * E_main
        Dim I_prime_prime_xy As Double = inertia(3)
        Dim I_prime_xy As Double = I_prime_prime_xy * E_main

        'gather up the data for the shape and put it in the proper arrays
        sect_props(num_shapes, 0) = Val(modulus.Text)
        sect_props(num_shapes, 1) = area
        sect_props(num_shapes, 2) = centroid_x
        sect_props(num_shapes, 3) = centroid_y
        sect_props(num_shapes, 4) = area * E_main
        sect_props(num_shapes, 5) = area * E_main * centroid_x
        sect_props(num_shapes, 6) = area * E_main * centroid_x ^ 2
        sect_props(num_shapes, 7) = area * E_main * centroid_y
        sect_props(num_shapes, 8) = area * E_main * centroid_y ^ 2
        sect_props(num_shapes, 9) = area * E_main * centroid_x * centroid_y
        sect_props(num_shapes, 10) = I_prime_x
        sect_props(num_shapes, 11) = I_prime_y
        sect_props(num_shapes, 12) = I_prime_xy

        ' Principal values from Mohr's circle: the average of Ix and Iy plus and minus the root of
        ' ((Ix - Iy)/2)^2 + Ixy^2. Example: Ix = 10, Iy = 6, Ixy = 0 gives 8 + 2 = 10 and 8 - 2 =
        ' 6.
        sect_props(num_shapes, 13) = 0.5 * (I_prime_x + I_prime_y) + ((0.5 * (I_prime_x - I_prime_y)) ^ 2 + (I_prime_xy) ^ 2) ^ 0.5
        sect_props(num_shapes, 14) = 0.5 * (I_prime_x + I_prime_y) - ((0.5 * (I_prime_x - I_prime_y)) ^ 2 + (I_prime_xy) ^ 2) ^ 0.5

        'get min and max x values of the shape
        shape_min_x(num_shapes) = x_array.Min
        shape_max_x(num_shapes) = x_array.Max

        ' When Ix and Iy agree within 0.01 percent, the atan formula below is ill-conditioned, so
        ' the angle becomes 0 if Ixy is effectively zero and 45 degrees otherwise.
        If Math.Abs(1 - I_prime_x / I_prime_y) < 0.0001 Then
            If I_prime_xy < 0.00000001 And I_prime_xy > -0.00000001 Then
                sect_props(num_shapes, 15) = 0
            Else
                sect_props(num_shapes, 15) = 45
            End If
        Else
            ' Principal angle in degrees: half of atan(2Ixy / (Iy - Ix)), with 180/3.14159265
            ' converting radians to degrees.
            sect_props(num_shapes, 15) = (1 / 2) * 180 / 3.14159265 * Math.Atan(2 * I_prime_xy / (I_prime_y - I_prime_x))
        End If

        ' Shear modulus and Poisson's ratio are stored straight from the combo text, which already
        ' passed the numeric checks.
        sect_props(num_shapes, 16) = shear_modulus.Text
        sect_props(num_shapes, 17) = nu.Text

        'load the shear center d_xo and z_yo values into the sect_props array
        sect_props(num_shapes, 18) = 0
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        'put the data from the tube wizard into the shape_form_data() array
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 11) = shape_r1.Text
        shape_form_data(num_shapes, 12) = shape_r2.Text
        If shape_theta1.Text = "Closed Tube" Then
            ' -500 lies outside the 0-360 range accepted above, so it cannot be confused with an
            ' entered angle and marks a closed tube.
            shape_form_data(num_shapes, 16) = -500
            shape_form_data(num_shapes, 17) = -500
        Else
            shape_form_data(num_shapes, 16) = shape_theta1.text
            shape_form_data(num_shapes, 17) = shape_theta2.text

        End If

        'updates the overall section properties
        update_propz_tot()

        'set the output chart's line color of the shape to the selected chart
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

        'Make sure the shape is centered in the output plot
        'find max and min points for the x and y directions
        If num_shapes = 1 Then
            xmin = x_array.Min
            xmax = x_array.Max
            ymin = y_array.Min
            ymax = y_array.Max
        Else
            If x_array.Min < xmin Then
                xmin = x_array.Min
            End If

            If x_array.Max > xmax Then
                xmax = x_array.Max
            End If

            If y_array.Min < ymin Then
                ymin = y_array.Min
            End If

            If y_array.Max > ymax Then
                ymax = y_array.Max
            End If
        End If

        'Perform centering of chart
        Dim yvar As Double = 1.1 * Math.Abs(ymin - ymax)
        Dim xvar As Double = 1.1 * Math.Abs(xmin - xmax)

        center_chart()

        'Add a fill series
        MAD_Propz.Chart.Series.Add(shape_name.Text + "_fill")
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        ' clear_fill runs before fill_shapes so the fill for the new shape set is rebuilt from
        ' scratch.
        If fill_toggle Then
            clear_fill()
            fill_shapes()
        End If

        ' Axis lines run through the section centroid stored in row 0, each reaching twice the
        ' larger padded span; 0.0174532925 converts row 0's column 13 from degrees to radians.
        ' prin2 uses (sin, -cos), which is perpendicular to prin1's (cos, sin). The first shape
        ' always turns the lines on.
        If principal_toggle = True Or num_shapes = 1 Then
            Dim max_dimension As Double = 2 * Math.Max(xvar, yvar)
            Dim theta_prin1 As Double = sect_props(0, 13) * 0.0174532925
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + max_dimension * Math.Cos(theta_prin1), sect_props(0, 3) + max_dimension * Math.Sin(theta_prin1))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - max_dimension * Math.Cos(theta_prin1), sect_props(0, 3) - max_dimension * Math.Sin(theta_prin1))

            MAD_Propz.Chart.Series("prin2").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + max_dimension * Math.Sin(theta_prin1), sect_props(0, 3) - max_dimension * Math.Cos(theta_prin1))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - max_dimension * Math.Sin(theta_prin1), sect_props(0, 3) + max_dimension * Math.Cos(theta_prin1))
            principal_toggle = True
        End If

        ' For the first shape the overlay is switched on from the off state; later shapes remove
        ' the existing "centroid" series and rebuild it, since the section centroid has moved.
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        Else
            If centroid_toggle = True Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
                centroid_toggle = False
                toggle_centroid()
            End If
        End If

        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        Else
            ' The per-shape centroid markers are rebuilt the same way so the new shape gets its
            ' marker.
            If shape_centroids_toggle Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If
        End If

        If names_toggle Then
            ' The label is attached to the second outline point, index 1, drawn in the shape's
            ' color on a white background.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New System.Drawing.Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        ''update the coordinate system if necessary
        If coord_sys_toggle Then
            update_coord_sys()
        End If

        'clear out any plots in stress strain form
        clear_stress_strain_plots()

        'Clear out the applied loads, stresses, and twist
        sect_loads(1) = 0
        sect_loads(2) = 0
        sect_loads(3) = 0
        sect_loads(4) = 0
        sect_loads(5) = 0
        sect_loads(6) = 0
        MAD_Propz.Loads_row2.Controls.Item("Vx_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls.Item("Mz_value").Text = ""
        MAD_Propz.stress_row2.Controls.Item("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigzz_max_value").Text = ""
        sect_stress(5) = 0
        sect_stress(6) = 0
        MAD_Propz.stress_row2.Controls.Item("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("epszz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls.Item("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigxz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls.Item("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigyz_max_value").Text = ""
        MAD_Propz.twist_row2.Controls.Item("twist_value").Text = ""
        sect_stress(7) = 0
        sect_stress(8) = 0

        clear_batch_results()

        'Check to see if the shape intersects any other shapes, given that the intersected shape name is returned back to 'intersected_shape
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        ' Closing runs FormClosed, which re-enables MAD_Propz because editing_shape is now False.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing from x1's list switches to picking the point on the chart: the wizard is disabled
    ''' and sent back, MAD_Propz is enabled and enlarged, and waiting_for_shape_x_y_point marks that
    ''' a chart click should supply the coordinates.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        'Allows for the selection of x,y points on the chart instead of in the combo boxes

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
    ''' Same hand-off to chart point picking as for x1, so either coordinate box starts it.
    ''' </summary>
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        'Allows for the selection of x,y points on the chart instead of in the combo boxes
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
    ''' Keeps both angle boxes on "Closed Tube" together, matching the pairing check in ok_Click.
    ''' </summary>
    Private Sub shape_theta1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_theta1.SelectedIndexChanged
        If shape_theta1.Text = "Closed Tube" Then
            shape_theta2.Text = "Closed Tube"
        End If
    End Sub

    Private Sub shape_theta2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shape_theta2.SelectedIndexChanged
        If shape_theta2.Text = "Closed Tube" Then
            shape_theta1.Text = "Closed Tube"
        End If
    End Sub

    Private Sub modulus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles modulus.SelectedIndexChanged
        'Autofills material propertie after the value is selected from the combolist
        'The text attached to the combobox is passed thru a global varibable 'mat_switch' then call
        'the Update_Material_Properites sub
        mat_switch = modulus.Text
        ' mat_switch carries the chosen name, and BeginInvoke delays the lookup until this
        ' selection event has finished, so the Text writes in Update_Material_Properties happen
        ' after the combo's own selection handling.
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        'Autofills material propertie after the value is selected from the combolist
        'The text attached to the combobox is passed thru a global varibable 'mat_switch' then call
        'the Update_Material_Properites sub
        mat_switch = shear_modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles nu.SelectedIndexChanged
        'Autofills material propertie after the value is selected from the combolist
        'The text attached to the combobox is passed thru a global varibable 'mat_switch' then call
        'the Update_Material_Properites sub
        mat_switch = nu.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    ''' <summary>
    ''' Parameterless delegate used to queue Update_Material_Properties through BeginInvoke.
    ''' </summary>
    Public Delegate Sub combodelegate()

    ''' <summary>
    ''' Fills modulus, shear modulus and Poisson's ratio from the first material whose name equals
    ''' mat_switch, using columns 2, 4 and 5 for homogeneous entries and 11, 13 and 14 for
    ''' composites; if no name matches, the combos keep the selected name as their text.
    ''' </summary>
    Private Sub Update_Material_Properties()
        'Goes thru the material_properties array looking for the material with a name
        'that matches the value in 'mat_switch' and sets the value back to the TextBox 
        'and ComboBox values as appropriate.
        Dim i As Integer
        For i = 1 To num_materials
            If homo_mat_array(i, 1) = mat_switch Then
                modulus.Text = homo_mat_array(i, 2)
                shear_modulus.Text = homo_mat_array(i, 4)
                nu.Text = homo_mat_array(i, 5)
                Exit Sub
            End If
        Next i

        For i = 1 To num_composites
            If compo_mat_array(i, 1) = mat_switch Then
                modulus.Text = compo_mat_array(i, 11)
                shear_modulus.Text = compo_mat_array(i, 13)
                nu.Text = compo_mat_array(i, 14)
                Exit Sub
            End If
        Next i
    End Sub
End Class
