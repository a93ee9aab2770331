Public Class Stress_Query
    ' File:             Stress_Query.vb
    ' Date created:     Unknown
    ' Last modified:    25 October 2010
    ' Written in:       Visual Basic .Net
    ' Written for:      Microsoft Visual Studio 2008

    ' General Summary of Stress_Query.vb: __________________________________
    ' Stress_Query is a form that lets the user enter a point and presents
    '   the stress and strain at that given point.

    ' List of Subs and Functions in Stress_Query.vb: _______________________
    ' Private Sub Stress_Strain_Query_FormClosed(...)
    ' Private Sub Stress_Strain_Query_Load(...)
    ' Private Sub query_calculate_Click(...)
    '   query_calculate(): calculates stress and strain at a given point; 
    '   takes the input from the user, uses the precalculated quantities 
    '   of sectional geometrical properties and sectional loads to calculate 
    '   the stress and strain; finally, output is outputted to the text boxes
    ' Private Sub cancel_Click(...)

    Private Sub Stress_Strain_Query_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' When this form gets closed, then MAD_Propz is enabled again.

        MAD_Propz.Enabled = True

    End Sub
    Private Sub Stress_Strain_Query_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' When this form is being loaded, MAD_Prop remains behind
        '   and this form to be placed at the top-left corner. The
        '   labels on this form is set to the correct units depending
        '   on what unit system is toggled on the form.

        Me.TopMost = True
        ' declares a point for form loc
        Dim stress_query_location As Point = MAD_Propz.Toolbox.PointToScreen(New Point(0, 0))
        ' The Double result is rounded to whole pixels on assignment.
        stress_query_location.X -= 0.12 * Me.Width ' shifts the location to the left
        stress_query_location.Y += 0.0 * Me.Height
        Me.Location = stress_query_location

        ' puts the units near the labels
        If units_toggle = "metric" Then
            ' Any units_toggle value other than "metric" gets the imperial labels.
            str_query_lbl1.Text = "mm"
            str_query_lbl2.Text = "mm"
            str_query_lbl3.Text = "MPa"
            str_query_lbl4.Text = "MPa"
            str_query_lbl5.Text = "MPa"
        Else
            str_query_lbl1.Text = "in"
            str_query_lbl2.Text = "in"
            str_query_lbl3.Text = "ksi"
            str_query_lbl4.Text = "ksi"
            str_query_lbl5.Text = "ksi"
        End If

    End Sub
    Private Sub cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
    Private Sub query_calculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles query_calculate.Click
        ' When the query_calculate button is clicked, the code checks that
        '   the entered (x,y) is on the section. If the point is on the
        '   section then the strain and stress at that point is calculated
        '   and then presented in the corresponding output textboxes. If 
        '   necessary, a message is outputted if the checks are not satisfied.

        ' Variables:
        Dim dx, dy As Double
        Dim i As Integer = 0

        Dim y_bar, E_mod, x_bar, EA, EIx, EIy, EIxy As Double
        Dim N_z, M_x, M_y As Double
        Dim x_input, y_input As Double
        Dim sig_zz As Double
        Dim eps_zz As Double

        EIx = sect_props(0, 8)
        EIy = sect_props(0, 9)
        EIxy = sect_props(0, 10)
        EA = sect_props(0, 7)
        x_bar = sect_props(0, 2)
        y_bar = sect_props(0, 3)

        ' Extract the loads that give the normal stress and strain:

        N_z = sect_loads(3)
        M_x = sect_loads(4)
        M_y = sect_loads(5)

        ' Collect user input and ensure that it is a number
        x_input = Val(query_x.Text)
        y_input = Val(query_y.Text)

        ' check to see to make sure that entered values are
        '   valid (ie. they are within range and are numeric)
        If IsNumeric(query_x.Text) = False Then ' checks for numeric entries
            MsgBox("-x coord of point must be a number.", MsgBoxStyle.Exclamation)
            query_x.Focus()
            Exit Sub
        ElseIf IsNumeric(query_y.Text) = False Then ' checks for numeric entries
            MsgBox("-y coord of point must be a number.", MsgBoxStyle.Exclamation)
            query_y.Focus()
            Exit Sub
        End If

        ' Procedures
        For i = 1 To num_shapes
            ' Shapes are tried from index 1 up, as row 0 of sect_props holds whole-section values.
            ' The first shape that holds the point or has it on its edge supplies E_mod, so with
            ' overlapping shapes the lower index wins.
            If Point_in_Chart_Polygon(x_input, y_input, _
                    MAD_Propz.Chart.Series(shape_names(i))) _
                    Or point_on_polygon_perimeter(x_input, y_input, _
                    MAD_Propz.Chart.Series(shape_names(i))) Then
                ' the point lies inside the polygon then:

                dx = x_bar - x_input
                ' Offsets are the stored value minus the entered one, so dx and dy are negative
                ' right of and above (x_bar, y_bar).
                dy = y_bar - y_input

                E_mod = sect_props(i, 0)
                ' Normal strain is the axial load over EA plus two bending terms weighted by dx
                ' and dy. Both bending terms divide by EIx*EIy - EIxy^2, so a zero value there
                ' gives infinite or NaN output, not an error.
                eps_zz = Stress_Adj * (1000 * (((-(-M_y * EIx - M_x * EIxy) / (EIx * EIy - EIxy ^ 2)) * dx) - ((M_x * EIy + M_y * EIxy) / (EIx * EIy - EIxy ^ 2)) * dy) + 1000 * N_z / EA)

                ' This 1000 cancels the 1000 applied to the strain, so stress is Stress_Adj times
                ' the bracketed strain times E_mod.
                sig_zz = (eps_zz * E_mod) / 1000


                ' The results of calculation from the user inputs are outputted
                query_sigzz.Text = Format(sig_zz, "0.000e+0")
                query_sigxz.Text = "Coming Soon"
                query_sigyz.Text = "Coming Soon"
                query_epszz.Text = Format(eps_zz, "0.000e+0")

                Exit Sub
            End If

        Next i

        ' Reached only when no shape matches. Earlier results stay in the output boxes.
        MsgBox("Entered point does not fall within any shape of the section.", MsgBoxStyle.Exclamation)
        query_calculate.Focus()

    End Sub

    Private Sub query_x_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
