' Combines the per-shape rows of the shared sect_props table into properties for the whole
' composite cross-section, and shows single-shape values on a second form. update_propz_tot sums
' modulus-weighted columns from rows 1 to num_shapes and derives the centroid, centroidal and
' principal rigidities, axis angle and section moduli. It writes them to row 0 of sect_props and
' to the MAD_Propz output row. It needs sect_props, shape_names and the shape extents filled
' first, and a chart series named after each shape. calc_shape_propz reads the row of the shape
' picked in Shape_List.
Option Explicit On
Imports System.Math

Public Module Section_Properties

#Region "Update section properties (totals and averages only)"
    ''' <summary>
    ''' Every total starts at zero and is built from rows 1 to num_shapes; with no shapes the sums
    ''' stay zero, so the Double divisions below give NaN rather than an error.
    ''' </summary>
    Public Sub update_propz_tot()

        Dim propz_tot_a As Double
        Dim propz_tot_E As Double
        Dim propz_tot_EA As Double
        Dim propz_tot_EAx As Double
        Dim propz_tot_EAy As Double
        Dim propz_tot_EAx2 As Double
        Dim propz_tot_EAy2 As Double
        Dim propz_tot_EAxy As Double
        Dim propz_tot_EIx As Double
        Dim propz_tot_EIy As Double
        Dim propz_tot_EIxy As Double
        Dim propz_tot_EImax As Double
        Dim propz_tot_EImin As Double
        Dim propz_tot_Rgx As Double
        Dim propz_tot_Rgy As Double
        Dim propz_tot_theta As Double
        Dim propz_tot_Ix As Double
        Dim propz_tot_Iy As Double
        Dim propz_tot_Ixy As Double
        Dim propz_tot_Sx As Double
        Dim propz_tot_Sy As Double
        Dim i As Integer

        Dim propz_tot_G As Double
        Dim propz_tot_GA As Double
        Dim propz_tot_xbar As Double
        Dim propz_tot_ybar As Double
        ' Both distances start at zero and only grow, so each ends as the largest absolute offset
        ' of any shape extreme from the combined centroid.
        Dim xbar_max_diff As Double = 0
        Dim ybar_max_diff As Double = 0

        'Sum the properties of all shapes
        For i = 1 To num_shapes
            'Total section area
            propz_tot_a = propz_tot_a + sect_props(i, 1)
            '(EA): Extensional rigidity
            propz_tot_EA = propz_tot_EA + sect_props(i, 4)
            'shear modulus weighted by area
            propz_tot_GA = propz_tot_GA + sect_props(i, 16) * sect_props(i, 1)
            'first moments weighted by modulus of elasticity
            propz_tot_EAx = propz_tot_EAx + sect_props(i, 5)
            ' Columns 6, 8 and 9 are only summed here; they are the transfer terms that the
            ' parallel-axis step below adds back before shifting to the combined centroid.
            propz_tot_EAx2 = propz_tot_EAx2 + sect_props(i, 6)
            propz_tot_EAy = propz_tot_EAy + sect_props(i, 7)
            propz_tot_EAy2 = propz_tot_EAy2 + sect_props(i, 8)
            propz_tot_EAxy = propz_tot_EAxy + sect_props(i, 9)
            '(EIx): Flexural rigidities in traditional strength of materials sense
            propz_tot_EIx = propz_tot_EIx + sect_props(i, 10)
            propz_tot_EIy = propz_tot_EIy + sect_props(i, 11)
            propz_tot_EIxy = propz_tot_EIxy + sect_props(i, 12)
        Next

        'area weighted averages of the moduli
        propz_tot_E = propz_tot_EA / propz_tot_a
        ' The area-weighted G is worked out by hand because column 16 holds G itself. For example,
        ' areas 2 and 6 with G of 10 and 20 give (20 + 120) / 8 = 17.5.
        propz_tot_G = propz_tot_GA / propz_tot_a

        'centroid for total cross-section located at these coordinates
        propz_tot_xbar = propz_tot_EAx / propz_tot_EA
        ' The centroid is weighted by EA, not by area alone, so stiffer shapes pull it toward
        ' them. For example, EA of 2 at x = 1 and EA of 6 at x = 3 give (2 + 18) / 8 = 2.5.
        propz_tot_ybar = propz_tot_EAy / propz_tot_EA

        'Calculate (EIx), (EIy), (EIxy) about the Centroid
        propz_tot_EIx = propz_tot_EIx + propz_tot_EAy2 - propz_tot_EA * propz_tot_ybar ^ 2
        propz_tot_EIy = propz_tot_EIy + propz_tot_EAx2 - propz_tot_EA * propz_tot_xbar ^ 2
        propz_tot_EIxy = propz_tot_EIxy + propz_tot_EAxy - propz_tot_EA * propz_tot_xbar * propz_tot_ybar

        'moments of inertia based on the average modulus of elasticity
        propz_tot_Ix = propz_tot_EIx / propz_tot_E
        propz_tot_Iy = propz_tot_EIy / propz_tot_E
        propz_tot_Ixy = propz_tot_EIxy / propz_tot_E

        'Find max/min moments of inertia for total/combined section
        propz_tot_EImax = 0.5 * (propz_tot_EIx + propz_tot_EIy) + (propz_tot_EIxy ^ 2 + (0.5 * (propz_tot_EIx - propz_tot_EIy)) ^ 2) ^ 0.5
        propz_tot_EImin = 0.5 * (propz_tot_EIx + propz_tot_EIy) - (propz_tot_EIxy ^ 2 + (0.5 * (propz_tot_EIx - propz_tot_EIy)) ^ 2) ^ 0.5

        'orientation of principal axes wrt x axis
        If Abs(1 - propz_tot_EIx / propz_tot_EIy) < 0.0001 Then
            If propz_tot_EIxy < 0.00000001 And propz_tot_EIxy > -0.00000001 Then
                propz_tot_theta = 0
            Else
                propz_tot_theta = 90 / 2
            End If
        Else
            ' 180/(2π) both converts to degrees and halves the double angle. For example, EIx = 4,
            ' EIy = 2 and EIxy = 1 give Atan(-1) = -π/4, so theta = -22.5.
            propz_tot_theta = (180 / (2 * PI)) * Atan(2 * propz_tot_EIxy / (propz_tot_EIy - propz_tot_EIx))
        End If

        'radius of gyration
        propz_tot_Rgx = (propz_tot_EIx / propz_tot_EA) ^ 0.5
        propz_tot_Rgy = (propz_tot_EIy / propz_tot_EA) ^ 0.5

        'largest distances from the centroid to the shape extremes
        For i = 1 To num_shapes
            ' The x extremes come from the shape_min_x and shape_max_x arrays, indexed like
            ' sect_props.
            If Abs(shape_min_x(i) - propz_tot_xbar) > xbar_max_diff Then
                xbar_max_diff = Abs(shape_min_x(i) - propz_tot_xbar)
            End If
            If Abs(shape_max_x(i) - propz_tot_xbar) > xbar_max_diff Then
                xbar_max_diff = Abs(shape_max_x(i) - propz_tot_xbar)
            End If
            ' The y extremes are read from the lowest and highest Y points of the chart series
            ' named after the shape. Each shape therefore needs a series on the MAD_Propz chart
            ' under exactly its shape_names entry.
            If Abs(My.Forms.MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue().YValues(0) - propz_tot_ybar) > ybar_max_diff Then
                ybar_max_diff = Abs(My.Forms.MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue().YValues(0) - propz_tot_ybar)
            End If
            If Abs(My.Forms.MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue().YValues(0) - propz_tot_ybar) > ybar_max_diff Then
                ybar_max_diff = Abs(My.Forms.MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue().YValues(0) - propz_tot_ybar)
            End If
        Next

        'elastic section modulus for the total cross-section
        propz_tot_Sx = propz_tot_Ix / ybar_max_diff
        ' Each modulus divides by the distance perpendicular to its bending axis: Sx uses the
        ' largest y offset and Sy the largest x offset.
        propz_tot_Sy = propz_tot_Iy / xbar_max_diff

        'Results to output list
        sect_props(0, 1) = propz_tot_a
        ' Row 0 uses its own column layout, which differs from the per-shape rows (column 4 is E
        ' here but EA in rows 1 and up). Readers of row 0 must use these indices.
        sect_props(0, 2) = propz_tot_xbar
        sect_props(0, 3) = propz_tot_ybar
        sect_props(0, 4) = propz_tot_E
        sect_props(0, 5) = propz_tot_Ix
        sect_props(0, 6) = propz_tot_Iy
        sect_props(0, 7) = propz_tot_EA
        sect_props(0, 8) = propz_tot_EIx
        sect_props(0, 9) = propz_tot_EIy
        sect_props(0, 10) = propz_tot_EIxy
        sect_props(0, 11) = propz_tot_EImax
        sect_props(0, 12) = propz_tot_EImin
        sect_props(0, 13) = propz_tot_theta
        sect_props(0, 14) = propz_tot_Rgx
        sect_props(0, 15) = propz_tot_Rgy
        sect_props(0, 16) = propz_tot_Ixy
        sect_props(0, 17) = propz_tot_G
        ' The polar moment is taken as Ix + Iy about the combined centroid.
        sect_props(0, 18) = propz_tot_Ix + propz_tot_Iy
        sect_props(0, 19) = propz_tot_Sx
        sect_props(0, 20) = propz_tot_Sy

        'Write to output row 2
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Area_value").Text = Format(propz_tot_a, "0.000e+0")
        ' Every value is shown in scientific notation with three decimals; for example, 12345
        ' displays as 1.235e+4.
        My.Forms.MAD_Propz.Propz_Row_2.Controls("xbar_value").Text = Format(propz_tot_xbar, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("ybar_value").Text = Format(propz_tot_ybar, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Eavg_value").Text = Format(propz_tot_E, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Gavg_value").Text = Format(propz_tot_G, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Ixavg_value").Text = Format(propz_tot_Ix, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Iyavg_value").Text = Format(propz_tot_Iy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Ixyavg_value").Text = Format(propz_tot_Ixy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Ip_value").Text = Format(sect_props(0, 18), "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EA_value").Text = Format(propz_tot_EA, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EIx_value").Text = Format(propz_tot_EIx, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EIy_value").Text = Format(propz_tot_EIy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EIxy_value").Text = Format(propz_tot_EIxy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EImax_value").Text = Format(propz_tot_EImax, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("EImin_value").Text = Format(propz_tot_EImin, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("theta_value").Text = Format(propz_tot_theta, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Rgx_value").Text = Format(propz_tot_Rgx, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Rgy_value").Text = Format(propz_tot_Rgy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Sx_value").Text = Format(propz_tot_Sx, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Sy_value").Text = Format(propz_tot_Sy, "0.000e+0")
        My.Forms.MAD_Propz.Propz_Row_2.Controls("xshr_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("yshr_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("J_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("GJ_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Cw_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("GCw_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Kx_value").Text = "Coming Soon"
        My.Forms.MAD_Propz.Propz_Row_2.Controls("Ky_value").Text = "Coming Soon"

    End Sub
#End Region

    ''' <summary>
    ''' Shows one shape's stored row on the Shape_Propz form. It recomputes nothing except the
    ''' ratios derived from that row for display.
    ''' </summary>
    Public Sub calc_shape_propz()
        '************************************************************
        'Calculates section properties for individual section selection
        '************************************************************

        Dim this_name As String = My.Forms.Shape_Propz.Shape_List.Text
        Dim i As Integer
        For i = 1 To num_shapes
            ' The match is an exact string comparison with the list text. If no name matches,
            ' nothing is written; if names repeat, each match overwrites the output, so the last
            ' one shown wins.
            If this_name = shape_names(i) Then

                'Chart small
                make_chart_small()

                'write results to output
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Area_value").Text = Format(sect_props(i, 1), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("xbar_value").Text = Format(sect_props(i, 2), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("ybar_value").Text = Format(sect_props(i, 3), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Eavg_value").Text = Format(sect_props(i, 0), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Ixavg_value").Text = Format(sect_props(i, 10) / sect_props(i, 0), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Iyavg_value").Text = Format(sect_props(i, 11) / sect_props(i, 0), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Ixyavg_value").Text = Format(sect_props(i, 12) / sect_props(i, 0), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EA_value").Text = Format(sect_props(i, 4), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EIx_value").Text = Format(sect_props(i, 10), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EIy_value").Text = Format(sect_props(i, 11), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EIxy_value").Text = Format(sect_props(i, 12), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EImax_value").Text = Format(sect_props(i, 13), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("EImin_value").Text = Format(sect_props(i, 14), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("theta_value").Text = Format(sect_props(i, 15), "0.000e+0")
                ' The radius is sqrt(EI / E / A). For example, EIx = 800, E = 200 and A = 4 give
                ' sqrt(1) = 1.
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Rgx_value").Text = Format(Sqrt(sect_props(i, 10) / sect_props(i, 0) / sect_props(i, 1)), "0.000e+0")
                My.Forms.Shape_Propz.Shape_Propz_Row_2.Controls("Rgy_value").Text = Format(Sqrt(sect_props(i, 11) / sect_props(i, 0) / sect_props(i, 1)), "0.000e+0")

            End If
        Next i
    End Sub

End Module
