' Collects a rectangle's corner point, two side lengths, rotation angle and material constants,
' then draws the rectangle as a line series on the main MAD_Propz chart and stores its area,
' centroid and modulus-weighted moments as a new row in the shared shape arrays. Load limits the
' shape count and lists the known materials. ok_Click validates the inputs, builds the geometry,
' records properties, redraws the section overlays and clears any earlier load and stress results.
' Picking from the point or distance combo boxes hands control to the chart through shared waiting
' flags. Material picks are deferred through BeginInvoke to Update_Material_Properties, and
' FormClosed returns control to whichever window opened the dialog.
Imports System.Windows.Forms.DataVisualization.Charting
''' <summary>
''' The same form serves two cases: adding a new shape, and replacing an existing one when the
''' shared editing_shape flag is set.
''' </summary>
Public Class Rectangular_Section

    ''' <summary>
    ''' Parameterless delegate used with BeginInvoke, so the material lookup runs only after the
    ''' current SelectedIndexChanged event has finished. The values it writes are then not
    ''' overwritten by the combo box still applying the text of the chosen item.
    ''' </summary>
    Public Delegate Sub combodelegate()

    Private Sub Rect_Shape_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adding stops once more than 30 shapes exist; editing skips the check. With num_shapes =
        ' 30 the form opens and adds the 31st; with 31 it refuses. Close is queued with
        ' BeginInvoke rather than called inside Load.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        Else
            ' The main form stays disabled while this dialog is open; FormClosed re-enables it or
            ' hands control to Modify_Shapes.
            My.Forms.MAD_Propz.Enabled = False
            My.Forms.MAD_Propz.TopMost = True
            Me.TopMost = True  'move form to top of screen
            Me.Location = My.Forms.MAD_Propz.centerForm(Me)  'center the form
            ' For any setting other than "metric", the unit labels switch to inches and Msi.
            If units_toggle <> "metric" Then
                rect_x1_label.Text = "in"
                rect_y1_label.Text = "in"
                rect_d1_label.Text = "in"
                rect_d2_label.Text = "in"
                rect_E_label.Text = "Msi"
                rect_G_label.Text = "Msi"
            End If
            ' With no shapes yet, the chart has no points to pick. The four geometry boxes become
            ' type-only, so their SelectedIndexChanged chart-picking handlers cannot start.
            If num_shapes = 0 Then
                shape_x1.DropDownStyle = ComboBoxStyle.Simple
                shape_y1.DropDownStyle = ComboBoxStyle.Simple
                d1.DropDownStyle = ComboBoxStyle.Simple
                d2.DropDownStyle = ComboBoxStyle.Simple
            End If
            'populate modulus combobox.
            For mat As Integer = 1 To num_materials
                ' Column 1 of each material table holds the name, and the same names go into all
                ' three boxes. Picking a name in any one of them fills all three. Homogeneous
                ' materials are listed before composites.
                modulus.Items.Add(homo_mat_array(mat, 1))
                shear_modulus.Items.Add(homo_mat_array(mat, 1))
                nu.Items.Add(homo_mat_array(mat, 1))
            Next mat
            For mat As Integer = 1 To num_composites
                modulus.Items.Add(compo_mat_array(mat, 1))
                shear_modulus.Items.Add(compo_mat_array(mat, 1))
                nu.Items.Add(compo_mat_array(mat, 1))
            Next mat
        End If

    End Sub
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure focuses its control and leaves without changing
    ''' anything. After the name is accepted, the shape is added to the global arrays and the chart
    ''' before the intersection checks. A failure there must therefore delete the shape again.
    ''' </summary>
    Public Sub ok_Click(ByVal sender As System.Object, ByVal ev As System.EventArgs) Handles ok.Click
        'check to make sure everything it filled in correctly
        Dim Area As Double, centroid(2) As Double, pts(9, 2), pts_x(8), pts_y(8), centroid_x As Double
        Dim centroid_y As Double, rect_inertias(3) As Double, ixx As Double, iyy As Double, ixy As Double, pt_x As Double, pt_y As Double
        Dim pt_theta As Double, d_x1 As Double, d_x2 As Double, E As Double, i As Integer, sxx As Double, syy As Double, sxy As Double
        ' Controls are handled as Object, so c.text is compared numerically through late-bound
        ' conversion. For example, "2e10" in any numeric box is rejected here, before the
        ' field-by-field checks.
        For Each c As Object In Me.Controls  'check all numeric controls to make sure the values are less than 1e10
            If (TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox") And (c.Name <> "color_list" And c.Name <> "shape_name") AndAlso IsNumeric(c.text) Then
                If c.text > 1.0E+10 Or c.text < -1.0E+10 Then
                    MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    c.focus()
                    Exit Sub
                End If
            End If
        Next
        If shape_name.Text = "" Then
            MsgBox("Please give shape a name.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If
        If Len(shape_name.Text) > 30 Then
            MsgBox("Shape names may not contain more than 30 characters", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub
        End If
        If color_list.Text = "" Then
            MsgBox("Please choose a color for the section.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            color_list.Focus()
            Exit Sub
        End If
        ' Shape series on the chart are keyed by shape name. Names used here for overlay series
        ' ("centroid", "centroids", "prin1", "prin2") or ending in the "_fill" suffix would
        ' collide with those series.
        If Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or _
            shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or _
            shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub

        End If
        If Not (IsNumeric(shape_x1.Text)) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shape_y1.Text)) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub
        End If
        ' Side lengths must be strictly positive; zero or negative values are rejected. Theta and
        ' Poisson's ratio may be any number.
        If Not (IsNumeric(d1.Text) And Val(d1.Text) > 0) Then
            MsgBox("d1 must be a number greater than 0.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            d1.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(d2.Text) And Val(d2.Text) > 0) Then
            MsgBox("d2 must be a number greater than 0.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            d2.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(theta.Text)) Then
            MsgBox("Theta must be a angle (in degrees).", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub
        End If
        If Not (IsNumeric(nu.Text)) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub
        End If
        'check if this form is used to edit a shape
        If editing_shape = True Then
            ' When editing, the name may equal the shape's own current name. The old shape is
            ' deleted before the uniqueness loop below, so that loop no longer sees that name.
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            delete_shape(shape_for_editing)  ' delete the shape that you are editing.
            ' Clearing the flag here makes FormClosed re-enable the main form, since Modify_Shapes
            ' has just been closed.
            editing_shape = False
        End If
        'check for unique shape name; 
        If num_shapes = 0 Then
            'fill global variables with data from this section into the global section variable.
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else
            ' shape_names is 1-based, and the new shape always takes index num_shapes + 1. A
            ' duplicate clears the name box and adds nothing.
            For i = 1 To num_shapes
                If shape_names(i) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next
            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text
        End If
        shape_colors(num_shapes) = color_list.Text  ' assign color to global shape_colors array.  
        E = Val(modulus.Text)

        shape_types(num_shapes) = "Rectangle"
        ' Degrees to radians (π/180).
        pt_theta = 0.0174532925 * Val(theta.Text)
        d_x1 = Val(d1.Text)
        d_x2 = Val(d2.Text)
        pt_x = Val(shape_x1.Text)
        pt_y = Val(shape_y1.Text)
        ' Corners go at odd indices, starting at (x1, y1), then along d2, across to the opposite
        ' corner, then along d1. Point 9 repeats point 1 to close the outline. Example, theta 0,
        ' x1 = y1 = 0, d1 = 4, d2 = 2: (0,0), (0,2), (4,2), (4,0), (0,0).
        pts(1, 1) = pt_x
        pts(1, 2) = pt_y
        pts(3, 1) = pt_x - d_x2 * Math.Sin(pt_theta)
        pts(3, 2) = pt_y + d_x2 * Math.Cos(pt_theta)
        pts(5, 1) = pt_x + d_x1 * Math.Cos(pt_theta) - d_x2 * Math.Sin(pt_theta)
        pts(5, 2) = pt_y + d_x1 * Math.Sin(pt_theta) + d_x2 * Math.Cos(pt_theta)
        pts(7, 1) = pt_x + d_x1 * Math.Cos(pt_theta)
        pts(7, 2) = pt_y + d_x1 * Math.Sin(pt_theta)
        pts(9, 1) = pt_x
        pts(9, 2) = pt_y

        ' Even indices hold edge midpoints. For the example above they are (0,1), (2,2), (4,1) and
        ' (2,0), giving nine outline points.
        pts(2, 1) = 0.5 * (pts(1, 1) + pts(3, 1))
        pts(2, 2) = 0.5 * (pts(1, 2) + pts(3, 2))
        pts(4, 1) = 0.5 * (pts(3, 1) + pts(5, 1))
        pts(4, 2) = 0.5 * (pts(3, 2) + pts(5, 2))
        pts(6, 1) = 0.5 * (pts(5, 1) + pts(7, 1))
        pts(6, 2) = 0.5 * (pts(5, 2) + pts(7, 2))
        pts(8, 1) = 0.5 * (pts(7, 1) + pts(9, 1))
        pts(8, 2) = 0.5 * (pts(7, 2) + pts(9, 2))

        ' UBound(pts, 1) is 9, so points 1..9 are copied into the zero-based arrays 0..8 that
        ' DataBindXY takes.
        For i = 1 To UBound(pts, 1)
            pts_x(i - 1) = pts(i, 1)
            pts_y(i - 1) = pts(i, 2)
        Next
        'plot the shape
        My.Forms.MAD_Propz.Chart.Series.Add(shape_name.Text)
        ' A line chart through the nine points draws the closed outline.
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(pts_x, pts_y)
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3
        'calculate the geometric properties of the section
        Area = Polygon_Area_Chart(My.Forms.MAD_Propz.Chart.Series(shape_name.Text))
        centroid = polygon_centroid_chart(My.Forms.MAD_Propz.Chart.Series(shape_name.Text))
        centroid_x = centroid(1)
        centroid_y = centroid(2)
        rect_inertias = polygon_inertia_chart(My.Forms.MAD_Propz.Chart.Series(shape_name.Text))
        ' Each second moment is multiplied by the axial modulus, giving modulus-weighted stiffness
        ' terms.
        ixx = rect_inertias(1) : sxx = ixx * E
        iyy = rect_inertias(2) : syy = iyy * E
        ixy = rect_inertias(3) : sxy = ixy * E
        'Fill out the sect_props array with the form data.  Each row in the array corresponds to
        'one shape.

        sect_props(num_shapes, 0) = Val(modulus.Text)
        ' Row layout per shape: 0 modulus, 1 area, 2–3 centroid, 4 E·A, 5–9 first and second
        ' moments of E·A about the origin, 10–12 own stiffnesses, 13–14 principal values, 15
        ' principal angle. Example, the 4×2 rectangle with E = 10: A = 8, centroid (2,1), columns
        ' 4–9 = 80, 160, 320, 80, 80, 160.
        sect_props(num_shapes, 1) = Area
        sect_props(num_shapes, 2) = centroid_x     'Calculated properties******
        sect_props(num_shapes, 3) = centroid_y
        sect_props(num_shapes, 4) = Area * E
        sect_props(num_shapes, 5) = Area * E * centroid_x 'int(x*A)
        sect_props(num_shapes, 6) = Area * E * centroid_x ^ 2   'int(x^2*A)
        sect_props(num_shapes, 7) = Area * E * centroid_y        'int(y*A)
        sect_props(num_shapes, 8) = Area * E * centroid_y ^ 2        'int(y^2*A)
        sect_props(num_shapes, 9) = Area * E * centroid_x * centroid_y    'int(x*y*A)
        sect_props(num_shapes, 10) = sxx
        sect_props(num_shapes, 11) = syy
        sect_props(num_shapes, 12) = sxy
        ' Principal values are the mean plus or minus the Mohr's circle radius. Example: sxx =
        ' 100, syy = 40, sxy = 40 give mean 70, radius √(40² + 30²) = 50, so 120 and 20.
        sect_props(num_shapes, 13) = 0.5 * (sxx + syy) + ((sxy ^ 2 + (0.5 * (sxx - syy)) ^ 2) ^ 0.5)
        sect_props(num_shapes, 14) = 0.5 * (sxx + syy) - ((sxy ^ 2 + (0.5 * (sxx - syy)) ^ 2) ^ 0.5)
        shape_min_x(num_shapes) = pts_x.Min
        shape_max_x(num_shapes) = pts_x.Max
        ' When sxx and syy agree within a relative 1e-4, the atan formula is ill-conditioned. The
        ' angle is then 0 if sxy is effectively zero, and 45 otherwise.
        If Math.Abs(1 - sxx / syy) < 0.0001 Then
            If sxy < 0.00000001 And sxy > -0.00000001 Then
                sect_props(num_shapes, 15) = 0
            Else
                sect_props(num_shapes, 15) = 45  'Max_ang (-90 to 90 degrees)
            End If
        Else : sect_props(num_shapes, 15) = (0.5 / 0.0174532925) * Math.Atan(2 * sxy / (syy - sxx))
        End If
        ' Text values go into the numeric array through implicit conversion; theta is kept in
        ' degrees as entered. The two shear stress columns start at zero.
        sect_props(num_shapes, 16) = shear_modulus.Text
        sect_props(num_shapes, 17) = nu.Text
        sect_props(num_shapes, 18) = theta.Text   'shape: theta
        sect_props(num_shapes, 19) = 0 'shape: sig_xz
        sect_props(num_shapes, 20) = 0 'shape: sig_yz

        ' Keeps the raw text of the geometry fields for this shape's row.
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = d1.Text
        shape_form_data(num_shapes, 4) = d2.Text


        'update the section totals based on the global sect_props array
        update_propz_tot()

        'check color_list combobox, and change color on chart based on user selection.  
        Select Case color_list.Text
            ' These names match the list rebuilt in clear_Click. A name outside the list leaves
            ' the series at the chart's default colour.
            Case "black"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Black
            Case "red"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Red
            Case "yellow"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Yellow
            Case "blue"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Blue
            Case "orange"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Orange
            Case "green"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Green
            Case "magenta"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Magenta
            Case "cyan"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Cyan
            Case "purple"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Purple
            Case "coral"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Coral
            Case "gray"
                My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color = Color.Gray
        End Select

        'Reset the chart positions, centroid, principal axes, component centroids if necessary
        If num_shapes = 1 Then 'if this is the first shape, set up drawing areas
            ' The first shape sets the global drawing extents; later shapes can only widen them.
            xmin = pts_x.Min
            xmax = pts_x.Max
            ymin = pts_y.Min
            ymax = pts_y.Max
        Else 'otherwise figure out if it changed the maximum drawing area
            If pts_x.Min < xmin Then xmin = pts_x.Min
            If pts_x.Max > xmax Then xmax = pts_x.Max
            If pts_y.Min < ymin Then ymin = pts_y.Min
            If pts_y.Max > ymax Then ymax = pts_y.Max
        End If
        ' Extents padded by 10%. Here they are used only to size the principal axis rays.
        Dim axis_range_y As Double = 1.1 * Math.Abs(ymin - ymax)
        Dim axis_range_x As Double = 1.1 * Math.Abs(xmin - xmax)
        center_chart()  'center the chart contents

        'make the shape with fill
        My.Forms.MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        ' The fill series uses small point markers, with its colour copied from the outline. It
        ' must therefore be set up after the colour is chosen above.
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size  'small markers for filling
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        My.Forms.MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color
        'draw the fill if necessary
        If fill_toggle Then
            ' All fill is cleared and redrawn, so the new shape is filled along with the others.
            clear_fill()
            fill_shapes()
        End If
        'Draw principal axes if necessary. 
        If principal_toggle = True Or num_shapes = 1 Then
            ' Each ray reaches twice the larger padded extent in both directions, so it crosses
            ' the whole view. Row 0 supplies the section centre (columns 2–3) and, from column 13,
            ' an angle treated as degrees. The "prin1" and "prin2" series must already exist on
            ' the chart.
            Dim ray_length As Double = 2 * Math.Max(axis_range_x, axis_range_y)
            Dim phi As Double = 0.0174532925 * sect_props(0, 13)
            My.Forms.MAD_Propz.Chart.Series("prin1").Points.Clear()
            My.Forms.MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + ray_length * Math.Cos(phi), sect_props(0, 3) + ray_length * Math.Sin(phi))
            My.Forms.MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            My.Forms.MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - ray_length * Math.Cos(phi), sect_props(0, 3) - ray_length * Math.Sin(phi))
            My.Forms.MAD_Propz.Chart.Series("prin2").Points.Clear()
            ' The second axis runs along (sin φ, −cos φ), perpendicular to the first. Each axis is
            ' drawn end, centre, end.
            My.Forms.MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + ray_length * Math.Sin(phi), sect_props(0, 3) - ray_length * Math.Cos(phi))
            My.Forms.MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            My.Forms.MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - ray_length * Math.Sin(phi), sect_props(0, 3) + ray_length * Math.Cos(phi))
            ' Turns the axes display on, so the first shape shows them by default.
            principal_toggle = True
        End If
        'Draw the centroid if this is the first shape, or if the centroid has already been drawn
        If num_shapes = 1 Then
            ' The flag is set false before toggle_centroid is called, so the call draws the
            ' marker.
            centroid_toggle = False
            toggle_centroid()
        Else
            If centroid_toggle = True Then
                ' The old "centroid" series is removed before redrawing, so the marker is rebuilt
                ' at the updated section centroid rather than added a second time.
                My.Forms.MAD_Propz.Chart.Series.RemoveAt(My.Forms.MAD_Propz.Chart.Series.IndexOf("centroid"))
                centroid_toggle = False
                toggle_centroid()
            End If
        End If
        'draw the component centroids if this is the first shape or if the component centroids have already been drawn on the chart
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        Else
            If shape_centroids_toggle = True Then
                'If it was on then, first turn it off, then turn it back on.  This ensures that component centroids will be redrawn at the correct location
                My.Forms.MAD_Propz.Chart.Series.RemoveAt(My.Forms.MAD_Propz.Chart.Series.IndexOf("centroids"))
                shape_centroids_toggle = False
                toggle_shape_centroids()
            End If
        End If
        'Draw shape names if necessary. 
        If names_toggle = True Then
            ' Point index 1 is the midpoint of the first edge, (0,1) in the 4×2 example, so the
            ' label sits mid-side rather than on a corner.
            My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Points(1).Label = shape_name.Text
            My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBackColor = Color.White
            My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelBorderColor = My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color
            My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Points(1).LabelForeColor = My.Forms.MAD_Propz.Chart.Series(shape_name.Text).Color
        End If
        'update_coordinate systems if necessary
        If coord_sys_toggle Then update_coord_sys()

        ' Any change to the section invalidates earlier results. Loads 1–6 and stress entries 5–8
        ' are zeroed, and every result box is emptied.
        clear_stress_strain_plots()
        sect_loads(1) = 0
        sect_loads(2) = 0
        sect_loads(3) = 0
        sect_loads(4) = 0
        sect_loads(5) = 0
        sect_loads(6) = 0
        My.Forms.MAD_Propz.Loads_row2.Controls("Vx_value").Text = ""
        My.Forms.MAD_Propz.Loads_row2.Controls("Vy_value").Text = ""
        My.Forms.MAD_Propz.Loads_row2.Controls("Pz_value").Text = ""
        My.Forms.MAD_Propz.Loads_row2.Controls("Mx_value").Text = ""
        My.Forms.MAD_Propz.Loads_row2.Controls("My_value").Text = ""
        My.Forms.MAD_Propz.Loads_row2.Controls("Mz_value").Text = ""

        My.Forms.MAD_Propz.stress_row2.Controls("sigzz_min_value").Text = ""
        My.Forms.MAD_Propz.stress_row3.Controls("sigzz_max_value").Text = ""
        sect_stress(5) = 0
        sect_stress(6) = 0
        My.Forms.MAD_Propz.stress_row2.Controls("epszz_min_value").Text = ""
        My.Forms.MAD_Propz.stress_row3.Controls("epszz_max_value").Text = ""
        My.Forms.MAD_Propz.stress_row2.Controls("sigxz_min_value").Text = ""
        My.Forms.MAD_Propz.stress_row3.Controls("sigxz_max_value").Text = ""
        My.Forms.MAD_Propz.stress_row2.Controls("sigyz_min_value").Text = ""
        My.Forms.MAD_Propz.stress_row3.Controls("sigyz_max_value").Text = ""

        My.Forms.MAD_Propz.twist_row2.Controls("twist_value").Text = "" : sect_stress(7) = 0 : sect_stress(8) = 0
        clear_batch_results()
        'Flip shape in x or y direction if so indicated.
        If flip_x_check.Checked Then
            ' Flipping happens after properties, extents and overlays were computed from the
            ' unflipped points. The anchor (x1, y1) is passed to flip_shape.
            flip_shape(shape_name.Text, pt_x, pt_y, "Vertical")
        End If
        If flip_y_check.Checked Then
            flip_shape(shape_name.Text, pt_x, pt_y, "Horizontal")
        End If
        'Check to make sure that the shape doesn't intersect itself, or any of the other shapes in the section.  
        If shape_intersects_another(shape_name.Text) Then
            ' By now the shape already occupies a row, a name slot and chart series. Deleting it
            ' by name rolls those back while the dialog stays open for correction.
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        If polygon_intersects_itself(My.Forms.MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        'Return to Main_Form
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties every text and combo box except the colour list, including the name and material
    ''' boxes. The material boxes keep their item lists. The colour list's items are then rebuilt in
    ''' a fixed order.
    ''' </summary>
    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click
        Dim c As Control
        For Each c In Me.Controls
            If c.Name <> "color_list" AndAlso (TypeName(c) = "TextBox" Or TypeName(c) = "ComboBox") Then
                c.Text = ""
            End If
        Next
        color_list.Items.Clear()
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})
        flip_x_check.Checked = False
        flip_y_check.Checked = False
    End Sub

    ''' <summary>
    ''' restore_shape_for_editing runs on every close. If editing_shape is still set, the edit was
    ''' abandoned, and control returns to Modify_Shapes if that form still exists, otherwise to the
    ''' main form.
    ''' </summary>
    Private Sub Rectangular_Section_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        restore_shape_for_editing()
        If editing_shape Then
            If Modify_Shapes.Created Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                My.Forms.MAD_Propz.Enabled = True
            End If
            editing_shape = False
        Else
            My.Forms.MAD_Propz.Enabled = True
        End If
        My.Forms.MAD_Propz.Chart.Focus()
    End Sub

    ''' <summary>
    ''' Selecting any item starts picking the point on the chart. The prompt text placed in both
    ''' boxes is not numeric, so ok_Click rejects it until a picked point replaces it.
    ''' </summary>
    Private Sub shape_x1_com_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged
        'Set waiting_for_shape_x_y_point = True.  That way, the next
        'chart click will get picked up as the shape point.  
        clear_stress_strain_plots()


        My.Forms.MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        My.Forms.MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' Identical to the x1 handler: either box starts the same pick for both coordinates.
    ''' </summary>
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged
        'Set waiting_for_shape_x_y_point = True.  That way, the next
        'chart click will get picked up as the shape point.  
        clear_stress_strain_plots()
        My.Forms.MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        My.Forms.MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_shape_x_y_point = True
    End Sub

    ''' <summary>
    ''' Only d1 gets the prompt text. d2 uses the same waiting flag, so the prompt text is what
    ''' distinguishes the two boxes.
    ''' </summary>
    Private Sub d1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles d1.SelectedIndexChanged
        'Set waiting_for_first_distance_point = True.  That way, the next
        'chart click will get picked up as the first distance point.  
        clear_stress_strain_plots()
        My.Forms.MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        d1.Text = "Choose 2 points"
        My.Forms.MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_first_distance_point = True  'Next chart point clicked will set the first distance point for this shape. 

    End Sub

    Private Sub d2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles d2.SelectedIndexChanged
        'Set waiting_for_first_distance_point = True.  That way, the next
        'chart click will get picked up as the first distance point.  
        clear_stress_strain_plots()
        My.Forms.MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        d2.Text = "Choose 2 points"
        My.Forms.MAD_Propz.BringToFront()
        make_shape_markers_big()
        make_chart_big()
        waiting_for_first_distance_point = True  'Next chart point clicked will set the first distance point for this shape. 

    End Sub

    Private Sub modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged
        ' The delegate takes no arguments, so the selected name travels to
        ' Update_Material_Properties through the shared mat_switch.
        mat_switch = modulus.Text  ' for delegate function
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub
    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged
        mat_switch = shear_modulus.Text  ' for delegate function
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub
    Private Sub nu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged
        mat_switch = nu.Text  ' for delegate function
        BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))
    End Sub
    Private Sub Update_Material_Properties()
        ' Homogeneous materials are searched first, so a name found in both tables resolves to the
        ' homogeneous one. When the first loop runs to completion, material_index ends one past
        ' num_materials; with 3 materials and no match it is 4, which signals "not found".
        Dim material_index As Integer
        Dim is_composite As Boolean = False
        For material_index = 1 To num_materials
            If homo_mat_array(material_index, 1) = mat_switch Then Exit For
        Next
        If material_index > num_materials Then
            For material_index = 1 To num_composites
                If compo_mat_array(material_index, 1) = mat_switch Then
                    is_composite = True
                    Exit For
                End If
            Next
            ' A name matching neither table, such as a typed number, leaves all three boxes
            ' unchanged.
            If Not is_composite Then Exit Sub
        End If
        'fill the property boxes from the matching material.  
        If is_composite Then
            ' Composite rows keep modulus, shear modulus and Poisson's ratio in columns 11, 13 and
            ' 14; homogeneous rows keep them in columns 2, 4 and 5.
            modulus.Text = compo_mat_array(material_index, 11)
            shear_modulus.Text = compo_mat_array(material_index, 13)
            nu.Text = compo_mat_array(material_index, 14)
        Else
            modulus.Text = homo_mat_array(material_index, 2)
            shear_modulus.Text = homo_mat_array(material_index, 4)
            nu.Text = homo_mat_array(material_index, 5)
        End If
    End Sub
End Class
