' Converts the form's stored section, material, load, stress and plot values between metric and
' English units each time the units control is clicked, then flips the shared units_toggle string.
' Each branch uses one fixed factor per kind of quantity: 25.4 for lengths, 645.16 for areas,
' 16387.064 for section moduli, 25.4^4 for inertias, 6.895 for moduli, 4.44822162 for forces,
' 112.9848 for moments, 0.145037743897262 for stresses and 2.86991568e6 for the rigidity-type
' values. The English branch divides by exactly the factor the metric branch multiplies by, so
' repeated clicks return the values to where they started, up to floating-point rounding. Text
' boxes that already show a value are rewritten in scientific notation, the unit captions are
' relabelled, and the chart is rescaled and recentred through center_chart.
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Windows.Forms


Partial Public Class MAD_Propz
    Inherits Form

    ''' <summary>
    ''' Edits the shared arrays and scalars in place rather than recomputing them from stored
    ''' originals. A value that is not in the lists below therefore stays in whatever units it held
    ''' when the toggle flips.
    ''' </summary>
    Private Sub Units__Click(sender As Object, e As EventArgs) Handles Units_.Click
        ' Focus moves to the chart before the guard, so this happens even on clicks where nothing
        ' is converted.
        Chart.Focus()
        ' i walks the columns of shape_form_data; sect_index is also reused to walk the plotted
        ' stress points, and mat_index to walk scale_sig.
        Dim i As Integer
        Dim dpoint As DataVisualization.Charting.DataPoint
        Dim mat_index As Integer = 0
        Dim sect_index As Integer = 0
        Dim series As DataVisualization.Charting.Series
        Dim result_index As Integer = 0
        Dim load_case_index As Integer = 0

        ' While two or more forms are open, the conversion is skipped and units_toggle keeps its
        ' value, so the stored numbers and the captions stay in agreement; only the focus and the
        ' final Refresh take effect.
        If My.Application.OpenForms.Count >= 2 Then
        Else



            'if the units toggle == "metric" then it will be converted to english units 
            If units_toggle = "metric" Then

                ' Only the axis captions change here; the coord_sys coordinates themselves are
                ' rescaled later with every other chart point.
                If coord_sys_toggle Then
                    Chart.Series("coord_sys").Points(1).Label = "Y (in)" ' this is the lable on the chart that meansures the height of entire chart
                    Chart.Series("coord_sys").Points(5).Label = "X (in)" ' this is the lable on the chart that meassures the width of entire chart
                End If

                ' Stress_Adj is 1/1000 while in English mode and 1 while in metric mode; it is set
                ' here and read elsewhere.
                Stress_Adj = 1 / 1000
                ' Material rows start at 1. Columns 2 to 4 of each homogeneous material are
                ' divided by 6.895, the GPa-per-Msi factor, so 200 GPa becomes about 29.0 Msi.
                For mat_index = 1 To num_materials Step 1

                    homo_mat_array(mat_index, 2) /= 6.895
                    homo_mat_array(mat_index, 3) /= 6.895
                    homo_mat_array(mat_index, 4) /= 6.895
                Next

                ' Composite rows get the same factor, but only on columns 11 to 13; their other
                ' columns keep whatever units they hold.
                For mat_index = 1 To num_composites Step 1
                    compo_mat_array(mat_index, 11) /= 6.895 ' "Elastic Mod 11"
                    compo_mat_array(mat_index, 12) /= 6.895 ' "Elastic Mod 22"
                    compo_mat_array(mat_index, 13) /= 6.895 ' "Shear Mod 23"
                Next

                'convert all entered geometry values 
                If num_shapes <> 0 Then

                    ' With num_shapes = 0, this whole block is skipped: the extents, shape rows,
                    ' plotted points and the center_chart call. The extents are plain lengths, so
                    ' 25.4 mm becomes 1 in.
                    xmin = xmin / 25.4
                    ymin = ymin / 25.4
                    xmax = xmax / 25.4
                    ymax = ymax / 25.4


                    ' In each shape row, columns 0 to 3 are converted directly: column 0 by the
                    ' modulus factor, column 1 by 645.16 mm^2 per in^2, and columns 2 and 3 by
                    ' 25.4.
                    For sect_index = 1 To num_shapes Step 1
                        sect_props(sect_index, 0) = sect_props(sect_index, 0) / 6.895
                        sect_props(sect_index, 1) = sect_props(sect_index, 1) / 645.16
                        sect_props(sect_index, 2) = sect_props(sect_index, 2) / 25.4
                        sect_props(sect_index, 3) = sect_props(sect_index, 3) / 25.4
                        ' Columns 4 to 9 are rebuilt from the new columns 0 to 3 rather than
                        ' scaled, so the four direct conversions must come first. Example: column
                        ' 0 = 200 and column 1 = 100 give 20000; after conversion, 200/6.895 ≈
                        ' 29.01 times 100/645.16 ≈ 0.155 gives about 4.496.
                        sect_props(sect_index, 4) = sect_props(sect_index, 0) * sect_props(sect_index, 1)
                        ' Columns 5 to 9 weight column 4 by column 2, by column 2 squared, by
                        ' column 3, by column 3 squared, and by the product of columns 2 and 3.
                        sect_props(sect_index, 5) = sect_props(sect_index, 4) * sect_props(sect_index, 2)
                        sect_props(sect_index, 6) = sect_props(sect_index, 4) * sect_props(sect_index, 2) ^ 2
                        sect_props(sect_index, 7) = sect_props(sect_index, 4) * sect_props(sect_index, 3)
                        sect_props(sect_index, 8) = sect_props(sect_index, 4) * sect_props(sect_index, 3) ^ 2
                        sect_props(sect_index, 9) = sect_props(sect_index, 4) * sect_props(sect_index, 2) * sect_props(sect_index, 3)

                        ' Columns 10 to 14 share the 2.86991568e6 rigidity factor that is used for
                        ' the summary EI values further down.
                        sect_props(sect_index, 10) = sect_props(sect_index, 10) / (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 11) = sect_props(sect_index, 11) / (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 12) = sect_props(sect_index, 12) / (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 13) = sect_props(sect_index, 13) / (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 14) = sect_props(sect_index, 14) / (2.86991568 * 10 ^ 6)
                        shape_min_x(sect_index) = shape_min_x(sect_index) / 25.4
                        shape_max_x(sect_index) = shape_max_x(sect_index) / 25.4
                        ' Column 16 takes the same 6.895 modulus factor as column 0.
                        sect_props(sect_index, 16) = sect_props(sect_index, 16) / 6.895

                        ' Every column of shape_form_data from 1 to its upper bound is treated as
                        ' a length, except three cases: column 13 is never scaled, and columns 16
                        ' and 17 are skipped when the shape type is exactly "Tube". Column 0 is
                        ' never visited.
                        For i = 1 To UBound(shape_form_data, 2) Step 1

                            If i <> 13 Then
                                If shape_types(sect_index) = "Tube" And (i = 16 Or i = 17) Then
                                Else
                                    shape_form_data(sect_index, i) /= 25.4
                                End If
                            End If
                        Next

                    Next

                    ' point_index counts the stored plot points from index 0; the sigma zz and eps
                    ' zz coordinate arrays share that count.
                    For sect_index = 0 To point_index - 1 Step 1 ' this sets the underlying stress and strain points

                        sigzz_xcoord(sect_index) /= 25.4
                        sigzz_ycoord(sect_index) /= 25.4
                        epszz_xcoord(sect_index) /= 25.4
                        epszz_ycoord(sect_index) /= 25.4
                    Next

                    ' Every point of every chart series is rescaled, including the coord_sys
                    ' points, so the drawing keeps its shape in the new units. Only YValues(0) is
                    ' touched, so any further Y values on a point keep their old units.
                    For Each series In Chart.Series
                        For Each dpoint In series.Points
                            dpoint.XValue /= 25.4
                            dpoint.YValues(0) /= 25.4
                        Next
                    Next

                    ' center_chart runs after the points have moved, so it works on coordinates
                    ' that are already converted.
                    Call center_chart()

                End If

                ' Index 0 of sect_props holds the summary values. Each one is converted whether or
                ' not it is shown, but its text box is rewritten only if it already holds text, so
                ' an empty box stays empty.
                Propz_units.Controls("Gavg_units").Text = "Msi"
                sect_props(0, 17) /= 6.895
                ' The "0.000e+0" format gives four significant figures in scientific notation; for
                ' example, 29.007 displays as 2.901e+1.
                If Propz_Row_2.Controls("Gavg_value").Text <> "" Then Propz_Row_2.Controls("Gavg_value").Text = Format(sect_props(0, 17), "0.000e+0")

                ' xshr, yshr, GJ, J, Cw and GCw only get new captions; this method converts no
                ' stored value for them.
                Propz_units.Controls("xshr_units").Text = "in"
                Propz_units.Controls("yshr_units").Text = "in"

                Propz_units.Controls("Ip_units").Text = "in^4"
                ' 25.4^4 = 416231.4256, the number of mm^4 in one in^4.
                sect_props(0, 18) /= 25.4 ^ 4
                If Propz_Row_2.Controls("Ip_value").Text <> "" Then Propz_Row_2.Controls("Ip_value").Text = Format(sect_props(0, 18), "0.000e+0")

                Propz_units.Controls("Sx_units").Text = "in^3"
                ' 16387.064 is 25.4 cubed, the number of mm^3 in one in^3.
                sect_props(0, 19) /= 16387.064 ' Ix/ymax
                If Propz_Row_2.Controls("Sx_value").Text <> "" Then Propz_Row_2.Controls("Sx_value").Text = Format(sect_props(0, 19), "0.000e+0")

                Propz_units.Controls("Sy_units").Text = "in^3"
                sect_props(0, 20) /= 16387.064
                If Propz_Row_2.Controls("Sy_value").Text <> "" Then Propz_Row_2.Controls("Sy_value").Text = Format(sect_props(0, 20), "0.000e+0")

                Propz_units.Controls("GJ_units").Text = "Mlb-in^2"

                Propz_units.Controls("J_units").Text = "in^4"
                Propz_units.Controls("Cw_units").Text = "in^6"

                Propz_units.Controls("GCw_units").Text = "Mlb-in^4"

                Propz_units.Controls("Area_units").Text = "in^2"

                ' Area uses 645.16, which is 25.4 squared; 1000 mm^2 becomes about 1.55 in^2.
                sect_props(0, 1) /= 645.16
                If Propz_Row_2.Controls("Area_value").Text <> "" Then Propz_Row_2.Controls("Area_value").Text = Format(sect_props(0, 1), "0.000e+0")

                Propz_units.Controls("xbar_units").Text = "in"
                sect_props(0, 2) /= 25.4
                If Propz_Row_2.Controls("xbar_value").Text <> "" Then Propz_Row_2.Controls("xbar_value").Text = Format(sect_props(0, 2), "0.000e+0")

                Propz_units.Controls("ybar_units").Text = "in"
                sect_props(0, 3) /= 25.4
                If Propz_Row_2.Controls("ybar_value").Text <> "" Then Propz_Row_2.Controls("ybar_value").Text = Format(sect_props(0, 3), "0.000e+0")

                Propz_units.Controls("Eavg_units").Text = "Msi"
                sect_props(0, 4) /= 6.895 ' GPa to Msi
                If Propz_Row_2.Controls("Eavg_value").Text <> "" Then Propz_Row_2.Controls("Eavg_value").Text = Format(sect_props(0, 4), "0.000e+0")
                Propz_units.Controls("Ixavg_units").Text = "in^4"
                sect_props(0, 5) /= 25.4 ^ 4 ' (mm^4) to (in^4)
                If Propz_Row_2.Controls("Ixavg_value").Text <> "" Then Propz_Row_2.Controls("Ixavg_value").Text = Format(sect_props(0, 5), "0.000e+0")
                Propz_units.Controls("Iyavg_units").Text = "in^4"
                sect_props(0, 6) /= 25.4 ^ 4 ' (mm^4) to (in^4)
                If Propz_Row_2.Controls("Iyavg_value").Text <> "" Then Propz_Row_2.Controls("Iyavg_value").Text = Format(sect_props(0, 6), "0.000e+0")
                Propz_units.Controls("Ixyavg_units").Text = "in^4"
                sect_props(0, 16) /= 25.4 ^ 4 ' (mm^4) to (in^4)
                If Propz_Row_2.Controls("Ixyavg_value").Text <> "" Then Propz_Row_2.Controls("Ixyavg_value").Text = Format(sect_props(0, 16), "0.000e+0")

                Propz_units.Controls("EA_units").Text = "Mlb"
                ' EA is rebuilt from the modulus and area that were just converted, so this line
                ' must stay after both of them. Example: 200 GPa and 1000 mm^2 give 200000; 29.007
                ' and 1.550 give about 44.96.
                sect_props(0, 7) = sect_props(0, 4) * sect_props(0, 1) ' (Msi * in^2) = (Mlb)
                If Propz_Row_2.Controls("EA_value").Text <> "" Then Propz_Row_2.Controls("EA_value").Text = Format(sect_props(0, 7), "0.000e+0")

                Propz_units.Controls("EIx_units").Text = "Mlb-in^2"

                ' The EI values in indexes 8 to 12 all use the same divisor. Index 13 of the
                ' summary row is not converted in either branch.
                sect_props(0, 8) /= 2.86991568 * 10 ^ 6 ' (kN-mm^2) to (Mlbs-in^2)
                If Propz_Row_2.Controls("EIx_value").Text <> "" Then Propz_Row_2.Controls("EIx_value").Text = Format(sect_props(0, 8), "0.000e+0")

                Propz_units.Controls("EIy_units").Text = "Mlb-in^2"
                sect_props(0, 9) /= 2.86991568 * 10 ^ 6 ' (kN-mm^2) to (Mlbs-in^2)
                If Propz_Row_2.Controls("EIy_value").Text <> "" Then Propz_Row_2.Controls("EIy_value").Text = Format(sect_props(0, 9), "0.000e+0")

                Propz_units.Controls("EIxy_units").Text = "Mlb-in^2" ' Product of inertai value
                sect_props(0, 10) /= 2.86991568 * 10 ^ 6 '(kN-mm^2) to (Mlbs-in^2)
                If Propz_Row_2.Controls("EIxy_value").Text <> "" Then Propz_Row_2.Controls("EIxy_value").Text = Format(sect_props(0, 10), "0.000e+0")

                Propz_units.Controls("EImax_units").Text = "Mlb-in^2"
                sect_props(0, 11) /= 2.86991568 * 10 ^ 6 '(kN-mm^2) to (Mlbs-in^2)
                If Propz_Row_2.Controls("EImax_value").Text <> "" Then Propz_Row_2.Controls("EImax_value").Text = Format(sect_props(0, 11), "0.000e+0")

                Propz_units.Controls("EImin_units").Text = "Mlb-in^2"
                sect_props(0, 12) /= 2.86991568 * 10 ^ 6 ' (kN-mm^2) to (Mlbs-in^2)
                If Propz_Row_2.Controls("EImin_value").Text <> "" Then Propz_Row_2.Controls("EImin_value").Text = Format(sect_props(0, 12), "0.000e+0")

                Propz_units.Controls("Rgx_units").Text = "in"
                ' Radii of gyration are plain lengths, so they take 25.4 itself rather than a
                ' power of it.
                sect_props(0, 14) /= 25.4
                If Propz_Row_2.Controls("Rgx_value").Text <> "" Then Propz_Row_2.Controls("Rgx_value").Text = Format(sect_props(0, 14), "0.000e+0")

                Propz_units.Controls("Rgy_units").Text = "in"
                sect_props(0, 15) /= 25.4
                If Propz_Row_2.Controls("Rgy_value").Text <> "" Then Propz_Row_2.Controls("Rgy_value").Text = Format(sect_props(0, 15), "0.000e+0")

                ' Batch load columns 1 to 3 are divided by 4.44822162 N per lbf, and columns 4 to
                ' 6 by 112.9848 N-mm per in-lb. For example, 1000 N becomes about 224.8 lbs.
                For load_case_index = 1 To batch_cases Step 1 ' this sets the batch loads to print in (in-lbs)
                    batch_loads(load_case_index, 1) /= 4.44822162
                    batch_loads(load_case_index, 2) /= 4.44822162
                    batch_loads(load_case_index, 3) /= 4.44822162

                    batch_loads(load_case_index, 4) /= 112.9848
                    batch_loads(load_case_index, 5) /= 112.9848
                    batch_loads(load_case_index, 6) /= 112.9848
                Next


                ' Columns 1 and 4 take the stress factor, so 100 MPa becomes about 14.5 ksi.
                ' Columns 2, 3, 5, 6, 8, 9, 11 and 12 take the length factor. Columns 7 and 10 are
                ' not converted.
                For result_index = 1 To batch_results_num Step 1 ' this sets the underlying stress and strain points
                    ' this cycles thru all of the stresses
                    batch_results(result_index, 1) *= (0.145037743897262)
                    batch_results(result_index, 2) /= (25.4)
                    batch_results(result_index, 3) /= (25.4)
                    ' this cycles thru all of the strain values
                    batch_results(result_index, 4) *= (0.145037743897262)
                    batch_results(result_index, 5) /= (25.4)
                    batch_results(result_index, 6) /= (25.4)
                    ' this cycles thru all of the max / min stress values
                    batch_results(result_index, 8) /= (25.4)
                    batch_results(result_index, 9) /= (25.4)
                    ' this cycles thru all of the max / min stress values
                    batch_results(result_index, 11) /= (25.4)
                    batch_results(result_index, 12) /= (25.4)
                Next

                ' The bb_ extremes follow the same rule as the per-result columns: values take the
                ' stress factor and positions take 25.4.
                bb_sigzz_min = bb_sigzz_min * 0.145037743897262
                bb_sigzz_max = bb_sigzz_max * 0.145037743897262

                bb_sigzz_min_x = bb_sigzz_min_x / 25.4
                bb_sigzz_min_y = bb_sigzz_min_y / 25.4
                bb_sigzz_max_x = bb_sigzz_max_x / 25.4
                bb_sigzz_max_y = bb_sigzz_max_y / 25.4

                bb_epszz_min_x = bb_epszz_min_x / 25.4
                bb_epszz_min_y = bb_epszz_min_y / 25.4
                bb_epszz_max_x = bb_epszz_max_x / 25.4
                bb_epszz_max_y = bb_epszz_max_y / 25.4

                Loads_units.Controls("Vx_units").Text = "lbs"
                ' Section load indexes 1 to 3 use the force factor and 4 to 6 use the moment
                ' factor, the same factors as the batch loads. Each value is converted even when
                ' its text box is empty.
                sect_loads(1) = sect_loads(1) / 4.44822162
                If Loads_row2.Controls("Vx_value").Text <> "" Then Loads_row2.Controls("Vx_value").Text = Format(sect_loads(1), "0.000e+0")

                Loads_units.Controls("Vy_units").Text = "lbs"
                sect_loads(2) = sect_loads(2) / 4.44822162
                If Loads_row2.Controls("Vy_value").Text <> "" Then Loads_row2.Controls("Vy_value").Text = Format(sect_loads(2), "0.000e+0")

                Loads_units.Controls("Pz_units").Text = "lbs"
                sect_loads(3) = sect_loads(3) / 4.44822162
                If Loads_row2.Controls("Pz_value").Text <> "" Then Loads_row2.Controls("Pz_value").Text = Format(sect_loads(3), "0.000e+0")

                Loads_units.Controls("Mx_units").Text = "in-lbs"
                sect_loads(4) = sect_loads(4) / 112.9848
                If Loads_row2.Controls("Mx_value").Text <> "" Then Loads_row2.Controls("Mx_value").Text = Format(sect_loads(4), "0.000e+0")

                Loads_units.Controls("My_units").Text = "in-lbs"
                sect_loads(5) = sect_loads(5) / 112.9848
                If Loads_row2.Controls("My_value").Text <> "" Then Loads_row2.Controls("My_value").Text = Format(sect_loads(5), "0.000e+0")

                Loads_units.Controls("Mz_units").Text = "in-lbs"
                sect_loads(6) = sect_loads(6) / 112.9848
                If Loads_row2.Controls("Mz_value").Text <> "" Then Loads_row2.Controls("Mz_value").Text = Format(sect_loads(6), "0.000e+0")

                stress_units.Controls("sigxz_units").Text = "ksi"
                ' sect_stress 1 to 4 are converted without any text box being rewritten; indexes 5
                ' and 6 are the values shown in stress_row3 and stress_row2.
                sect_stress(1) = sect_stress(1) * 0.145037743897262
                stress_units.Controls("sigxz_units").Text = "ksi"
                sect_stress(2) = sect_stress(2) * 0.145037743897262

                stress_units.Controls("sigyz_units").Text = "ksi"
                sect_stress(3) = sect_stress(3) * 0.145037743897262
                stress_units.Controls("sigyz_units").Text = "ksi"
                sect_stress(4) = sect_stress(4) * 0.145037743897262

                stress_units.Controls("sigzz_units").Text = "ksi"
                sect_stress(5) = sect_stress(5) * 0.145037743897262
                If stress_row3.Controls("sigzz_max_value").Text <> "" Then stress_row3.Controls("sigzz_max_value").Text = Format(sect_stress(5), "0.000e+0")

                stress_units.Controls("sigzz_units").Text = "ksi"
                sect_stress(6) = sect_stress(6) * 0.145037743897262
                If stress_row2.Controls("sigzz_min_value").Text <> "" Then stress_row2.Controls("sigzz_min_value").Text = Format(sect_stress(6), "0.000e+0")

                ' The 10 scale_sig entries and the sigzz values are converted only when the Vx box
                ' holds text, and otherwise keep their previous units. The metric branch tests the
                ' same condition, which keeps the round trip symmetric.
                If Loads_row2.Controls("Vx_value").Text <> "" Then

                    For mat_index = 1 To 10 Step 1 ' this sets the underlying stress and strain points
                        scale_sig(mat_index) = scale_sig(mat_index) * 0.145037743897262
                    Next

                    For sect_index = 0 To point_index - 1 Step 1 ' this sets the underlying stress and strain points
                        ' sigzz shares point_index with the coordinate arrays converted above.
                        sigzz(sect_index) = sigzz(sect_index) * 0.145037743897262
                    Next
                End If

                ' show_range is called only after sigzz and scale_sig are converted, so the range
                ' it shows uses the new units. It runs only while the range is visible and the
                ' sigma zz plot is selected.
                If range_hidden = False Then
                    If sigzz_toggle = True Then Call show_range()
                End If

                If sigzz_toggle = True Then

                    Plot_Label.Text = "Sigma zz Stresses (ksi)"

                    ' The check is made on the maximum point's label and covers both label
                    ' rewrites. sigzz_max_index and sigzz_min_index must be valid indexes into the
                    ' sigzz series.
                    If Chart.Series("sigzz").Points(sigzz_max_index).Label <> Nothing Then
                        Chart.Series("sigzz").Points(sigzz_max_index).Label = Format(sect_stress(5), "0.000e+0")
                        Chart.Series("sigzz").Points(sigzz_min_index).Label = Format(sect_stress(6), "0.000e+0")
                    End If

                End If

                ' The toggle is flipped last, so every conversion above ran under the old setting.
                ' Any value other than "metric" sends the next click to the metric branch.
                units_toggle = "english"

            Else

                ' The metric branch is the exact inverse of the English one: each factor divided
                ' above is multiplied here, and each factor multiplied above is divided here, over
                ' the same groups of columns.
                Stress_Adj = 1

                ' Points 1 and 5 of "coord_sys" carry the axis captions; they exist only while
                ' the coord system is drawn.
                If coord_sys_toggle Then
                    Chart.Series("coord_sys").Points(1).Label = "Y (mm)" ' this is the lable on the chart that meassures the height of entire chart
                    Chart.Series("coord_sys").Points(5).Label = "X (mm)" ' this is the lable on the chart that meassures the width of entire chart
                End If


                ' 29.0 Msi becomes about 200 GPa.
                For mat_index = 1 To num_materials Step 1

                    homo_mat_array(mat_index, 2) *= 6.895
                    homo_mat_array(mat_index, 3) *= 6.895
                    homo_mat_array(mat_index, 4) *= 6.895
                Next

                For mat_index = 1 To num_composites Step 1

                    compo_mat_array(mat_index, 11) *= 6.895
                    compo_mat_array(mat_index, 12) *= 6.895
                    compo_mat_array(mat_index, 13) *= 6.895

                Next

                'convert all entered geometry values 
                If num_shapes <> 0 Then

                    xmin *= (25.4)
                    ymin *= (25.4)
                    xmax *= (25.4)
                    ymax *= (25.4)

                    ' Columns 4 to 9 are again rebuilt from the converted columns 0 to 3, so the
                    ' same ordering rule applies.
                    For sect_index = 1 To num_shapes Step 1

                        sect_props(sect_index, 0) *= (6.895)
                        sect_props(sect_index, 1) *= (645.16)
                        sect_props(sect_index, 2) *= (25.4)
                        sect_props(sect_index, 3) *= (25.4)
                        sect_props(sect_index, 4) = sect_props(sect_index, 0) * sect_props(sect_index, 1)
                        sect_props(sect_index, 5) = sect_props(sect_index, 4) * sect_props(sect_index, 2)
                        sect_props(sect_index, 6) = sect_props(sect_index, 4) * sect_props(sect_index, 2) ^ 2
                        sect_props(sect_index, 7) = sect_props(sect_index, 4) * sect_props(sect_index, 3)
                        sect_props(sect_index, 8) = sect_props(sect_index, 4) * sect_props(sect_index, 3) ^ 2
                        sect_props(sect_index, 9) = sect_props(sect_index, 4) * sect_props(sect_index, 2) * sect_props(sect_index, 3)
                        sect_props(sect_index, 10) *= (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 11) *= (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 12) *= (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 13) *= (2.86991568 * 10 ^ 6)
                        sect_props(sect_index, 14) *= (2.86991568 * 10 ^ 6)
                        shape_min_x(sect_index) *= (25.4)
                        shape_max_x(sect_index) *= (25.4)
                        sect_props(sect_index, 16) *= (6.895)

                        ' The same columns are skipped as in the English branch: column 13 always,
                        ' and columns 16 and 17 for "Tube" shapes, so those values never change
                        ' units.
                        For i = 1 To UBound(shape_form_data, 2) Step 1
                            If i <> 13 Then
                                If shape_types(sect_index) = "Tube" And (i = 16 Or i = 17) Then
                                Else
                                    shape_form_data(sect_index, i) *= (25.4)
                                End If
                            End If
                        Next

                    Next

                    ' Here the chart points are converted before the coordinate arrays, the
                    ' reverse of the English branch. The two are independent, but both must come
                    ' before center_chart.
                    For Each series In Chart.Series
                        For Each dpoint In series.Points
                            dpoint.XValue *= (25.4)
                            dpoint.YValues(0) *= (25.4)
                        Next
                    Next

                    For sect_index = 0 To point_index - 1 Step 1 ' this sets the underlying stress and strain points

                        sigzz_xcoord(sect_index) *= 25.4
                        sigzz_ycoord(sect_index) *= 25.4
                        epszz_xcoord(sect_index) *= 25.4
                        epszz_ycoord(sect_index) *= 25.4

                    Next

                    Call center_chart()

                End If

                ' Summary values are converted back with the same factors, and as before only
                ' non-empty text boxes are refreshed.
                Propz_units.Controls("Gavg_units").Text = "GPa"
                sect_props(0, 17) *= 6.895
                If Propz_Row_2.Controls("Gavg_value").Text <> "" Then Propz_Row_2.Controls("Gavg_value").Text = Format(sect_props(0, 17), "0.000e+0")
                Propz_units.Controls("xshr_units").Text = "mm"
                Propz_units.Controls("yshr_units").Text = "mm"
                Propz_units.Controls("Ip_units").Text = "mm^4"

                sect_props(0, 18) *= 25.4 ^ 4
                If Propz_Row_2.Controls("Ip_value").Text <> "" Then Propz_Row_2.Controls("Ip_value").Text = Format(sect_props(0, 18), "0.000e+0")


                Propz_units.Controls("Sx_units").Text = "mm^3"
                sect_props(0, 19) *= 16387.064 ' Ix/ymax
                If Propz_Row_2.Controls("Sx_value").Text <> "" Then Propz_Row_2.Controls("Sx_value").Text = Format(sect_props(0, 19), "0.000e+0")
                Propz_units.Controls("Sy_units").Text = "mm^3"
                sect_props(0, 20) *= 16387.064
                If Propz_Row_2.Controls("Sy_value").Text <> "" Then Propz_Row_2.Controls("Sy_value").Text = Format(sect_props(0, 20), "0.000e+0")
                Propz_units.Controls("J_units").Text = "mm^4"
                ' GJ and GCw switch to kN-based captions, but as in the English branch their
                ' values are not touched.
                Propz_units.Controls("GJ_units").Text = "kN-mm^2"
                Propz_units.Controls("Cw_units").Text = "mm^6"
                Propz_units.Controls("GCw_units").Text = "kN-mm^4"
                Propz_units.Controls("Area_units").Text = "mm^2"
                sect_props(0, 1) *= 645.16
                If Propz_Row_2.Controls("Area_value").Text <> "" Then Propz_Row_2.Controls("Area_value").Text = Format(sect_props(0, 1), "0.000e+0")
                Propz_units.Controls("xbar_units").Text = "mm"
                sect_props(0, 2) *= 25.4
                If Propz_Row_2.Controls("xbar_value").Text <> "" Then Propz_Row_2.Controls("xbar_value").Text = Format(sect_props(0, 2), "0.000e+0")
                Propz_units.Controls("ybar_units").Text = "mm"
                sect_props(0, 3) *= 25.4
                If Propz_Row_2.Controls("ybar_value").Text <> "" Then Propz_Row_2.Controls("ybar_value").Text = Format(sect_props(0, 3), "0.000e+0")
                Propz_units.Controls("Eavg_units").Text = "GPa"
                sect_props(0, 4) *= 6.895 ' Msi to GPa
                If Propz_Row_2.Controls("Eavg_value").Text <> "" Then Propz_Row_2.Controls("Eavg_value").Text = Format(sect_props(0, 4), "0.000e+0")
                Propz_units.Controls("Ixavg_units").Text = "mm^4"
                sect_props(0, 5) *= 25.4 ^ 4
                If Propz_Row_2.Controls("Ixavg_value").Text <> "" Then Propz_Row_2.Controls("Ixavg_value").Text = Format(sect_props(0, 5), "0.000e+0")
                Propz_units.Controls("Iyavg_units").Text = "mm^4"
                sect_props(0, 6) *= 25.4 ^ 4
                If Propz_Row_2.Controls("Iyavg_value").Text <> "" Then Propz_Row_2.Controls("Iyavg_value").Text = Format(sect_props(0, 6), "0.000e+0")
                Propz_units.Controls("Ixyavg_units").Text = "mm^4"
                sect_props(0, 16) *= 25.4 ^ 4
                If Propz_Row_2.Controls("Ixyavg_value").Text <> "" Then Propz_Row_2.Controls("Ixyavg_value").Text = Format(sect_props(0, 16), "0.000e+0")
                Propz_units.Controls("EA_units").Text = "kN"
                ' EA again comes from the converted modulus and area: 200 GPa times 1000 mm^2
                ' gives 200000.
                sect_props(0, 7) = sect_props(0, 4) * sect_props(0, 1)
                If Propz_Row_2.Controls("EA_value").Text <> "" Then Propz_Row_2.Controls("EA_value").Text = Format(sect_props(0, 7), "0.000e+0")

                Propz_units.Controls("EIx_units").Text = "kN-mm^2"
                ' Dividing by 2.86991568e6 and then multiplying by it returns the starting value,
                ' up to rounding.
                sect_props(0, 8) *= (2.86991568 * 10 ^ 6)
                If Propz_Row_2.Controls("EIx_value").Text <> "" Then Propz_Row_2.Controls("EIx_value").Text = Format(sect_props(0, 8), "0.000e+0")
                Propz_units.Controls("EIy_units").Text = "kN-mm^2"
                sect_props(0, 9) *= (2.86991568 * 10 ^ 6)
                If Propz_Row_2.Controls("EIy_value").Text <> "" Then Propz_Row_2.Controls("EIy_value").Text = Format(sect_props(0, 9), "0.000e+0")

                Propz_units.Controls("EIxy_units").Text = "kN-mm^2"
                sect_props(0, 10) *= (2.86991568 * 10 ^ 6)
                If Propz_Row_2.Controls("EIxy_value").Text <> "" Then Propz_Row_2.Controls("EIxy_value").Text = Format(sect_props(0, 10), "0.000e+0")

                Propz_units.Controls("EImax_units").Text = "kN-mm^2"
                sect_props(0, 11) *= (2.86991568 * 10 ^ 6)
                If Propz_Row_2.Controls("EImax_value").Text <> "" Then Propz_Row_2.Controls("EImax_value").Text = Format(sect_props(0, 11), "0.000e+0")

                Propz_units.Controls("EImin_units").Text = "kN-mm^2"
                sect_props(0, 12) *= (2.86991568 * 10 ^ 6)
                If Propz_Row_2.Controls("EImin_value").Text <> "" Then Propz_Row_2.Controls("EImin_value").Text = Format(sect_props(0, 12), "0.000e+0")

                Propz_units.Controls("Rgx_units").Text = "mm"
                sect_props(0, 14) *= 25.4
                If Propz_Row_2.Controls("Rgx_value").Text <> "" Then Propz_Row_2.Controls("Rgx_value").Text = Format(sect_props(0, 14), "0.000e+0")

                Propz_units.Controls("Rgy_units").Text = "mm"
                sect_props(0, 15) *= 25.4
                If Propz_Row_2.Controls("Rgy_value").Text <> "" Then Propz_Row_2.Controls("Rgy_value").Text = Format(sect_props(0, 15), "0.000e+0")

                ' 224.8 lbs times 4.44822162 gives about 1000 N, and 100 in-lbs becomes 11298.48
                ' N-mm.
                For load_case_index = 1 To batch_cases Step 1
                    batch_loads(load_case_index, 1) *= 4.44822162
                    batch_loads(load_case_index, 2) *= 4.44822162
                    batch_loads(load_case_index, 3) *= 4.44822162

                    batch_loads(load_case_index, 4) *= 112.9848
                    batch_loads(load_case_index, 5) *= 112.9848
                    batch_loads(load_case_index, 6) *= 112.9848
                Next


                ' Stress columns 1 and 4 are divided by the ksi-per-MPa factor, so 14.5 ksi
                ' becomes about 100 MPa; the length columns are multiplied by 25.4.
                For result_index = 1 To batch_results_num Step 1 ' this sets the underlying stress and strain points
                    ' this cycles thru all of the stresses
                    batch_results(result_index, 1) /= (0.145037743897262)
                    batch_results(result_index, 2) *= (25.4)
                    batch_results(result_index, 3) *= (25.4)
                    ' this cycles thru all of the strain values
                    batch_results(result_index, 4) /= (0.145037743897262)
                    batch_results(result_index, 5) *= (25.4)
                    batch_results(result_index, 6) *= (25.4)
                    ' this cycles thru all of the max / min stress values
                    batch_results(result_index, 8) *= (25.4)
                    batch_results(result_index, 9) *= (25.4)
                    ' this cycles thru all of the max / min stress values
                    batch_results(result_index, 11) *= (25.4)
                    batch_results(result_index, 12) *= (25.4)
                Next

                ' These undo the English branch's stress and length conversions of the bb_
                ' extremes.
                bb_sigzz_min = bb_sigzz_min / (0.145037743897262)
                bb_sigzz_max = bb_sigzz_max / (0.145037743897262)
                bb_sigzz_min_x = bb_sigzz_min_x * (25.4)
                bb_sigzz_min_y = bb_sigzz_min_y * (25.4)
                bb_sigzz_max_x = bb_sigzz_max_x * (25.4)
                bb_sigzz_max_y = bb_sigzz_max_y * (25.4)
                bb_epszz_min_x = bb_epszz_min_x * (25.4)
                bb_epszz_min_y = bb_epszz_min_y * (25.4)
                bb_epszz_max_x = bb_epszz_max_x * (25.4)
                bb_epszz_max_y = bb_epszz_max_y * (25.4)

                Loads_units.Controls("Vx_units").Text = "N"
                ' As in the English branch, each load is converted even when its text box is
                ' empty, so any later display uses the right units.
                sect_loads(1) = sect_loads(1) * 4.44822162
                If Loads_row2.Controls("Vx_value").Text <> "" Then Loads_row2.Controls("Vx_value").Text = Format(sect_loads(1), "0.000e+0")

                Loads_units.Controls("Vy_units").Text = "N"
                sect_loads(2) = sect_loads(2) * 4.44822162
                If Loads_row2.Controls("Vy_value").Text <> "" Then Loads_row2.Controls("Vy_value").Text = Format(sect_loads(2), "0.000e+0")

                Loads_units.Controls("Pz_units").Text = "N"
                sect_loads(3) = sect_loads(3) * 4.44822162
                If Loads_row2.Controls("Pz_value").Text <> "" Then Loads_row2.Controls("Pz_value").Text = Format(sect_loads(3), "0.000e+0")

                Loads_units.Controls("Mx_units").Text = "N-mm"
                sect_loads(4) = sect_loads(4) * 112.9848
                If Loads_row2.Controls("Mx_value").Text <> "" Then Loads_row2.Controls("Mx_value").Text = Format(sect_loads(4), "0.000e+0")

                Loads_units.Controls("My_units").Text = "N-mm"
                sect_loads(5) = sect_loads(5) * 112.9848
                If Loads_row2.Controls("My_value").Text <> "" Then Loads_row2.Controls("My_value").Text = Format(sect_loads(5), "0.000e+0")

                Loads_units.Controls("Mz_units").Text = "N-mm"
                sect_loads(6) = sect_loads(6) * 112.9848
                If Loads_row2.Controls("Mz_value").Text <> "" Then Loads_row2.Controls("Mz_value").Text = Format(sect_loads(6), "0.000e+0")


                stress_units.Controls("sigxz_units").Text = "MPa"
                ' 10 ksi divided by 0.145037743897262 gives about 68.95 MPa.
                sect_stress(1) = sect_stress(1) / (0.145037743897262)
                stress_units.Controls("sigxz_units").Text = "MPa"
                sect_stress(2) = sect_stress(2) / (0.145037743897262)

                stress_units.Controls("sigyz_units").Text = "MPa"
                sect_stress(3) = sect_stress(3) / (0.145037743897262)
                stress_units.Controls("sigyz_units").Text = "MPa"
                sect_stress(4) = sect_stress(4) / (0.145037743897262)

                stress_units.Controls("sigzz_units").Text = "MPa"
                sect_stress(5) = sect_stress(5) / (0.145037743897262)
                If stress_row3.Controls("sigzz_max_value").Text <> "" Then stress_row3.Controls("sigzz_max_value").Text = Format(sect_stress(5), "0.000e+0")

                stress_units.Controls("sigzz_units").Text = "MPa"
                sect_stress(6) = sect_stress(6) / (0.145037743897262)
                If stress_row2.Controls("sigzz_min_value").Text <> "" Then stress_row2.Controls("sigzz_min_value").Text = Format(sect_stress(6), "0.000e+0")

                ' This is the same guard as in the English branch, so the plotted stresses move
                ' between units only in step with each other.
                If Loads_row2.Controls("Vx_value").Text <> "" Then

                    For mat_index = 1 To 10 Step 1
                        scale_sig(mat_index) /= (0.145037743897262)
                    Next

                    For sect_index = 0 To point_index - 1 Step 1
                        sigzz(sect_index) /= (0.145037743897262)
                    Next
                End If

                ' The range is redrawn only after the stresses are back in MPa.
                If range_hidden = False Then
                    If sigzz_toggle = True Then Call show_range()
                End If


                ' The plot caption changes only while the sigma zz plot is active; otherwise it
                ' keeps its previous text.
                If sigzz_toggle = True Then
                    Plot_Label.Text = "Sigma zz Stresses (MPa)"

                    ' Points.Item is the same indexer that Points(...) uses elsewhere; the maximum
                    ' point's label again decides whether both labels are rewritten.
                    If Chart.Series("sigzz").Points.Item(sigzz_max_index).Label <> Nothing Then
                        Chart.Series("sigzz").Points(sigzz_max_index).Label = Format(sect_stress(5), "0.000e+0")
                        Chart.Series("sigzz").Points(sigzz_min_index).Label = Format(sect_stress(6), "0.000e+0")
                    End If

                End If

                ' From here, the next click takes the English branch.
                units_toggle = "metric"

            End If ' this concludes the units section for changing from english to metric units or vice versa
        End If
        ' Refresh runs on every click, including those where the guard skipped the conversion, so
        ' the chart and captions repaint.
        Me.Refresh()
    End Sub

End Class
