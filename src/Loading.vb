''' <summary>
''' A dialog that collects six load components and a load application point, moves the moments to
''' the section centroid, and writes the results into the global sect_loads array and the Loads_row2
''' textboxes on MAD_Propz. While it is open, Loads_Toolbox is disabled behind it, and FormClosed
''' enables it again, so every close path restores the toolbox. OK validates each box in turn,
''' computes the transferred moments, closes both forms, then runs calc_stresses before the Sigma_zz
''' chart refresh. Choosing "Choose Point from Plot" disables this form, hands control to MAD_Propz
''' and sets waiting_for_load_app_points.
''' </summary>
Public Class Loading
    Sub Loading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loads_Toolbox.Enabled = False    ' causes loads toolbox to go into background
        Loads_Toolbox.TopMost = True
        Me.TopMost = True

        'make sure window is positioned next to loads toolbox (essential for when the choose point from plot button is pressed)
        Dim p_send_form As Point = MAD_Propz.Loads_Toolbox_Launch.PointToScreen(New Point(0, 0))
        ' Offsets the form left by 12% of its width and up by 1% of its height from the launch
        ' control's screen corner; for example, a 400-pixel-wide form moves 48 pixels left.
        p_send_form.X = p_send_form.X - 0.12 * Me.Width
        p_send_form.Y = p_send_form.Y - 0.01 * Me.Height
        Me.Location = p_send_form

        '-----------------------------------------------------------------------------------------
        ' If there are already loads applied to the section, load them into the textboxes here.
        '-----------------------------------------------------------------------------------------
        Vx_.Text = MAD_Propz.Loads_row2.Controls("Vx_value").Text
        Vy_.Text = MAD_Propz.Loads_row2.Controls("Vy_value").Text
        Pz_.Text = MAD_Propz.Loads_row2.Controls("Pz_value").Text
        Mx_.Text = MAD_Propz.Loads_row2.Controls("Mx_value").Text
        My_.Text = MAD_Propz.Loads_row2.Controls("My_value").Text
        Mz_.Text = MAD_Propz.Loads_row2.Controls("Mz_value").Text

        ' Only the unit labels change; no numeric conversion is applied to the loads.
        If units_toggle = "english" Then
            Vx_label.Text = "lbs"
            Vy_label.Text = "lbs"
            Pz_label.Text = "lbs"
            Mx_label.Text = "in-lbs"
            My_label.Text = "in-lbs"
            Mz_label.Text = "in-lbs"

        Else
            Vx_label.Text = "N"
            Vy_label.Text = "N"
            Pz_label.Text = "N"
            Mx_label.Text = "N-mm"
            My_label.Text = "N-mm"
            Mz_label.Text = "N-mm"
        End If

        Vx_.Focus()

    End Sub
    Private Sub Loading_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs for OK, Cancel, Clear and the window close button alike.
        Loads_Toolbox.Enabled = True 'ensure that the background has a chance to do something after this form has been closed
    End Sub

    Private Sub Clear_Loads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Loads.Click

        ' clear loads textbox and all consequent stress calcs and plots.

        If MAD_Propz.Loads_row2.Controls("Vx_value").Text = "" Then
            MsgBox("There are no loads currently applied to section.", MsgBoxStyle.Exclamation)
            Vx_.Focus()
            Exit Sub
        End If

        clear_all_loads()

        Me.Close()

    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        ' First check to see if a shape exists in the section
        If num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Vx_.Focus()
            Exit Sub
        End If

        ' Row 0, columns 2 and 3 of sect_props supply the centroid coordinates used as the
        ' reference point for the moment transfer.
        Dim ybar As Double = sect_props(0, 2)
        Dim zbar As Double = sect_props(0, 3)

        'verify that all text boxes contain numbers

        If Vx_.Text = Nothing Then
            ' An empty box becomes 0, so the later CDbl calls and the all-zero check see a number.
            Vx_.Text = 0
        ElseIf IsNumeric(Vx_.Text) = False Then
            MsgBox("Vx must be a number.", MsgBoxStyle.Exclamation)
            Vx_.Focus()
            Exit Sub
        End If


        If Vy_.Text = Nothing Then
            Vy_.Text = 0
        ElseIf IsNumeric(Vy_.Text) = False Then
            MsgBox("Vy must be a number.", MsgBoxStyle.Exclamation)
            Vy_.Focus()
            Exit Sub
        End If


        If Pz_.Text = Nothing Then
            Pz_.Text = 0
        ElseIf IsNumeric(Pz_.Text) = False Then
            MsgBox("Pz must be a number.", MsgBoxStyle.Exclamation)
            Pz_.Focus()
            Exit Sub
        End If

        If Mx_.Text = Nothing Then
            Mx_.Text = 0
        ElseIf IsNumeric(Mx_.Text) = False Then
            MsgBox("Mx must be a number.", MsgBoxStyle.Exclamation)
            Mx_.Focus()
            Exit Sub
        End If

        If My_.Text = Nothing Then
            My_.Text = 0
        ElseIf IsNumeric(My_.Text) = False Then
            MsgBox("My must be a number.", MsgBoxStyle.Exclamation)
            My_.Focus()
            Exit Sub
        End If

        If Mz_.Text = Nothing Then
            Mz_.Text = 0
        ElseIf IsNumeric(Mz_.Text) = False Then
            MsgBox("Mz must be a number.", MsgBoxStyle.Exclamation)
            Mz_.Focus()
            Exit Sub
        End If

        ' Each string is coerced to a number for the comparison, so "0.0" or "0e0" also counts as
        ' zero.
        If Pz_.Text = 0 And Vx_.Text = 0 And Vy_.Text = 0 And Mx_.Text = 0 And My_.Text = 0 And Mz_.Text = 0 Then
            MsgBox("Please enter at least one non-zero load component.", MsgBoxStyle.Exclamation)
            Vx_.Focus()
            Exit Sub
        End If

        If Load_Application_Point.Text = "" Then
            MsgBox("Please choose a point of load application for the section.", MsgBoxStyle.Exclamation)
            Load_Application_Point.Focus()
            Exit Sub
        End If

        If Not IsNumeric(load_app_x.Text) Then
            MsgBox("-x coord of load application point must be a number.", MsgBoxStyle.Exclamation)
            load_app_x.Focus()
            Exit Sub
        End If

        If Not IsNumeric(load_app_y.Text) Then
            MsgBox("-y coord of load application point must be a number.", MsgBoxStyle.Exclamation)
            load_app_y.Focus()
            Exit Sub
        End If

        ' NOW CALCULATE THE MOMENTS TRANSFORMED FROM THE LOAD APPLICATION POINT TO THE SECTION CENTROID

        ' the following dims are local to this procedure:
        Dim Mx As Double
        Dim M_y As Double
        Dim Mz As Double

        Dim x_loc As Double = CDbl(load_app_x.Text)
        Dim y_loc As Double = CDbl(load_app_y.Text)

        ' Axial load at an offset adds moment: with Pz=100, y_loc=5 and zbar=2, Mx gains 300; with
        ' x_loc=4 and ybar=1, M_y loses 300.
        Mx = CDbl(Mx_.Text) + CDbl(Pz_.Text) * (y_loc - zbar)
        M_y = CDbl(My_.Text) - CDbl(Pz_.Text) * (x_loc - ybar)
        ' Shears produce torsion about the centroid: Vy times its x arm minus Vx times its y arm.
        Mz = CDbl(Mz_.Text) + CDbl(Vy_.Text) * (x_loc - ybar) - CDbl(Vx_.Text) * (y_loc - zbar)

        ' Slots 1 to 6 hold Vx, Vy, Pz, Mx, My and Mz in that order; slot 0 is not written here.
        sect_loads(1) = CDbl(Vx_.Text)
        sect_loads(2) = CDbl(Vy_.Text)
        sect_loads(3) = CDbl(Pz_.Text)
        sect_loads(4) = Mx
        sect_loads(5) = M_y
        sect_loads(6) = Mz


        'Populate the textboxes in the MAD_Propz form with these numbers
        '---------------------------------------------------------------
        MAD_Propz.Loads_row2.Controls("Vx_value").Text = Format(sect_loads(1), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = Format(sect_loads(2), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = Format(sect_loads(3), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = Format(sect_loads(4), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("My_value").Text = Format(sect_loads(5), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = Format(sect_loads(6), "0.000e+0")

        ' Closing this form first triggers FormClosed, which enables the toolbox just before it is
        ' closed too; MAD_Propz is enabled before the stress calculation and chart updates run on
        ' it.
        Me.Close()
        Loads_Toolbox.Close()
        MAD_Propz.Enabled = True
        ' Stresses must exist before the simulated Sigma_zz click redraws the chart from them.
        calc_stresses()  ' calculate the sigma_zz's

        sigzz_toggle = False ' to keep sign() stuff in tact.
        MAD_Propz.Sigma_zz.PerformClick()  ' to update chart with sig_zz's

        ' Max/min values are shown after the chart update, and the flag records that they are
        ' visible.
        show_max_min()
        max_min_hidden = False
        MAD_Propz.Refresh()


    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click

        Me.Close()

    End Sub

    Private Sub Load_Application_Point_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_Application_Point.SelectedIndexChanged

        Dim ybar As Double = sect_props(0, 2)
        Dim zbar As Double = sect_props(0, 3)

        ' Using the centroid itself makes every transfer arm zero, so the entered moments pass
        ' through unchanged.
        If Load_Application_Point.Text = "Section Centroid" Then

            load_app_x.Enabled = False
            load_app_y.Enabled = False

            ' The boxes are locked and filled so the later IsNumeric checks pass without user
            ' input.
            load_app_x.Text = ybar
            load_app_y.Text = zbar

        ElseIf Load_Application_Point.Text = "Input Point Directly" Then

            load_app_x.Enabled = True
            load_app_y.Enabled = True

        ElseIf Load_Application_Point.Text = "Choose Point from Plot" Then


            ' Existing stress plots are cleared before the section is shown for point picking.
            clear_stress_strain_plots()

            ' Coordinates come from the plot, so typing in them is blocked.
            load_app_x.Enabled = False
            load_app_y.Enabled = False

            ' Control passes to MAD_Propz, and this form stays disabled while a point is picked.
            MAD_Propz.Enabled = True
            Me.Enabled = False
            Loads_Toolbox.SendToBack()
            Me.SendToBack()

            ' The principal-axes view is switched off before picking.
            If principal_toggle = True Then
                toggle_principal()
            End If
            MAD_Propz.BringToFront()

            make_shape_markers_big()
            make_chart_big()

            ' Marks that the next point picked on the plot is the load application point.
            waiting_for_load_app_points = True


        End If

    End Sub
End Class
