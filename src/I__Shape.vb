Public Class I__Shape


    Private Sub cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cancel.Click
        'Close this form
        Me.Close()
    End Sub

    '
    'This Sub runs when the Enter 'I' Shape properties form is loaded. It puts the form in the center of the screen (instead of the top left)
    'It also populates the moduli combo boxes in the form.
    '
    Private Sub I__Shape_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        'Disable MAD_Propz
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True

        'Center this form on screen
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        'If the units toggle is in "US" units, then label lengths as such 
        If Global_Variables.units_toggle <> "metric" Then
            ' Only the unit labels change; the entered numbers are used as typed, with no
            ' conversion in this form.
            x1_label.Text = "in"
            y1_label.Text = "in"
            L1_label.Text = "in"
            L2_label.Text = "in"
            L3_label.Text = "in"
            r1_label.Text = "in"
            r2_label.Text = "in"
            t1_label.Text = "in"
            t2_label.Text = "in"
            t3_label.Text = "in"
            rect_E_label.Text = "Msi"
            rect_G_label.Text = "Msi"
        End If

        'If this is the first shape generated, change the combo boxes to simple text boxes - since we can't choose from an empty list!
        If num_shapes = 0 Then
            ' With no shapes on the chart there is no point to pick, so x1 and y1 become plain
            ' text fields.
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple

        End If

        'Populate modulii combo boxes. Use same list for all three.
        Dim a As Integer
        ' All three material boxes receive the same list of names: homogeneous materials first,
        ' then composites, both indexed from 1. Picking a name replaces the box texts with that
        ' material's numbers.
        For a = 1 To num_materials
            modulus.Items.Add(homo_mat_array(a, 1))
            shear_modulus.Items.Add(homo_mat_array(a, 1))
            nu.Items.Add(homo_mat_array(a, 1))
        Next
        For a = 1 To num_composites
            modulus.Items.Add(compo_mat_array(a, 1))
            shear_modulus.Items.Add(compo_mat_array(a, 1))
            nu.Items.Add(compo_mat_array(a, 1))
        Next


    End Sub

    ''' <summary>
    ''' This undoes Load's disabling of the main form. When a shape was being edited, control
    ''' returns to Modify_Shapes if that form still exists.
    ''' </summary>
    Private Sub I__Shape_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        restore_shape_for_editing()
        'if you are editing a shape, turn the shape modification form back on
        If Global_Variables.editing_shape = True Then
            If Modify_Shapes.Created = True Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If
            Global_Variables.editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If

        'Gives focus to main chart to avoid interference from button if a chart point is selected
        MAD_Propz.Chart.Focus()
    End Sub

    '
    'This Sub runs when the Clear button is clicked. It sets all the TextBoxes and ComboBoxes in the Form to a blank string
    'and resets the shape color combo box.
    '
    Private Sub clear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles clear.Click
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ' color_list is handled separately below. Clearing and re-adding its items leaves no
            ' colour selected, so the colour check in OK fails until one is chosen again.
            If ctrl.Name <> "color_list" And (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") Then
                ctrl.Text = ""
            End If
        Next

        'Reconstruct the color combo box list
        color_list.Items.Clear()                 're-fill the list of colors in the combobox
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})


    End Sub

    ''' <summary>
    ''' The order of steps is: validate the fields, delete any shape being edited, register the name
    ''' and increment num_shapes, then build the outline in local coordinates. The outline's area
    ''' and moments are sign-checked, and it is rotated and plotted. Properties are then taken from
    ''' the plotted series and stored, the chart is refreshed, and any flip is applied. Intersection
    ''' checks run last.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ok.Click


        'declare the relevant variables
        Dim poly_area As Double         'area of polygon - used for error checking
        Dim center_x As Double          'x coordinate of the center of the current fillet arc
        Dim center_y As Double          'y coordinate of the center of the current fillet arc
        Dim cent_coord(2) As Double     'centroid coordinates of the plotted shape
        Dim cent_x As Double
        Dim cent_y As Double
        Dim Ix As Double
        Dim Ixy As Double
        Dim Iy As Double
        Dim i As Integer                'value to use for indexing
        Dim j As Integer                'another value to use for indexing
        ' Rows 1 to 100 hold the outline; row 0 and any rows past max_x stay zero. All four fillet
        ' arcs plus the nine fixed points must fit within these 100 rows.
        Dim v(100, 2) As Double         'the list of x and y points needed to be gernerated (here called v for vertices), first index is node number starting at node 1 with x and y values for indices 1 and 2 (i.e. x1 = v(1,1)).
        Dim geom_array(3) As Double     'temporary array to hold section properties
        Dim Ix_tot As Double
        Dim Ixy_tot As Double
        Dim Iy_tot As Double
        Dim fillet_tangent As Double    'tangent length of the current fillet
        Dim l1 As Double
        Dim l2 As Double
        Dim l3 As Double
        Dim poly_co_x As Double
        Dim E_mod As Double
        Dim max_x As Integer            'number of vertices in the polygon
        Dim temp_vert(,) As Double      'vertices of the current fillet arc
        Dim xarray() As Double
        Dim yarray() As Double
        Dim r_fillet1 As Double
        Dim r_fillet2 As String
        Dim t1 As Double
        Dim t2 As Double
        Dim t3 As Double
        Dim theta_rot As Double         'global rotation in radians
        Dim beta_top As Double
        Dim xprime As Double
        Dim yprime As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim x_rel As Double
        Dim y_rel As Double
        Dim arc_start_x As Double
        Dim arc_start_y As Double
        Dim arc_end_x As Double
        Dim arc_end_y As Double
        Dim check_var As Object


        'error checking to ensure that all required values for the rectangle or arc are entered
        'This looks to be sure the user hasn't entered numbers greater than 1e10 or less than -1e10
        For Each check_var In Me.Controls
            ' Name, text and focus are late-bound calls on Object. The text is compared with the
            ' limits only after IsNumeric passes. The name and colour fields are skipped because
            ' they hold words.
            If (TypeName(check_var) = "TextBox" Or TypeName(check_var) = "ComboBox") And check_var.Name <> "color_list" And check_var.name <> "shape_name" Then
                If IsNumeric(check_var.text) = True Then
                    If check_var.text > 10000000000.0 Or check_var.text < -10000000000.0 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        check_var.focus()
                        Exit Sub
                    End If
                End If
            End If
        Next check_var

        'error checking to ensure shape name is filled in
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'error checking the length of the name is less than 30 characters
        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'error checking to ensure that a color name is chosen
        If color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        'error checking for creating shape with a reserved word to ensure the name does not end in "_fill" or isn't equal to the following reserved names
        'centroid, centroids, prin1, prin2, sigzz, epszz
        If Microsoft.VisualBasic.Strings.Right(shape_name.Text, 5) = "_fill" Or _
            shape_name.Text = "epszz" Or _
            shape_name.Text = "sigzz" Or _
            shape_name.Text = "centroid" Or _
            shape_name.Text = "centroids" Or _
            shape_name.Text = "prin1" Or _
            shape_name.Text = "prin2" _
        Then
            ' Shape names become chart series keys, and each shape also adds a series named with
            ' "_fill" appended. This method reads or removes prin1, prin2, centroid and centroids
            ' by name, so a shape must not take any of these names.
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'error checking to ensure that x1 is a valid number
        If IsNumeric(shape_x1.Text) <> True Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If

        'error checking to ensure that y1 is a valid number
        If IsNumeric(shape_y1.Text) <> True Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If

        'error checking to ensure that r1 is a valid number greater than zero or the text "No Radius"
        If ((IsNumeric(shape_r1.Text) = True And Val(shape_r1.Text) > 0) Or shape_r1.Text = "No Radius") = False Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        End If

        'error checking to ensure that r2 is a valid number greater than zero or the text "No Radius"
        If ((IsNumeric(shape_r2.Text) = True And Val(shape_r2.Text) > 0) Or shape_r2.Text = "No Radius") = False Then
            MsgBox("r2 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub
        End If

        'error checking to ensure that t1 are a valid number greater than zero
        If (IsNumeric(shape_t1.Text) = True And Val(shape_t1.Text) > 0) = False Then
            MsgBox("t1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        'error checking to ensure that t2 are a valid number greater than zero
        If (IsNumeric(shape_t2.Text) = True And Val(shape_t2.Text) > 0) = False Then
            MsgBox("t2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If

        'error checking to ensure that t3 is a valid number greater than zero
        If (IsNumeric(shape_t3.Text) = True And Val(shape_t3.Text) > 0) = False Then
            MsgBox("t3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_t3.Focus()
            Exit Sub
        End If

        'error checking to ensure that L1 is a valid number greater than zero
        If (IsNumeric(shape_L1.Text) = True And Val(shape_L1.Text) > 0) = False Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        End If

        'error checking to ensure that L2 is a valid number greater than zero
        If (IsNumeric(shape_L2.Text) = True And Val(shape_L2.Text) > 0) = False Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub
        End If

        'error checking to ensure that L3 is a valid number greater than zero
        If (IsNumeric(shape_L3.Text) = True And Val(shape_L3.Text) > 0) = False Then
            MsgBox("L3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L3.Focus()
            Exit Sub
        End If

        'error checking to ensure that modulus is a valid number
        If (IsNumeric(modulus.Text) = True And Val(modulus.Text) > 0) = False Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If

        'error checking to ensure that shear modulus is a valid number
        If (IsNumeric(shear_modulus.Text) = True And Val(shear_modulus.Text) > 0) = False Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If

        'error checking to ensure that nu is a valid number
        If IsNumeric(nu.Text) = False Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        'error checking to ensure that the global rotation is a valid number or it is left blank
        If (IsNumeric(theta_global.Text) Or theta_global.Text = "") = False Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
            Exit Sub
        End If

        'error checking to ensure that t2 is less than L1
        If (Val(shape_t2.Text) < Val(shape_L1.Text)) = False Then
            MsgBox("t2 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t2.Focus()
            Exit Sub
        End If

        'error checking to ensure that t3 is less than L1
        If (Val(shape_t3.Text) < Val(shape_L1.Text)) = False Then
            MsgBox("t3 must be less than L1.", MsgBoxStyle.Exclamation)
            shape_t3.Focus()
            Exit Sub
        End If

        'error checking to ensure that t1 is less than L2
        If (Val(shape_t1.Text) < Val(shape_L2.Text)) = False Then
            MsgBox("t1 must be less than L2.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If

        'error checking to ensure that t1 is less than L3
        If (Val(shape_t1.Text) < Val(shape_L3.Text)) = False Then
            MsgBox("t1 must be less than L3.", MsgBoxStyle.Exclamation)
            shape_t1.Focus()
            Exit Sub
        End If


        'error checking to ensure that the sum of t2 and r1 are less than L1
        If IsNumeric(shape_r1.Text) = True Then
            If (Val(shape_t2.Text) + Val(shape_r1.Text) >= Val(shape_L1.Text)) = True Then
                MsgBox("The sum of t2 and r1 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
            'error checking to ensure that the sum of t1 and 2 r1 are less than L2
            If (Val(shape_t1.Text) + 2 * Val(shape_r1.Text) >= Val(shape_L2.Text)) = True Then
                MsgBox("The sum of t1 and 2 x r1 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r1.Focus()
                Exit Sub
            End If
        End If

        'error checking to ensure that the sum of t3 and r2 are less than L1
        If IsNumeric(shape_r2.Text) = True Then
            If (Val(shape_t3.Text) + Val(shape_r2.Text) >= Val(shape_L1.Text)) = True Then
                MsgBox("The sum of t3 and r2 must be less than L1", MsgBoxStyle.Exclamation)
                shape_r2.Focus()
                Exit Sub
            End If
            'error checking to ensure that the sum of t1 and 2 r2 are less than L2
            If (Val(shape_t1.Text) + 2 * Val(shape_r2.Text) >= Val(shape_L2.Text)) = True Then
                MsgBox("The sum of t1 and 2 x r2 must be less than L2", MsgBoxStyle.Exclamation)
                shape_r2.Focus()
                Exit Sub
            End If
            'error checking to ensure that the sum of t1 and 2 r2 are less than L3
            If (Val(shape_t1.Text) + 2 * Val(shape_r2.Text) >= Val(shape_L3.Text)) = True Then
                MsgBox("The sum of t1 and 2 x r2 must be less than L3", MsgBoxStyle.Exclamation)
                shape_r2.Focus()
                Exit Sub
            End If
        End If

        'If a shape is being edited, delete it first so it does not interfere with creation of the new shape, and reset shape editing variable
        If editing_shape = True Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()                       'close the modify shape dialox if needed
            Shape_Modify.delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'error checking to ensure that the shape has unique name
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
            num_shapes = num_shapes + 1                                     'increase the number of shapes by 1
            shape_names(num_shapes) = shape_name.Text                       'name list has values starting at 1 - not 0
        End If
        shape_colors(num_shapes) = color_list.Text                          'add the color variable to the color array for the shape




        'Extract the axial modulus
        E_mod = Val(modulus.Text)

        'Set shape type
        shape_types(num_shapes) = "I"                  'set shape type to "I"

        'Variables for shape and geometry
        beta_top = 1.5707963267948966               'fillet angle (90 degrees)
        ' 0.0174532925 is π/180 to ten digits, converting degrees to radians; 30 degrees gives
        ' 0.5236. A blank field gives Val = 0, which means no rotation.
        theta_rot = 0.017453292500000002 * Val(theta_global.Text)

        'Local coordinate variables for lengths
        l1 = Val(shape_L1.Text)
        l2 = Val(shape_L2.Text)
        l3 = Val(shape_L3.Text)
        x1 = Val(shape_x1.Text)
        y1 = Val(shape_y1.Text)
        t1 = Val(shape_t1.Text)
        t2 = Val(shape_t2.Text)
        t3 = Val(shape_t3.Text)

        'Construct vertices for the I shape
        i = 1                   'A counting variable for going around the polygon

        'Fillet between the web and the bottom flange on the left
        If shape_r1.Text <> "No Radius" Then
            r_fillet1 = Val(shape_r1.Text)
            fillet_tangent = r_fillet1 / Math.Tan(beta_top / 2)
            arc_start_x = x1 - t1 / 2
            arc_start_y = y1 + t2 + r_fillet1
            arc_end_x = x1 - t1 / 2 - r_fillet1
            arc_end_y = y1 + t2
            poly_co_x = Math.Pow(fillet_tangent ^ 2 + r_fillet1 ^ 2, 0.5)
            'Fill in list of polygon vertices from the fillet
            center_x = arc_start_x - r_fillet1
            center_y = arc_end_y + r_fillet1
            ' The rows are copied reversed, and the stored order must follow the outline, which
            ' climbs the left web face here.
            temp_vert = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(center_x, center_y, arc_start_x, arc_start_y, arc_end_x, arc_end_y, 10))
            For i = 1 To UBound(temp_vert, 1)
                v(i, 1) = temp_vert(i, 1)
                v(i, 2) = temp_vert(i, 2)
            Next i
        ElseIf shape_r1.Text = "No Radius" Then
            v(1, 1) = x1 - t1 / 2                'x coord on intersection of t1 and t2
            v(1, 2) = y1 + t2                    'y coord on intersection of t1 and t2
            i = 2
        End If

        'Correct i counter indexing
        i = i - 1

        'Fillet between the web and the top flange on the left
        If shape_r2.Text <> "No Radius" Then
            r_fillet2 = Val(shape_r2.Text)
            fillet_tangent = r_fillet2 / Math.Tan(beta_top / 2)
            arc_start_x = x1 - t1 / 2 - r_fillet2
            arc_start_y = y1 + l1 - t3
            arc_end_x = x1 - t1 / 2
            arc_end_y = y1 + l1 - r_fillet2 - t3
            poly_co_x = Math.Pow(fillet_tangent ^ 2 + r_fillet2 ^ 2, 0.5)
            'Fill in list of polygon vertices from the fillet
            center_x = arc_start_x
            center_y = arc_end_y
            temp_vert = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(center_x, center_y, arc_start_x, arc_start_y, arc_end_x, arc_end_y, 10))
            For j = 1 To UBound(temp_vert, 1)
                v(i + j, 1) = temp_vert(j, 1)
                v(i + j, 2) = temp_vert(j, 2)
            Next j
            i = i + j
        ElseIf shape_r2.Text = "No Radius" Then
            v(i + 1, 1) = x1 - t1 / 2             'x coord on intersection of t1 and t3
            v(i + 1, 2) = y1 + l1 - t3            'y coord on intersection of t1 and t3
            i = i + 2
        End If

        'Correct i counter indexing
        i = i - 1

        'Top flange
        v(i + 1, 1) = x1 - l3 / 2
        v(i + 1, 2) = y1 + l1 - t3
        v(i + 2, 1) = x1 - l3 / 2
        v(i + 2, 2) = y1 + l1
        v(i + 3, 1) = x1 + l3 / 2
        v(i + 3, 2) = y1 + l1
        v(i + 4, 1) = x1 + l3 / 2
        v(i + 4, 2) = y1 + l1 - t3
        i = i + 4

        'Fillet between the top flange and the web on the right
        If shape_r2.Text <> "No Radius" Then
            r_fillet2 = Val(shape_r2.Text)
            fillet_tangent = r_fillet2 / Math.Tan(beta_top / 2)
            arc_start_x = x1 + t1 / 2
            arc_start_y = y1 + l1 - t3 - r_fillet2
            arc_end_x = x1 + t1 / 2 + r_fillet2
            arc_end_y = y1 + l1 - t3
            poly_co_x = Math.Pow(fillet_tangent ^ 2 + r_fillet2 ^ 2, 0.5)
            'Fill in list of polygon vertices from the fillet
            center_x = arc_end_x
            center_y = arc_start_y
            temp_vert = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(center_x, center_y, arc_start_x, arc_start_y, arc_end_x, arc_end_y, 10))

            For j = 1 To UBound(temp_vert, 1)
                v(i + j, 1) = temp_vert(j, 1)
                v(i + j, 2) = temp_vert(j, 2)
            Next j
            i = i + j
        ElseIf shape_r2.Text = "No Radius" Then
            v(i + 1, 1) = x1 + t1 / 2                                                         'x coord on intersection of t1 and t3
            v(i + 1, 2) = y1 + l1 - t3                                                      'y coord on intersection of t1 and t3
            i = i + 2
        End If

        'Correct i counter indexing
        i = i - 1

        'Fillet between the web and the bottom flange on the right
        If shape_r1.Text <> "No Radius" Then
            r_fillet1 = Val(shape_r1.Text)
            fillet_tangent = r_fillet1 / Math.Tan(beta_top / 2)
            arc_start_x = x1 + t1 / 2 + r_fillet1
            arc_start_y = y1 + t2
            arc_end_x = x1 + t1 / 2
            arc_end_y = y1 + t2 + r_fillet1
            poly_co_x = Math.Pow(fillet_tangent ^ 2 + r_fillet1 ^ 2, 0.5)
            'Fill in list of polygon vertices from the fillet
            center_x = arc_end_x + r_fillet1
            center_y = arc_start_y + r_fillet1
            temp_vert = Array_Manip.reverse_rows(Polygon_Operations.draw_arc_3points(center_x, center_y, arc_start_x, arc_start_y, arc_end_x, arc_end_y, 10))

            For j = 1 To UBound(temp_vert, 1)
                v(i + j, 1) = temp_vert(j, 1)
                v(i + j, 2) = temp_vert(j, 2)
            Next j
            i = i + j
        ElseIf shape_r1.Text = "No Radius" Then
            v(i + 1, 1) = x1 + t1 / 2                                                         'x coord on intersection of t1 and t2
            v(i + 1, 2) = y1 + t2                                                       'y coord on intersection of t1 and t2
            i = i + 2
        End If

        'Correct i counter indexing
        i = i - 1

        'Bottom flange
        v(i + 1, 1) = x1 + l2 / 2
        v(i + 1, 2) = y1 + t2
        v(i + 2, 1) = x1 + l2 / 2
        v(i + 2, 2) = y1
        v(i + 3, 1) = x1 - l2 / 2
        v(i + 3, 2) = y1
        v(i + 4, 1) = x1 - l2 / 2
        v(i + 4, 2) = y1 + t2
        i = i + 4

        'final index for polygon
        If shape_r1.Text = "No Radius" Then
            v(i + 1, 1) = x1 - t1 / 2
            v(i + 1, 2) = y1 + t2
            max_x = i + 1
        Else

            v(i + 1, 1) = x1 - t1 / 2 - Val(shape_r1.Text)
            v(i + 1, 2) = y1 + t2
            max_x = i + 1

        End If

            'Calculate the area and plot the I shape
            ReDim xarray(max_x - 1)
            ReDim yarray(max_x - 1)                                                                'dimension the x and y points vector for the plot to be the number of nodes
            ' These checks use the unrotated local outline only. The stored properties are
            ' recomputed from the plotted series after rotation.
            poly_area = Polygon_Operations.Polygon_Area(v)                                   'set polygon array
            geom_array = Polygon_Operations.polygon_inertia(v)                               'calculates section properties
            Ix_tot = geom_array(1)                                                          'Ix-centroid for section
            Iy_tot = geom_array(2)                                                          'Iy-centroid for section

            ' A negative area or moment rejects the shape and takes back the num_shapes increment
            ' made when the name was registered.
            If poly_area < 0 Or Ix_tot < 0 Or Iy_tot < 0 Then
                MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
                num_shapes = num_shapes - 1
                shape_name.Focus()
                Exit Sub
            End If

            'Loop used to generate rotation about the build point - it uses the vector v from above to give a more generalized solution
            For i = 1 To max_x
                xprime = v(i, 1)                                                        '(xprime,yprime) is the location of the node before rotation
                yprime = v(i, 2)
                x_rel = xprime - x1
                y_rel = yprime - y1
                xarray(i - 1) = x_rel * Math.Cos(theta_rot) - y_rel * Math.Sin(theta_rot) + x1
                yarray(i - 1) = x_rel * Math.Sin(theta_rot) + y_rel * Math.Cos(theta_rot) + y1
            Next i

        'Set up chart series
        MAD_Propz.Chart.Series.Add(shape_name.Text)                                                                  'adds a series named after the shape to the chart data
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line          'sets the type of chart to a line chart
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(xarray, yarray)                                    'plots the xarray vs the yarray on the new series
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3
        ' Area, centroid and moments are read from the chart series, so they are in global axes
        ' after rotation. Ix, Iy and Ixy are then weighted by E.
        poly_area = Polygon_Operations.Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))                                'polygon area of chart
        cent_coord = Polygon_Operations.polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))                           'determine the centroid associated with the shape
        cent_x = cent_coord(1)                                                  'centroid x location
        cent_y = cent_coord(2)                                                  'centroid y location
        geom_array = Polygon_Operations.polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))                            'returns centroidal moments of section in local coordinates
        Ix_tot = geom_array(1)
        Ix = Ix_tot * E_mod                                                                  'modulus weighted centroidal moment Ix
        Iy_tot = geom_array(2)
        Iy = Iy_tot * E_mod                                                  'modulus weighted centroidal moment Iy
        Ixy_tot = geom_array(3)
        Ixy = Ixy_tot * E_mod                                                  'modulus weighted centroidal product of inertia Ixy


        'Store section properties for the shape in the sect_props array.
        sect_props(num_shapes, 0) = Val(modulus.Text)   'store axial modulus in column index 0 of sect_props array
        sect_props(num_shapes, 1) = poly_area       'store area in column index 1
        sect_props(num_shapes, 2) = cent_x          'store centroidal location in the x direction in column index 2
        sect_props(num_shapes, 3) = cent_y          'store centroidal location in the y direction in column index 3
        ' Columns 4 to 9 hold the E-weighted area and its first and second moments about the
        ' global origin. For example, A = 100, E = 200 and cx = 5 give column 5 = 100000 and
        ' column 6 = 500000. These are the terms a parallel-axis sum over shapes needs.
        sect_props(num_shapes, 4) = poly_area * E_mod   'store the modulus weighted area in column index 4
        sect_props(num_shapes, 5) = poly_area * E_mod * cent_x
        sect_props(num_shapes, 6) = poly_area * E_mod * cent_x ^ 2
        sect_props(num_shapes, 7) = poly_area * E_mod * cent_y
        sect_props(num_shapes, 8) = poly_area * E_mod * cent_y ^ 2
        sect_props(num_shapes, 9) = poly_area * E_mod * cent_x * cent_y
        sect_props(num_shapes, 10) = Ix                                      'store centroidal moment in the x direction in column index 10
        sect_props(num_shapes, 11) = Iy                                      'store centroidal moment in the y direction in column index 11
        sect_props(num_shapes, 12) = Ixy                                      'store centroidal product of inertia in column index 12
        ' Columns 13 and 14 hold the principal values (Ix+Iy)/2 ± sqrt(Ixy² + ((Ix-Iy)/2)²). Ix =
        ' 300, Iy = 100, Ixy = 100 gives 341.4 and 58.6.
        sect_props(num_shapes, 13) = 0.5 * (Ix + Iy) + (((Ixy) ^ 2 + (0.5 * (Ix - Iy)) ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = 0.5 * (Ix + Iy) - (((Ixy) ^ 2 + (0.5 * (Ix - Iy)) ^ 2) ^ 0.5)


        'Store shape minimum and maximum x locations for use in stress plots
        shape_min_x(num_shapes) = xarray.Min
        shape_max_x(num_shapes) = xarray.Max

        'calculate the principal angle
        If Math.Abs(1 - Ix / Iy) < 0.0001 Then
            If Ixy < 0.00000001 And Ixy > -0.00000001 Then
                sect_props(num_shapes, 15) = 0
            Else
                sect_props(num_shapes, 15) = 45
            End If
        Else
            ' 28.6478898 is 90/π, so this gives half of atan(2·Ixy/(Iy - Ix)) in degrees. Ix =
            ' 300, Iy = 100, Ixy = 100 gives -22.5.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan(2 * (Ixy) / (Iy - Ix))
        End If


        sect_props(num_shapes, 16) = shear_modulus.Text   'store shear modulus in column index 16
        sect_props(num_shapes, 17) = nu.Text  'store Poisson's ratio in column index 17
        sect_props(num_shapes, 18) = 0
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0


        'Store shape form data:
        shape_form_data(num_shapes, 1) = shape_x1.Text       'x location of shape build point
        shape_form_data(num_shapes, 2) = shape_y1.Text       'y location of shape build point
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = l1
        shape_form_data(num_shapes, 10) = l2
        ' A stored radius of 0 means "No Radius".
        If IsNumeric(shape_r1.Text) = True Then
            shape_form_data(num_shapes, 11) = shape_r1.Text
        Else
            shape_form_data(num_shapes, 11) = 0
        End If
        If IsNumeric(shape_r2.Text) = True Then
            shape_form_data(num_shapes, 12) = shape_r2.Text
        Else
            shape_form_data(num_shapes, 12) = 0
        End If

        ' The rotation is stored in degrees as entered, with a blank field stored as 0.
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)
        shape_form_data(num_shapes, 14) = t3
        shape_form_data(num_shapes, 15) = l3


        'Update the sectional loads and properties
        Section_Properties.update_propz_tot()

        'Set the shape color
        Select Case color_list.Text
            Case "black"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Black
            Case "red"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Red
            Case "yellow"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Yellow
            Case "blue"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Blue
            Case "orange"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Orange
            Case "green"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Green
            Case "magenta"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Magenta
            Case "cyan"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Cyan
            Case "purple"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Purple
            Case "coral"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Coral
            Case "gray"
                MAD_Propz.Chart.Series(shape_name.Text).Color = Drawing.Color.Gray
        End Select

        'rescale figure as needed
        If num_shapes = 1 Then
            'rescale figure for one shape
            xmin = xarray.Min
            xmax = xarray.Max
            ymin = yarray.Min
            ymax = yarray.Max
        Else        'if there are other shapes in the chart, use the min and max values found so far
            If xarray.Min < xmin Then
                xmin = xarray.Min
            End If

            If xarray.Max > xmax Then
                xmax = xarray.Max
            End If

            If yarray.Min < ymin Then
                ymin = yarray.Min
            End If

            If yarray.Max > ymax Then
                ymax = yarray.Max
            End If
        End If

        ' These add 10% to the overall extents. In this method they only set the principal-axis
        ' length below.
        Dim yrange As Double
        Dim xrange As Double
        'Sets the min and max of the axis and centers the plot
        yrange = 1.1 * Math.Abs(ymin - ymax)
        xrange = 1.1 * Math.Abs(xmin - xmax)

        center_chart()

        'Add the fill series for the shape
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")               'adds a fill series for the shape to the chart data
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point    'sets the type of chart to a scatter plot chart            
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        If fill_toggle = True Then
            'clear the existing fill and refill the shape
            clear_fill()
            fill_shapes()
        End If

        'Set up principal axes if they are toggled
        If principal_toggle = True Or num_shapes = 1 Then

            'determine principal stress axes coordinates
            Dim new_length As Double
            Dim theta_p1 As Double
            ' Each axis line runs twice the larger padded extent from the centroid in each
            ' direction. For example, extents of 80 by 100 give ranges of 88 and 110, and a
            ' half-length of 220.
            new_length = 2 * Math.Max(xrange, yrange)
            ' This reads row 0 of sect_props as update_propz_tot leaves it, not this shape's own
            ' row.
            theta_p1 = 0.017453292500000002 * sect_props(0, 13)

            'Add principal 1 series
            MAD_Propz.Chart.Series("prin1").Points.Clear()                                                                   'Clear the series, otherwise a line will be drawn from the last point plotted (in a previous change of origin) to the point which is plotted before redrawing the line
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + new_length * Math.Cos(theta_p1), sect_props(0, 3) + new_length * Math.Sin(theta_p1))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3)) 'Plot centroid again after cleared to ensure figure is centered on chart
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - new_length * Math.Cos(theta_p1), sect_props(0, 3) - new_length * Math.Sin(theta_p1))

            'Add principal 2 series
            MAD_Propz.Chart.Series("prin2").Points.Clear()                                                                   'Clear the series, otherwise a line will be drawn from the last point plotted (in a previous change of origin) to the point which is plotted before redrawing the line
            ' prin2 uses direction (sin, -cos), which is prin1's direction turned by -90 degrees,
            ' so the two lines are perpendicular.
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + new_length * Math.Sin(theta_p1), sect_props(0, 3) - new_length * Math.Cos(theta_p1))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3)) 'Plot centroid again after cleared to ensure figure is centered on chart
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - new_length * Math.Sin(theta_p1), sect_props(0, 3) + new_length * Math.Cos(theta_p1))

            principal_toggle = True
        End If

        If num_shapes = 1 Then
            'turn the centroid series off if it is the first shape build
            centroid_toggle = False
            toggle_centroid()

        Else

            'Remove and redraw the centroid series
            If centroid_toggle = True Then
                ' Series.IndexOf returns -1 when no such series exists. This removal therefore
                ' relies on centroid_toggle being True only while the "centroid" series is
                ' present.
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
                ' The same rule applies here: shape_centroids_toggle must be True only while the
                ' "centroids" series exists.
                MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If

        End If

        'If names are toggled, put the names and labels on the chart
        If names_toggle = True Then
            ' Chart points are zero-based, so the label sits on the second outline vertex.
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).Label = shape_name.Text
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelBackColor = Drawing.Color.White
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelBorderColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color
            MAD_Propz.Chart.Series.Item(shape_name.Text).Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series.Item(shape_name.Text).Points.Item(1).LabelForeColor = MAD_Propz.Chart.Series.Item(shape_name.Text).Color
        End If

        If coord_sys_toggle = True Then
            update_coord_sys()
        End If


        'Clear the fields for the applied section loads
        clear_stress_strain_plots()
        sect_loads(1) = 0                                                   'reset sectional loads when new section is formed (since stresses no longer apply)
        sect_loads(2) = 0                                                   'reset sectional loads when new section is formed (since stresses no longer apply)
        sect_loads(3) = 0                                                   'reset sectional loads when new section is formed (since stresses no longer apply)
        sect_loads(4) = 0                                                  'reset sectional loads when new section is formed (since stresses no longer apply)
        sect_loads(5) = 0                                                   'reset sectional loads when new section is formed (since stresses no longer apply)
        sect_loads(6) = 0                                                   'reset sectional loads when new section is formed (since stresses no longer apply)
        MAD_Propz.Loads_row2.Controls("Vx_value").Text = ""                       'Clear the sectional load field for each new section
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = ""
        MAD_Propz.Loads_row2.Controls("My_value").Text = ""
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = ""

        'Clear any strain and stress values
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

        'clear batch results so they are not inconsitent with chart
        clear_batch_results()

        'If the flip x and y boxes are checked, flip the relevant shape.
        If flip_x_check.Checked = True Then
            ' flip_x_check passes "Vertical" and flip_y_check passes "Horizontal". Both flips take
            ' the build point and run after the properties were stored.
            Shape_Modify.flip_shape(shape_name.Text, x1, y1, "Vertical")
        End If

        If flip_y_check.Checked = True Then
            Shape_Modify.flip_shape(shape_name.Text, x1, y1, "Horizontal")
        End If

        'Check if the shape intersects another
        'If so - delete the shape and start over
        If shape_intersects_another(shape_name.Text) Then
            ' These checks run only after the shape is fully registered and plotted, because they
            ' read its chart series. A failure removes the shape through delete_shape.
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Shape_Modify.delete_shape(shape_name.Text)
            Exit Sub
        End If

        'Check if the polygon overlaps itself
        If Polygon_Operations.polygon_intersects_itself(MAD_Propz.Chart.Series.Item(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Shape_Modify.delete_shape(shape_name.Text)
            Exit Sub
        End If

        Me.Close()
        Exit Sub


    End Sub

    '
    'This Sub runs when the X1 combo box selection is changed - by clicking on it to get the shape center. 
    'It lets a location be picked from the main window and tells the main window to wait for a selected point.
    '
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles shape_x1.SelectedIndexChanged

        'Clear the stress and stain field values
        clear_stress_strain_plots()

        'Reenable the main form so a data point can be picked from it
        MAD_Propz.Enabled = True

        'Disable this form
        Me.Enabled = False
        ' Nothing in this form enables it again after this line.
        Me.SendToBack()

        'Sets the combobox text to say "choose chart point" so when it is chnaged by a point clicking on the chart 
        'it is different than before, and hence it will trigger the SelectedIndexChanged event
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"

        'Brings the main form to front and makes the shape markers big
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big() 'enlarge the chart

        'Tells program it is waiting for the user to click a point on the shape
        waiting_for_shape_x_y_point = True

    End Sub

    '
    'This Sub runs when the y1 combo box selection is changed - by clicking on it
    'to get the shape center. It lets a location be picked from the main window
    'and tells the main window to wait for a selected point.
    '
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles shape_y1.SelectedIndexChanged

        'Clear the stress and stain field values
        clear_stress_strain_plots()

        'Reenable the main form so a data point can be picked from it
        MAD_Propz.Enabled = True

        'Disable this form
        Me.Enabled = False
        ' Nothing in this form enables it again after this line.
        Me.SendToBack()

        'Sets the combobox text to say "choose chart point" so when it is chnaged by a point clicking on the chart 
        'it is different than before, and hence it will trigger the SelectedIndexChanged event
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"

        'Brings the main form to front and makes the shape markers big
        MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big() 'enlarge the chart

        'Tells program it is waiting for the user to click a point on the shape
        waiting_for_shape_x_y_point = True


    End Sub

    Public Delegate Sub combodelegate()
    '
    'This Sub runs when the Modulus Combo Box selection is changed. It updates the material property boxes when this occurs.
    '
    Private Sub modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles modulus.SelectedIndexChanged
        mat_switch = modulus.Text
        ' The lookup is deferred with BeginInvoke so it runs after the selection change is
        ' processed. Written inside this handler, the numbers would be replaced by the selected
        ' material name. mat_switch is captured first because the box text changes afterwards.
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))


    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub

    ''' <summary>
    ''' This looks up mat_switch among homogeneous materials first, then composites. A For loop that
    ''' ends without Exit For leaves a = num_materials + 1, which is what triggers the composite
    ''' search. Composite values come from columns 11, 13 and 14; homogeneous values come from
    ''' columns 2, 4 and 5.
    ''' </summary>
    Private Sub Update_Material_Properties()
        Dim a As Integer
        Dim is_composite As Boolean = False
        For a = 1 To num_materials
            If homo_mat_array(a, 1) = mat_switch Then
                Exit For
            End If
        Next a
        If a > num_materials Then
            For a = 1 To num_composites
                If compo_mat_array(a, 1) = mat_switch Then
                    is_composite = True
                    Exit For
                End If
            Next a
            If Not is_composite Then Exit Sub
        End If

        If is_composite Then
            modulus.Text = compo_mat_array(a, 11)
            shear_modulus.Text = compo_mat_array(a, 13)
            nu.Text = compo_mat_array(a, 14)
        Else
            modulus.Text = homo_mat_array(a, 2)
            shear_modulus.Text = homo_mat_array(a, 4)
            nu.Text = homo_mat_array(a, 5)
        End If

    End Sub

End Class
