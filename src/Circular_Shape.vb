' Collects a circular shape's centre, radius, colour and material properties, then validates them
' and adds the circle as a new section member. On OK it appends the shape to the shared global
' tables (names, colours, types, sect_props, form data, x extents), plots its outline and fill
' series on the MAD_Propz chart, recomputes section totals and redraws overlays. It also resets
' loads and results. Load fills the material combos from the shared material arrays. Choosing a
' material in any of the three combos defers a lookup that copies that material's values into all
' three boxes. Closing the form re-enables whichever parent form launched it.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class Circular_Shape
    Public Delegate Sub combodelegate()
    Private Sub Circular_Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The limit is skipped while editing, because editing deletes the old shape before adding
        ' its replacement, so the count does not grow.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' Close is deferred with BeginInvoke because the form is still inside its Load event
            ' here.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        Else
            ' The main form is disabled while this dialog is open; FormClosed turns it back on.
            MAD_Propz.Enabled = False
            MAD_Propz.TopMost = True
            Me.TopMost = True
            Me.Location = MAD_Propz.centerForm(Me)
            If units_toggle <> "metric" Then
                x1_label.Text = "in"
                y1_label.Text = "in"
                r_label.Text = "in"
                E_label.Text = "Msi"
                G_label.Text = "Msi"
            End If
            ' With no shapes yet there are no chart points to pick, so the x1/y1 combos become
            ' Simple, which makes them plain text entry.
            If num_shapes = 0 Then
                shape_x1.DropDownStyle = ComboBoxStyle.Simple
                shape_y1.DropDownStyle = ComboBoxStyle.Simple
            End If

            Dim counter As Integer

            ' Each combo gets the same list: the names from column 1 of the homogeneous materials,
            ' then those of the composites. Both arrays are read from index 1.
            For counter = 1 To num_materials
                modulus.Items.Add(homo_mat_array(counter, 1))
                shear_modulus.Items.Add(homo_mat_array(counter, 1))
                nu.Items.Add(homo_mat_array(counter, 1))
            Next
            For counter = 1 To num_composites
                modulus.Items.Add(compo_mat_array(counter, 1))
                shear_modulus.Items.Add(compo_mat_array(counter, 1))
                nu.Items.Add(compo_mat_array(counter, 1))
            Next
        End If
    End Sub

    Private Sub Circular_Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, including cancel and a rejected OK. If editing was still in
        ' progress, focus goes back to Modify_Shapes when it exists, otherwise to the main form.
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

    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        Dim Control As Control
        ' Blanks every TextBox and ComboBox except color_list. color_list instead has its item
        ' list rebuilt with the eleven colour names that the Select Case in ok_Click recognises.
        For Each Control In Me.Controls
            If Control.Name <> "color_list" AndAlso ((TypeName(Control) = "TextBox") Or (TypeName(Control) = "ComboBox")) Then
                Control.Text = ""
            End If
        Next
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        Dim A As Double
        Dim centX As Double
        Dim centY As Double
        Dim fxx As Double
        Dim fyy As Double
        Dim fxy As Double
        Dim i As Integer
        Dim Ixx As Double
        Dim Iyy As Double
        Dim Ixy As Double
        Dim Ezz As Double
        Dim R As Double
        Dim xp As Double
        Dim thet_ang As Double
        Dim xrange As Double
        Dim yrange As Double

        'Make sure user didn't make any bonehead mistakes and enter numbers > 10000000000 or < -10000000000
        For Each Ctrl As Object In Me.Controls
            ' The name and colour fields are excluded because they are not numeric. Non-numeric
            ' entries pass this loop and are caught by the specific checks below.
            If (TypeName(Ctrl) = "TextBox" Or TypeName(Ctrl) = "ComboBox") And Ctrl.Name <> "color_list" And Ctrl.Name <> "shape_name" Then
                If IsNumeric(Ctrl.text) Then
                    If (Ctrl.text > 10 ^ 10 Or Ctrl.text < -10 ^ 10) Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        Ctrl.focus()
                        Exit Sub
                    End If
                End If

            End If
        Next

        'make sure name box is not empty
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'make sure name length is less than 30 char
        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'make sure color is selected
        If color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If

        'make sure user doesn't choose bad name
        If Microsoft.VisualBasic.Strings.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If

        'Make sure x1 is a number
        If Not IsNumeric(shape_x1.Text) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If

        'Make sure y1 is a number
        If Not IsNumeric(shape_y1.Text) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If

        'Make sure r is a number
        If Not (IsNumeric(shape_r.Text) And Val(shape_r.Text) > 0) Then
            MsgBox("r must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_r.Focus()
            Exit Sub
        End If

        'Make sure Axial modulus is a number
        If Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If

        'Make sure shear modulus is a number
        If Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If

        'Make sure nu is a number
        If Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If

        'close modify shapes form if user is editing a shape.
        If editing_shape Then
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            Shape_Modify.delete_shape(shape_for_editing)
            editing_shape = False
        End If

        'add name to the list of shapes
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

        'add color to the list of colors
        shape_colors(num_shapes) = color_list.Text

        Ezz = Val(modulus.Text)

        'add shape_type to the list of shape types
        shape_types(num_shapes) = "Circle"

        'set r equal to value from text form
        R = Val(shape_r.Text)

        'set starting point for contour points in x and y
        Dim x0 As Double
        Dim y0 As Double
        ' Implicit string-to-Double conversion; IsNumeric was already checked above.
        x0 = shape_x1.Text
        y0 = shape_y1.Text

        'set start and stop parameters for contours
        Dim T0 As Double
        Dim Tn As Double
        T0 = 0
        Tn = 360

        'get data to form contours
        Dim c As Double(,)
        ' The circle is sampled from 0 to 360 degrees in steps of the global theta_step. c is read
        ' as 1-based rows with x in column 1 and y in column 2.
        c = draw_circle(x0, y0, R, T0, Tn, theta_step)

        'set size of filament data matrices
        Dim NF As Integer
        ' NF counts the sampled angles. When theta_step divides 360 the endpoint is already on the
        ' grid; for example, a step of 5 gives 360/5 + 1 = 73 points. Otherwise one extra point
        ' closes the circle; for example, a step of 7 gives Truncate(51.43) + 2 = 53.
        If ((Tn - T0) Mod theta_step) = 0 Then
            NF = Math.Truncate(Math.Abs(T0 - Tn) / theta_step) + 1
        Else
            NF = Math.Truncate(Math.Abs(T0 - Tn) / theta_step) + 2
        End If

        ' The zero-based plotting arrays are copied from the one-based contour matrix.
        Dim xv(0 To NF - 1) As Double
        Dim yv(0 To NF - 1) As Double

        'collect contour data into x and y variables
        For i = 1 To NF
            xv(i - 1) = c(i, 1)
            yv(i - 1) = c(i, 2)
        Next

        'add shape data to the plot
        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(xv, yv)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3

        'CENTROID CALCULATIONS:

        ' ---CENTROIDS ARE TAKEN AT THE BASIC GEOMETRICAL CENTER
        A = Math.PI * (R) ^ 2
        centX = x0
        centY = y0

        'Get second moments of area
        Ixx = ((Math.PI / 4) * R ^ 4)
        fxx = Ixx * Ezz

        Iyy = ((Math.PI / 4) * R ^ 4)
        fyy = Iyy * Ezz

        Ixy = 0
        fxy = Ixy * Ezz

        'Add material properties to the global data matrix
        sect_props(num_shapes, 0) = Val(modulus.Text)   'axial modulus
        sect_props(num_shapes, 1) = A                   'total area
        sect_props(num_shapes, 2) = centX               'x_centroid
        sect_props(num_shapes, 3) = centY               'y_centroid
        sect_props(num_shapes, 4) = A * Ezz                         'Ezz * Area
        sect_props(num_shapes, 5) = A * Ezz * centX                 'Ezz * Area * x_centroid
        sect_props(num_shapes, 6) = A * Ezz * centX ^ 2             'Ezz * Area * x_centroid ^ 2
        sect_props(num_shapes, 7) = A * Ezz * centY                 'Ezz * Area * y_centroid
        sect_props(num_shapes, 8) = A * Ezz * centY ^ 2             'Ezz * Area * y_centroid ^ 2
        sect_props(num_shapes, 9) = A * Ezz * centX * centY         'Ezz * Area * x_centroid * y_centroid

        'Add modulus-weighted second moments of area
        sect_props(num_shapes, 10) = fxx                        'Ixx (center of area)
        sect_props(num_shapes, 11) = fyy                        'Iyy (center of area)
        sect_props(num_shapes, 12) = fxy                        'Ixy (center of area)

        'Get principals and add them to the section properties matrix
        sect_props(num_shapes, 13) = ((0.5) * (fxx + fyy)) + ((((0.5) * (fxx - fyy)) ^ 2 + fxy ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = ((0.5) * (fxx + fyy)) - ((((0.5) * (fxx - fyy)) ^ 2 + fxy ^ 2) ^ 0.5)

        'record the x extent of the shape
        shape_min_x(num_shapes) = xv.Min
        shape_max_x(num_shapes) = xv.Max

        'Add material properties to the global data matrix
        sect_props(num_shapes, 15) = 0                                'Nxx
        ' Text is stored directly and converted implicitly; both fields passed IsNumeric above.
        sect_props(num_shapes, 16) = shear_modulus.Text                                'Gxz
        sect_props(num_shapes, 17) = nu.Text                                'nuxz
        sect_props(num_shapes, 18) = 0                                'tauxz
        sect_props(num_shapes, 19) = 0                              'tauyz
        sect_props(num_shapes, 20) = 0                              'twist

        'record form data
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = shape_r.Text
        shape_form_data(num_shapes, 4) = 0


        'update section properties given the addition of the new shape
        update_propz_tot()

        'Change the color of the shape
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
        'create or update  xmin, xmax, ymin and ymax for all the data on the graph
        If num_shapes = 1 Then
            xmin = xv.Min
            xmax = xv.Max
            ymin = yv.Min
            ymax = yv.Max
        Else
            If xv.Min < xmin Then
                xmin = xv.Min
            End If
            If xv.Max > xmax Then
                xmax = xv.Max
            End If
            If yv.Min < ymin Then
                ymin = yv.Min
            End If
            If yv.Max > ymax Then
                ymax = yv.Max
            End If
        End If

        'determine xrange and yrange for all data on the graph
        yrange = 1.1 * (System.Math.Abs(ymin - ymax))
        xrange = 1.1 * (System.Math.Abs(xmin - xmax))
        'Change axes
        center_chart()

        'add fill to the plot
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

        ' The principal axes are drawn for the first shape or when they are already on. Each axis
        ' is a three-point line through the section centroid from row 0 of sect_props, with
        ' half-length xp. sect_props(0,13) is used as an angle in degrees. prin2 uses the
        ' direction (sin, -cos), which is perpendicular to prin1's (cos, sin).
        If principal_toggle Or num_shapes = 1 Then
            xp = 2 * Math.Max(xrange, yrange)
            thet_ang = (3.14159265 / 180) * sect_props(0, 13)

            MAD_Propz.Chart.Series.Item("prin1").Points.Clear()
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2) + xp * Math.Cos(thet_ang), sect_props(0, 3) + xp * Math.Sin(thet_ang))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin1").Points.AddXY(sect_props(0, 2) - xp * Math.Cos(thet_ang), sect_props(0, 3) - xp * Math.Sin(thet_ang))

            MAD_Propz.Chart.Series.Item("prin2").Points.Clear()
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2) + xp * Math.Sin(thet_ang), sect_props(0, 3) - xp * Math.Cos(thet_ang))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series.Item("prin2").Points.AddXY(sect_props(0, 2) - xp * Math.Sin(thet_ang), sect_props(0, 3) + xp * Math.Cos(thet_ang))
            principal_toggle = True
        End If

        ' The first shape turns the centroid markers on. When they are already shown, the old
        ' series is removed and the flag cleared, so toggle_centroid rebuilds it with the new
        ' totals.
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        ElseIf centroid_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
            toggle_centroid()
        End If

        ' Same pattern for the per-shape centroid markers.
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        ElseIf shape_centroids_toggle Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
            toggle_shape_centroids()
        End If

        If names_toggle Then
            ' The label is attached to the second outline point. Index 1 exists because NF is
            ' always at least 2.
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color
        End If

        If coord_sys_toggle Then
            update_coord_sys()
        End If

        ' The loads and all stress, strain and twist results are reset because they belong to the
        ' section as it was before this shape.
        clear_stress_strain_plots()

        'clear the loads text boxes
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

        'clear the stress text boxes
        MAD_Propz.stress_row2.Controls.Item("sigzz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigzz_max_value").Text = ""
        sect_stress(5) = 0
        sect_stress(6) = 0


        'clear the strain text boxes
        MAD_Propz.stress_row2.Controls.Item("epszz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("epszz_max_value").Text = ""


        'clear the shear stress text boxes
        MAD_Propz.stress_row2.Controls.Item("sigxz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigxz_max_value").Text = ""

        MAD_Propz.stress_row2.Controls.Item("sigyz_min_value").Text = ""
        MAD_Propz.stress_row3.Controls.Item("sigyz_max_value").Text = ""

        MAD_Propz.twist_row2.Controls.Item("twist_value").Text = ""
        sect_stress(7) = 0
        sect_stress(8) = 0

        clear_batch_results()

        ' The shape is fully added before these checks. If either check fails, delete_shape
        ' removes it again and the form stays open for new geometry. The form closes only when
        ' both checks pass.
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" + intersected_shape + "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Call delete_shape(shape_name.Text)
        ElseIf polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            Call delete_shape(shape_name.Text)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to picking the centre on the chart. This form is disabled and sent back, the chart
    ''' is enlarged, and the waiting flag is set, which marks that a chart click is expected to
    ''' supply the point.
    ''' </summary>
    Private Sub shape_x1_com_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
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
    ''' Same as the x1 handler, so a selection in either box starts the same point pick.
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
    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        ' The chosen material name is stored in the shared mat_switch. The lookup is deferred with
        ' BeginInvoke so it runs after the combo finishes handling the selection, and the Text
        ' values it writes are not overwritten by that selection.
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

    ''' <summary>
    ''' Searches the homogeneous materials first, then the composites, by the name held in
    ''' mat_switch. A name found in neither list (for example, a number typed in) leaves all three
    ''' boxes unchanged.
    ''' </summary>
    Private Sub Update_Material_Properties()
        Dim counter As Integer
        For counter = 1 To num_materials
            If homo_mat_array(counter, 1) = mat_switch Then
                ' On a jump, counter still holds the matching row index, which the assignments
                ' below use.
                GoTo found_homo_material
            End If
        Next
        For counter = 1 To num_composites
            If compo_mat_array(counter, 1) = mat_switch Then
                GoTo found_composite_material
            End If
        Next
        Exit Sub
found_homo_material:
        ' Homogeneous materials store axial modulus, shear modulus and Poisson's ratio in columns
        ' 2, 4 and 5.
        modulus.Text = homo_mat_array(counter, 2)
        shear_modulus.Text = homo_mat_array(counter, 4)
        nu.Text = homo_mat_array(counter, 5)
        Exit Sub
found_composite_material:

        ' Composite materials store the same three values in columns 11, 13 and 14.
        modulus.Text = compo_mat_array(counter, 11)
        shear_modulus.Text = compo_mat_array(counter, 13)
        nu.Text = compo_mat_array(counter, 14)
    End Sub


End Class
