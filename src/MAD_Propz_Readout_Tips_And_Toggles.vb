' Shows pop-up tips for the section-property, load, stress and strain readouts of the MAD_Propz
' form, and handles the four chart display buttons. Each readout has a pair of hover handlers. One
' sits on the caption in a first-row container (Propz_Row_1 or Loads_row1) and shows a fixed
' description. The other sits on the value box in a second- or third-row container and shows the
' matching entry of a shared array in Global_Variables (sect_props, sect_loads or sect_stress),
' but only once that box holds text. Every tip goes through the single Area_Tip tooltip. Each
' button handler returns focus to Chart, then acts only while no other form is open.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the caption tip for the area readout. This handler, like every hover handler here, has
    ''' no Handles clause, so it runs only for events it has been attached to with AddHandler. Its
    ''' EventHandler signature fits events such as MouseHover. The sender argument is ignored: each
    ''' handler names its target control itself, so one handler cannot be shared between readouts.
    ''' </summary>
    Private Sub Area_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Controls("Area_text") finds the caption by its Name inside Propz_Row_1, which makes that
        ' name a precondition: if the control is renamed or moved, the lookup returns Nothing and
        ' Show throws. The third argument is the display time in milliseconds, so the tip hides
        ' itself after two seconds; every tip in this file uses 2000.
        Area_Tip.Show("Total Area of Section", Propz_Row_1.Controls("Area_text"), 2000)
    End Sub
    ''' <summary>
    ''' Shows the value tip for the area readout. The box's text is used only as a gate; the tip
    ''' itself shows the sect_props entry, not what the box displays.
    ''' </summary>
    Private Sub AreaV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        ' While the box is empty, no tip appears at all. This check is repeated in every value
        ' handler, so tips show up only after results have been written to the boxes.
        If Propz_Row_2.Controls("Area_value").Text <> "" Then
            ' Only row 0 of sect_props is read in this file. The property handlers use columns 1
            ' to 20, each column exactly once, and that order does not follow the on-screen order.
            ' Column 1 is the area.
            Area_Tip.Show(Global_Variables.sect_props(0, 1), Propz_Row_2.Controls("Area_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Caption tips carry only fixed descriptions, and none of them depends on whether results
    ''' exist.
    ''' </summary>
    Private Sub xbar_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("-x Location of Axial Modulus-Weighted Section Centroid", Propz_Row_1.Controls("xbar_text"), 2000)
    End Sub
    Private Sub xbarV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("xbar_value").Text <> "" Then
            ' Column 2 feeds the x centroid tip. The y centroid tip below reads column 3.
            Area_Tip.Show(Global_Variables.sect_props(0, 2), Propz_Row_2.Controls("xbar_value"), 2000)
        End If
    End Sub
    Private Sub ybar_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("-y Location of Axial Modulus-Weighted Section Centroid", Propz_Row_1.Controls("ybar_text"), 2000)
    End Sub
    Private Sub ybarV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("ybar_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 3), Propz_Row_2.Controls("ybar_value"), 2000)
        End If
    End Sub
    Private Sub Eavg_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Area-Weighted Axial Modulus of Section", Propz_Row_1.Controls("Eavg_text"), 2000)
    End Sub
    ''' <summary>
    ''' The average axial modulus tip reads column 4.
    ''' </summary>
    Private Sub EavgV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Eavg_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 4), Propz_Row_2.Controls("Eavg_value"), 2000)
        End If
    End Sub
    Private Sub Gavg_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Area-Weighted Shear Modulus of Section", Propz_Row_1.Controls("Gavg_text"), 2000)
    End Sub
    ''' <summary>
    ''' The shear modulus tip reads column 17, even though its readout sits next to Eavg. Columns 5
    ''' to 15 belong to the inertia, rigidity, angle and radius readouts further down.
    ''' </summary>
    Private Sub GavgV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Gavg_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 17), Propz_Row_2.Controls("Gavg_value"), 2000)
        End If
    End Sub

    Private Sub Ixavg_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Axial Modulus-Weighted Area Moment of Inertia of Section about -x Axis", Propz_Row_1.Controls("Ixavg_text"), 2000)
    End Sub
    ''' <summary>
    ''' The inertia tips read column 5 for x and column 6 for y.
    ''' </summary>
    Private Sub IxavgV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Ixavg_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 5), Propz_Row_2.Controls("Ixavg_value"), 2000)
        End If
    End Sub
    Private Sub Iyavg_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Axial Modulus-Weighted Area Moment of Inertia of Section about -y Axis", Propz_Row_1.Controls("Iyavg_text"), 2000)
    End Sub
    Private Sub IyavgV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Iyavg_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 6), Propz_Row_2.Controls("Iyavg_value"), 2000)
        End If
    End Sub
    Private Sub Ixyavg_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Axial Modulus-Weighted Area Moment of Inertia of Section about -y Axis", Propz_Row_1.Controls("Ixyavg_text"), 2000)
    End Sub
    ''' <summary>
    ''' The product-of-inertia tip reads column 16, which comes after the two radius-of-gyration
    ''' columns (14 and 15).
    ''' </summary>
    Private Sub IxyavgV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Ixyavg_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 16), Propz_Row_2.Controls("Ixyavg_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' The rigidity readouts EA, EIx, EIy, EIxy, EImax and EImin read consecutive columns 7 to 12,
    ''' in that order.
    ''' </summary>
    Private Sub EA_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Section EA", Propz_Row_1.Controls("EA_text"), 2000)
    End Sub
    Private Sub EAV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EA_value").Text <> "" Then
            ' Column 7 is EA; each rigidity handler below reads the next column along.
            Area_Tip.Show(Global_Variables.sect_props(0, 7), Propz_Row_2.Controls("EA_value"), 2000)
        End If
    End Sub
    Private Sub EIx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Section EIx", Propz_Row_1.Controls("EIx_text"), 2000)
    End Sub
    Private Sub EIxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EIx_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 8), Propz_Row_2.Controls("EIx_value"), 2000)
        End If
    End Sub
    Private Sub EIy_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Section EIy", Propz_Row_1.Controls("EIy_text"), 2000)
    End Sub
    Private Sub EIyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EIy_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 9), Propz_Row_2.Controls("EIy_value"), 2000)
        End If
    End Sub

    Private Sub EIxy_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Section EIxy", Propz_Row_1.Controls("EIxy_text"), 2000)
    End Sub
    Private Sub EIxyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EIxy_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 10), Propz_Row_2.Controls("EIxy_value"), 2000)
        End If
    End Sub
    Private Sub EImax_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section EI about First Principal Axis", Propz_Row_1.Controls("EImax_text"), 2000)
    End Sub
    ''' <summary>
    ''' EImax reads column 11 and EImin reads column 12. They come in this order because the
    ''' captions describe the first and second principal axes.
    ''' </summary>
    Private Sub EImaxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EImax_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 11), Propz_Row_2.Controls("EImax_value"), 2000)
        End If
    End Sub
    Private Sub EImin_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section EI about Second Principal Axis", Propz_Row_1.Controls("EImin_text"), 2000)
    End Sub
    Private Sub EIminV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("EImin_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 12), Propz_Row_2.Controls("EImin_value"), 2000)
        End If
    End Sub

    Private Sub theta_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Angle of Section Principle Axis", Propz_Row_1.Controls("theta_text"), 2000)
    End Sub
    ''' <summary>
    ''' The principal-axis angle tip reads column 13, placed between the rigidities and the radii of
    ''' gyration.
    ''' </summary>
    Private Sub thetaV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("theta_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 13), Propz_Row_2.Controls("theta_value"), 2000)
        End If
    End Sub
    Private Sub Rgx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Radius of Gyration about -x Axis", Propz_Row_1.Controls("Rgx_text"), 2000)
    End Sub
    ''' <summary>
    ''' The radius-of-gyration tips read column 14 for x and column 15 for y.
    ''' </summary>
    Private Sub RgxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Rgx_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 14), Propz_Row_2.Controls("Rgx_value"), 2000)
        End If
    End Sub
    Private Sub Rgy_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Radius of Gyration about -y Axis", Propz_Row_1.Controls("Rgy_text"), 2000)
    End Sub
    Private Sub RgyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Rgy_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 15), Propz_Row_2.Controls("Rgy_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Caption for the shear centre x position. Its caption lookup follows the same
    ''' name-in-Propz_Row_1 rule as the others.
    ''' </summary>
    Private Sub xshr_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("-x Location of Section Shear Center", Propz_Row_1.Controls("xshr_text"), 2000)
    End Sub
    Private Sub xshrV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("xshr_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("xshr_value"), 2000)
        End If
    End Sub
    Private Sub yshr_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("-y Location of Section Shear Center", Propz_Row_1.Controls("yshr_text"), 2000)
    End Sub
    Private Sub yshrV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("yshr_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("yshr_value"), 2000)
        End If
    End Sub
    Private Sub Sx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Elastic Section Modulus about -x Axis", Propz_Row_1.Controls("Sx_text"), 2000)
    End Sub
    ''' <summary>
    ''' The elastic section modulus tips read column 19 for x and column 20 for y; these are the
    ''' highest columns used.
    ''' </summary>
    Private Sub SxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Sx_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 19), Propz_Row_2.Controls("Sx_value"), 2000)
        End If
    End Sub
    Private Sub Sy_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Elastic Section Modulus about -y Axis", Propz_Row_1.Controls("Sy_text"), 2000)
    End Sub
    Private Sub SyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Sy_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 20), Propz_Row_2.Controls("Sy_value"), 2000)
        End If
    End Sub
    Private Sub Ip_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Axial Modulus-Weighted Polar Moment of Inertia", Propz_Row_1.Controls("Ip_text"), 2000)
    End Sub
    ''' <summary>
    ''' The polar moment tip reads column 18, between the Gavg column (17) and the Sx column (19).
    ''' </summary>
    Private Sub IpV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Ip_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_props(0, 18), Propz_Row_2.Controls("Ip_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Caption for the torsional constant. Like the other captions, its tip does not depend on
    ''' whether the value box has been filled.
    ''' </summary>
    Private Sub J_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section Torsional Constant", Propz_Row_1.Controls("J_text"), 2000)
    End Sub
    Private Sub JV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("J_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("J_value"), 2000)
        End If
    End Sub
    Private Sub GJ_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Torsional Rigidity GJ of Section", Propz_Row_1.Controls("GJ_text"), 2000)
    End Sub
    Private Sub GJV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("GJ_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("GJ_value"), 2000)
        End If
    End Sub
    Private Sub Cw_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section Warping Constant", Propz_Row_1.Controls("Cw_text"), 2000)
    End Sub
    Private Sub CwV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Cw_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("Cw_value"), 2000)
        End If
    End Sub
    Private Sub GCw_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Warping Rigidity GCw of Section", Propz_Row_1.Controls("GCw_text"), 2000)
    End Sub
    Private Sub GCwV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("GCw_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("GCw_value"), 2000)
        End If
    End Sub
    Private Sub Kx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section Shear Coefficient Kx", Propz_Row_1.Controls("Kx_text"), 2000)
    End Sub
    Private Sub KxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Kx_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("Kx_value"), 2000)
        End If
    End Sub
    Private Sub Ky_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Section Shear Coefficient Ky", Propz_Row_1.Controls("Ky_text"), 2000)
    End Sub
    Private Sub KyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Propz_Row_2.Controls("Ky_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", Propz_Row_2.Controls("Ky_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Load captions are looked up in Loads_row1 and load value boxes in Loads_row2, not in the
    ''' Propz rows. A control placed in the wrong container therefore makes the lookup return
    ''' Nothing.
    ''' </summary>
    Private Sub Vx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Shear Load Applied to Section along -x Axis", Loads_row1.Controls("Vx_text"), 2000)
    End Sub
    ''' <summary>
    ''' The load value tips read the one-dimensional sect_loads array at indices 1 to 6, in the
    ''' order Vx, Vy, Pz, Mx, My, Mz, so index 0 is never read here. Vx uses index 1.
    ''' </summary>
    Private Sub VxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("Vx_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(1), Loads_row2.Controls("Vx_value"), 2000)
        End If
    End Sub
    Private Sub Vy_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Shear Load Applied to Section along -y Axis", Loads_row1.Controls("Vy_text"), 2000)
    End Sub
    ''' <summary>
    ''' Vy uses index 2 of sect_loads.
    ''' </summary>
    Private Sub VyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("Vy_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(2), Loads_row2.Controls("Vy_value"), 2000)
        End If
    End Sub
    Private Sub Pz_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Axial Load Applied to Section", Loads_row1.Controls("Pz_text"), 2000)
    End Sub
    ''' <summary>
    ''' The axial load Pz uses index 3 of sect_loads.
    ''' </summary>
    Private Sub PzV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("Pz_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(3), Loads_row2.Controls("Pz_value"), 2000)
        End If
    End Sub
    Private Sub Mx_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Moment Applied at Section Centroid about -x Axis", Loads_row1.Controls("Mx_text"), 2000)
    End Sub
    ''' <summary>
    ''' The moments use indices 4 (Mx) and 5 (My) of sect_loads.
    ''' </summary>
    Private Sub MxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("Mx_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(4), Loads_row2.Controls("Mx_value"), 2000)
        End If
    End Sub
    Private Sub My_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Moment Applied at Section Centroid about -y Axis", Loads_row1.Controls("My_text"), 2000)
    End Sub
    Private Sub MyV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("My_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(5), Loads_row2.Controls("My_value"), 2000)
        End If
    End Sub
    Private Sub Mz_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Total Torisional Moment Applied at Section Centroid", Loads_row1.Controls("Mz_text"), 2000)
    End Sub
    ''' <summary>
    ''' Mz uses index 6, the highest sect_loads index read in this file.
    ''' </summary>
    Private Sub MzV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If Loads_row2.Controls("Mz_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_loads(6), Loads_row2.Controls("Mz_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' The stress and strain captions are looked up in Loads_row1. Their value boxes sit in
    ''' stress_row3 for maxima and stress_row2 for minima, so each caption/value pair searches two
    ''' different containers.
    ''' </summary>
    Private Sub sigxz_max_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Maximum Stress sig_xz Applied to Section", Loads_row1.Controls("sigxz_max_text"), 2000)
    End Sub
    Private Sub sigxz_maxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row3.Controls("sigxz_max_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", stress_row3.Controls("sigxz_max_value"), 2000)
        End If
    End Sub
    Private Sub sigxz_min_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Minimum Stress sig_xz Applied to Section", Loads_row1.Controls("sigxz_min_text"), 2000)
    End Sub
    Private Sub sigxz_minV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row2.Controls("sigxz_min_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", stress_row2.Controls("sigxz_min_value"), 2000)
        End If
    End Sub
    Private Sub sigyz_max_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Maximum Stress sig_yz Applied to Section", Loads_row1.Controls("sigyz_max_text"), 2000)
    End Sub
    Private Sub sigyz_maxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row3.Controls("sigyz_max_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", stress_row3.Controls("sigyz_max_value"), 2000)
        End If
    End Sub
    Private Sub sigyz_min_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Minimum Stress sig_yz Applied to Section", Loads_row1.Controls("sigyz_min_text"), 2000)
    End Sub
    Private Sub sigyz_minV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row2.Controls("sigyz_min_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", stress_row2.Controls("sigyz_min_value"), 2000)
        End If
    End Sub
    Private Sub twistV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If twist_row2.Controls("twist_value").Text <> "" Then
            Area_Tip.Show("Coming soon, please visit www.section-tools.example for details.", twist_row2.Controls("twist_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Caption for the largest sig_zz. Its value box, read below, is in stress_row3.
    ''' </summary>
    Private Sub sigzz_max_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Maximum Stress sig_zz Applied to Section", Loads_row1.Controls("sigzz_max_text"), 2000)
    End Sub
    ''' <summary>
    ''' sect_stress is read at index 5 for the sig_zz maximum and at index 6 for the minimum.
    ''' </summary>
    Private Sub sigzz_maxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row3.Controls("sigzz_max_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_stress(5), stress_row3.Controls("sigzz_max_value"), 2000)
        End If
    End Sub
    Private Sub sigzz_min_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Minimum Stress sig_zz Applied to Section", Loads_row1.Controls("sigzz_min_text"), 2000)
    End Sub
    ''' <summary>
    ''' The sig_zz minimum value box is in stress_row2, not stress_row3 like its maximum.
    ''' </summary>
    Private Sub sigzz_minV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row2.Controls("sigzz_min_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_stress(6), stress_row2.Controls("sigzz_min_value"), 2000)
        End If
    End Sub
    Private Sub epszz_max_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Maximum Strain eps_zz Applied to Section", Loads_row1.Controls("epszz_max_text"), 2000)
    End Sub
    ''' <summary>
    ''' The eps_zz tips read index 7 for the maximum and 8 for the minimum. In each stress or strain
    ''' pair, the maximum's index is one below the minimum's.
    ''' </summary>
    Private Sub epszz_maxV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row3.Controls("epszz_max_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_stress(7), stress_row3.Controls("epszz_max_value"), 2000)
        End If
    End Sub

    Private Sub epszz_min_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        Area_Tip.Show("Minimum Strain eps_zz Applied to Section", Loads_row1.Controls("epszz_min_text"), 2000)
    End Sub
    ''' <summary>
    ''' Index 8 is the highest sect_stress entry read in this file. Indices below 5 are not read by
    ''' any handler here.
    ''' </summary>
    Private Sub epszz_minV_Hover(ByVal sender As Object, ByVal e As System.EventArgs)
        If stress_row2.Controls("epszz_min_value").Text <> "" Then
            Area_Tip.Show(Global_Variables.sect_stress(8), stress_row2.Controls("epszz_min_value"), 2000)
        End If
    End Sub
    ''' <summary>
    ''' Opens the Centroid_Toggles form, but only when the section has at least one shape. Unlike
    ''' the hover handlers, this one is bound through Handles Centroid.Click, so it needs no
    ''' AddHandler.
    ''' </summary>
    Private Sub Centroid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Centroid.Click
        ' Focus returns to the chart before any check, so it happens even when the guards below
        ' stop the handler.
        Chart.Focus()
        ' OpenForms counts every open form of the application, including this one. A count below 2
        ' therefore means no other window is open; while any other form is showing, the click does
        ' nothing at all.
        If My.Application.OpenForms.Count < 2 Then
            ' A num_shapes of 0 means there is nothing to show, so the user gets an exclamation
            ' message box instead of the toggle form.
            If num_shapes = 0 Then
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Else : Centroid_Toggles.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same focus, open-form and shape guards as Centroid_Click. Instead of opening a
    ''' form, it calls toggle_principal directly.
    ''' </summary>
    Private Sub Principal_axes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Principal_axes.Click
        Chart.Focus()
        If My.Application.OpenForms.Count < 2 Then
            If num_shapes = 0 Then
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Else : toggle_principal()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Bound to Shape_Names_Button rather than a control named like the handler. It uses the same
    ''' three guards and then calls toggle_names.
    ''' </summary>
    Private Sub Shape_Names_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_Names_Button.Click
        Chart.Focus()
        If My.Application.OpenForms.Count < 2 Then
            If num_shapes = 0 Then
                MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Else : toggle_names()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the focus and open-form guards but has no num_shapes check, so toggle_coord_sys runs
    ''' even when the section has no shapes.
    ''' </summary>
    Private Sub Coord_sys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Coord_sys.Click
        Chart.Focus()
        If My.Application.OpenForms.Count < 2 Then
            toggle_coord_sys()
        End If
    End Sub

End Class
