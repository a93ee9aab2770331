''' <summary>
''' Dialog that takes the dimensions, material and placement of a hat-shaped section part, builds
''' its closed outline, and adds it to the main form's chart and to the shared section tables. Load
''' limits the shape count, disables the main form and fills the three material lists. Picking a
''' material name in any list looks it up and replaces the name with numeric moduli, and the x1/y1
''' combos hand the chart to the user to pick a reference point. The OK handler checks every entry,
''' traces the outline into a 1-based point array, rotates it about (x1, y1), plots it, and stores
''' its properties in row num_shapes of the shared arrays before refreshing the dependent plots and
''' tables. FormClosed runs on every exit, whether cancelled, rejected or successful, and gives
''' control back to the right parent window.
''' </summary>
Public Class Hat__Shape

    ''' <summary>
    ''' Takes no arguments, matching Update_Material_Properties, so that routine can be queued
    ''' through BeginInvoke from the combo handlers.
    ''' </summary>
    Public Delegate Sub combodelegate()

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        ' Closing raises FormClosed, which re-enables the parent window, so a cancel needs no
        ' cleanup of its own.
        Me.Close()
    End Sub

    Private Sub Hat__Shape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A new shape is refused only once more than 30 exist, so a section can reach 31 shapes;
        ' editing an existing shape is never blocked.
        If num_shapes > 30 And Not editing_shape Then
            MsgBox("You have reached the maximum number of shapes allowed for a section.", MsgBoxStyle.Exclamation)
            ' The close is queued with BeginInvoke so it runs after Load has returned rather than
            ' inside it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        '-------disable the main form until a point has been chosen------
        MAD_Propz.Enabled = False
        ' The main form stays disabled until this dialog closes or a chart point is being picked;
        ' both windows are made topmost so the dialog is not hidden behind it.
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        '------set labels based on units toggle------
        If units_toggle <> "metric" Then

            ' Labels are changed only for non-metric units; otherwise they keep their designer
            ' text.
            x1_label.Text = "in"
            y1_label.Text = "in"
            L1_label.Text = "in"
            L2_label.Text = "in"
            H_label.Text = "in"
            r1_label.Text = "in"
            r2_label.Text = "in"
            t1_label.Text = "in"
            t2_label.Text = "in"
            t3_label.Text = "in"

            ' Moduli are labelled in Msi to match the inch lengths above.
            rect_E_label.Text = "Msi"
            rect_G_label.Text = "Msi"

        End If

        '-------if this is a new section then disable the combo boxes-----
        If num_shapes = 0 Then
            ' Only on an empty section are the point combos switched to the Simple style; later
            ' shapes keep the designer's style.
            shape_x1.DropDownStyle = ComboBoxStyle.Simple
            shape_y1.DropDownStyle = ComboBoxStyle.Simple
        End If

        'set material properties
        Dim i, M As Integer

        'homogeneous materials
        For i = 1 To num_materials
            ' Column 1 of the material table holds the name, and the same name goes into all three
            ' lists, so choosing it in any one of them sets all three values through
            ' Update_Material_Properties.
            modulus.Items.Add(homo_mat_array(i, 1))
            shear_modulus.Items.Add(homo_mat_array(i, 1))
            nu.Items.Add(homo_mat_array(i, 1))
        Next i

        'composite materials
        For M = 1 To num_composites
            ' Composite names follow the homogeneous ones, the same order in which
            ' Update_Material_Properties searches.
            modulus.Items.Add(compo_mat_array(M, 1))
            shear_modulus.Items.Add(compo_mat_array(M, 1))
            nu.Items.Add(compo_mat_array(M, 1))
        Next M

    End Sub

    Private Sub Hat__Shape_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, before the parent window is chosen.
        restore_shape_for_editing()

        '-----cancelling the shape-----
        '---activate parent form---
        If editing_shape = True Then
            ' After a successful edit, ok_Click has already closed Modify_Shapes and cleared
            ' editing_shape, so that path falls through to the Else branch and re-enables the main
            ' form.
            If Modify_Shapes.Created = True Then
                Modify_Shapes.Show()
                Modify_Shapes.Enabled = True
                Modify_Shapes.TopMost = True
            Else
                MAD_Propz.Enabled = True
            End If

            ' Clearing the flag here keeps the next opening of the dialog from being treated as an
            ' edit.
            editing_shape = False
        Else
            MAD_Propz.Enabled = True
        End If

        ' Focus goes back to the chart on every exit.
        MAD_Propz.Chart.Focus()

    End Sub

    Private Sub clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear.Click

        '-----clear the form-----
        Dim objControl As Control
        ' Only the text of text boxes and combos is cleared; the material lists keep their items,
        ' and color_list is skipped because it is rebuilt below.
        For Each objControl In Me.Controls
            If objControl.Name <> "color_list" Then
                If TypeName(objControl) = "TextBox" Or TypeName(objControl) = "ComboBox" Then
                    objControl.Text = ""
                End If
            End If
        Next

        color_list.Items.Clear()
        ' These eleven names are the same strings matched by the Select Case in ok_Click; a name
        ' outside this list would leave the series colour unset.
        color_list.Items.AddRange(New Object() {"black", "blue", "green", "yellow", "red", "orange", "magenta", "cyan", "purple", "coral", "gray"})


    End Sub
    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        '------variable dimension------

        Dim area, Cx, Cy As Double

        ' xvals is used from row 1, with column 1 holding x and column 2 holding y; row 0 and
        ' column 0 stay unused, so the outline can hold at most 100 points.
        Dim xvals(100, 2) As Double, tmp(,) As Double

        Dim i, p, n As Integer

        Dim cent(2) As Double

        Dim pi, pj As Double

        Dim np As Integer

        Dim Ixx, Iyy, Ixy As Double

        Dim Ixxt, Iyyt, Ixyt As Double

        ' Indices 1 to 3 hold Ixx, Iyy and Ixy, as read further down.
        Dim xp(3) As Double

        '-----check that all inputs are real numbers-----
        Dim ctrl As Object

        ' A range check on every numeric field runs before the per-field checks. Non-numeric text
        ' is skipped here and caught by those later checks, and the late-bound comparison converts
        ' the text to a number.
        For Each ctrl In Me.Controls
            If (TypeName(ctrl) = "TextBox" Or TypeName(ctrl) = "ComboBox") And (ctrl.Name <> "color_list" And ctrl.Name <> "shape_name") Then

                If IsNumeric(ctrl.text) Then
                    If ctrl.text > 1.0E+10 Or ctrl.text < -1.0E+10 Then
                        MsgBox("Please do not enter numbers greater than 1e10 or less than -1e10", MsgBoxStyle.Exclamation)
                        ctrl.focus()
                        Exit Sub
                    End If
                End If

            End If
        Next

        '-------check that all entries are acceptable----

        '------shape name-----
        If shape_name.Text = "" Then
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
        ElseIf Microsoft.VisualBasic.Right(shape_name.Text, 5) = "_fill" Or shape_name.Text = "epszz" Or shape_name.Text = "sigzz" Or shape_name.Text = "centroid" Or shape_name.Text = "centroids" Or shape_name.Text = "prin1" Or shape_name.Text = "prin2" Then
            MsgBox("The name you have chose for the shape is reserved, please choose another name.", MsgBoxStyle.Exclamation)
            shape_name.Focus()
            Exit Sub

            '-----check x1-----
        ElseIf Not IsNumeric(shape_x1.Text) Then
            MsgBox("x1 must be a number.", MsgBoxStyle.Exclamation)
            shape_x1.Focus()
            Exit Sub

            '-----check y1-----
        ElseIf Not IsNumeric(shape_y1.Text) Then
            MsgBox("y1 must be a number.", MsgBoxStyle.Exclamation)
            shape_y1.Focus()
            Exit Sub

            '-----check radii-----
        ElseIf Not (IsNumeric(shape_r1.Text) And Val(shape_r1.Text) > 0 Or shape_r1.Text = "No Radius") Then
            MsgBox("r1 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_r2.Text) And Val(shape_r2.Text) > 0 Or shape_r2.Text = "No Radius") Then
            MsgBox("r2 must be a number greater than zero or 'No Radius'.", MsgBoxStyle.Exclamation)
            shape_r2.Focus()
            Exit Sub

            '-----check thicknesses-----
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

            '------check length----
        ElseIf Not (IsNumeric(shape_L1.Text) And Val(shape_L1.Text) > 0) Then
            MsgBox("L1 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L1.Focus()
            Exit Sub
        ElseIf Not (IsNumeric(shape_L2.Text) And Val(shape_L2.Text) > 0) Then
            MsgBox("L2 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_L2.Focus()
            Exit Sub

            '-----check height-----
        ElseIf Not (IsNumeric(shape_H.Text) And Val(shape_H.Text) > 0) Then
            MsgBox("L3 must be a number greater than 0.", MsgBoxStyle.Exclamation)
            shape_H.Focus()
            Exit Sub

            '-----check modulus-----
        ElseIf Not (IsNumeric(modulus.Text) And Val(modulus.Text) > 0) Then
            MsgBox("Axial modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            modulus.Focus()
            Exit Sub

            '-----check modulus-----
        ElseIf Not (IsNumeric(shear_modulus.Text) And Val(shear_modulus.Text) > 0) Then
            MsgBox("Shear modulus must be a number greater than zero.", MsgBoxStyle.Exclamation)
            shear_modulus.Focus()
            Exit Sub

            '------check nu------
        ElseIf Not IsNumeric(nu.Text) Then
            MsgBox("Poisson's ratio must be a number.", MsgBoxStyle.Exclamation)
            nu.Focus()
            Exit Sub

            '-----check global theta-----
        ElseIf Not (IsNumeric(theta_global.Text) Or theta_global.Text = "") Then
            MsgBox("Global rotation must be a angle (in degrees) or be left blank to indicate no rotation.", MsgBoxStyle.Exclamation)
            theta_global.Focus()
            Exit Sub

            '-----check theta------
        ElseIf Not (IsNumeric(theta.Text) AndAlso (theta.Text >= 0 And theta.Text <= 85)) Then
            MsgBox("Theta must be between 0 and 85 degrees.", MsgBoxStyle.Exclamation)
            theta.Focus()
            Exit Sub

        End If

        '-----if we are modifying the shape, delete it and start over-----
        If editing_shape = True Then
            ' The name is checked against the other shapes first. The old shape is then deleted so
            ' the rebuilt outline is added as a new shape by the code below.
            If name_taken_by_another_shape(shape_name) Then Exit Sub
            Modify_Shapes.Close()
            Shape_Modify.delete_shape(shape_for_editing)
            editing_shape = False
        End If

        '-----if this is the first shape, give it a name-----
        If num_shapes = 0 Then
            ' The first shape takes slot 1 directly; the uniqueness loop below is needed only when
            ' earlier names exist.
            num_shapes = 1
            shape_names(num_shapes) = shape_name.Text
        Else

            '----make sure shape names are unique-----
            For p = 1 To num_shapes
                If shape_names(p) = shape_name.Text Then
                    MsgBox("Please choose a unique name for this shape.", MsgBoxStyle.Exclamation)
                    shape_name.Text = ""
                    shape_name.Focus()
                    Exit Sub
                End If
            Next

            num_shapes = num_shapes + 1
            shape_names(num_shapes) = shape_name.Text

        End If

        '--------save the shape color--------
        shape_colors(num_shapes) = color_list.Text

        '-----generate the shape------

        '-----calculate shape points------
        Dim E_mod, Rad, theta1, theta2, r_val_1, L1, L, t1, t2, t3, xdiff, ydiff As Double
        Dim H, xbar, ybar, x1, y1, x3, y3, x4, y4 As Double

        Dim r, c As Double
        Dim cen_max As Double
        Dim H_new, W_new, theta_rad As Double

        '-----moduli-----
        E_mod = Microsoft.VisualBasic.Val(modulus.Text)

        '--------set shape type--------
        shape_types(num_shapes) = "Hat"

        '-----convert rotation angles to radians-----
        theta2 = 0.017453292500000002 * Microsoft.VisualBasic.Val(theta.Text)
        theta1 = 0.017453292500000002 * Microsoft.VisualBasic.Val(theta_global.Text)

        '------get point geometry entries------

        L1 = Microsoft.VisualBasic.Val(shape_L1.Text)
        L = Microsoft.VisualBasic.Val(shape_L2.Text)
        H = Microsoft.VisualBasic.Val(shape_H.Text)
        xbar = Microsoft.VisualBasic.Val(shape_x1.Text)
        ybar = Microsoft.VisualBasic.Val(shape_y1.Text)
        t1 = Microsoft.VisualBasic.Val(shape_t1.Text)
        t2 = Microsoft.VisualBasic.Val(shape_t2.Text)
        t3 = Microsoft.VisualBasic.Val(shape_t3.Text)

        '----get points on outer boundry-----

        np = 1

        ' The outline starts at the top centre and runs right along the top, down the right web,
        ' around the right flange, back up the web's inner face, and across the underside of the
        ' top. It then mirrors this down and around the left side, which is clockwise in a y-up
        ' frame.
        xvals(1, 1) = xbar
        xvals(1, 2) = ybar + H

        ' Each corner below is either a fillet or a single sharp point. For a fillet, the For loop
        ' leaves i at UBound(tmp) + 1, so np = np + i overshoots by one and the following np = np
        ' − 1 corrects it. The sharp branches add 2 for the same reason. For example, np = 1 plus
        ' a 10-row arc gives 12, then 11.
        If shape_r2.Text <> "No Radius" Then

            ' The top outer corner gets the outside radius r2 + t2; the matching corner under the
            ' top, further down, uses plain r2.
            r_val_1 = Val(Val(shape_r2.Text) + t2)

            ' The corner between the top face and the web face spans 90° + theta2, and a fillet of
            ' radius r meets each face r / tan(half that angle) from the corner. At theta2 = 0
            ' with r = 0.15, this is 0.15 / tan 45° = 0.15.
            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            cen_max = ybar + H

            c = xbar + L / 2
            r = cen_max

            ' (x3, y3) is the tangent point back along the top face and (x4, y4) the tangent point
            ' down the web face, each the tangent length from the corner.
            x3 = c - Rad
            y3 = r

            x4 = c - Rad * Math.Cos((theta2 + 1.570796325))
            y4 = r - Rad * Math.Sin((theta2 + 1.570796325))

            ' Rad now becomes the corner-to-arc-centre distance, sqrt(tangent² + r²). In the 0.15
            ' example this is about 0.212.
            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            ' (pi, pj) lies on the corner's angle bisector at that distance, which is where the
            ' fillet's centre lies.
            pi = c - Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r - Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            ' The returned rows are copied in order after the current last point; on other corners
            ' reverse_rows flips them so every arc follows the outline's direction.
            tmp = draw_arc_3points(pi, pj, x3, y3, x4, y4, 10)

            For i = 1 To UBound(tmp)
                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)
            Next i
            np = np + i

        ElseIf shape_r2.Text = "No Radius" Then

            ' A sharp top corner is a single point at (xbar + L/2, ybar + H).
            xvals(2, 1) = xbar + L / 2
            xvals(2, 2) = ybar + H

            np = 3

        End If

        np = np - 1

        ' Where the web's outer face meets the flange top, the code uses plain r1; the corner at
        ' the flange bottom (ybar) on the same bend adds t1.
        If shape_r1.Text <> "No Radius" Then

            r_val_1 = Val(shape_r1.Text)

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' The web's outer face drops from the top corner to height ybar + t1, shifting outward
            ' by (H − t1)·tan(theta2).
            c = xbar + L / 2 + (H - t1) * Math.Tan(theta2)
            r = ybar + t1

            x3 = c + Rad
            y3 = r

            x4 = c + Rad * Math.Cos((theta2 + 1.570796325))
            y4 = r + Rad * Math.Sin((theta2 + 1.570796325))

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c + Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r + Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = reverse_rows(draw_arc_3points(pi, pj, x3, y3, x4, y4, 10))

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r1.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar + L / 2 + (H - t1) * Math.Tan(theta2)
            xvals(np + 1, 2) = ybar + t1

            np = np + 2

        End If

        np = np - 1

        ' Because sin(theta2 + 90°) = cos(theta2), the t3 term is the web's horizontal width. The
        ' constant is just under π/2, so at theta2 = 0 the t1 term is negligibly small rather than
        ' a division by zero. The flange end therefore lies L1 beyond the point where the web's
        ' inner face meets y = ybar; at theta2 = 0 that is xbar + L/2 + L1 − t3.
        xvals(np + 1, 1) = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L1 - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325))))
        xvals(np + 1, 2) = ybar + t1

        ' The flange end drops straight down to the bottom face at ybar.
        xvals(np + 2, 1) = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L1 - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325))))
        xvals(np + 2, 2) = ybar

        np = np + 2

        If shape_r1.Text <> "No Radius" Then

            r_val_1 = Val(shape_r1.Text) + t1

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' The +L and −L cancel, leaving xbar + L/2 + H·tan(theta2) − t3/cos(theta2), where the
            ' web's inner face meets ybar; at theta2 = 0 this is xbar + L/2 − t3.
            c = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) - L
            r = ybar

            x3 = c + Rad
            y3 = r

            x4 = c + Rad * Math.Cos((theta2 + 1.570796325))
            y4 = r + Rad * Math.Sin((theta2 + 1.570796325))

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c + Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r + Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = draw_arc_3points(pi, pj, x3, y3, x4, y4, 10)

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r1.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) - L
            xvals(np + 1, 2) = ybar

            np = np + 2

        End If

        np = np - 1

        If shape_r2.Text <> "No Radius" Then

            r_val_1 = Val(shape_r2.Text)


            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' Moving up the inner face to the underside of the top shifts inward by (H −
            ' t2)·tan(theta2); at theta2 = 0 the x stays at xbar + L/2 − t3.
            c = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) - L - (H - t2) * Math.Tan(theta2)
            r = ybar + H - t2

            x3 = c - Rad
            y3 = r

            x4 = c - Rad * Math.Cos((theta2 + 1.570796325))
            y4 = r - Rad * Math.Sin((theta2 + 1.570796325))

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c - Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r - Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = reverse_rows(draw_arc_3points(pi, pj, x3, y3, x4, y4, 10))

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r2.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar + L / 2 + (H - t1) * Math.Tan(theta2) + (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) - L - (H - t2) * Math.Tan(theta2)
            xvals(np + 1, 2) = ybar + H - t2

            np = np + 2

        End If

        np = np - 1

        If shape_r2.Text <> "No Radius" Then

            r_val_1 = Val(shape_r2.Text)

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' This is the mirror of the right inner top corner about x = xbar. The tangent points
            ' are listed in swapped order so the arc runs leftward along the outline.
            c = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) + L + (H - t2) * Math.Tan(theta2)
            r = ybar + H - t2

            x3 = c + Rad * Math.Cos((theta2 + 1.570796325))
            y3 = r - Rad * Math.Sin((theta2 + 1.570796325))

            x4 = c + Rad
            y4 = r

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c + Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r - Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = reverse_rows(draw_arc_3points(pi, pj, x3, y3, x4, y4, 10))

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r2.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) + L + (H - t2) * Math.Tan(theta2)
            xvals(np + 1, 2) = ybar + H - t2

            np = np + 2

        End If

        np = np - 1
        If shape_r1.Text <> "No Radius" Then

            r_val_1 = Val(shape_r1.Text) + t1

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' This is the mirror of the right corner where the web's inner face meets ybar.
            c = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) + L
            r = ybar

            x3 = c - Rad
            y3 = r

            x4 = c - Rad * Math.Cos((theta2 + 1.570796325))
            y4 = r + Rad * Math.Sin((theta2 + 1.570796325))

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c - Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r + Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = draw_arc_3points(pi, pj, x3, y3, x4, y4, 10)

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r1.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325)))) + L
            xvals(np + 1, 2) = ybar

            np = np + 2
        End If

        np = np - 1
        ' The left flange end is the mirror of the right one. It drops to ybar first and then
        ' rises to ybar + t1, because the traversal runs the other way on this side.
        xvals(np + 1, 1) = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L1 - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325))))
        xvals(np + 1, 2) = ybar

        xvals(np + 2, 1) = xbar - L / 2 - (H - t1) * Math.Tan(theta2) - (L1 - (t3 / Math.Sin((theta2 + 1.570796325))) - (t1 / Math.Tan((theta2 + 1.570796325))))
        xvals(np + 2, 2) = ybar + t1

        np = np + 2

        If shape_r1.Text <> "No Radius" Then

            r_val_1 = Val(shape_r1.Text)

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            ' The left web's outer face at the flange top mirrors the right one.
            c = xbar - L / 2 - (H - t1) * Math.Tan(theta2)
            r = ybar + t1

            x3 = c - Rad * Math.Cos((theta2 + 1.570796325))
            y3 = r + Rad * Math.Sin((theta2 + 1.570796325))

            x4 = c - Rad
            y4 = r

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c - Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r + Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = reverse_rows(draw_arc_3points(pi, pj, x3, y3, x4, y4, 10))

            For i = 1 To UBound(tmp)

                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)

            Next i

            np = np + i

        ElseIf shape_r1.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar - L / 2 - (H - t1) * Math.Tan(theta2)
            xvals(np + 1, 2) = ybar + t1

            np = np + 2

        End If

        np = np - 1

        If shape_r2.Text <> "No Radius" Then

            r_val_1 = Val(Val(shape_r2.Text) + t2)

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            cen_max = ybar + H

            ' The top-left outer corner uses the outside radius r2 + t2, as on the right.
            c = xbar - L / 2
            r = cen_max

            x3 = c + Rad * Math.Cos((theta2 + 1.570796325))
            y3 = r - Rad * Math.Sin((theta2 + 1.570796325))

            x4 = c + Rad
            y4 = r

            Rad = (Math.Pow(Rad, 2) + Math.Pow(r_val_1, 2)) ^ 0.5

            pi = c + Rad * Math.Cos(((theta2 + 1.570796325) / 2))
            pj = r - Rad * Math.Sin(((theta2 + 1.570796325) / 2))

            tmp = draw_arc_3points(pi, pj, x3, y3, x4, y4, 10)

            For i = 1 To UBound(tmp)
                xvals(np + i, 1) = tmp(i, 1)
                xvals(np + i, 2) = tmp(i, 2)
            Next i

            np = np + i

        ElseIf shape_r2.Text = "No Radius" Then

            xvals(np + 1, 1) = xbar - L / 2
            xvals(np + 1, 2) = ybar + H

            np = np + 2

        End If

        np = np - 1

        If shape_r2.Text = "No Radius" Then
            xvals(np + 1, 1) = xbar + L / 2
            xvals(np + 1, 2) = ybar + H
            n = np + 1
        Else

            r_val_1 = Val(Val(shape_r2.Text) + t2)

            Rad = r_val_1 / Math.Tan(((theta2 + 1.570796325) / 2))

            cen_max = ybar + H

            c = xbar + L / 2
            r = cen_max

            xvals(np + 1, 1) = c - Rad
            xvals(np + 1, 2) = r
            n = np + 1

        End If
        '----add final point to complete shape polygon----
        xvals(np + 1, 1) = xbar
        xvals(np + 1, 2) = ybar + H
        n = np + 1

        '-----roatate points-----
        Dim totx() As Double = New Double(n - 1) {}
        Dim toty() As Double = New Double(n - 1) {}

        '-----get polygon properties-----
        area = Polygon_Area(xvals)

        '------get inertia-----
        xp = polygon_inertia(xvals)

        Ixx = xp(1) 'Ixx
        Iyy = xp(2) 'Iyy

        ' Reducing num_shapes gives back the slot claimed above, so the next attempt reuses it.
        If area < 0 Or Ixx < 0 Or Iyy < 0 Then
            MsgBox("Shape could not be generated with geometry entered, please check consistency of L, r, and t.", MsgBoxStyle.Exclamation)
            num_shapes = num_shapes - 1
            shape_name.Focus()
            Exit Sub
        End If

        '----rotate data-----
        For i = 1 To n
            x1 = xvals(i, 1)
            y1 = xvals(i, 2)
            xdiff = x1 - xbar
            ydiff = y1 - ybar
            totx(i - 1) = (xdiff * Math.Cos(theta1)) - (ydiff * Math.Sin(theta1)) + xbar
            toty(i - 1) = (xdiff * Math.Sin(theta1)) + (ydiff * Math.Cos(theta1)) + ybar
        Next i

        '-----plot shape------
        MAD_Propz.Chart.Series.Add(shape_name.Text)
        MAD_Propz.Chart.Series(shape_name.Text).ChartType = DataVisualization.Charting.SeriesChartType.Line
        MAD_Propz.Chart.Series(shape_name.Text).Points.DataBindXY(totx, toty)
        MAD_Propz.Chart.Series(shape_name.Text).BorderWidth = 3 'base shape plot thickness

        '------get shape props-------
        area = Polygon_Area_Chart(MAD_Propz.Chart.Series(shape_name.Text))

        '------get centroids-------
        cent = polygon_centroid_chart(MAD_Propz.Chart.Series(shape_name.Text))

        Cx = cent(1)
        Cy = cent(2)

        '-----get inertia------
        xp = polygon_inertia_chart(MAD_Propz.Chart.Series(shape_name.Text))

        Ixx = xp(1) 'Ixx
        ' Each moment is weighted by the axial modulus, so parts of different materials can be
        ' combined.
        Ixxt = Ixx * E_mod

        Iyy = xp(2) 'Iyy
        Iyyt = Iyy * E_mod

        Ixy = xp(3)  'Ixy
        Ixyt = Ixy * E_mod

        '-----save section properties-----
        sect_props(num_shapes, 0) = Microsoft.VisualBasic.Val(modulus.Text)
        sect_props(num_shapes, 1) = area
        sect_props(num_shapes, 2) = Cx
        sect_props(num_shapes, 3) = Cy
        sect_props(num_shapes, 4) = area * E_mod
        sect_props(num_shapes, 5) = area * E_mod * Cx
        sect_props(num_shapes, 6) = area * E_mod * Cx ^ 2
        sect_props(num_shapes, 7) = area * E_mod * Cy
        sect_props(num_shapes, 8) = area * E_mod * Cy ^ 2
        sect_props(num_shapes, 9) = area * E_mod * Cx * Cy
        sect_props(num_shapes, 10) = Ixxt
        sect_props(num_shapes, 11) = Iyyt
        sect_props(num_shapes, 12) = Ixyt
        ' Principal values come from Mohr's circle: (Ixx + Iyy)/2 ± sqrt(Ixy² + ((Ixx − Iyy)/2)²).
        ' For Ixx = 2, Iyy = 4, Ixy = 1 they are 3 ± 1.414.
        sect_props(num_shapes, 13) = 1 / 2 * (Ixxt + Iyyt) + Math.Pow((Math.Pow(Ixyt, 2) + Math.Pow(1 / 2 * (Ixxt - Iyyt), 2)), 0.5)
        sect_props(num_shapes, 14) = 1 / 2 * (Ixxt + Iyyt) - Math.Pow((Math.Pow(Ixyt, 2) + Math.Pow(1 / 2 * (Ixxt - Iyyt), 2)), 0.5)

        '------determine shape x limits
        shape_min_x(num_shapes) = totx.Min
        shape_max_x(num_shapes) = totx.Max

        '------set orientation angle
        If Math.Abs(1 - (Ixxt / Iyyt)) < 0.0001 Then
            If Not (Ixyt < 0.00000001 And Ixyt > -0.00000001) Then
                sect_props(num_shapes, 15) = 45 'degrees (array j660 in mathcad)
            Else
                sect_props(num_shapes, 15) = 0
            End If
        Else
            ' 28.6479 is half the degrees-per-radian factor, giving half of atan(2Ixy/(Iyy −
            ' Ixx)). With Ixx = 2, Iyy = 4 and Ixy = 1 this is 0.5 · 45° = 22.5°.
            sect_props(num_shapes, 15) = 28.647889789276146 * Math.Atan((2 * Ixyt) / (Iyyt - Ixxt)) 'degrees (array j4600 in mathcad)
        End If

        '------set material specific properties-----
        sect_props(num_shapes, 16) = shear_modulus.Text
        sect_props(num_shapes, 17) = nu.Text

        '-----save shape orientation------
        sect_props(num_shapes, 18) = theta.Text 'array 23 in Mathcad

        '----save twist props-----
        sect_props(num_shapes, 19) = 0
        sect_props(num_shapes, 20) = 0

        '-----save the shape form data-----
        shape_form_data(num_shapes, 1) = shape_x1.Text
        shape_form_data(num_shapes, 2) = shape_y1.Text
        shape_form_data(num_shapes, 3) = 0
        shape_form_data(num_shapes, 4) = 0
        shape_form_data(num_shapes, 5) = 0
        shape_form_data(num_shapes, 6) = 0
        shape_form_data(num_shapes, 7) = t1
        shape_form_data(num_shapes, 8) = t2
        shape_form_data(num_shapes, 9) = L1
        shape_form_data(num_shapes, 10) = L
        If IsNumeric(shape_r1.Text) Then
            shape_form_data(num_shapes, 11) = shape_r1.Text
        Else
            shape_form_data(num_shapes, 11) = 0
        End If
        If IsNumeric(shape_r2.Text) Then
            shape_form_data(num_shapes, 12) = shape_r2.Text
        Else
            shape_form_data(num_shapes, 12) = 0
        End If
        shape_form_data(num_shapes, 13) = Val(theta_global.Text)
        shape_form_data(num_shapes, 14) = t3
        shape_form_data(num_shapes, 15) = H

        '----update the section properties-----
        update_propz_tot()

        '-----add shape color------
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

        '-----Set the new x and y limits-----
        If num_shapes = 1 Then
            xmin = totx.Min
            xmax = totx.Max
            ymin = toty.Min
            ymax = toty.Max
        Else

            If totx.Min < xmin Then
                xmin = totx.Min
            End If

            If totx.Max > xmax Then
                xmax = totx.Max
            End If

            If toty.Min < ymin Then
                ymin = toty.Min
            End If

            If toty.Max > ymax Then
                ymax = toty.Max
            End If

        End If

        '------set the new size of the plot, scaling if necessary------
        H_new = 1.1 * Math.Abs((ymin - ymax))
        W_new = 1.1 * Math.Abs((xmin - xmax))

        '-----Center chart on centroid of all shapes that are entered-----
        center_chart()

        'add the shape fill
        MAD_Propz.Chart.Series.Add(shape_name.Text & "_fill")
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").ChartType = DataVisualization.Charting.SeriesChartType.Point
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerSize = small_contour_marker_size
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerBorderWidth = 0
        MAD_Propz.Chart.Series(shape_name.Text & "_fill").MarkerColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        ' The fills are rebuilt from scratch so the new shape is included.
        If fill_toggle = True Then
            clear_fill()
            fill_shapes()
        End If

        '---------set/update principal stress direction------
        If principal_toggle = True Or num_shapes = 1 Then

            '----set length-----
            area = 2 * Math.Max(W_new, H_new)

            '---use property for principal stress direction----
            theta_rad = sect_props(0, 13) * 0.017453292500000002 'stored and array in degrees, users want radians

            '------set principal stress axes------
            MAD_Propz.Chart.Series("prin1").Points.Clear()
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) + area * Math.Cos(theta_rad), sect_props(0, 3) + area * Math.Sin(theta_rad))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin1").Points.AddXY(sect_props(0, 2) - area * Math.Cos(theta_rad), sect_props(0, 3) - area * Math.Sin(theta_rad))

            MAD_Propz.Chart.Series("prin2").Points.Clear()
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) + area * Math.Sin(theta_rad), sect_props(0, 3) - area * Math.Cos(theta_rad))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2), sect_props(0, 3))
            MAD_Propz.Chart.Series("prin2").Points.AddXY(sect_props(0, 2) - area * Math.Sin(theta_rad), sect_props(0, 3) + area * Math.Cos(theta_rad))

            ' Setting the flag keeps later shapes updating the axes after the first one shows
            ' them.
            principal_toggle = True

        End If

        '-----add a centroid plot-----
        If num_shapes = 1 Then
            centroid_toggle = False
            toggle_centroid()
        ElseIf centroid_toggle = True Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroid"))
            centroid_toggle = False
            toggle_centroid()
        End If

        '-----add a shape centroids-----
        If num_shapes = 1 Then
            shape_centroids_toggle = False
            toggle_shape_centroids()
        ElseIf shape_centroids_toggle = True Then
            MAD_Propz.Chart.Series.RemoveAt(MAD_Propz.Chart.Series.IndexOf("centroids"))
            shape_centroids_toggle = False
            toggle_shape_centroids()
        End If

        '-----add a shape name-----
        If names_toggle = True Then

            ' The label is attached to point index 1, the second point of the outline.
            MAD_Propz.Chart.Series(shape_name.Text).Points.Item(1).Label = shape_name.Text

            'set font and other required pieces
            MAD_Propz.Chart.Series(shape_name.Text).Points.Item(1).LabelBackColor = Color.White
            MAD_Propz.Chart.Series(shape_name.Text).Points.Item(1).LabelBorderColor = MAD_Propz.Chart.Series(shape_name.Text).Color
            MAD_Propz.Chart.Series(shape_name.Text).Font = New Font("Arial", 11.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            MAD_Propz.Chart.Series(shape_name.Text).Points.Item(1).LabelForeColor = MAD_Propz.Chart.Series(shape_name.Text).Color

        End If

        '-----update the coordinate system-----
        If coord_sys_toggle = True Then
            update_coord_sys()
        End If

        '----clear stress-strain plots-----
        clear_stress_strain_plots()

        '-----reset loads and stresses tables-----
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

        '---clear batch results if there are any----
        clear_batch_results()

        '-----flip x if needed-----
        If flip_x_check.Checked = True Then
            flip_shape(shape_name.Text, xbar, ybar, "Vertical")
        End If

        '-----flip y if needed-----
        If flip_y_check.Checked = True Then
            flip_shape(shape_name.Text, xbar, ybar, "Horizontal")
        End If

        '-----ensure shape does not intersect another shape-----
        If shape_intersects_another(shape_name.Text) Then
            MsgBox("Intersection detected with shape '" & intersected_shape & "'. Please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        '----check to see if polygon intersects itself----
        If polygon_intersects_itself(MAD_Propz.Chart.Series(shape_name.Text)) Then
            MsgBox("Shape intersects itself, please re-enter shape geometry.", MsgBoxStyle.Exclamation)
            delete_shape(shape_name.Text)
            Exit Sub
        End If

        '-----close this form-----
        Me.Close()

    End Sub

    ''' <summary>
    ''' Picking an entry starts chart selection. The main form is enabled, this form is disabled and
    ''' sent back, both fields show a prompt, and waiting_for_shape_x_y_point tells the rest of the
    ''' program that a chart click is pending.
    ''' </summary>
    Private Sub shape_x1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_x1.SelectedIndexChanged

        '----clear stress-strain plots-----
        clear_stress_strain_plots()

        '-----re-enable main window so it the chart is available to the user-----
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        '------make shape markers big for easy picking-----
        make_shape_markers_big()

        '------make the chart bigger to aid in selection of a point------
        make_chart_big()

        '-----set selection to true-----
        waiting_for_shape_x_y_point = True

    End Sub

    ''' <summary>
    ''' Identical to the x1 handler, so either combo starts the same point pick.
    ''' </summary>
    Private Sub shape_y1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shape_y1.SelectedIndexChanged

        '----clear stress-strain plots-----
        clear_stress_strain_plots()

        '-----re-enable main window so it the chart is available to the user-----
        MAD_Propz.Enabled = True
        Me.Enabled = False
        Me.SendToBack()
        shape_x1.Text = "Choose chart point"
        shape_y1.Text = "Choose chart point"
        MAD_Propz.BringToFront()

        '------make shape markers big for easy picking-----
        make_shape_markers_big()

        '------make the chart bigger to aid in selection of a point------
        make_chart_big()

        '-----set selection to true-----
        waiting_for_shape_x_y_point = True

    End Sub

    '------------index change procedures------------
    Private Sub modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles modulus.SelectedIndexChanged

        ' The chosen name goes into the shared mat_switch. The lookup is queued with BeginInvoke
        ' so the combo's Text is rewritten after this event has finished, not while it is still
        ' running.
        mat_switch = modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub shear_modulus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shear_modulus.SelectedIndexChanged

        mat_switch = shear_modulus.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    Private Sub nu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nu.SelectedIndexChanged

        mat_switch = nu.Text
        Me.BeginInvoke(New combodelegate(AddressOf Update_Material_Properties))

    End Sub

    ''' <summary>
    ''' The material is found by matching mat_switch against column 1 of the homogeneous table first
    ''' and then the composite table, so a name in both resolves to the homogeneous entry. If no
    ''' match is found, the fields are left unchanged.
    ''' </summary>
    Private Sub Update_Material_Properties()

        Dim iii As Integer

        'locate the material
        For iii = 1 To num_materials
            If homo_mat_array(iii, 1) = mat_switch Then
                GoTo found_homo_material
            End If
        Next iii

        For iii = 1 To num_composites
            If compo_mat_array(iii, 1) = mat_switch Then
                GoTo found_composite_material
            End If
        Next iii
        Exit Sub

found_homo_material:

        ' The loop index still points at the matched row. For homogeneous materials, columns 2, 4
        ' and 5 give the axial modulus, shear modulus and Poisson's ratio, replacing the name with
        ' numbers that pass the checks in ok_Click.
        modulus.Text = homo_mat_array(iii, 2)
        shear_modulus.Text = homo_mat_array(iii, 4)
        nu.Text = homo_mat_array(iii, 5)

        Exit Sub

found_composite_material:

        ' For composite materials, the same three values come from columns 11, 13 and 14.
        modulus.Text = compo_mat_array(iii, 11)
        shear_modulus.Text = compo_mat_array(iii, 13)
        nu.Text = compo_mat_array(iii, 14)

        Exit Sub

    End Sub

End Class
