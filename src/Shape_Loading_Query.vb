''' <summary>
''' A dialog for choosing which cross-section to compute loading for. On load it stays on top, is
''' centered with MAD_Propz.centerForm, lists the shared shape_names plus two chart-picking entries,
''' and sets unit labels from units_toggle. Picking a named shape runs Calc_Shape_Loading. Picking a
''' chart entry disables this dialog and sends it behind MAD_Propz, enlarges the chart, and sets a
''' waiting flag so the chart click can finish the choice. Closing the dialog re-enables MAD_Propz.
''' </summary>
Public Class Shape_Loading_Query

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
    Private Sub Shape_Loading_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any way of closing, cancel included, hands control back to the main form.
        MAD_Propz.Enabled = True
    End Sub
    Private Sub Shape_Loading_Query_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer = 0
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)
        ' Names are read from index 1 through num_shapes, so with zero shapes only the two chart
        ' entries appear.
        For i = 1 To num_shapes
            Shape_List_Selection.Items.Add(shape_names(i))
        Next
        ' The selection handler matches these two strings by text, so any change here must be made
        ' there too.
        Shape_List_Selection.Items.Add("Choose Shape From Chart")
        Shape_List_Selection.Items.Add("Choose Region From Chart")
        'Rem For shape loading

        If units_toggle = "metric" Then
            A_label.Text = "mm^2"
            Pz_label.Text = "N"
            Vx_label.Text = "N"
            Vy_label.Text = "N"
            Mx_label.Text = "N-mm"
            My_label.Text = "N-mm"
            Mz_label.Text = "N-mm"
            sigzz_min_label.Text = "MPa"
            sigzz_avg_label.Text = "MPa"
            sigzz_max_label.Text = "MPa"
            sigxz_min_label.Text = "MPa"
            sigxz_avg_label.Text = "MPa"
            sigxz_max_label.Text = "MPa"
            sigyz_min_label.Text = "MPa"
            sigyz_avg_label.Text = "MPa"
            sigyz_max_label.Text = "MPa"
        Else
            A_label.Text = "in^2"
            Pz_label.Text = "lbs"
            Vx_label.Text = "lbs"
            Vy_label.Text = "lbs"
            Mx_label.Text = "in-lbs"
            My_label.Text = "in-lbs"
            Mz_label.Text = "in-lbs"
            sigzz_min_label.Text = "ksi"
            sigzz_avg_label.Text = "ksi"
            sigzz_max_label.Text = "ksi"
            sigxz_min_label.Text = "ksi"
            sigxz_avg_label.Text = "ksi"
            sigxz_max_label.Text = "ksi"
            sigyz_min_label.Text = "ksi"
            sigyz_avg_label.Text = "ksi"
            sigyz_max_label.Text = "ksi"
        End If

    End Sub

    Private Sub Shape_List_Selection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_List_Selection.SelectedIndexChanged
        Dim i As Integer = 0
        If Shape_List_Selection.Text <> "Choose Shape From Chart" And Shape_List_Selection.Text <> "Choose Region From Chart" Then
            For i = 1 To num_shapes
                ' Matching is by displayed text, so a name listed twice runs Calc_Shape_Loading
                ' twice.
                If shape_names(i) = Shape_List_Selection.Text Then
                    Calc_Shape_Loading()
                End If
            Next
        ElseIf Shape_List_Selection.Text = "Choose Region From Chart" Then
            ' Unlike the shape branch, a region pick first clears the current fill and turns
            ' fill_toggle off.
            clear_fill()
            fill_toggle = False
            clear_stress_strain_plots()
            ' The dialog is disabled and sent back so the user can click the enlarged chart; the
            ' flag set last tells that code what to expect.
            Me.Enabled = False
            Query.SendToBack()
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            make_chart_big()
            waiting_for_region_points = True
        Else
            clear_stress_strain_plots()
            Me.Enabled = False
            Query.SendToBack()
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            make_chart_big()
            waiting_for_shape_selection = True
        End If
    End Sub

End Class
