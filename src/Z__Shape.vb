''' <summary>
''' Collects the legs, thicknesses, fillet choices, material and placement of a Z-shaped
''' cross-section, then builds its outline as a closed polygon and adds it to the main form's chart
''' and to the module-level shape arrays. Load sets the unit labels and fills the three material
''' combo boxes, and choosing a material defers to Update_Material_Properties to copy that
''' material's moduli into the form. ok_Click validates every entry, removes the shape being edited
''' if there is one, and traces the outline corner by corner with optional fillet arcs. It then
''' rotates the outline about (x1, y1), plots it and writes its properties into row num_shapes of
''' sect_props and shape_form_data. Finally it refreshes overlays and clears all load and stress
''' results. Closing the form by any route runs Z__Shape_FormClosed, which hands control back to
''' Modify_Shapes or to the main form.
''' </summary>
Public Class Z__Shape

    ''' <summary>
    ''' Closing here still runs Z__Shape_FormClosed, so the owning form is re-enabled, and nothing
    ''' has been written to the shared shape arrays.
    ''' </summary>
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs before the form is shown; it may cancel the dialog, then relabels units, adapts the
    ''' point pickers and loads material names.
    ''' </summary>
    Private Sub Z__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Adding a new shape is refused once more than 30 exist, but editing is always allowed.
        ' With 30 shapes the form still opens, so the add that follows can bring the count to 31.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' The close is queued with BeginInvoke so that it runs after Load returns, rather than
            ' closing the form from inside its own Load event.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' Disabling the main form makes this dialog behave modally; Z__Shape_FormClosed re-enables
        ' either it or Modify_Shapes.
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        ' Only non-metric mode relabels the fields; in metric mode the labels keep their designer
        ' text. Lengths become inches and moduli become Msi.
        If units_toggle <> "metric" Then

            x1_label.Text = "in"
            y1_label.Text = "in"

            L1_label.Text = "in"
            L2_label.Text = "in"
            L3_label.Text = "in"

            r1_label.Text = "in"
            r2_label.Text = "in"
            r3_label.Text = "in"
            r4_label.Text = "in"

            t1_label.Text = "in"
            t2_label.Text = "in"
            t3_label.Text = "in"

            rect_E_label.Text = "Msi"
            rect_G_label.Text = "Msi"

        End If

        ' With no shapes on the chart, Simple style removes the drop-down list, so the
        ' SelectedIndexChanged handlers that start chart-point picking cannot fire.
        If num_shapes = 0 Then
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        Dim j As Int32
        ' Every material name from column 1 goes into all three combo boxes, so a pick in any of
        ' them can be looked up by name in Update_Material_Properties. The arrays are read from
        ' row 1.
        For j = 1 To num_materials
            modulus.Items.Add(homo_mat_array(j, 1))
            shear_modulus.Items.Add(homo_mat_array(j, 1))
            nu.Items.Add(homo_mat_array(j, 1))
        Next
        ' Composite names are appended after the homogeneous ones, in the same order that
        ' Update_Material_Properties searches them.
        For j = 1 To num_composites
            modulus.Items.Add(compo_mat_array(j, 1))
            shear_modulus.Items.Add(compo_mat_array(j, 1))
            nu.Items.Add(compo_mat_array(j, 1))
        Next

    End Sub

    ''' <summary>
    ''' Runs on every close, whether it comes from OK, Cancel or the window frame. After a
    ''' successful edit, ok_Click has already cleared editing_shape and closed Modify_Shapes, so
    ''' control falls through to the Else branch and returns to the main form.
    ''' </summary>
    Private Sub Z__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()
        If editing_shape Then

            ' Modify_Shapes gets focus back only while its window still exists; otherwise the main
            ' form is enabled instead, so the user is never left with every window disabled.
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
        ' The chart gets focus back whether or not a shape was added.
        MAD_Propz.Chart.Focus()
    End Sub

    ''' <summary>
    ''' Resets the inputs to a blank state while keeping the choice lists that the validation in
    ''' ok_Click depends on.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click

        Dim ctrl As Control


        ' Me.Controls holds only the form's direct children, so text boxes inside a container
        ' control keep their text.
        For Each ctrl In Me.Controls

            If ctrl.Name <> "color_list" Then
                If TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox" Then
                    ctrl.Text = ""
                End If
            End If

        Next

        ' The color list is rebuilt to exactly the names matched by the Select Case in ok_Click,
        ' so every listed color has a mapping.
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})

        ' These two entries are the only texts that ok_Click accepts for r2, and likewise for r4
        ' below.
        shape_r2.Items.Clear()
        shape_r2.Items.AddRange(New Object() {"r1 + t1", "No Radius"})

        shape_r4.Items.Clear()
        shape_r4.Items.AddRange(New Object() {"r3 + t1", "No Radius"})

    End Sub


    ''' <summary>
    ''' Validates every field and then builds the Z outline. It appends the shape as row num_shapes
    ''' in every shared array, plots it, stores its properties and refreshes overlays. On any
    ''' failure before the outline is built, it returns with no arrays changed. Rejections after
    ''' plotting remove the shape again through delete_shape.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        Dim shape_area, shape_xbar, shape_ybar, shape_EIx, shape_EIy, shape_EIxy As Double
        Dim mat_E, corner_angle As Double
        ' Rows of shape_coord start at 1, with column 1 holding x and column 2 holding y; row 0
        ' and column 0 are not used by this method.
        Dim shape_coord(100, 2), shape_centroid(2) As Double
        Dim ctrl As System.Object
        Dim t1, t2, t3, r1, r2, r3, r4, x1, y1, L1, L2, L3 As Double
        Dim shape_inertia(3), radius_pnt_x, radius_pnt_y, rot_rad As Double
        Dim arc_1_x, arc_1_y, arc_2_x, arc_2_y, arc_pt1_x, arc_pt1_y As Double
        Dim entered_r1, entered_r3 As Double
        Dim coord As Double(,)
        Dim chart_height, chart_width, prin_length, prin_ang As Double
        Dim chart_Ix, chart_Iy, chart_Ixy As Double
        Dim end_r2_fillet As String
        Dim end_r4_fillet As String
        Dim x_rotate, y_rotate As Double
        Dim m, n, u, z As Int32


        '***********************************************************************************
        '**  Perform error checking on the entered values   *
        '***********************************************************************************
        'Check numeric inputs to see if values were entered that cannot be handled by Microsoft's Double precesion math
        For Each ctrl In Me.Controls
            ' ctrl is typed As Object, so .text and .focus are late-bound, and the range
            ' comparison below converts the numeric string to a number. For example, "2e11" is
            ' rejected here before any other check runs.
            If (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") And ctrl.Name <> "color_list" And ctrl.Name <> "shape_name" Then
                If IsNumeric(ctrl.text) Then
                    If ctrl.text > 1E+10 Or ctrl.text < -1E+10 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        ctrl.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next
        '-----------------------------------------------------------------------------------

        If shape_name.Text = "" Then
            ' Each branch of this ElseIf chain tests one rule, shows its message, focuses the
            ' offending field and returns, so only the first failing rule is ever reported.
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        ElseIf Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or _
        shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            ' These names are reserved because this program uses them as chart series names. Every
            ' shape also gets a "<name>_fill" series, and a duplicate name would collide in the
            ' Chart.Series lookups by name.
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        ElseIf Not IsNumeric(shape_x1.Text) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        ElseIf Not IsNumeric(shape_y1.Text) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_r1.Text) And Val(shape_r1.Text) > 0 Or shape_r1.Text = "No Radius") Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        ElseIf shape_r2.Text = "" Then
            MsgBox("r2 must be set to 'r1 + t1' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf shape_r1.Text = "No Radius" And shape_r2.Text <> "No Radius" Then
            MsgBox("If there is no r1 radius than r2 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf shape_r2.Text = "r1 + t1" And shape_r1.Text = "No Radius" Then
            MsgBox("If no r1 is given then r2 cannot be equal to 'r1 + t1'", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_r3.Text) And Val(shape_r3.Text) > 0 Or shape_r3.Text = "No Radius") Then
            MsgBox("r3 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r3.Focus()
            Exit Sub
        ElseIf shape_r4.Text = "" Then
            MsgBox("r4 must be set to 'r3 + t3' or 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf shape_r3.Text = "No Radius" And shape_r4.Text <> "No Radius" Then
            MsgBox("If there is no r3 radius than r4 must also be set to 'No Radius'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf shape_r4.Text = "r3 + t1" And shape_r3.Text = "No Radius" Then
            MsgBox("If no r3 is given then r4 cannot be equal to 'r3 + t3'", MsgBoxStyle.Exclamation)
            shape_r4.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_t1.Text) And Val(shape_t1.Text) > 0) Then
            MsgBox("t1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_t2.Text) And Val(shape_t2.Text) > 0) Then
            MsgBox("t2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_t3.Text) And Val(shape_t3.Text) > 0) Then
            MsgBox("t3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t3.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_L1.Text) And Val(shape_L1.Text) > 0) Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_L2.Text) And Val(shape_L2.Text) > 0) Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_L3.Text) And Val(shape_L3.Text) > 0) Then
            MsgBox("L3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L3.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        ElseIf Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(theta_global.Text) Or theta_global.Text = "") Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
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
        ElseIf IsNumeric(shape_r1.Text) Then
            ' An inner fillet plus the adjoining thickness must leave part of the straight leg.
            ' For example, with L1 = 4, t2 = 0.5 and r1 = 3.5, the sum is 4, which is not less
            ' than L1, so the entry is rejected.
            If Val(shape_t2.Text) + Val(shape_r1.Text) >= Val(shape_L1.Text) Then
                MsgBox("The sum of t2 and r1 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            ElseIf Val(shape_t1.Text) + Val(shape_r1.Text) >= Val(shape_L2.Text) Then
                MsgBox("The sum of t1 and r1 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
        End If
        If IsNumeric(shape_r3.Text) Then
            ' Same room checks for the upper inner fillet r3, against the web height L1 and the
            ' top flange length L3.
            If Val(shape_t3.Text) + Val(shape_r3.Text) >= Val(shape_L1.Text) Then
                MsgBox("The sum of t3 and r3 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r3.Focus()
                Exit Sub
            ElseIf Val(shape_t1.Text) + Val(shape_r3.Text) >= Val(shape_L3.Text) Then
                MsgBox("The sum of t1 and r3 must be less than L3", MsgBoxStyle.Exclamation)
                shape_r3.Focus()
                Exit Sub
            End If
        End If
        If IsNumeric(shape_r1.Text) And IsNumeric(shape_r3.Text) Then
            ' Both inner fillets must fit on the web together; unlike the strict checks above,
            ' equality is allowed here. For example, L1 = 6 with t2 = t3 = 0.5 and r1 = r3 = 0.25
            ' gives a sum of 1.5, which passes.
            If Not Val(shape_L1.Text) >= Val(shape_t3.Text) + Val(shape_r3.Text) + Val(shape_t2.Text) + Val(shape_r1.Text) Then
                MsgBox("The sum of r3+t3 and r1+t2 must be less than L1", MsgBoxStyle.Exclamation)
                shape_L1.Focus()
                Exit Sub
            End If
        End If


        '***********************************************************************************
        '******************  Finished with the error checking ******************************
        '***********************************************************************************

        'If we made it down here then we have successfully entered enough to generate a shape and add it to the Shapes
        'arrays and the data chart.


        'If we are editing a shape then we delete that shape first before we continue to add it back
        If editing_shape Then
            ' When editing, the old shape is deleted before the shape is re-added, so its own name
            ' is free again for the duplicate check below.
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'Increment the number of shapes by one and add the shape name to the shape_names list
        If num_shapes = 0 Then
            ' For the first shape there is nothing to compare, so it goes straight into slot 1 of
            ' the 1-based name array.
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
            ' Names must be unique because they key the chart series. On a clash, nothing has been
            ' counted yet, so returning leaves the arrays unchanged.
            For m = 1 To num_shapes
                If shape_names(m) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next
            num_shapes = num_shapes + 1
            'Add the shape name to the array holding the shape
            shape_names(num_shapes) = shape_name.Text
        End If

        'Add the shape color to the array
        shape_colors(num_shapes) = color_list.Text

        'Convert the E formatted string to a double for use
        mat_E = Val(modulus.Text)

        'Specify that this shape being added is a "Z" shape
        shape_types(num_shapes) = "Z"

        'Initialize important variables
        corner_angle = Math.PI / 2
        ' rot_rad holds radians: degrees × π/180. Example: 90 becomes 1.5708. A blank entry
        ' gives Val("") = 0, meaning no rotation.
        rot_rad = 0.017453292500000002 * Val(theta_global.Text)
        L1 = Val(shape_L1.Text)
        L2 = Val(shape_L2.Text)
        L3 = Val(shape_L3.Text)
        x1 = Val(shape_x1.Text)
        y1 = Val(shape_y1.Text)
        end_r2_fillet = shape_r2.Text
        end_r4_fillet = shape_r4.Text
        t1 = Val(shape_t1.Text)
        t2 = Val(shape_t2.Text)
        t3 = Val(shape_t3.Text)

        u = 1

        ' The outer corner at (x1, y1) gets a fillet of radius R = r1 + t1. For example, with r1 =
        ' 0.25 and t1 = 0.5, R = 0.75, the arc runs between (x1+0.75, y1) and (x1, y1+0.75), and
        ' its center is (x1+0.75, y1+0.75).
        If end_r2_fillet = "r1 + t1" Then
            end_r2_fillet = Val(Val(shape_r1.Text) + t1)
            ' With corner_angle = π/2, Tan(π/4) is 1, so the tangent distance equals the radius,
            ' apart from rounding.
            r1 = end_r2_fillet / Math.Tan(corner_angle / 2)
            arc_1_x = x1 + r1
            arc_1_y = y1
            arc_2_x = x1 + r1 * Math.Cos(corner_angle)
            arc_2_y = y1 + r1 * Math.Sin(corner_angle)

            ' r2 is the distance from the corner to the arc center along the bisector. With both
            ' legs equal to 0.75, r2 ≈ 1.0607, and 1.0607 × Cos(π/4) puts the center at 0.75 in
            ' both x and y.
            r2 = (r1 ^ 2 + end_r2_fillet ^ 2) ^ 0.5

            radius_pnt_x = x1 + r2 * Math.Cos(corner_angle / 2)
            radius_pnt_y = y1 + r2 * Math.Sin(corner_angle / 2)

            ' The final argument, 10, is passed to draw_arc_3points with the center and the two
            ' arc endpoints. The rows it returns are copied into shape_coord from row 1 onward.
            coord = Polygon_Operations.draw_arc_3points(radius_pnt_x, radius_pnt_y, arc_1_x, arc_1_y, arc_2_x, arc_2_y, 10)
            For m = 1 To UBound(coord, 1)
                shape_coord(m, 1) = coord(m, 1)
                shape_coord(m, 2) = coord(m, 2)
            Next
        ElseIf end_r2_fillet = "No Radius" Then
            ' Without the outer fillet, the outline starts exactly at the corner point.
            shape_coord(1, 1) = x1
            shape_coord(1, 2) = y1
            m = 2
        End If

        ' A For loop leaves its counter one past its upper bound, and the No Radius branch sets m
        ' to 2. So after every block, m is one past the last filled row, and this subtraction
        ' brings it back to that row. The same pattern repeats after each later block.
        m = m - 1

        ' The inner corner where the web's left face meets the underside of the top flange, at
        ' (x1, y1+L1-t3). Its arc is tangent to the web a distance r3 below that corner and to the
        ' flange a distance r3 to its left.
        If shape_r3.Text <> "No Radius" Then
            entered_r3 = Val(shape_r3.Text)
            r3 = entered_r3 / Math.Tan(corner_angle / 2)
            arc_1_x = x1
            arc_1_y = y1 + L1 - t3
            arc_2_x = arc_1_x - r3
            arc_2_y = arc_1_y
            arc_pt1_x = arc_1_x
            arc_pt1_y = arc_1_y - r3

            r4 = (r3 ^ 2 + entered_r3 ^ 2) ^ 0.5
            radius_pnt_x = arc_1_x - r4 * Math.Cos(corner_angle / 2)
            radius_pnt_y = arc_1_y - r4 * Math.Sin(corner_angle / 2)
            ' The outline climbs the web before turning onto the flange underside. reverse_rows
            ' flips the order of the rows returned by draw_arc_3points so they are appended in
            ' that order.
            coord = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(radius_pnt_x, radius_pnt_y, arc_2_x, arc_2_y, _
                                                                                                       arc_pt1_x, arc_pt1_y, 10))
            For n = 1 To UBound(coord, 1)
                shape_coord(m + n, 1) = coord(n, 1)
                shape_coord(m + n, 2) = coord(n, 2)
            Next
            m = m + n
        ElseIf shape_r3.Text = "No Radius" Then
            shape_coord(m + 1, 1) = x1
            shape_coord(m + 1, 2) = y1 + L1 - t3
            ' Adding 2 and then subtracting 1 below leaves m on the row just written, matching the
            ' arc branch.
            m = m + 2
        End If

        m = m - 1

        ' These two points are the far end of the top flange, which extends left to x1+t1-L3 and
        ' has thickness t3.
        shape_coord(m + 1, 1) = x1 + t1 - L3
        shape_coord(m + 1, 2) = y1 + L1 - t3
        shape_coord(m + 2, 1) = x1 + t1 - L3
        shape_coord(m + 2, 2) = y1 + L1
        m = m + 2

        ' The outer corner at (x1+t1, y1+L1), on the web's right face at the top. Its fillet
        ' radius is taken as r3 + t1. Here the arc is appended without reversal, since the outline
        ' already runs right along the top and then down.
        If end_r4_fillet = "r3 + t1" Then
            ' After this line, end_r4_fillet holds the numeric radius as text, so the variable's
            ' string form no longer matches either list entry.
            end_r4_fillet = Val(Val(shape_r3.Text) + t1)
            r3 = end_r4_fillet / Math.Tan(corner_angle / 2)
            arc_1_x = x1 + t1
            arc_1_y = y1 + L1
            arc_2_x = arc_1_x - r3
            arc_2_y = arc_1_y
            arc_pt1_x = arc_1_x
            arc_pt1_y = arc_1_y - r3

            r4 = (r3 ^ 2 + end_r4_fillet ^ 2) ^ 0.5
            radius_pnt_x = arc_1_x - r4 * Math.Cos(corner_angle / 2)
            radius_pnt_y = arc_1_y - r4 * Math.Sin(corner_angle / 2)
            coord = Polygon_Operations.draw_arc_3points(radius_pnt_x, radius_pnt_y, arc_2_x, arc_2_y, arc_pt1_x, arc_pt1_y, 10)
            For n = 1 To UBound(coord, 1)
                shape_coord(m + n, 1) = coord(n, 1)
                shape_coord(m + n, 2) = coord(n, 2)
            Next
            m = m + n
        ElseIf end_r4_fillet = "No Radius" Then
            shape_coord(m + 1, 1) = x1 + t1
            shape_coord(m + 1, 2) = y1 + L1
            m = m + 2
        End If

        m = m - 1

        ' The inner corner between the web's right face and the top of the bottom flange, at
        ' (x1+t1, y1+t2). The arc is reversed so that it follows the outline's path down the web
        ' and then along the flange.
        If shape_r1.Text <> "No Radius" Then
            entered_r1 = Val(shape_r1.Text)
            r1 = entered_r1 / Math.Tan(corner_angle / 2)
            ' With corner_angle = π/2, Sin gives 1 and Tan gives a very large number, so this
            ' reduces to x1 + t1 and the t2 term is negligible. The fillet starts on the inner
            ' face of the web at the top of the bottom flange.
            arc_1_x = x1 + t1 / Math.Sin(corner_angle) + t2 / Math.Tan(corner_angle)
            arc_1_y = y1 + t2
            arc_2_x = arc_1_x + r1
            arc_2_y = arc_1_y
            arc_pt1_x = arc_1_x + r1 * Math.Cos(corner_angle)
            arc_pt1_y = arc_1_y + r1 * Math.Sin(corner_angle)

            r2 = (r1 ^ 2 + entered_r1 ^ 2) ^ 0.5
            radius_pnt_x = arc_1_x + r2 * Math.Cos(corner_angle / 2)
            radius_pnt_y = arc_1_y + r2 * Math.Sin(corner_angle / 2)
            coord = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(radius_pnt_x, radius_pnt_y, arc_2_x, arc_2_y, _
                                                                                                       arc_pt1_x, arc_pt1_y, 10))
            For n = 1 To UBound(coord, 1)
                shape_coord(m + n, 1) = coord(n, 1)
                shape_coord(m + n, 2) = coord(n, 2)
            Next
            m = m + n
        ElseIf shape_r1.Text = "No Radius" Then
            shape_coord(m + 1, 1) = x1 + t1
            shape_coord(m + 1, 2) = y1 + t2
            m = m + 2
        End If

        m = m - 1

        ' The end of the bottom flange at x1+L2, running down to the base line, from which the
        ' closing point returns left.
        shape_coord(m + 1, 1) = x1 + L2
        shape_coord(m + 1, 2) = y1 + t2
        shape_coord(m + 2, 1) = x1 + L2
        shape_coord(m + 2, 2) = y1
        m = m + 2
        'shape should be defined to here

        If end_r2_fillet = "No Radius" Then
            shape_coord(m + 1, 1) = x1
            shape_coord(m + 1, 2) = y1
            ' z is the row count of the closed outline, including the closing point.
            z = m + 1
        Else
            ' In the fillet case, end_r2_fillet holds the radius R as text, set at the first
            ' fillet, so this closes the outline at (x1+R, y1). That is the first endpoint given
            ' to the first arc.
            shape_coord(m + 1, 1) = x1 + end_r2_fillet
            shape_coord(m + 1, 2) = y1
            z = m + 1
        End If

        ' These hold the z outline points at indexes 0 to z-1 for chart binding.
        Dim x_corners(z - 1), y_corners(z - 1) As Double

        '***********************************************************************************
        '******************  Check to see if shape generation was OK  **********************
        '***********************************************************************************

        shape_area = Polygon_Operations.Polygon_Area(shape_coord)
        ' This is a sanity check on the unrotated outline. A negative area, Ix or Iy means the
        ' entered dimensions did not trace a valid polygon.
        shape_inertia = Polygon_Operations.polygon_inertia(shape_coord)
        chart_Ix = shape_inertia(1)
        chart_Iy = shape_inertia(2)
        If shape_area < 0 Or chart_Ix < 0 Or chart_Iy < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            ' Rolling back the count discards this slot. The name, color and type already written
            ' at the old index are overwritten by the next add.
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        '***********************************************************************************
        '******************  Generate the coordinates of the shape     *********************
        '***********************************************************************************
        For m = 1 To z
            ' Each point is rotated counterclockwise about (x1, y1) by rot_rad. For example, at
            ' 90° the point (x1+L2, y1) moves to (x1, y1+L2).
            x_rotate = shape_coord(m, 1) - x1
            y_rotate = shape_coord(m, 2) - y1
            x_corners(m - 1) = (x_rotate) * Math.Cos(rot_rad) - (y_rotate) * Math.Sin(rot_rad) + x1
            y_corners(m - 1) = (x_rotate) * Math.Sin(rot_rad) + (y_rotate) * Math.Cos(rot_rad) + y1
        Next
        '***********************************************************************************
        '******************  Now plot the shape on the chart           *********************
        '***********************************************************************************
        MAD_Propz.Chart.Series.Add(shape_name.Text)
        ' The outline is drawn as a Line series through the rotated corners, in the order they
        ' were traced.
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(x_corners, y_corners)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3
        '***********************************************************************************
        '******************  Next, we calculate the shape props        *********************
        '***********************************************************************************
        shape_area = Polygon_Operations.Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))
        shape_centroid = Polygon_Operations.polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))
        shape_xbar = shape_centroid(1)
        shape_ybar = shape_centroid(2)
        shape_inertia = Polygon_Operations.polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))
        chart_Ix = shape_inertia(1)
        ' Each stiffness is the geometric inertia scaled by the axial modulus, so shapes made of
        ' different materials can be summed.
        shape_EIx = chart_Ix * mat_E
        chart_Iy = shape_inertia(2)
        shape_EIy = chart_Iy * mat_E
        chart_Ixy = shape_inertia(3)
        shape_EIxy = chart_Ixy * mat_E

        '***********************************************************************************
        '********************  Add all the shape props to the sect_props array  ************
        '***********************************************************************************

        sect_props(num_shapes, 0) = Val(modulus.Text)
        ' Row layout: 0 = E, 1 = area, 2 and 3 = centroid, 4 = EA, and 5 to 9 = EA first and
        ' second moments of the centroid about the axes. These are followed by the EI terms, the
        ' principal values, the principal angle and the material constants.
        sect_props(num_shapes, 1) = shape_area
        sect_props(num_shapes, 2) = shape_xbar
        sect_props(num_shapes, 3) = shape_ybar
        sect_props(num_shapes, 4) = shape_area * mat_E
        sect_props(num_shapes, 5) = sect_props(num_shapes, 4) * shape_xbar
        sect_props(num_shapes, 6) = sect_props(num_shapes, 4) * shape_xbar ^ 2
        sect_props(num_shapes, 7) = sect_props(num_shapes, 4) * shape_ybar
        sect_props(num_shapes, 8) = sect_props(num_shapes, 4) * shape_ybar ^ 2
        sect_props(num_shapes, 9) = sect_props(num_shapes, 4) * shape_xbar * shape_ybar
        sect_props(num_shapes, 10) = shape_EIx
        sect_props(num_shapes, 11) = shape_EIy
        sect_props(num_shapes, 12) = shape_EIxy
        ' These two lines give Mohr's circle center plus and minus radius. For example, EIx = 10,
        ' EIy = 4 and EIxy = 4 give a center of 7 and a radius of √(4² + 3²) = 5, so the values
        ' are 12 and 2.
        sect_props(num_shapes, 13) = 0.5 * (shape_EIx + shape_EIy) + ((shape_EIxy ^ 2 + (0.5 * (shape_EIx - shape_EIy)) ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = 0.5 * (shape_EIx + shape_EIy) - ((shape_EIxy ^ 2 + (0.5 * (shape_EIx - shape_EIy)) ^ 2) ^ 0.5)
        ' The horizontal extent of each shape is kept per shape.
        shape_min_x(num_shapes) = x_corners.Min()
        shape_max_x(num_shapes) = x_corners.Max()

        ' When EIx and EIy agree within 0.01%, the arctangent below would divide by nearly zero.
        ' Instead, the angle is 0 if EIxy is essentially zero, and 45° otherwise.
        If Math.Abs(1 - (shape_EIx / shape_EIy)) < 0.0001 Then
            If shape_EIxy < 0.00000001 And shape_EIxy > -0.00000001 Then
                sect_props(num_shapes, 15) = 0
            Else
                sect_props(num_shapes, 15) = 45
            End If
        Else
            ' The constant equals 0.5 × 180/π, so this gives half the arctangent, in degrees. With
            ' the example above, Atan(8 / -6) = -53.13°, giving -26.57°.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * shape_EIxy / (shape_EIy - shape_EIx))
        End If

        ' The shear modulus and Poisson's ratio go in columns 16 and 17, and columns 18 to 20
        ' start at zero.
        sect_props(num_shapes, 16) = CDbl(shear_modulus.Text)
        sect_props(num_shapes, 17) = CDbl(nu.Text)
        sect_props(num_shapes, 18) = 0
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        ' shape_form_data keeps the raw form inputs so the shape can be reopened for editing.
        ' Columns 3 to 6 are zero for this shape type.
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

        ' "No Radius" is stored as 0, which validation never allows as an entered radius, so the
        ' two cases stay distinct.
        If IsNumeric(shape_r1.Text) Then
            shape_form_data(num_shapes, 11) = CDbl(shape_r1.Text)
        Else
            shape_form_data(num_shapes, 11) = 0
        End If

        ' The outer-fillet choice is stored as a flag: 1 means "r1 + t1" and 0 means "No Radius".
        ' Column 17 does the same for r4.
        If shape_r2.Text = "r1 + t1" Then
            shape_form_data(num_shapes, 12) = 1
        Else
            shape_form_data(num_shapes, 12) = 0
        End If

        ' The rotation is stored in degrees, as entered, with blank becoming 0.
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)
        shape_form_data(num_shapes, 14) = t3
        shape_form_data(num_shapes, 15) = L3

        If IsNumeric(shape_r3.Text) Then
            shape_form_data(num_shapes, 16) = CDbl(shape_r3.Text)
        Else
            shape_form_data(num_shapes, 16) = 0
        End If

        If shape_r4.Text = "r3 + t1" Then
            shape_form_data(num_shapes, 17) = 1
        Else
            shape_form_data(num_shapes, 17) = 0
        End If

        '***********************************************************************************
        '******************  Finished with calculation of section properties     ***********
        '***********************************************************************************

        'Update the section properties table with the new properites for this section
        update_propz_tot()

        'Select the section color and apply it to the shape series
        Select Case color_list.Text
            ' The cases match the names loaded into color_list; any other text leaves the series
            ' color unchanged.
            Case "black"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Black
            Case "red"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Red
            Case "yellow"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Yellow
            Case "blue"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Blue
            Case "orange"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Orange
            Case "green"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Green
            Case "magenta"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Magenta
            Case "cyan"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Cyan
            Case "purple"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Purple
            Case "coral"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Coral
            Case "gray"
                MAD_Propz.Chart.Series(shape_name.Text).Color = System.Drawing.Color.Gray
        End Select

        '*****************************************************************************
        '   Calculate the scale with which to use in the current stress plots
        '*****************************************************************************

        'Update the current chart's x_min, x_max, y_min, and y_max data
        'If we are only plotting one section then these are the only values to consider

        If num_shapes = 1 Then
            ' The first shape sets the overall chart extents; later shapes only widen them.
            xmin = x_corners.Min()
            xmax = x_corners.Max()
            ymin = y_corners.Min()
            ymax = y_corners.Max()
        Else
            If x_corners.Min() < xmin Then xmin = x_corners.Min()
            If x_corners.Max() > xmax Then xmax = x_corners.Max()
            If y_corners.Min() < ymin Then ymin = y_corners.Min()
            If y_corners.Max() > ymax Then ymax = y_corners.Max()
        End If

        ' The spans are padded by 10%, and the larger one sets the length of the principal axis
        ' lines below.
        chart_height = 1.1 * Math.Abs(ymin - ymax)
        chart_width = 1.1 * Math.Abs(xmin - xmax)
        center_chart()


        '***********************************************************************************
        '******************  Now add the "name_fill" series  *******************************
        '***********************************************************************************

        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        ' The companion "<name>_fill" series holds point markers in the outline's color. Its name
        ' is the reason names ending in "_fill" are reserved.
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        If fill_toggle = True Then
            ' When fill is on, all fills are cleared and regenerated, so the new shape is
            ' included.
            clear_fill()
            fill_shapes()
        End If

        ' Principal axes are always drawn for the first shape and redrawn whenever they are
        ' already shown.
        If principal_toggle = True Or num_shapes = 1 Then
            prin_length = 2 * Math.Max(chart_width, chart_height)
            ' Row 0 of sect_props supplies the center, in columns 2 and 3, and the angle in
            ' degrees, in column 13. The 1.745… factor is the same degrees-to-radians factor used
            ' for rot_rad.
            prin_ang = 0.017453292500000002 * sect_props(0, 13)
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            ' Each axis is three points: one far end, the center and the opposite far end. At
            ' twice the larger span, the lines run past the visible area.
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + prin_length * Math.Cos(prin_ang), sect_props(0, 3) + prin_length * Math.Sin(prin_ang))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - prin_length * Math.Cos(prin_ang), sect_props(0, 3) - prin_length * Math.Sin(prin_ang))
            MAD_Propz.Chart.Series("prin2").Points.Clear()
            ' prin2 swaps Sin and Cos with a sign change, making it perpendicular to prin1 through
            ' the same center.
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + prin_length * Math.Sin(prin_ang), sect_props(0, 3) - prin_length * Math.Cos(prin_ang))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - prin_length * Math.Sin(prin_ang), sect_props(0, 3) + prin_length * Math.Cos(prin_ang))
            principal_toggle = True
        End If

        ' toggle_centroid is called with the flag False. For later shapes, an existing "centroid"
        ' series is removed first so that it is rebuilt with the new shape counted.
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        ElseIf centroid_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
            toggle_centroid()
        End If

        ' This uses the same remove-then-toggle pattern for the per-shape "centroids" series.
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        ElseIf shape_centroids_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
            toggle_shape_centroids()
        End If

        If names_toggle Then
            ' The name label is attached to the point at index 1 of the outline series.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        If coord_sys_toggle = True Then
            update_coord_sys()
        End If

        ' Adding a shape changes the section, so earlier loads, stresses, strains, twist and batch
        ' results are cleared rather than left stale.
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
        sect_stress(7) = 0
        sect_stress(8) = 0
        clear_batch_results()

        ' Flips run after the properties have been stored. What flip_shape changes is decided in
        ' that routine, given the shape name, the point (x1, y1) and a direction.
        If flip_x_check.Checked Then
            flip_shape(shape_name.Text, x1, y1, "Vertical")
        End If

        If flip_y_check.Checked Then
            flip_shape(shape_name.Text, x1, y1, "Horizontal")
        End If


        ' At this point the shape is fully registered, so a rejection here goes through
        ' delete_shape. The form stays open for new entries.
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        ' The self-intersection test runs on the final plotted series, after any flips.
        If Polygon_Operations.polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        ' The form closes only on full success, which triggers Z__Shape_FormClosed.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Picking from shape_x1 starts point picking on the chart. This form is disabled and sent
    ''' back, and the main form is re-enabled and brought forward.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        clear_stress_strain_plots()
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        ' The placeholder text is not numeric, so OK rejects it until a point fills both boxes.
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        ' This shared flag marks that a chart point is awaited for the shape's x1 and y1.
        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' This mirrors shape_x1_SelectedIndexChanged, so either box starts the same picking mode.
    ''' </summary>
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
    ''' The selected material name is kept in the shared mat_switch, because the deferred
    ''' Update_Material_Properties takes no arguments.
    ''' </summary>
    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        ' The update is deferred with BeginInvoke. Set inside this handler, the ComboBox would
        ' replace the text with the selected item after the handler returns.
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

    ''' <summary>
    ''' This is a parameterless signature matching Update_Material_Properties, so that method can be
    ''' queued with BeginInvoke.
    ''' </summary>
    Delegate Sub combodelegate()

    ''' <summary>
    ''' Looks up mat_switch by name and fills the modulus, shear modulus and Poisson's ratio boxes.
    ''' If no name matches, nothing changes.
    ''' </summary>
    Private Sub Update_Material_Properties()

        Dim mat_index As Int32

        'Set the moduli, etc. values based on which material was selected
        For mat_index = 1 To num_materials
            ' Homogeneous materials are searched first and the first match returns, so a composite
            ' sharing a name is never used. Here the values come from columns 2, 4 and 5.
            If homo_mat_array(mat_index, 1) = mat_switch Then
                modulus.Text = homo_mat_array(mat_index, 2)
                shear_modulus.Text = homo_mat_array(mat_index, 4)
                nu.Text = homo_mat_array(mat_index, 5)
                Exit Sub
            End If
        Next
        ' Composites keep the same three values in columns 11, 13 and 14.
        For mat_index = 1 To num_composites
            If compo_mat_array(mat_index, 1) = mat_switch Then
                modulus.Text = compo_mat_array(mat_index, 11)
                shear_modulus.Text = compo_mat_array(mat_index, 13)
                nu.Text = compo_mat_array(mat_index, 14)
                Exit Sub
            End If
        Next

    End Sub

End Class
