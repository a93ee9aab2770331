''' <summary>
''' Collects the dimensions of a channel section and turns them into a closed outline that is added
''' to the main form's chart as a named series. The section is a web of height L1 and thickness t1,
''' a bottom flange of length L2 and thickness t2, and a top flange of length L3 and thickness t3;
''' any of its four corners may be rounded. ok_Click does the work: it stores the shape at index
''' num_shapes in the shared per-shape arrays, computes modulus-weighted area, centroid and inertia
''' from the charted points, then refreshes totals, fills, axes, markers and the load and stress
''' readouts. Load disables MAD_Propz and FormClosed re-enables it, or returns to Modify_Shapes when
''' editing_shape is still set. The three material combo boxes share mat_switch and one deferred
''' lookup, which fills all three property boxes from a single selected name.
''' </summary>
Public Class C__Shape

    ''' <summary>
    ''' Closing raises C__Shape_FormClosed, which hands control back to the editing list or to the
    ''' main form.
    ''' </summary>
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub C__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The limit counts the shapes that already exist, so with 30 shapes the form still opens
        ' and a 31st can be added; with 31 it closes. Editing replaces a shape rather than adding
        ' one, so it is exempt.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' The close is queued with BeginInvoke, so it runs after the Load handler has returned
            ' rather than inside it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' The main form stays disabled and behind this one until C__Shape_FormClosed, or a
        ' chart-point pick in shape_x1/shape_y1, enables it again.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True

        Me.Location = MAD_Propz.centerForm(Me)

        ' Only the unit captions change here; values typed into the boxes are used as entered,
        ' whichever unit system is active.
        If units_toggle <> "metric" Then
            Me.x1_label.Text = "in"
            Me.y1_label.Text = "in"
            Me.L1_label.Text = "in"
            Me.L2_label.Text = "in"
            Me.L3_label.Text = "in"
            Me.r1_label.Text = "in"
            Me.r2_label.Text = "in"
            Me.r3_label.Text = "in"
            Me.r4_label.Text = "in"
            Me.t1_label.Text = "in"
            Me.t2_label.Text = "in"
            Me.t3_label.Text = "in"
            Me.rect_E_label.Text = "Msi"
            Me.rect_G_label.Text = "Msi"
        End If

        ' With no shapes on the chart yet, x1 and y1 are switched to the Simple style before any
        ' other setup runs.
        If num_shapes = 0 Then
            Me.shape_x1.DropDownStyle = ComboBoxStyle.Simple
            Me.shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        'Populate Material List
        For i = 1 To num_materials
            ' Column 1 of both material tables holds the material name, and
            ' Update_Material_Properties matches the selected text against that column.
            ' Homogeneous materials are listed before composites.
            Me.modulus.Items.Add(homo_mat_array(i, 1))
            Me.shear_modulus.Items.Add(homo_mat_array(i, 1))
            Me.nu.Items.Add(homo_mat_array(i, 1))
        Next
        For i = 1 To num_composites
            Me.modulus.Items.Add(compo_mat_array(i, 1))
            Me.shear_modulus.Items.Add(compo_mat_array(i, 1))
            Me.nu.Items.Add(compo_mat_array(i, 1))
        Next
    End Sub

    ''' <summary>
    ''' restore_shape_for_editing runs on every close, whether the shape was saved, cancelled or
    ''' rejected.
    ''' </summary>
    Private Sub C__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()
        ' ok_Click clears editing_shape once it has deleted the shape being edited, so after a
        ' successful edit this falls through to the Else branch and re-enables MAD_Propz.
        If editing_shape = True Then
            If Modify_Shapes.Created Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If

            ' The flag is cleared here so the next opening of the form starts as a new shape, not
            ' as an edit.
            editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If
        MAD_Propz.Chart.Focus()
    End Sub

    ''' <summary>
    ''' Blanks every text and combo box except color_list, then rebuilds the fixed option lists that
    ''' a user's typing could have replaced.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        ' Me.Controls holds only the form's direct children, so boxes placed inside a container
        ' control are not cleared by this loop.
        For Each c As Control In Me.Controls
            If c.Name <> "color_list" Then
                If TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox" Then
                    c.Text = ""
                End If
            End If
        Next
        ' The colour names added here must match the Case labels in ok_Click, which map each name
        ' to a chart colour.
        Me.color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        Me.shape_r2.Items.Clear()
        Me.shape_r2.Items.AddRange(New Object() {"r1 + t1", "No Radius"})
        Me.shape_r4.Items.Clear()
        Me.shape_r4.Items.AddRange(New Object() {"r3 + t1", "No Radius"})
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        Dim bounds(100, 2) As Double
        Dim centr(2) As Double
        Dim inertia(3) As Double
        Dim Area, cen_x, cen_y As Double
        Dim cen1_u, cen1_v, Iuu, Iuv, Ivv, theta_rad_p, ymaxx As Double
        Dim i, j As Integer
        Dim Iuu_hat, Iuv_hat, Ivv_hat As Double
        Dim r, L1, L2, L3, c, m As Double
        Dim j_max As Integer
        Dim arc_coord(,) As Double
        Dim arc_coord_reverse(,) As Double
        Dim x_vals() As Double
        Dim y_vals() As Double
        Dim r1 As Double
        Dim r2_str As String
        Dim r3 As Double
        Dim r4_str As String
        Dim t1, t2, t3, angle_rot, ang_rad, principal_axis_max, xmaxx, x, x0 As Double
        Dim corner_x, arc_x1, in_arc_x1, arc_x2, in_arc_x2, x_local, y, y0 As Double
        Dim corner_y, arc_y1, in_arc_y1, arc_y2, in_arc_y2, y_local As Double


        'check for valid inputs
        'max value for controls
        For Each ctrl In Me.Controls
            ' Applies to every direct child text or combo box except the name and colour boxes.
            ' Numeric text beyond ±1e10 is rejected before any other check; non-numeric text is
            ' left to the specific checks that follow.
            If (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") And ctrl.Name <> "color_list" And ctrl.Name <> "shape_name" Then
                If IsNumeric(ctrl.text) Then
                    If ctrl.text > 10000000000.0 Or ctrl.text < -10000000000.0 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        ctrl.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' The checks run in this order and stop at the first failure, so the user sees one message
        ' at a time.
        If Me.shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Len(Me.shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Me.color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        ElseIf Microsoft.VisualBasic.Right(Me.shape_name.Text, 5) = "_fill" Or Me.shape_name.Text = "epszz" Or Me.shape_name.Text = "sigzz" Or Me.shape_name.Text = "centroid" Or Me.shape_name.Text = "centroids" Or Me.shape_name.Text = "prin1" Or Me.shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Not IsNumeric(Me.shape_x1.Text) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        ElseIf Not IsNumeric(Me.shape_y1.Text) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        ElseIf Not ((IsNumeric(Me.shape_r1.Text) And (Val(Me.shape_r1.Text) > 0)) Or Me.shape_r1.Text = "No Radius") Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        ElseIf Me.shape_r2.Text = "" Then
            MsgBox("r2 must be set to 'r1 + t1' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf Me.shape_r1.Text = "No Radius" And Me.shape_r2.Text <> "No Radius" Then
            MsgBox("If there is no r1 radius than r2 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf Me.shape_r2.Text = "r1 + t1" And Me.shape_r1.Text = "No Radius" Then
            MsgBox("If no r1 is given then r2 cannot be equal to 'r1 + t1'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf Not ((IsNumeric(Me.shape_r3.Text) And (Val(Me.shape_r3.Text) > 0)) Or Me.shape_r3.Text = "No Radius") Then
            MsgBox("r3 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r3.Focus()
            Exit Sub
        ElseIf Me.shape_r4.Text = "" Then
            MsgBox("r4 must be set to 'r3 + t3' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf Me.shape_r3.Text = "No Radius" And Me.shape_r4.Text <> "No Radius" Then
            MsgBox("If there is no r3 radius than r4 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf Me.shape_r4.Text = "r3 + t1" And Me.shape_r3.Text = "No Radius" Then
            MsgBox("If no r3 is given then r4 cannot be equal to 'r3 + t3'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_t1.Text) And (Val(Me.shape_t1.Text) > 0)) Then
            MsgBox("t1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_t2.Text) And (Val(Me.shape_t2.Text) > 0)) Then
            MsgBox("t2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_t3.Text) And (Val(Me.shape_t3.Text) > 0)) Then
            MsgBox("t3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t3.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_L1.Text) And (Val(Me.shape_L1.Text) > 0)) Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_L2.Text) And (Val(Me.shape_L2.Text) > 0)) Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shape_L3.Text) And (Val(Me.shape_L3.Text) > 0)) Then
            MsgBox("L3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L3.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.modulus.Text) And (Val(Me.modulus.Text) > 0)) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.shear_modulus.Text) And (Val(Me.shear_modulus.Text) > 0)) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        ElseIf Not IsNumeric(Me.nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(Me.theta_global.Text) Or Me.theta_global.Text = "") Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            Me.theta_global.Focus()
            Exit Sub
        ElseIf Not (Val(shape_t2.Text) < Val(shape_L1.Text)) Then
            MsgBox("t2 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        ElseIf Not (Val(shape_t3.Text) < Val(shape_L1.Text)) Then
            MsgBox("t3 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t3.Focus()
            Exit Sub
        ElseIf Not (Val(shape_t1.Text) < Val(shape_L2.Text)) Then
            MsgBox("t1 must be less than L2.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        ElseIf Not (Val(shape_t1.Text) < Val(shape_L3.Text)) Then
            MsgBox("t1 must be less than L3.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        ' Each inner fillet must fit between its flange and the far end. Worked: L1 = 10, t2 = 1,
        ' r1 = 9 gives 10 ≥ 10, so it is rejected.
        If IsNumeric(shape_r1.Text) Then
            If (Val(shape_t2.Text) + Val(shape_r1.Text)) >= Val(shape_L1.Text) Then
                MsgBox("The sum of t2 and r1 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If

            If (Val(shape_t1.Text) + Val(shape_r1.Text)) >= Val(shape_L2.Text) Then
                MsgBox("The sum of t1 and r1 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If

        End If

        If IsNumeric(shape_r3.Text) Then
            If (Val(shape_t3.Text) + Val(shape_r3.Text)) >= Val(shape_L1.Text) Then
                MsgBox("The sum of t3 and r3 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r3.Focus()
                Exit Sub
            End If

            If (Val(shape_t1.Text) + Val(shape_r3.Text)) >= Val(shape_L3.Text) Then
                MsgBox("The sum of t1 and r3 must be less than L3", MsgBoxStyle.Exclamation)
                shape_r3.Focus()
                Exit Sub
            End If
        End If

        ' Both inner fillets plus both flange thicknesses must fit in the web height. Worked: L1 =
        ' 10 with t3 + r3 = 5 and t2 + r1 = 5 passes (10 ≥ 10), while 5 and 5.1 fails.
        If IsNumeric(shape_r1.Text) And IsNumeric(shape_r3.Text) Then
            If Not (Val(Me.shape_L1.Text) >= (Val(Me.shape_t3.Text) + Val(Me.shape_r3.Text) + Val(Me.shape_t2.Text) + Val(Me.shape_r1.Text))) Then
                MsgBox("The sum of r3+t3 and r1+t2 must be less than L1", MsgBoxStyle.Exclamation)
                shape_L1.Focus()
                Exit Sub
            End If
        End If

        ' The name is checked against other shapes before the edited shape is deleted, so a
        ' rejected name leaves the original shape in place.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            Shape_Modify.delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'check for repetition of name
        If num_shapes = 0 Then
            ' Claiming the next slot here fixes the index that every array write below uses. Later
            ' rejections either roll num_shapes back or call delete_shape.
            num_shapes = 1
            shape_names(num_shapes) = Me.shape_name.Text
        Else
            For i = 1 To num_shapes
                If shape_names(i) = Me.shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    Me.shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next
            num_shapes += 1
            'increment number of shapes and add to array respectively
            shape_names(num_shapes) = Me.shape_name.Text
        End If

        ' shape_colors, shape_types, sect_props and shape_form_data are all written at this same
        ' index num_shapes.
        shape_colors(num_shapes) = Me.color_list.Text

        m = Val(Me.modulus.Text)

        shape_types(num_shapes) = "C"

        ' A right-angle corner. The arc formulas below are written for a general corner angle, so
        ' with π/2 several of their terms become trivial.
        ang_rad = Math.PI / 2
        ' 0.0174532925 is π/180, so the rotation box is read in degrees. Worked: 30 becomes about
        ' 0.5236 rad.
        angle_rot = 0.01745329250000000# * Val(Me.theta_global.Text)

        L1 = Val(Me.shape_L1.Text)
        L2 = Val(Me.shape_L2.Text)
        L3 = Val(Me.shape_L3.Text)

        ' (x0, y0) is the outer bottom corner of the web. The outline is built from it, and
        ' rotation and flips are taken about it.
        x0 = Val(Me.shape_x1.Text)
        y0 = Val(Me.shape_y1.Text)

        r2_str = Me.shape_r2.Text
        r4_str = Me.shape_r4.Text

        t1 = Val(Me.shape_t1.Text)
        t2 = Val(Me.shape_t2.Text)
        t3 = Val(Me.shape_t3.Text)

        If r2_str = "r1 + t1" Then
            'define maximal vertices that surround polygon
            r2_str = Val(Val(Me.shape_r1.Text) + t1)
            ' tan(π/4) is 1 up to rounding, so r equals the radius.
            r = r2_str / Math.Tan(ang_rad / 2)

            'The two corners of the arc
            arc_x1 = x0 + r
            arc_y1 = y0

            ' cos(π/2) is only about 6e-17, so this end lands at (x0, y0 + r) for practical
            ' purposes: the arc runs from the bottom edge up to the outer web edge.
            arc_x2 = x0 + r * Math.Cos(ang_rad)
            arc_y2 = y0 + r * Math.Sin(ang_rad)

            ' c = r·√2 is the distance from the square corner to the circle centre along the 45°
            ' bisector. Worked: r = 8 gives c ≈ 11.31, a centre at (x0 + 8, y0 + 8), and an arc
            ' from (x0 + 8, y0) to (x0, y0 + 8).
            c = (r ^ 2 + r2_str ^ 2) ^ 0.5

            'The arc centroid for reference
            cen_x = x0 + c * Math.Cos(ang_rad / 2)
            cen_y = y0 + c * Math.Sin(ang_rad / 2)

            ' Rows 1 to UBound of the arc array become the first rows of bounds, so the outline
            ' starts on the bottom edge at (x0 + r, y0).
            arc_coord = draw_arc_3points(cen_x, cen_y, arc_x1, arc_y1, arc_x2, arc_y2, 10)

            For i = 1 To UBound(arc_coord)
                bounds(i, 1) = arc_coord(i, 1)
                bounds(i, 2) = arc_coord(i, 2)
            Next
        ElseIf (r2_str = "No Radius") Then
            ' Without a fillet, the sharp corner is the single starting point. i = 2 matches what
            ' the For loop above leaves in i (the last filled row + 1).
            bounds(1, 1) = x0
            bounds(1, 2) = y0
            i = 2
        End If

        i = i - 1

        ' The outer top corner uses radius r3 + t1, and the arc runs from the web edge to the top
        ' edge. A For loop leaves j at UBound + 1, which is why i = i + j has the same "last row +
        ' 1" meaning as i = i + 2.
        If r4_str = "r3 + t1" Then
            'define maximal vertices that surround polygon
            r4_str = Val(Val(Me.shape_r3.Text) + t1)
            r = r4_str / Math.Tan(ang_rad / 2)

            arc_x1 = x0
            arc_y1 = y0 + L1 - r

            arc_x2 = x0 + r
            arc_y2 = y0 + L1

            c = (r ^ 2 + r4_str ^ 2) ^ 0.5

            'NOTICE, COORDS ARE FLIPPED, THUS SIGN OF Z-COORD FLIPPED
            cen_x = x0 + c * Math.Cos(ang_rad / 2)
            cen_y = y0 + L1 - c * Math.Sin(ang_rad / 2)

            arc_coord = draw_arc_3points(cen_x, cen_y, arc_x1, arc_y1, arc_x2, arc_y2, 10)

            For j = 1 To UBound(arc_coord)
                bounds(i + j, 1) = arc_coord(j, 1)
                bounds(i + j, 2) = arc_coord(j, 2)
            Next
            i = i + j
        ElseIf (r4_str = "No Radius") Then
            bounds(i + 1, 1) = x0
            bounds(i + 1, 2) = y0 + L1
            i = i + 2
        End If

        i = i - 1
        ' The top flange runs out to its tip at x0 + L3 and then drops by its thickness t3.
        bounds(i + 1, 1) = x0 + L3
        bounds(i + 1, 2) = y0 + L1
        bounds(i + 2, 1) = x0 + L3
        bounds(i + 2, 2) = y0 + L1 - t3

        i = i + 2

        ' The inner top corner (x0 + t1, y0 + L1 − t3) is rounded with r3, centred at (corner_x +
        ' r, corner_y − r). The outline arrives from the flange tip, so it meets the arc's second
        ' end (corner_x + r, corner_y) first; this is why the points are reversed.
        If Not (Me.shape_r3.Text = "No Radius") Then
            r3 = Val(Me.shape_r3.Text)
            r = r3 / Math.Tan(ang_rad / 2)
            'The two corners of the arc
            corner_x = x0 + t1
            corner_y = y0 + L1 - t3

            in_arc_x1 = corner_x
            in_arc_y1 = corner_y - r

            in_arc_x2 = corner_x + r
            in_arc_y2 = corner_y

            c = (r ^ 2 + r3 ^ 2) ^ 0.5
            cen_x = corner_x + c * Math.Cos(ang_rad / 2)
            cen_y = corner_y - c * Math.Sin(ang_rad / 2)

            'Reversing order because we need the arc bounds to be in decreasing order of theta
            arc_coord_reverse = Array_Manip.reverse_rows(draw_arc_3points(cen_x, cen_y, in_arc_x1, in_arc_y1, in_arc_x2, in_arc_y2, 10))

            For j = 1 To UBound(arc_coord_reverse)
                bounds(i + j, 1) = arc_coord_reverse(j, 1)
                bounds(i + j, 2) = arc_coord_reverse(j, 2)
            Next
            i = i + j
        ElseIf (Me.shape_r3.Text = "No Radius") Then
            ' The sharp inner top corner is a single point.
            bounds(i + 1, 1) = x0 + t1
            bounds(i + 1, 2) = y0 + L1 - t3
            i = i + 2
        End If

        i = i - 1

        If Not (Me.shape_r1.Text = "No Radius") Then
            r1 = Val(Me.shape_r1.Text)
            ' In corner_x below, t1/sin(π/2) is t1, and t2/tan(π/2) is about 1e-16·t2 because
            ' tan(π/2) evaluates to roughly 1.6e16. The corner is therefore (x0 + t1, y0 + t2).
            r = r1 / Math.Tan(ang_rad / 2)
            'The two corners of the arc
            corner_x = x0 + t1 / Math.Sin(ang_rad) + t2 / Math.Tan(ang_rad)
            corner_y = y0 + t2

            in_arc_x1 = corner_x + r
            in_arc_y1 = corner_y

            ' The arc ends are (corner_x + r, corner_y) on the flange top and about (corner_x,
            ' corner_y + r) on the inner web. The outline comes down the web, so the reversed
            ' order meets the web end first.
            in_arc_x2 = corner_x + r * Math.Cos(ang_rad)
            in_arc_y2 = corner_y + r * Math.Sin(ang_rad)

            c = (r ^ 2 + r1 ^ 2) ^ 0.5
            cen_x = corner_x + c * Math.Cos(ang_rad / 2)
            cen_y = corner_y + c * Math.Sin(ang_rad / 2)

            'Reversing order because we need the arc bounds to be in decreasing order of theta
            arc_coord_reverse = Array_Manip.reverse_rows(draw_arc_3points(cen_x, cen_y, in_arc_x1, in_arc_y1, in_arc_x2, in_arc_y2, 10))

            For j = 1 To UBound(arc_coord_reverse)
                bounds(i + j, 1) = arc_coord_reverse(j, 1)
                bounds(i + j, 2) = arc_coord_reverse(j, 2)
            Next
            i = i + j

        ElseIf (Me.shape_r1.Text = "No Radius") Then
            ' The sharp inner bottom corner is a single point.
            bounds(i + 1, 1) = x0 + t1
            bounds(i + 1, 2) = y0 + t2
            i = i + 2
        End If
        i = i - 1

        ' The bottom flange runs out to x0 + L2 at height t2, then down to the base line.
        bounds(i + 1, 1) = x0 + L2
        bounds(i + 1, 2) = y0 + t2
        bounds(i + 2, 1) = x0 + L2
        bounds(i + 2, 2) = y0
        i = i + 2

        ' r2_str is compared as text here, so it still reads "No Radius" only when no radius was
        ' chosen. Otherwise it holds r1 + t1, and the closing point (x0 + r2, y0) is arc_x1,
        ' arc_y1, the first end given for that arc.
        If r2_str = "No Radius" Then
            bounds(i + 1, 1) = x0
            bounds(i + 1, 2) = y0
            j_max = i + 1
        Else
            ' Double + String makes VB convert r2_str to a number, so this is x0 + (r1 + t1). That
            ' point repeats the first arc point and closes the outline.
            bounds(i + 1, 1) = x0 + r2_str
            bounds(i + 1, 2) = y0
            j_max = i + 1
        End If

        'Define points for a channel section by specifying internal points
        ReDim x_vals(j_max - 1)
        ReDim y_vals(j_max - 1)
        ' Worked with no radii, x0 = y0 = 0, L1 = 10, L2 = 4, L3 = 3, t1 = t2 = t3 = 1: bounds
        ' holds (0,0), (0,10), (3,10), (3,9), (1,9), (1,1), (4,1), (4,0), (0,0), and j_max = 9.
        Area = Polygon_Area(bounds)

        'Compute the polygon inertia properties using the boundary function
        inertia = polygon_inertia(bounds)
        Iuu_hat = inertia(1)
        Ivv_hat = inertia(2)

        ' A negative area or moment from inconsistent dimensions rejects the shape. Only the count
        ' is rolled back; the name and colour already written at this index are overwritten by the
        ' next shape.
        If Area < 0 Or Iuu_hat < 0 Or Ivv_hat < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            num_shapes = (num_shapes - 1)
            shape_name.Focus()
            Exit Sub
        End If

        For i = 1 To j_max
            ' Row i of bounds (1-based) becomes element i − 1 of the zero-based x_vals and y_vals.
            x = bounds(i, 1)
            y = bounds(i, 2)
            x_local = x - x0
            y_local = y - y0
            ' The rotation is counter-clockwise by angle_rot about (x0, y0). Worked: at 90°, the
            ' point (x0 + L2, y0) moves to (x0, y0 + L2).
            x_vals(i - 1) = x_local * Math.Cos(angle_rot) - y_local * Math.Sin(angle_rot) + x0
            y_vals(i - 1) = x_local * Math.Sin(angle_rot) + y_local * Math.Cos(angle_rot) + y0
        Next

        'Add a series to the chart
        MAD_Propz.Chart.Series.Add(Me.shape_name.Text)
        ' The charted series, rather than bounds, is the source for every stored property below,
        ' so the rotation is included in the results.
        MAD_Propz.Chart.Series(Me.shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(Me.shape_name.Text).Points.DataBindXY(x_vals, y_vals)
        MAD_Propz.Chart.Series(Me.shape_name.Text).BorderWidth = 3

        Area = Polygon_Area_Chart(MAD_Propz.Chart.Series(Me.shape_name.Text))

        centr = polygon_centroid_chart(MAD_Propz.Chart.Series(Me.shape_name.Text))
        cen1_u = centr(1)
        cen1_v = centr(2)

        inertia = polygon_inertia_chart(MAD_Propz.Chart.Series(Me.shape_name.Text))
        Iuu_hat = inertia(1)
        ' Inertias are scaled by the axial modulus m, giving modulus-weighted values. Worked:
        ' Iuu_hat = 2 with m = 30 gives Iuu = 60.
        Iuu = Iuu_hat * m
        Ivv_hat = inertia(2)
        Ivv = Ivv_hat * m
        Iuv_hat = inertia(3)
        Iuv = Iuv_hat * m

        ' Columns 0 to 12 hold: modulus, area, centroid u and v, EA, EA·u, EA·u², EA·v, EA·v²,
        ' EA·u·v, then the weighted Iuu, Ivv and Iuv.
        sect_props(num_shapes, 0) = Val(Me.modulus.Text)
        sect_props(num_shapes, 1) = Area
        sect_props(num_shapes, 2) = cen1_u
        sect_props(num_shapes, 3) = cen1_v
        sect_props(num_shapes, 4) = Area * m
        sect_props(num_shapes, 5) = Area * m * cen1_u
        sect_props(num_shapes, 6) = Area * m * cen1_u ^ 2
        sect_props(num_shapes, 7) = Area * m * cen1_v
        sect_props(num_shapes, 8) = Area * m * cen1_v ^ 2
        sect_props(num_shapes, 9) = Area * m * cen1_u * cen1_v
        sect_props(num_shapes, 10) = Iuu
        sect_props(num_shapes, 11) = Ivv
        sect_props(num_shapes, 12) = Iuv
        ' These are the maximum and minimum principal values, (Iuu + Ivv)/2 ± √(Iuv² + ((Iuu −
        ' Ivv)/2)²). Worked: Iuu = 300, Ivv = 100, Iuv = 100 gives 200 ± 141.4, that is 341.4 and
        ' 58.6.
        sect_props(num_shapes, 13) = 0.5 * (Iuu + Ivv) + ((Iuv ^ 2 + (0.5 * (Iuu - Ivv)) ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = 0.5 * (Iuu + Ivv) - ((Iuv ^ 2 + (0.5 * (Iuu - Ivv)) ^ 2) ^ 0.5)

        ' These bounds, and xmin through ymax below, come from the rotated outline before any flip
        ' further down is applied.
        shape_min_x(num_shapes) = x_vals.Min
        shape_max_x(num_shapes) = x_vals.Max


        ' When Iuu and Ivv agree to within 0.01%, the angle formula would divide by nearly zero.
        ' The angle is then 45° if Iuv is not zero, and 0° otherwise.
        If (Math.Abs(1 - Iuu / Ivv) < 0.0001) Then
            If Not (Iuv < 0.00000001 And Iuv > -0.00000001) Then
                sect_props(num_shapes, 15) = 45
            Else
                sect_props(num_shapes, 15) = 0
            End If
            'Ihat is the inertia with respect to the orientation of the local shape axis
        Else
            ' Half of atan(2Iuv/(Ivv − Iuu)), converted to degrees. Worked: Iuu = 300, Ivv = 100,
            ' Iuv = 100 gives atan(−1) = −45°, so −22.5 is stored.
            sect_props(num_shapes, 15) = (90 / 3.14159265) * Math.Atan((2 * Iuv) / (Ivv - Iuu))
        End If


        'Store shear modulus, poisson's ratio, residual axila and shear stress, and contour method strain to column 16 of Section Properties
        sect_props(num_shapes, 16) = Me.shear_modulus.Text
        sect_props(num_shapes, 17) = Me.nu.Text

        'Temperature value not yet implemented into program. Set to zero for now.
        sect_props(num_shapes, 18) = 0

        'Reserved for residual axial and shear stress
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        'Save data from shape forms for recall later
        shape_form_data(num_shapes, 1) = Me.shape_x1.Text
        ' Columns 1, 2, 7 to 11 and 13 to 16 keep the typed geometry for reloading the form.
        ' Columns 3 to 6 are set to zero for this shape type.
        shape_form_data(num_shapes, 2) = Me.shape_y1.Text
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = L1
        shape_form_data(num_shapes, 10) = L2
        If IsNumeric(Me.shape_r1.Text) Then
            shape_form_data(num_shapes, 11) = Me.shape_r1.Text
        Else
            shape_form_data(num_shapes, 11) = 0
        End If

        ' Columns 12 and 17 record the outer-radius choices as 1 for "r1 + t1" or "r3 + t1", and 0
        ' for "No Radius".
        If Me.shape_r2.Text = "r1 + t1" Then
            shape_form_data(num_shapes, 12) = 1
        Else
            shape_form_data(num_shapes, 12) = 0
        End If

        shape_form_data(num_shapes, 13) = Val(Me.theta_global.Text)
        shape_form_data(num_shapes, 14) = t3
        shape_form_data(num_shapes, 15) = L3
        If IsNumeric(Me.shape_r3.Text) Then
            shape_form_data(num_shapes, 16) = Me.shape_r3.Text
        Else
            shape_form_data(num_shapes, 16) = 0
        End If
        If Me.shape_r4.Text = "r3 + t1" Then
            shape_form_data(num_shapes, 17) = 1
        Else
            shape_form_data(num_shapes, 17) = 0
        End If

        'update total properties
        update_propz_tot()

        ' The chart colour is set before the _fill series is created, because that series copies
        ' it.
        Select Case Me.color_list.Text
            Case "black" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Black
            Case "red" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Red
            Case "yellow" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Yellow
            Case "blue" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Blue
            Case "orange" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Orange
            Case "green" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Green
            Case "magenta" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Magenta
            Case "cyan" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Cyan
            Case "purple" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Purple
            Case "coral" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Coral
            Case "gray" : MAD_Propz.Chart.Series(Me.shape_name.Text).Color = Color.Gray
        End Select

        ' The first shape sets the overall extents, and each later shape can only widen them.
        If num_shapes = 1 Then
            xmin = x_vals.Min
            xmax = x_vals.Max
            ymin = y_vals.Min
            ymax = y_vals.Max
        Else
            If x_vals.Min < xmin Then xmin = x_vals.Min
            If x_vals.Max > xmax Then xmax = x_vals.Max
            If y_vals.Min < ymin Then ymin = y_vals.Min
            If y_vals.Max > ymax Then ymax = y_vals.Max
        End If

        ' 1.1 times the overall height and width. Worked: extents of 10 and 4 give 11 and 4.4.
        ymaxx = (1.1 * Math.Abs(ymin - ymax))
        xmaxx = (1.1 * Math.Abs(xmin - xmax))

        center_chart()

        'Add a point series to the chart to represent averaged points from shape mesh
        MAD_Propz.Chart.Series.Add(Me.shape_name.Text + "_fill")
        MAD_Propz.Chart.Series(Me.shape_name.Text + "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(Me.shape_name.Text + "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(Me.shape_name.Text + "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(Me.shape_name.Text + "_fill").MarkerBorderWidth = 0
        ' The fill markers take the outline colour assigned above.
        MAD_Propz.Chart.Series(Me.shape_name.Text + "_fill").MarkerColor = MAD_Propz.Chart.Series(Me.shape_name.Text).Color

        ' With fill shown, every fill is cleared and redrawn so that the new shape is included.
        If fill_toggle Then
            clear_fill()
            fill_shapes()
        End If

        If principal_toggle = True Or num_shapes = 1 Then

            'If the principal axes aren't currently displayed then show them
            principal_axis_max = 2 * Math.Max(xmaxx, ymaxx)

            ' Row 0 of sect_props is read as the section totals: columns 2 and 3 give the point
            ' the axes pass through, and column 13 is converted from degrees for the axis
            ' direction.
            theta_rad_p = (0.01745329250000000# * sect_props(0, 13))

            MAD_Propz.Chart.Series("prin1").Points.Clear()
            ' Each axis is three points: one end, the centroid, and the other end. Its half-length
            ' is twice the larger padded extent. Worked: 11 and 4.4 give 22.
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + principal_axis_max * Math.Cos(theta_rad_p), sect_props(0, 3) + principal_axis_max * Math.Sin(theta_rad_p))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - principal_axis_max * Math.Cos(theta_rad_p), sect_props(0, 3) - principal_axis_max * Math.Sin(theta_rad_p))

            MAD_Propz.Chart.Series("prin2").Points.Clear()
            ' The second axis uses the direction (sin, −cos), which is the first axis turned by
            ' −90°.
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + principal_axis_max * Math.Sin(theta_rad_p), sect_props(0, 3) - principal_axis_max * Math.Cos(theta_rad_p))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - principal_axis_max * Math.Sin(theta_rad_p), sect_props(0, 3) + principal_axis_max * Math.Cos(theta_rad_p))

            principal_toggle = True
        End If
        ' When the centroid marker is already shown, its series is removed and the flag is cleared
        ' before toggle_centroid is called, so the call starts from the hidden state. The first
        ' shape always takes this path.
        If num_shapes = 1 Then
            centroid_toggle = False
            Call toggle_centroid()
        Else
            If centroid_toggle = True Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
                centroid_toggle = False
                Call toggle_centroid()
            End If
        End If

        ' The per-shape centroid markers are redrawn the same way as the section centroid above.
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            Call toggle_shape_centroids()
        Else
            If shape_centroids_toggle = True Then
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                Call toggle_shape_centroids()
            End If
        End If

        ' The name label is attached to Points(1), the second point of the outline.
        If names_toggle = True Then
            MAD_Propz.Chart.Series(Me.shape_name.Text).Points(1).Label = Me.shape_name.Text
            MAD_Propz.Chart.Series(Me.shape_name.Text).Points(1).LabelBackColor = System.Drawing.Color.White
            MAD_Propz.Chart.Series(Me.shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(Me.shape_name.Text).Color
            MAD_Propz.Chart.Series(Me.shape_name.Text).Font = New Drawing.Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, 0)
            MAD_Propz.Chart.Series(Me.shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(Me.shape_name.Text).Color

        End If

        If coord_sys_toggle = True Then
            update_coord_sys()
        End If

        'blank stress and strain plotrs
        clear_stress_strain_plots()

        'Reset Section Load Values
        sect_loads(1) = 0
        ' The loads, stresses, strains and twist shown on the main form are cleared and zeroed, so
        ' no result from the section as it was before this shape stays on display.
        sect_loads(2) = 0
        sect_loads(3) = 0
        sect_loads(4) = 0
        sect_loads(5) = 0
        sect_loads(6) = 0

        'blank MAD_Propz Forms
        MAD_Propz.Loads_row2.Controls("Vx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = ""

        MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = ""

        'reset global stress values to zero
        sect_stress(5) = 0
        sect_stress(6) = 0

        MAD_Propz.stress_row2.Controls("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("epszz_max_value").Text = ""


        MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = ""

        MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = ""

        'add twist values to 'marker display
        MAD_Propz.twist_row2.Controls("twist_value").Text = ""

        'reset axial and shear stress 
        sect_stress(7) = 0
        sect_stress(8) = 0

        'Clear values in stress form
        clear_batch_results()

        ' Flips are applied to the charted series about (x0, y0) after all properties are stored,
        ' and before the intersection tests run on the final outline.
        If Me.flip_x_check.Checked = True Then
            flip_shape(Me.shape_name.Text, x0, y0, "Vertical")
        End If

        If Me.flip_y_check.Checked = True Then
            flip_shape(Me.shape_name.Text, x0, y0, "Horizontal")
        End If

        ' intersected_shape names the shape that was hit. Deleting by name here removes a shape
        ' whose properties were already stored above.
        If shape_intersects_another(Me.shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(Me.shape_name.Text)
            Exit Sub
        End If

        If polygon_intersects_itself(MAD_Propz.Chart.Series(Me.shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(Me.shape_name.Text)
            Exit Sub
        End If


        ' Closing runs C__Shape_FormClosed, which re-enables the main form or Modify_Shapes.
        Me.Close()
    End Sub

    'If the user selects the x1 combo box the chart pointer style changes to a cross hair and set the wait_for_x_y_point variable to true so that the cursor is allowed to be clicked on the chart
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        'blank stress and strain plotrs
        clear_stress_strain_plots()
        ' Choosing either dropdown item disables this form and re-enables the main form so a point
        ' can be picked on the chart. waiting_for_shape_x_y_point is shared state; nothing in this
        ' form re-enables itself afterward.
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()

        ' The placeholder text is not numeric, so ok_Click rejects x1 and y1 until real
        ' coordinates replace it.
        Me.shape_x1.Text = "Choose chart point"
        Me.shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        make_shape_markers_big()

        make_chart_big()

        waiting_for_shape_x_y_point = True
    End Sub

    'If the user select the y1 combo box the chart pointer style changes to a cross hair and set the wait_for_x_y_point variable to true so that the cursor is allowed to be clicked on the chart
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        'blank stress and strain plotrs
        clear_stress_strain_plots()
        ' Same hand-off as in shape_x1_SelectedIndexChanged, so either box starts the chart-point
        ' pick.
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()

        Me.shape_x1.Text = "Choose chart point"
        Me.shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        make_shape_markers_big()

        make_chart_big()

        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' All three material boxes list the same names, so picking a name in any of them sets
    ''' mat_switch and fills all three.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = Me.modulus.Text
        ' Deferring with BeginInvoke makes Update_Material_Properties set the box text after the
        ' combo box has finished processing the selection, rather than during its own event.
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = Me.shear_modulus.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = Me.nu.Text
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    ''' <summary>
    ''' A parameterless delegate that matches Update_Material_Properties, for use with BeginInvoke.
    ''' </summary>
    Delegate Sub combodelegate()
    ''' <summary>
    ''' The first name match wins, and homogeneous materials are searched before composites. A name
    ''' found in neither table leaves all three boxes unchanged.
    ''' </summary>
    Private Sub Update_Material_Properties()
        For i = 1 To num_materials
            ' Homogeneous rows keep the modulus in column 2, shear modulus in column 4, and
            ' Poisson's ratio in column 5.
            If homo_mat_array(i, 1) = mat_switch Then
                Me.modulus.Text = homo_mat_array(i, 2)
                Me.shear_modulus.Text = homo_mat_array(i, 4)
                Me.nu.Text = homo_mat_array(i, 5)
                Exit Sub
            End If
        Next
        For i = 1 To num_composites
            ' Composite rows keep the same three properties in columns 11, 13 and 14.
            If compo_mat_array(i, 1) = mat_switch Then
                Me.modulus.Text = compo_mat_array(i, 11)
                Me.shear_modulus.Text = compo_mat_array(i, 13)
                Me.nu.Text = compo_mat_array(i, 14)
                Exit Sub
            End If
        Next
    End Sub

End Class
