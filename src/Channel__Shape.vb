' Collects the dimensions, material and placement of a channel cross-section, builds its outline
' as a polygon with optional rounded corners, and adds it to the main window's chart and to the
' shared section-property tables. Load fills the material lists and locks the main window. OK
' checks every input, registers the name, builds the outline in a local frame and rotates it into
' place. It then stores per-shape stiffness terms in sect_props and the raw inputs in
' shape_form_data, and refreshes totals, chart overlays and the cleared load results. Picking from
' the x1/y1 lists hands control to the main chart to choose a point, and picking a material fills
' the three property boxes; closing re-enables whichever window opened the form.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Channel__Shape

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refuses a new shape once more than 30 exist, though editing an existing shape is still
    ''' allowed. The form cannot be closed while Load is still running, so Close is posted with
    ''' BeginInvoke to run after Load returns.
    ''' </summary>
    Private Sub Channel__Shape_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' The main window is disabled while this form is open; FormClosed re-enables it, or
        ' Modify_Shapes when editing.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        If units_toggle <> "metric" Then 'if english units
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

        ' With no shapes on the chart there is no point to pick, so x1 and y1 become plain text
        ' boxes without a drop-down list.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' Homogeneous materials are listed first, then composites, each by its name in column 1.
        ' Update_Material_Properties searches the two tables in the same order.
        For x = 1 To num_materials
            modulus.Items.Add(homo_mat_array(x, 1))
            shear_modulus.Items.Add(homo_mat_array(x, 1))
            nu.Items.Add(homo_mat_array(x, 1))
        Next

        For x = 1 To num_composites
            modulus.Items.Add(compo_mat_array(x, 1))
            shear_modulus.Items.Add(compo_mat_array(x, 1))
            nu.Items.Add(compo_mat_array(x, 1))
        Next

    End Sub

    Private Sub Channel__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()

        ' When editing, control goes back to Modify_Shapes if that form still exists; otherwise it
        ' goes back to the main window. The editing flag is cleared here so the next time this
        ' form opens it adds a new shape.
        If editing_shape Then
            If Modify_Shapes.Created = True Then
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
    ''' Only the form's own TextBox and ComboBox controls are blanked. color_list and shape_r2 then
    ''' get their fixed choices reloaded, so both can still be picked after clearing.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clear.Click

        For Each c As System.Windows.Forms.Control In Controls
            If c.Name <> "color_list" AndAlso (TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox") Then c.Text = ""
        Next
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        shape_r2.Items.Clear()
        shape_r2.Items.AddRange(New Object() {"r1 + t1", "No Radius"})

    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        Dim area, mid_x, mid_y As Double
        Dim centroid(2) As Double
        Dim xc, yc, EIxx, EIxy, EIyy, prin_angle, y_range As Double
        Dim i, j As Integer
        Dim inertia(3) As Double
        Dim Ixx, Ixy, Iyy As Double
        Dim tan_len, L1, L2, L2_top, hyp, E_mod As Double
        Dim num_points As Integer
        Dim points(100, 2) As Double
        Dim arc(,) As Double
        Dim arc_rev(,) As Double
        Dim x_vals() As Double
        Dim y_vals() As Double
        Dim r_inner2 As Double
        Dim corner1_r As String
        Dim r_inner As Double
        Dim corner2_r As String
        Dim t1, t2, t2_top, theta_rot, theta, axis_len, x_range As Double
        Dim x_temp, x0, corner_x, arc_x1, inner_x1, arc_x2, inner_x2, dx As Double
        Dim y_temp, y0, corner_y, arc_y1, inner_y1, arc_y2, inner_y2, dy As Double
        Dim ctrl As Object

        ' Texts that parse as numbers beyond ±1e10 are rejected in every box except the colour and
        ' the name.
        For Each ctrl In Controls
            If (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") And (ctrl.Name <> "color_list" And ctrl.Name <> "shape_name") AndAlso IsNumeric(ctrl.text) AndAlso (ctrl.text > 10000000000.0 Or ctrl.text < -10000000000.0) Then
                MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                ctrl.focus()
                Exit Sub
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

        ' Names ending in "_fill" and the listed names are also used as chart series names: the
        ' fill series below, and the centroid, centroids, prin1 and prin2 overlays. Series are
        ' looked up by name, so a shape name that matched one would collide with it.
        If Strings.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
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

        ' In VB, And binds tighter than Or, so this reads as "(numeric and positive) or 'No
        ' Radius'".
        If Not (IsNumeric(shape_r1.Text) And Val(shape_r1.Text) > 0 Or shape_r1.Text = "No Radius") Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        End If

        If shape_r2.Text = "" Then
            MsgBox("r2 must be set to 'r1 + t1' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        If shape_r1.Text = "No Radius" And Not (shape_r2.Text = "No Radius") Then
            MsgBox("If there is no r1 radius than r2 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        If shape_r2.Text = "r1 + t1" And shape_r1.Text = "No Radius" Then
            MsgBox("If no r1 is given then r2 cannot be equal to 'r1 + t1'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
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

        If Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        If Not (IsNumeric(theta_global.Text) Or theta_global.Text = "") Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
            Exit Sub
        End If

        ' t2 and t1 are the flange and web thicknesses of the outline built below. Each must be
        ' smaller than the length it runs across, or the inner corner falls outside the shape.
        If Not (Val(shape_t2.Text) < Val(shape_L1.Text)) Then
            MsgBox("t2 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If

        If Not (Val(shape_t1.Text) < Val(shape_L2.Text)) Then
            MsgBox("t1 must be less than L2.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        If Not (Val(shape_L1.Text) >= 2 * CDbl(shape_t2.Text)) Then
            MsgBox("L1 must be greater than 2 * t2", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        End If

        If IsNumeric(shape_r1.Text) Then
            ' Each inner fillet of radius r1 sits between the two flanges and beside the web. For
            ' example, with L1 = 10 and t2 = 1, an r1 of 3 passes (2·4 = 8 < 10), but an r1 of 4
            ' gives 10 and is rejected.
            If 2 * (Val(shape_t2.Text) + Val(shape_r1.Text)) >= Val(shape_L1.Text) Then
                MsgBox("Twice the sum of t2 and r1 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
            If Val(shape_t1.Text) + Val(shape_r1.Text) >= Val(shape_L2.Text) Then
                MsgBox("The sum of t1 and r1 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
        End If

        ' When editing, the old shape is deleted before the duplicate-name loop below runs, so the
        ' shape's own current name does not count as taken.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            Shape_Modify.delete_shape(shape_for_editing)
            editing_shape = False
        End If

        ' Shape slots are 1-based; num_shapes is raised here and becomes the index for every
        ' per-shape array written below.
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
        E_mod = Val(modulus.Text)
        shape_types(num_shapes) = "Channel"

        ' All four corners are right angles. For theta = 90°, tan(theta/2) = 1, so every tangent
        ' length equals its radius.
        theta = Math.PI / 2
        ' 0.0174532925 is π/180, which converts the global rotation from degrees to radians. A
        ' blank box gives Val = 0, meaning no rotation.
        theta_rot = 0.017453292500000002 * Val(theta_global.Text)
        L1 = Val(shape_L1.Text)
        L2 = Val(shape_L2.Text)
        L2_top = L2
        ' The outline is first drawn with the web vertical along x = x0, then turned 90° about
        ' (x0, y0). Offsetting x0 by L1/2 puts the rotated web on y = y1, spanning x1 − L1/2 to x1
        ' + L1/2. For example, the top outer corner (x0, y0 + L1) maps to (x0 − L1, y0) = (x1 −
        ' L1/2, y1).
        x0 = Val(shape_x1.Text) + L1 / 2
        y0 = Val(shape_y1.Text)
        corner1_r = shape_r2.Text
        corner2_r = corner1_r
        t1 = Val(shape_t1.Text)
        t2 = Val(shape_t2.Text)
        t2_top = t2

        'outer corner at the base
        If corner1_r = "r1 + t1" Then
            ' The outer radius is r1 + t1. It is kept as a string so the closing step below can
            ' still tell it apart from "No Radius".
            corner1_r = CStr(Val(Val(shape_r1.Text) + t1))
            ' With radius R the arc runs from (x0 + R, y0) to (x0, y0 + R). The third point, at
            ' distance √2·R along the 45° bisector, is (x0 + R, y0 + R).
            tan_len = CDbl(corner1_r) / Math.Tan(theta / 2)
            arc_x1 = x0 + tan_len
            arc_y1 = y0
            arc_x2 = x0 + tan_len * Math.Cos(theta)
            arc_y2 = y0 + tan_len * Math.Sin(theta)
            hyp = (tan_len ^ 2 + CDbl(corner1_r) ^ 2) ^ 0.5
            mid_x = x0 + hyp * Math.Cos(theta / 2)
            mid_y = y0 + hyp * Math.Sin(theta / 2)
            arc = Polygon_Operations.draw_arc_3points(mid_x, mid_y, arc_x1, arc_y1, arc_x2, arc_y2, 10)
            For i = 1 To UBound(arc, 1)
                points(i, 1) = arc(i, 1)
                points(i, 2) = arc(i, 2)
            Next
        ElseIf corner1_r = "No Radius" Then
            points(1, 1) = x0
            points(1, 2) = y0
            i = 2
        End If

        ' After this decrement, i is the index of the last point written. The "arc" branch leaves
        ' i one past the end because of the For loop, and the "No Radius" branch sets it to 2.
        ' Each later block follows the same pattern.
        i = i - 1

        'outer corner at the top
        If corner2_r = "r1 + t1" Then
            ' The top outer arc runs from (x0, y0 + L1 − R) to (x0 + R, y0 + L1), with its third
            ' point at (x0 + R, y0 + L1 − R).
            corner2_r = CStr(Val(Val(shape_r1.Text) + t1))
            tan_len = CDbl(corner2_r) / Math.Tan(theta / 2)
            arc_x1 = x0
            arc_y1 = y0 + L1 - tan_len
            arc_x2 = x0 + tan_len
            arc_y2 = y0 + L1
            hyp = (tan_len ^ 2 + CDbl(corner2_r) ^ 2) ^ 0.5
            mid_x = x0 + hyp * Math.Cos(theta / 2)
            mid_y = y0 + L1 - hyp * Math.Sin(theta / 2)
            arc = Polygon_Operations.draw_arc_3points(mid_x, mid_y, arc_x1, arc_y1, arc_x2, arc_y2, 10)
            For j = 1 To UBound(arc, 1)
                points(i + j, 1) = arc(j, 1)
                points(i + j, 2) = arc(j, 2)
            Next
            i = i + j
        ElseIf corner2_r = "No Radius" Then
            points(i + 1, 1) = x0
            points(i + 1, 2) = y0 + L1
            i = i + 2
        End If

        i = i - 1

        ' These are the outer and inner edges of the top flange tip, L2 out from the web's outer
        ' face. The flange is t2 thick.
        points(i + 1, 1) = x0 + L2_top
        points(i + 1, 2) = y0 + L1
        points(i + 2, 1) = x0 + L2_top
        points(i + 2, 2) = y0 + L1 - t2_top
        i = i + 2

        'inner corner at the top
        If shape_r1.Text <> "No Radius" Then
            ' The inner top corner is at (x0 + t1, y0 + L1 − t2), with radius r1. The arc is
            ' generated from its web end to its flange end. It is then reversed, because the
            ' outline arrives here moving left along the flange and then turns down the web.
            r_inner = Val(shape_r1.Text)
            tan_len = r_inner / Math.Tan(theta / 2)
            corner_x = x0 + t1
            corner_y = y0 + L1 - t2_top
            inner_x1 = corner_x
            inner_y1 = corner_y - tan_len
            inner_x2 = corner_x + tan_len
            inner_y2 = corner_y
            hyp = (tan_len ^ 2 + r_inner ^ 2) ^ 0.5
            mid_x = corner_x + hyp * Math.Cos(theta / 2)
            mid_y = corner_y - hyp * Math.Sin(theta / 2)
            arc_rev = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(mid_x, mid_y, inner_x1, inner_y1, inner_x2, inner_y2, 10))
            For j = 1 To UBound(arc_rev, 1)
                points(i + j, 1) = arc_rev(j, 1)
                points(i + j, 2) = arc_rev(j, 2)
            Next
            i = i + j
        ElseIf shape_r1.Text = "No Radius" Then
            points(i + 1, 1) = x0 + t1
            points(i + 1, 2) = y0 + L1 - t2_top
            i = i + 2
        End If

        i = i - 1

        'inner corner at the base
        If shape_r1.Text <> "No Radius" Then
            r_inner2 = Val(shape_r1.Text)
            tan_len = r_inner2 / Math.Tan(theta / 2)
            ' For 90°, t1/sin θ + t2/tan θ reduces to t1 (plus a tiny floating-point term), giving
            ' the corner (x0 + t1, y0 + t2). This arc is likewise reversed so it runs from the web
            ' end to the flange end, matching the walking direction.
            corner_x = x0 + t1 / Math.Sin(theta) + t2 / Math.Tan(theta)
            corner_y = y0 + t2
            inner_x1 = corner_x + tan_len
            inner_y1 = corner_y
            inner_x2 = corner_x + tan_len * Math.Cos(theta)
            inner_y2 = corner_y + tan_len * Math.Sin(theta)
            hyp = (tan_len ^ 2 + r_inner2 ^ 2) ^ 0.5
            mid_x = corner_x + hyp * Math.Cos(theta / 2)
            mid_y = corner_y + hyp * Math.Sin(theta / 2)
            arc_rev = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(mid_x, mid_y, inner_x1, inner_y1, inner_x2, inner_y2, 10))
            For j = 1 To UBound(arc_rev, 1)
                points(i + j, 1) = arc_rev(j, 1)
                points(i + j, 2) = arc_rev(j, 2)
            Next
            i = i + j
        ElseIf shape_r1.Text = "No Radius" Then
            points(i + 1, 1) = x0 + t1
            points(i + 1, 2) = y0 + t2
            i = i + 2
        End If

        i = i - 1

        ' These are the inner and outer edges of the bottom flange tip, mirroring the top flange.
        points(i + 1, 1) = x0 + L2
        points(i + 1, 2) = y0 + t2
        points(i + 2, 1) = x0 + L2
        points(i + 2, 2) = y0
        i = i + 2

        'close the outline
        If corner1_r = "No Radius" Then
            points(i + 1, 1) = x0
            points(i + 1, 2) = y0
            num_points = i + 1
        Else
            points(i + 1, 1) = x0 + CDbl(corner1_r)
            points(i + 1, 2) = y0
            num_points = i + 1
        End If

        ReDim x_vals(num_points - 1)
        ReDim y_vals(num_points - 1)

        ' This is a sanity check on the unrotated outline before anything is drawn. A negative
        ' area or moment of inertia is treated as inconsistent geometry, and the shape count is
        ' rolled back.
        area = Polygon_Operations.Polygon_Area(points)
        inertia = Polygon_Operations.polygon_inertia(points)
        Ixx = inertia(1)
        Iyy = inertia(2)

        If area < 0 Or Ixx < 0 Or Iyy < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        ' There are two rotations per point. The first is a fixed 90° about (x0, y0), so (dx, dy)
        ' becomes (−dy, dx). The second is the user's global angle about (x1, y1). For example,
        ' the flange tip (x0 + L2, y0 + L1) lands at (x1 − L1/2, y1 + L2) before the global
        ' rotation, so the flanges point toward +y.
        For i = 1 To num_points
            x_temp = points(i, 1)
            y_temp = points(i, 2)
            dx = x_temp - x0
            dy = y_temp - y0
            x_vals(i - 1) = dx * Math.Cos(Polygon_Operations.radians(90)) - dy * Math.Sin(Polygon_Operations.radians(90)) + x0
            y_vals(i - 1) = dx * Math.Sin(Polygon_Operations.radians(90)) + dy * Math.Cos(Polygon_Operations.radians(90)) + y0
            x_temp = x_vals(i - 1)
            y_temp = y_vals(i - 1)
            dx = x_temp - Val(shape_x1.Text)
            dy = y_temp - Val(shape_y1.Text)
            x_vals(i - 1) = dx * Math.Cos(theta_rot) - dy * Math.Sin(theta_rot) + Val(shape_x1.Text)
            y_vals(i - 1) = dx * Math.Sin(theta_rot) + dy * Math.Cos(theta_rot) + Val(shape_y1.Text)
        Next

        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(x_vals, y_vals)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        ' Area, centroid and inertias are recomputed from the plotted series, so they reflect both
        ' rotations in chart coordinates.
        area = Polygon_Operations.Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))
        centroid = Polygon_Operations.polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
        xc = centroid(1)
        yc = centroid(2)
        inertia = Polygon_Operations.polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))
        Ixx = inertia(1)
        EIxx = Ixx * E_mod
        Iyy = inertia(2)
        EIyy = Iyy * E_mod
        Ixy = inertia(3)
        EIxy = Ixy * E_mod

        ' Row layout: modulus, area, centroid x and y, then EA and its first and second moments
        ' about the axes (columns 4–9), then EIxx, EIyy, EIxy. Columns 13 and 14 are the largest
        ' and smallest principal stiffnesses, the centre of Mohr's circle plus and minus its
        ' radius.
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
        sect_props(num_shapes, 13) = 0.5 * (EIxx + EIyy) + (EIxy ^ 2 + (0.5 * (EIxx - EIyy)) ^ 2) ^ 0.5
        sect_props(num_shapes, 14) = 0.5 * (EIxx + EIyy) - (EIxy ^ 2 + (0.5 * (EIxx - EIyy)) ^ 2) ^ 0.5
        shape_min_x(num_shapes) = x_vals.Min()
        shape_max_x(num_shapes) = x_vals.Max()

        ' If EIxx and EIyy agree within 0.01%, the usual formula divides by nearly zero. The angle
        ' is then 45° when there is product stiffness, or 0 when every axis is principal.
        If Math.Abs(1 - EIxx / EIyy) < 0.0001 Then
            If Not (EIxy < 0.00000001 And EIxy > -0.00000001) Then
                sect_props(num_shapes, 15) = 45
            Else
                sect_props(num_shapes, 15) = 0
            End If
        Else
            ' 28.6478… is 90/π, so this is ½·atan(2·EIxy/(EIyy − EIxx)) in degrees. For example,
            ' EIxx = 2, EIyy = 4 and EIxy = 1 give ½·45° = 22.5°.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * EIxy / (EIyy - EIxx))
        End If

        sect_props(num_shapes, 16) = CDbl(shear_modulus.Text)
        sect_props(num_shapes, 17) = CDbl(nu.Text)
        sect_props(num_shapes, 18) = 0
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        ' These are the raw form inputs. Slot 11 holds r1, or 0 for "No Radius", and slot 12 flags
        ' whether r2 was "r1 + t1". Slots 3–6 are unused for a channel.
        shape_form_data(num_shapes, 1) = CDbl(shape_x1.Text)
        shape_form_data(num_shapes, 2) = CDbl(shape_y1.Text)
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = L1
        shape_form_data(num_shapes, 10) = L2
        If IsNumeric(shape_r1.Text) Then
            shape_form_data(num_shapes, 11) = CDbl(shape_r1.Text)
        Else
            shape_form_data(num_shapes, 11) = 0
        End If
        If shape_r2.Text = "r1 + t1" Then
            shape_form_data(num_shapes, 12) = 1
        Else
            shape_form_data(num_shapes, 12) = 0
        End If
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)

        ' Totals are refreshed only after this shape's row is complete. The principal-axis drawing
        ' below reads row 0 after this call.
        Section_Properties.update_propz_tot()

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

        ' The first shape sets the overall plot bounds; each later shape only widens them. The
        ' 1.1× ranges set the length of the principal-axis lines drawn below.
        If num_shapes = 1 Then
            xmin = x_vals.Min()
            xmax = x_vals.Max()
            ymin = y_vals.Min()
            ymax = y_vals.Max()
        Else
            If x_vals.Min() < xmin Then xmin = x_vals.Min()
            If x_vals.Max() > xmax Then xmax = x_vals.Max()
            If y_vals.Min() < ymin Then ymin = y_vals.Min()
            If y_vals.Max() > ymax Then ymax = y_vals.Max()
        End If

        y_range = 1.1 * Math.Abs(ymin - ymax)
        x_range = 1.1 * Math.Abs(xmin - xmax)

        Chart_Operations.center_chart()

        ' A companion point series named "<name>_fill" takes the shape's colour. It is why names
        ' ending in "_fill" are reserved.
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        ' When fill is on, all fills are cleared and redrawn so the new shape is included.
        If fill_toggle Then
            Chart_Operations.clear_fill()
            Chart_Operations.fill_shapes()
        End If

        ' The principal axes pass through the row-0 point in columns 2 and 3, at the row-0 angle
        ' in column 13 converted to radians. prin1 follows that angle; prin2 uses (sin, −cos),
        ' which is perpendicular to it. Each line extends twice the larger plot range either side.
        If principal_toggle Or num_shapes = 1 Then
            axis_len = 2 * Math.Max(x_range, y_range)
            prin_angle = 0.017453292500000002 * sect_props(0, 13)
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

        ' When the centroid marker is shown, its old series is removed and the flag reset.
        ' toggle_centroid then runs from the same state as for the first shape and redraws the
        ' marker with the new totals.
        If num_shapes = 1 Then
            centroid_toggle = False
            Chart_Operations.toggle_centroid()
        ElseIf centroid_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
            Chart_Operations.toggle_centroid()
        End If

        If num_shapes = 1 Then
            shape_centroids_toggle = False
            Chart_Operations.toggle_shape_centroids()
        ElseIf shape_centroids_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
            Chart_Operations.toggle_shape_centroids()
        End If

        If names_toggle Then
            ' Points(1) is the second outline point, since the index is zero-based. The label sits
            ' there, in the shape's colour.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        If coord_sys_toggle Then
            Chart_Operations.update_coord_sys()
        End If

        ' A new shape changes the section, so the entered loads, stress and strain results, twist
        ' and batch results are all cleared rather than left stale.
        Chart_Operations.clear_stress_strain_plots()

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

        Section_Stresses.clear_batch_results()

        ' Flips are applied to the plotted shape about (x1, y1), after its properties have been
        ' stored.
        If flip_x_check.Checked Then
            Shape_Modify.flip_shape(shape_name.Text, Val(shape_x1.Text), Val(shape_y1.Text), "Vertical")
        End If

        If flip_y_check.Checked Then
            Shape_Modify.flip_shape(shape_name.Text, Val(shape_x1.Text), Val(shape_y1.Text), "Horizontal")
        End If

        ' A rejected shape is deleted, but the form stays open so the geometry can be corrected.
        ' It closes only when both intersection checks pass.
        If Chart_Operations.shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Shape_Modify.delete_shape(shape_name.Text)
            Exit Sub
        End If

        If Polygon_Operations.polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Shape_Modify.delete_shape(shape_name.Text)
            Exit Sub
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' This is a parameterless signature, so Update_Material_Properties can be queued with
    ''' BeginInvoke.
    ''' </summary>
    Delegate Sub combodelegate()

    ''' <summary>
    ''' Picking from the x1 list switches to point-picking mode. This form is disabled and sent
    ''' back, both boxes show a prompt, and the chart is enlarged. The waiting flag tells the main
    ''' window that the next chart click supplies x1 and y1.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged 'to select point from mainGUI

        Chart_Operations.clear_stress_strain_plots()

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

    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged 'to select point from mainGUI

        Chart_Operations.clear_stress_strain_plots()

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
    ''' The chosen material name is saved, and the lookup is queued to run after this selection
    ''' event finishes. That way, the numbers it writes into the box are not replaced by the
    ''' selected item's name.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    ''' <summary>
    ''' mat_switch is looked up by name, homogeneous table first, so a homogeneous material wins if
    ''' a composite shares its name. An unmatched name changes nothing. After a GoTo out of the
    ''' loop, x still holds the matching row.
    ''' </summary>
    Private Sub Update_Material_Properties()

        Dim x As Integer

        For x = 1 To num_materials
            If homo_mat_array(x, 1) = mat_switch Then GoTo found_homo_material
        Next

        For x = 1 To num_composites
            If compo_mat_array(x, 1) = mat_switch Then GoTo found_composite_material
        Next
        Exit Sub

found_homo_material:

        ' Homogeneous rows supply modulus, shear modulus and Poisson's ratio from columns 2, 4 and
        ' 5.
        modulus.Text = homo_mat_array(x, 2)
        shear_modulus.Text = homo_mat_array(x, 4)
        nu.Text = homo_mat_array(x, 5)
        Exit Sub

found_composite_material:

        ' Composite rows supply the same three values from columns 11, 13 and 14.
        modulus.Text = compo_mat_array(x, 11)
        shear_modulus.Text = compo_mat_array(x, 13)
        nu.Text = compo_mat_array(x, 14)

    End Sub

End Class
