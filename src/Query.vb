''' <summary>
''' Small popup that launches query tools for the MAD_Propz window, which it disables while open and
''' re-enables on close. It places itself relative to MAD_Propz.range_toggle. The Distance and Angle
''' buttons clear stress/strain plots, turn off principal display, hand control back to MAD_Propz
''' and set a flag so point picking can begin. The other handled buttons open a further query form
''' only while fewer than three forms are open, and the stress and loading queries first require a
''' Vx load value.
''' </summary>
Public Class Query

    Private Sub Query_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Dim MY_LOC As Point
        ' Offsets are added to the main window's position. For example, MAD_Propz at X=100 and
        ' range_toggle at X=300 give X=310.
        MY_LOC.X = MAD_Propz.Location.X + MAD_Propz.range_toggle.Location.X - 90
        MY_LOC.Y = MAD_Propz.Location.Y + MAD_Propz.range_toggle.Location.Y + 200
        Me.Location = MY_LOC
    End Sub

    Private Sub Query_Shape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Query_Shape.Click
        ' With two forms open the count is 2 and Shape_Propz opens. Once a third form is open the
        ' click does nothing.
        If My.Application.OpenForms.Count < 3 Then
            ' TopMost is cleared so the new form can appear above this one.
            Me.TopMost = False
            Shape_Propz.Show()
        End If
    End Sub

    Private Sub Query_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the disabling done in Query_Load so the main window is usable again.
        MAD_Propz.Enabled = True
    End Sub

    Private Sub Distance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Distance.Click
        clear_stress_strain_plots()
        ' Principal display is switched off before measuring by calling the toggle only when it is
        ' on.
        If principal_toggle = True Then
            Call toggle_principal()
        End If

        ' This form is disabled and sent back while MAD_Propz is re-enabled, so clicks reach the
        ' main window.
        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.Enabled = True

        Call make_shape_markers_big()
        Call make_chart_big()

        ' The flag records that the first distance point is now expected.
        waiting_for_first_distance_point = True

    End Sub


    Private Sub Angle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Angle.Click
        clear_stress_strain_plots()
        If principal_toggle = True Then
            Call toggle_principal()
        End If

        Me.Enabled = False
        Me.SendToBack()
        MAD_Propz.Enabled = True

        Call make_shape_markers_big()
        Call make_chart_big()

        ' Same hand-off as Distance_Click, but it arms angle picking instead.
        waiting_for_first_angle_point = True

    End Sub

    ''''''''POPULATES STRESS/STRAIN QUERY FORM'''''''
    Private Sub Stress_Strain_Query_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stress_Strain_Query.Click
        If My.Application.OpenForms.Count < 3 Then
            ''check first for empty cells
            If MAD_Propz.Loads_row2.Controls("Vx_value").Text = "" Then
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Else
                Me.TopMost = False
                Stress_Query.Show()
            End If
        End If
    End Sub


    ''''''''POPULATES SHAPE/REGION LOADING QUERY FORM'''''''
    Private Sub Shape_Loading_Query_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_Loading_Query_Button.Click
        If My.Application.OpenForms.Count < 3 Then
            ''check first for empty cells
            If MAD_Propz.Loads_row2.Controls("Vx_value").Text = "" Then
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Else
                Me.TopMost = False
                Shape_Loading_Query.Show()
            End If
        End If
    End Sub

    Private Sub Region_Loading_Query_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Application.OpenForms.Count < 3 Then
            ''check first for empty cells
            If MAD_Propz.Loads_row2.Controls("Vx_value").Text = "" Then
                MsgBox("Please apply loads to the section first.", MsgBoxStyle.Exclamation)
            Else
                Me.TopMost = False
                Region_Loading_Query.Show()
            End If
        End If
    End Sub

End Class
