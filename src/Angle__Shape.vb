' Builds one angle-section shape from the form's inputs and adds it to the cross-section drawn on
' MAD_Propz.Chart. Load checks the shape limit, disables the main form and fills the three
' material combo boxes. ok_Click validates every field and traces a closed outline into arc_vals,
' tracing up the inclined leg, back down its inner edge, along the horizontal leg and back to the
' start. It then rotates that outline about (x1, y1), plots it, and writes modulus-weighted
' properties into row num_shapes of sect_props. All of this works through shared module state
' (num_shapes, shape_names, sect_props, editing_shape and the toggles), so FormClosed must run to
' hand control back to MAD_Propz or Modify_Shapes.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Public Class Angle__Shape

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub Angle__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form opens only while num_shapes is at most 30, unless an existing shape is being
        ' edited. The close is queued with BeginInvoke so it runs after this Load handler has
        ' returned.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' The main form stays disabled while this dialog is open. FormClosed is the place that
        ' enables it again.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True

        Me.Location = MAD_Propz.centerForm(Me)

        ' In metric mode the labels keep the units set in the designer. Any other setting switches
        ' length labels to inches and moduli to Msi.
        If units_toggle <> "metric" Then
            x1_label.Text = "in"
            y1_label.Text = "in"
            L1_label.Text = "in"
            L2_label.Text = "in"
            r1_label.Text = "in"
            r2_label.Text = "in"
            t1_label.Text = "in"
            t2_label.Text = "in"
            rect_E_label.Text = "Msi"
            rect_G_label.Text = "Msi"
        End If

        ' With no shape on the chart yet, the x1/y1 combos lose their drop-down. This means the
        ' SelectedIndexChanged path, which asks the user to pick a chart point, cannot start.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        Dim i, j As Integer
        ' Each combo lists names from column 1 of the homogeneous materials and then the
        ' composites. Picking a name triggers Update_Material_Properties, which swaps the name for
        ' numbers.
        For i = 1 To num_materials
            modulus.Items.Add(homo_mat_array(i, 1))
            shear_modulus.Items.Add(homo_mat_array(i, 1))
            nu.Items.Add(homo_mat_array(i, 1))
        Next
        For j = 1 To num_composites
            modulus.Items.Add(compo_mat_array(j, 1))
            shear_modulus.Items.Add(compo_mat_array(j, 1))
            nu.Items.Add(compo_mat_array(j, 1))
        Next


    End Sub

    Private Sub Angle__Shape_FormClosed(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                Handles MyBase.FormClosed
        ' restore_shape_for_editing is called on every close, whether the dialog was cancelled,
        ' succeeded or failed validation.
        restore_shape_for_editing()

        ' After a successful edit, ok_Click has already cleared editing_shape. That case therefore
        ' falls through to re-enabling MAD_Propz, as for a new shape.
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

    Private Sub clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clear.Click

        'clear user inputs
        Dim c As Control
        ' Every TextBox and ComboBox is blanked except color_list. The colour list and the r2
        ' choices are then rebuilt, so their items survive a cleared Text.
        For Each c In Controls
            If c.Name <> "color_list" Then
                If TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox" Then c.Text = ""
            End If
        Next

        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        shape_r2.Items.Clear()
        shape_r2.Items.AddRange(New Object() {"r1 + t1", "No Radius"})

    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        'check for user errors before attempting to draw shape
        Dim c As Object
        ' This bound check runs first and covers every numeric TextBox or ComboBox except the name
        ' and colour. Non-numeric text passes here and is caught by the field-specific checks
        ' below.
        For Each c In Controls
            If (TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox") And (c.Name <> "color_list" And c.Name <> "shape_name") Then
                If IsNumeric(c.text) Then
                    If c.text > 1.0E+10 Or c.text < -1.0E+10 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        c.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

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

        ' Each series is keyed by the shape name, so names are refused if they collide with series
        ' the program adds itself. This includes the "_fill" companion series created below.
        If Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or (shape_name.Text = "epszz") Or (shape_name.Text = "sigzz") Or (shape_name.Text = "centroid") Or (shape_name.Text = "centroids") Or (shape_name.Text = "prin1") Or (shape_name.Text = "prin2") Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        If IsNumeric(shape_x1.Text) = False Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If

        If IsNumeric(shape_y1.Text) = False Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If

        ' r1 must be a positive number or the literal "No Radius". r2 only offers "r1 + t1" or "No
        ' Radius", and the next two checks forbid a rounded outer corner without an inner one.
        If (IsNumeric(shape_r1.Text) = False Or Val(shape_r1.Text) <= 0) And shape_r1.Text <> "No Radius" Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        End If

        If shape_r2.Text = "" Then
            MsgBox("r2 must be set to 'r1 + t1' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        If shape_r1.Text = "No Radius" And shape_r2.Text <> "No Radius" Then
            MsgBox("If there is no r1 radius than r2 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        If shape_r2.Text = "r1 + t1" And shape_r1.Text = "No Radius" Then
            MsgBox("If no r1 is given then r2 cannot be equal to 'r1 + t1'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        If (IsNumeric(shape_t1.Text) = False Or Val(shape_t1.Text) <= 0) Then
            MsgBox("t1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        If (IsNumeric(shape_t2.Text) = False Or Val(shape_t2.Text) <= 0) Then
            MsgBox("t2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If

        If (IsNumeric(shape_L1.Text) = False Or Val(shape_L1.Text) <= 0) Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        End If

        If (IsNumeric(shape_L2.Text) = False Or Val(shape_L2.Text) <= 0) Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub
        End If

        ' The 5 to 175 degree range keeps Sin(theta) and Tan(theta/2) away from zero. Both appear
        ' as divisors in the outline geometry.
        If (IsNumeric(theta.Text) = False Or Val(theta.Text) < 5 Or Val(theta.Text) > 175) Then
            MsgBox("Theta must be an angle between 5 and 175 degrees.", MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub
        End If

        If (IsNumeric(modulus.Text) = False Or Val(modulus.Text) <= 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If

        If (IsNumeric(shear_modulus.Text) = False Or Val(shear_modulus.Text) <= 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If

        If IsNumeric(nu.Text) = False Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        ' A blank rotation is allowed because Val("") gives 0, meaning no rotation.
        If IsNumeric(theta_global.Text) = False And theta_global.Text <> "" Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
            Exit Sub
        End If

        ' When editing, the old shape is deleted before the duplicate-name loop below. This means
        ' the shape's own name does not count as taken.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()

            'delete shape for editing 
            Call delete_shape(shape_for_editing)
            editing_shape = False
        End If


        Dim i As Integer
        ' The next free slot in shape_names is claimed here. If later geometry checks fail,
        ' num_shapes is decremented to release the slot.
        If num_shapes = 0 Then
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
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

        shape_colors(num_shapes) = color_list.Text

        'make shape
        Dim E_mod, r, delta_x, delta_y, theta_rad, theta_global_rad As Double
        Dim x, y, L1, L2, b, L_tot As Double
        Dim x1, y1, t1, t2 As Double
        Dim r1_loc, j As Integer
        Dim arc_vals(100, 2) As Double
        Dim geom_vals(2) As Double
        Dim inertia_vals(3) As Double
        Dim Xc, Yc As Double
        Dim out_array_orig(,) As Double
        Dim out_array(,) As Double
        Dim Area As Double
        Dim arc_err_val As String
        Dim arc_x1, arc_y1, arc_x2, arc_y2 As Double
        Dim inertia_x, Ix, Iy, Ixy As Double

        E_mod = Val(modulus.Text)

        shape_types(num_shapes) = "Angle"

        ' The constant converts degrees to radians.
        theta_rad = 0.017453292500000002 * Val(theta.Text)
        theta_global_rad = 0.017453292500000002 * Val(theta_global.Text)
        L1 = Val(shape_L1.Text)
        L2 = Val(shape_L2.Text)
        x1 = Val(shape_x1.Text)
        y1 = Val(shape_y1.Text)
        arc_err_val = shape_r2.Text
        t1 = Val(shape_t1.Text)
        t2 = Val(shape_t2.Text)

        ' arc_vals is filled from row 1 upward, and row 0 is never written. i ends as the last row
        ' of the outer corner, and j ends as the count of inner-corner rows. Worked example, both
        ' radii "No Radius", theta 90, x1=y1=0, L1=4, L2=3, t1=t2=0.5: the rows are (0,0), (0,4),
        ' (0.5,4), (0.5,0.5), (3,0.5), (3,0), (0,0), and r1_loc=7.
        r1_loc = 1
        If arc_err_val = "r1 + t1" Then
            ' arc_err_val is reused from here on to hold the outer radius R = r1 + t1 as text.
            ' After this it no longer equals "No Radius", which is what the test near the end
            ' relies on.
            arc_err_val = Val(Val(shape_r1.Text) + t1)
            'If the bottom leg is bending
            r = arc_err_val / Tan(theta_rad / 2)
            arc_x1 = x1 + r
            arc_y1 = y1
            arc_x2 = x1 + r * Cos(theta_rad)
            arc_y2 = y1 + r * Sin(theta_rad)
            b = (r ^ 2 + (arc_err_val) ^ 2) ^ 0.5
            Xc = x1 + b * Cos(theta_rad / 2)
            Yc = y1 + b * Sin(theta_rad / 2)
            out_array_orig = draw_arc_3points(Xc, Yc, arc_x1, arc_y1, arc_x2, arc_y2, 10)
            ' The arc rows are copied starting at index 1. After the loop, i is one past the last
            ' row, hence the decrement.
            For i = 1 To UBound(out_array_orig, 1)
                arc_vals(i, 1) = out_array_orig(i, 1)
                arc_vals(i, 2) = out_array_orig(i, 2)
            Next
            i = i - 1
        ElseIf arc_err_val = "No Radius" Then
            arc_vals(1, 1) = x1
            arc_vals(1, 2) = y1
            i = 1
        End If

        ' This is the outer end of the inclined leg, at distance L1 from the corner along theta.
        arc_vals(i + 1, 1) = x1 + L1 * Cos(theta_rad)
        arc_vals(i + 1, 2) = y1 + L1 * Sin(theta_rad)


        ' The inner edge of the inclined leg meets y1 at x1 + t1/Sin(theta). Stepping L1 -
        ' t1/Tan(theta) along it lands exactly t1 across from the outer end, which makes the leg's
        ' end square to the leg. At theta 90 the point is (x1 + t1, y1 + L1).
        arc_vals(i + 2, 1) = x1 + t1 / Math.Sin(theta_rad) + (L1 - t1 / Math.Tan(theta_rad)) * Cos(theta_rad)
        arc_vals(i + 2, 2) = y1 + (L1 - t1 / Math.Tan(theta_rad)) * Sin(theta_rad)

        If shape_r1.Text <> "No Radius" Then
            'If the first leg is bending
            r = Val(shape_r1.Text)
            ' (x, y) is where the inner edges of the two legs meet, for example (x1 + t1, y1 + t2)
            ' at theta 90. The inner fillet of radius r1 uses the same tangent-distance and
            ' bisector construction as the outer corner.
            delta_x = r / Tan(theta_rad / 2)
            x = x1 + t1 / Math.Sin(theta_rad) + t2 / Math.Tan(theta_rad)
            y = y1 + t2
            arc_y2 = y + delta_x * Sin(theta_rad)
            b = (delta_x ^ 2 + r ^ 2) ^ 0.5
            Xc = x + b * Cos(theta_rad / 2)
            Yc = y + b * Sin(theta_rad / 2)
            ' The arc is requested from the horizontal-leg tangent point toward the inclined-leg
            ' one. The outline here is travelling from the inclined leg toward the horizontal leg,
            ' so the rows go through reverse_rows before copying.
            out_array = reverse_rows(draw_arc_3points(Xc, Yc, x + delta_x, y, x + delta_x * Cos(theta_rad), arc_y2, 10))
            For j = 1 To UBound(out_array, 1)
                arc_vals(i + 2 + j, 1) = out_array(j, 1)
                arc_vals(i + 2 + j, 2) = out_array(j, 2)
            Next

        ElseIf shape_r1.Text = "No Radius" Then
            arc_vals(i + 3, 1) = x1 + t1 / Math.Sin(theta_rad) + t2 / Math.Tan(theta_rad)
            arc_vals(i + 3, 2) = y1 + t2
            ' Setting j to 2 makes the common decrement below leave j at 1. That places the next
            ' point at row i+4, right after the single sharp inner corner.
            j = 2
        End If
        j = j - 1

        ' These are the inner and then outer end of the horizontal leg, which lies along y1 with
        ' length L2.
        arc_vals(i + j + 3, 1) = x1 + L2
        arc_vals(i + j + 3, 2) = y1 + t2

        arc_vals(i + j + 4, 1) = x1 + L2
        arc_vals(i + j + 4, 2) = y1

        ' The last row repeats the outline's first point, so the polygon is closed. r1_loc is the
        ' total number of rows in use.
        If arc_err_val = "No Radius" Then
            arc_vals(i + j + 5, 1) = x1
            arc_vals(i + j + 5, 2) = y1

            r1_loc = i + j + 5
        Else
            arc_vals(i + j + 5, 1) = arc_x1
            arc_vals(i + j + 5, 2) = arc_y1
            r1_loc = i + j + 5
        End If

        ' The chart arrays are zero-based, while arc_vals rows start at 1. Row k of arc_vals goes
        ' to index k-1.
        Dim new_x_vals(r1_loc - 1) As Double
        Dim new_y_vals(r1_loc - 1) As Double

        ' These checks use the unrotated outline. A negative area or a negative first or second
        ' inertia value is treated as an inconsistent combination of L, r and t.
        Area = Polygon_Area(arc_vals)
        inertia_vals = polygon_inertia(arc_vals)
        inertia_x = inertia_vals(1)
        r = inertia_vals(2)
        If Area < 0 Or inertia_x < 0 Or r < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        'rotate shape about local coordinate
        Dim x_temp, y_temp As Double
        ' Each point is rotated by theta_global about (x1, y1) using the standard 2-D rotation.
        ' The insertion point therefore stays fixed.
        For i = 1 To r1_loc

            x_temp = arc_vals(i, 1)
            y_temp = arc_vals(i, 2)

            delta_x = x_temp - x1
            delta_y = y_temp - y1

            new_x_vals(i - 1) = delta_x * Cos(theta_global_rad) - delta_y * Sin(theta_global_rad) + x1
            new_y_vals(i - 1) = delta_x * Sin(theta_global_rad) + delta_y * Cos(theta_global_rad) + y1

        Next

        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(new_x_vals, new_y_vals)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        'write shape geometry to sect_props
        Area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))
        geom_vals = polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
        Xc = geom_vals(1)
        Yc = geom_vals(2)
        inertia_vals = polygon_inertia_chart(MAD_Propz.Chart.Series(Me.shape_name.Text))
        inertia_x = inertia_vals(1)
        Ix = inertia_x * E_mod
        r = inertia_vals(2)
        Iy = r * E_mod
        L_tot = inertia_vals(3)
        Ixy = L_tot * E_mod
        ' Columns 4 to 9 hold the area and its first and second moments about the origin, each
        ' weighted by the axial modulus E. Columns 10 to 12 hold the E-weighted inertias.
        sect_props(num_shapes, 0) = Val(modulus.Text)
        sect_props(num_shapes, 1) = Area
        sect_props(num_shapes, 2) = Xc
        sect_props(num_shapes, 3) = Yc
        sect_props(num_shapes, 4) = Area * E_mod
        sect_props(num_shapes, 5) = Area * E_mod * Xc
        sect_props(num_shapes, 6) = Area * E_mod * Xc ^ 2
        sect_props(num_shapes, 7) = Area * E_mod * Yc
        sect_props(num_shapes, 8) = Area * E_mod * Yc ^ 2
        sect_props(num_shapes, 9) = Area * E_mod * Xc * Yc
        sect_props(num_shapes, 10) = Ix
        sect_props(num_shapes, 11) = Iy
        sect_props(num_shapes, 12) = Ixy
        ' These are the principal values from Mohr's circle, the average plus or minus the radius.
        ' For example, Ix=10, Iy=4 and Ixy=4 give 7 ± 5, so 12 and 2.
        sect_props(num_shapes, 13) = 0.5 * (Ix + Iy) + ((Ixy ^ 2 + (0.5 * (Ix - Iy)) ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = 0.5 * (Ix + Iy) - ((Ixy ^ 2 + (0.5 * (Ix - Iy)) ^ 2) ^ 0.5)
        shape_min_x(num_shapes) = (new_x_vals).Min
        shape_max_x(num_shapes) = (new_x_vals).Max

        ' If Ix and Iy are within 0.01% of each other, the atan denominator is near zero. The
        ' angle is then set to 45 when Ixy is non-zero, or 0 when it is not. Otherwise the
        ' constant is 90/pi, giving half the atan in degrees. With the numbers above this is
        ' 0.5*atan(-1.333), about -26.57.
        If Abs(1 - Ix / Iy) < 0.0001 Then
            If Not (Ixy < 1.0E-08 And Ixy > -1.0E-08) Then
                sect_props(num_shapes, 15) = 45
            Else
                sect_props(num_shapes, 15) = 0
            End If
        Else
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * Ixy / (Iy - Ix))
        End If

        sect_props(num_shapes, 16) = shear_modulus.Text
        sect_props(num_shapes, 17) = nu.Text
        sect_props(num_shapes, 18) = theta.Text
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        ' The form inputs are stored by slot. Slots 3 to 6 are zero, slot 11 holds r1 or 0 for "No
        ' Radius", and slot 12 is 1 when r2 is "r1 + t1".
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = L1
        shape_form_data(num_shapes, 10) = L2
        If IsNumeric(shape_r1.Text) = True Then
            shape_form_data(num_shapes, 11) = shape_r1.Text
        Else
            shape_form_data(num_shapes, 11) = 0
        End If
        If shape_r2.Text = "r1 + t1" Then
            shape_form_data(num_shapes, 12) = 1
        Else
            shape_form_data(num_shapes, 12) = 0
        End If
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)

        update_propz_tot()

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

        'test for out of bounds 
        If num_shapes = 1 Then
            xmin = (new_x_vals).Min
            xmax = (new_x_vals).Max
            ymin = (new_y_vals).Min
            ymax = (new_y_vals).Max
        Else
            If (new_x_vals).Min < xmin Then
                xmin = (new_x_vals).Min
            End If
            If (new_x_vals).Max > xmax Then
                xmax = (new_x_vals).Max
            End If
            If (new_y_vals).Min < ymin Then
                ymin = (new_y_vals).Min
            End If
            If (new_y_vals).Max > ymax Then
                ymax = (new_y_vals).Max
            End If
        End If

        Dim y_max_out, x_max_out, theta_rad_out As Double
        ' Each span is padded by 10%. These spans later size the principal-axis lines.
        y_max_out = 1.1 * Abs(ymin - ymax)
        x_max_out = 1.1 * Abs(xmin - xmax)

        'center chart
        center_chart()

        ' The companion "_fill" series starts empty, as circle markers in the outline's colour. It
        ' is filled only when fill_toggle is on.
        MAD_Propz.Chart.Series.Add(shape_name.Text + "_fill")
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text + "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        If fill_toggle = True Then
            'manage fill
            clear_fill()
            fill_shapes()
        End If

        'check if principal axes need to be plotted
        If principal_toggle Or num_shapes = 1 Then
            x_max_out = 2 * Max(x_max_out, y_max_out)
            theta_rad_out = 0.017453292500000002 * sect_props(0, 13)
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + x_max_out * Math.Cos(theta_rad_out), sect_props(0, 3) + x_max_out * Math.Sin(theta_rad_out))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - x_max_out * Math.Cos(theta_rad_out), sect_props(0, 3) - x_max_out * Math.Sin(theta_rad_out))
            MAD_Propz.Chart.Series("prin2").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + x_max_out * Math.Sin(theta_rad_out), sect_props(0, 3) - x_max_out * Math.Cos(theta_rad_out))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - x_max_out * Math.Sin(theta_rad_out), sect_props(0, 3) + x_max_out * Math.Cos(theta_rad_out))
            principal_toggle = True
        End If

        ' For the first shape the flag is set off so that toggle_centroid starts from the off
        ' state. Later, an existing "centroid" series is removed and the flag reset before
        ' toggling again.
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
            If shape_centroids_toggle = True Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If
        End If
        ' Turn on names if toggled
        If names_toggle Then
            ' Points is zero-based, so the name label sits on the outline's second point.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New Drawing.Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        If coord_sys_toggle = True Then update_coord_sys()

        ' The section has changed, so stored loads, stress and strain results and their displayed
        ' values are cleared.
        clear_stress_strain_plots()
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

        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = ""
        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = ""
        MAD_Propz.twist_row2.Controls("twist_value").Text = ""

        sect_stress(7) = 0
        sect_stress(8) = 0

        Call clear_batch_results()

        'perform shape flips if checked
        If flip_x_check.Checked Then
            flip_shape(shape_name.Text, x1, y1, "Vertical")
        End If
        If flip_y_check.Checked Then
            flip_shape(shape_name.Text, x1, y1, "Horizontal")
        End If

        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" + intersected_shape + "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Call delete_shape(shape_name.Text)
            Exit Sub
        End If

        If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Call delete_shape(Me.shape_name.Text)
            Exit Sub
        End If

        Me.Close()

    End Sub


    ''' <summary>
    ''' Selecting from either coordinate combo hands control to the chart. This dialog is disabled
    ''' and sent back, and the coordinates show a prompt until waiting_for_shape_x_y_point is
    ''' serviced.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        Call clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        Call clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        Call make_shape_markers_big()
        Call make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        ' Each material combo stores the chosen name in mat_switch. The lookup is queued with
        ' BeginInvoke so it runs after the ComboBox finishes applying the selected item's text,
        ' which could otherwise overwrite the values it writes.
        mat_switch = modulus.Text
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

    Private Sub Update_Material_Properties()
        Dim i As Integer
        ' Homogeneous materials are searched first, so a name found in both lists uses the
        ' homogeneous values. A name found in neither list, such as typed numbers, leaves the
        ' fields unchanged. On a match, i is still the matching row when the GoTo jumps.
        For i = 1 To num_materials
            If homo_mat_array(i, 1) = mat_switch Then GoTo material_label
        Next

        For i = 1 To num_composites
            If compo_mat_array(i, 1) = mat_switch Then GoTo composite_label
        Next
        Exit Sub

material_label:
        ' Homogeneous rows take E, G and nu from columns 2, 4 and 5. Composite rows use columns
        ' 11, 13 and 14.
        modulus.Text = homo_mat_array(i, 2)
        shear_modulus.Text = homo_mat_array(i, 4)
        nu.Text = homo_mat_array(i, 5)
        Exit Sub

composite_label:
        modulus.Text = compo_mat_array(i, 11)
        shear_modulus.Text = compo_mat_array(i, 13)
        nu.Text = compo_mat_array(i, 14)

    End Sub


    ''' <summary>
    ''' This delegate gives BeginInvoke a parameterless target for Update_Material_Properties.
    ''' </summary>
    Public Delegate Sub combodelegate()


End Class
