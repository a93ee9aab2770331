''' <summary>
''' A modal-style dialog for querying loads over a region of the section, showing areas, forces and
''' min/avg/max stresses with unit labels picked from the shared units_toggle setting. Loading it
''' disables and pins the Query window, and closing it by any route re-enables Query, so the two
''' handlers must stay paired. The pick button does not close the dialog. It clears fill and gauge
''' plots, disables this window, hands focus to MAD_Propz with an enlarged chart, and raises the
''' shared waiting_for_region_points flag for later point selection.
''' </summary>
Public Class Region_Loading_Query

    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    '                                         When CANCEL button is clicked
    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        'CLOSE THE REGION_LOADING_QUERY WINDOW
        Me.Close()
    End Sub

    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    '                                         When Region_Loading_Query window is closed
    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    Private Sub Region_Loading_Query_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'ENABLE QUERY WINDOW
        Query.Enabled = True
    End Sub

    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    '                                         Code run when Region_Loading_Query window is created
    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    Private Sub Region_Loading_Query_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'TEMPORARY INPUT VARIABLES
        Dim i As Integer = 0

        'DISABLE QUERY WINDOW
        Query.Enabled = False

        'KEEP QUERY WINDOW ON TOP
        Query.TopMost = True

        'BRING THE REGION_LOADING_QUERY WINDOW TO FRONT
        Me.TopMost = True

        'POSITION NEW WINDOW IN CENTER OF MAD_PROPZ WINDOW
        Me.Location = MAD_Propz.centerForm(Me)

        '/////////////////////////////////////////////////////
        '//////////////  METRIC UNITS
        '/////////////////////////////////////////////////////
        If units_toggle = "metric" Then
            ' STRESSES
            A_label.Text = "mm^2"
            ' Forces are in newtons while areas are in mm^2, so force over area gives N/mm^2,
            ' which equals MPa. For example, 1000 N over 10 mm^2 is 100 MPa, matching the stress
            ' labels below.
            Pz_label.Text = "N"
            Vx_label.Text = "N"
            Vy_label.Text = "N"
            ' Each of the three stress components (zz, xz, yz) has a min, avg and max label. All
            ' nine get the same unit, so adding a component means adding three labels in both
            ' branches.
            sigzz_min_label.Text = "MPa"
            sigzz_avg_label.Text = "MPa"
            sigzz_max_label.Text = "MPa"
            sigxz_min_label.Text = "MPa"
            sigxz_avg_label.Text = "MPa"
            sigxz_max_label.Text = "MPa"
            sigyz_min_label.Text = "MPa"
            sigyz_avg_label.Text = "MPa"
            sigyz_max_label.Text = "MPa"
            '/////////////////////////////////////////////////////
            '//////////////  ENGLISH UNITS
            '/////////////////////////////////////////////////////
        Else
            ' STRESSES
            A_label.Text = "in^2"
            ' Any units_toggle value other than exactly "metric" falls into this branch, so
            ' English units are the fallback. Forces here are in pounds.
            Pz_label.Text = "lbs"
            Vx_label.Text = "lbs"
            Vy_label.Text = "lbs"
            ' Stresses are shown in ksi, where 1 ksi is 1000 lbs/in^2. For example, 5000 lbs over
            ' 2 in^2 is 2500 psi, which is 2.5 ksi.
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

    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    '                                         When "Pick Points Defining Region" button is clicked
    '===================================================================================================================================================================================================================================================
    '===================================================================================================================================================================================================================================================
    Private Sub Pick_Region_Points_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pick_Region_Points_Button.Click
        ' CLEAR THE CHART
        Call clear_fill()

        ' TURN OFF FILL
        fill_toggle = False

        '       CLEAR BLACK AND RED STRAIN / STRESS GAUGE(S) FROM CHART
        Call clear_stress_strain_plots()

        '       DISABLE THIS WINDOW
        Me.Enabled = False
        ' Both dialogs were made TopMost on load. They are pushed down the z-order so the main
        ' window can sit above them while points are picked. Query is sent back first, so this
        ' window ends up below it.
        Query.SendToBack()
        ' This window is only disabled and hidden behind the others, never closed. Its FormClosed
        ' handler therefore does not run, and Query stays disabled throughout the picking step.
        Me.SendToBack()

        '       RE-ENABLE MAD_PROPZ WINDOW
        MAD_Propz.Enabled = True
        ' MAD_Propz is enabled before it is raised, so it can take the clicks that follow. The big
        ' chart is set up only after it is in front.
        MAD_Propz.BringToFront()

        ' SET UP BIG CHART FOR SELECTING REGION
        Call make_chart_big()

        '       SET WAITING_FOR_REGION TO TRUE
        '       AT THIS POINT, NOTHING ELSE IS DONE, BECAUSE THE NEXT STEP IS FOR THE USER TO DOUBLE CLICK POINTS
        waiting_for_region_points = True
    End Sub
End Class
