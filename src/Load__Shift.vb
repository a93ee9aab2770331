''' <summary>
''' Computes section loads moved to a load-application point and shows them in read-only boxes. On
''' load, the form places itself next to a launch control on MAD_Propz, chooses unit labels from
''' units_toggle and disables the result boxes. The OK handler checks the point entries, reads Cx
''' and Cy from sect_props and the loads from sect_loads, then writes the shifted values. Choosing
''' "Choose Point from Plot" disables this form, re-enables MAD_Propz and sets
''' waiting_for_load_app_points, and closing the form always re-enables MAD_Propz.
''' </summary>
Public Class Load__Shift
    Private Sub Load_Shift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set location relative to main form
        Me.TopMost = True
        Dim location As Point = MAD_Propz.Loads_Toolbox_Launch.PointToScreen(New Point(0, 0))
        ' The offsets are fractions of this form's size, and the Double result is converted back
        ' to an integer pixel. For a width of 400, the form moves left by 48 px.
        location.X = location.X - 0.12 * Me.Width
        location.Y = location.Y - 0.01 * Me.Height
        Me.Location = location

        'Figure out whether units are metric or english
        If (units_toggle = "english") Then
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

        ' These boxes only display results, and ok_Click is what fills them.
        Vx_.Enabled = False
        Vy_.Enabled = False
        Pz_.Enabled = False
        Mx_.Enabled = False
        My_.Enabled = False
        Mz_.Enabled = False


    End Sub
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
    Private Sub Load_Shift_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' This runs on every way the form closes, so MAD_Propz is never left disabled.
        MAD_Propz.Enabled = True
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click

        'Check for errors in entries
        Dim Cx As Double = sect_props(0, 2)
        ' Cx and Cy are read before validation, so they are fetched even when the handler exits
        ' early.
        Dim Cy As Double = sect_props(0, 3)
        Dim shift_x As Double
        Dim shift_y As Double

        'Check to make sure things are entered properly
        If Load_Application_Point.Text = "" Then
            MsgBox("Please choose a point of load application for the section.", MsgBoxStyle.Exclamation)
            Load_Application_Point.Focus()
            Exit Sub
        End If
        ' These IsNumeric checks make sure the CDbl conversions below cannot fail.
        If (IsNumeric(load_shift_x.Text) = False) Then
            MsgBox("-x coord of load application point must be a number.", MsgBoxStyle.Exclamation)
            load_shift_x.Focus()
            Exit Sub
        End If
        If (IsNumeric(load_shift_y.Text) = False) Then
            MsgBox("-y coord of load application point must be a number.", MsgBoxStyle.Exclamation)
            load_shift_y.Focus()
            Exit Sub
        End If
        shift_x = CDbl(load_shift_x.Text)
        shift_y = CDbl(load_shift_y.Text)

        'Perform the shifting and fill boxes
        Dim vx, vy, mx, my, pz, mz As Double
        vx = sect_loads(1)
        vy = sect_loads(2)
        pz = sect_loads(3)
        ' Shear and axial force stay the same, and only the moments pick up the offset. With pz =
        ' 100, Cy = 2 and shift_y = 5, mx becomes sect_loads(4) - 300.
        mx = sect_loads(4) + pz * (-shift_y + Cy)
        my = sect_loads(5) - pz * (-shift_x + Cx)
        ' The shears form a couple about the z axis over the x and y offsets.
        mz = sect_loads(6) + vy * (-shift_x + Cx) - vx * (-shift_y + Cy)
        ' The values use scientific format with three decimals, so 1234.5 is shown as "1.235e+3".
        Vx_.Text = Format(vx, "0.000e+0")
        Vy_.Text = Format(vy, "0.000e+0")
        Pz_.Text = Format(pz, "0.000e+0")
        Mx_.Text = Format(mx, "0.000e+0")
        My_.Text = Format(my, "0.000e+0")
        Mz_.Text = Format(mz, "0.000e+0")


    End Sub

    Private Sub Load_Application_Point_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Load_Application_Point.SelectedIndexChanged
        If Load_Application_Point.Text = "Input Point Directly" Then
            load_shift_x.Enabled = True
            load_shift_y.Enabled = True
        ElseIf Load_Application_Point.Text = "Choose Point from Plot" Then
            ' The coordinates come from the plot, so the entry boxes are disabled. This form is
            ' also disabled and sent back while MAD_Propz is enabled and enlarged.
            clear_stress_strain_plots()
            load_shift_x.Enabled = False
            load_shift_y.Enabled = False
            MAD_Propz.Enabled = True
            Me.Enabled = False
            Me.SendToBack()
            If principal_toggle Then
                toggle_principal()
            End If
            MAD_Propz.BringToFront()
            make_shape_markers_big()
            make_chart_big()
            waiting_for_load_app_points = True

        End If
    End Sub
End Class
