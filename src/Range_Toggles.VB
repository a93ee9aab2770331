Public Class Range_Toggles

    Private Sub Range_Toggles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Mirror locking of main form
        MAD_Propz.Enabled = False

        'Set z-order of subforms to top
        MAD_Propz.TopMost = True
        Me.TopMost = True

        'Get location of toggles box
        Dim subform_location As Point = MAD_Propz.Toggles.PointToScreen(New Point(0, 0))

        subform_location.X -= (0.0) * (Me.Width)
        subform_location.Y += (0.0) * (Me.Height)

        'Set location of subform
        Me.Location = subform_location
    End Sub

    'Invert stress or strain contour plot 
    Private Sub Invert_Red_Blu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Invert_Red_Blu.Click

        'If no contour results have been posted yet
        If sigzz_toggle = False And epszz_toggle = False Then
            MsgBox("Please post a stress or strain plot first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'SIGMA-ZZ
        If sigzz_toggle = True Then

            'If contour is currently "Red-to-blue"
            '(Points are currently colored using "sigzz_colors")
            If sigzz_red_to_blue = False Then
                'Switch contour to "Blue-to-red"
                '(Points are currently colored using "sigzz_colors_alt")
                For j As Integer = 0 To (point_index - 1)

                    MAD_Propz.Chart.Series("sigzz").Points(j).MarkerColor = _
                        ColorTranslator.FromHtml(sigzz_colors(j))

                    'Indicate the current contour type is "red-to-blue" 
                    sigzz_red_to_blue = True

                    'Match range panel colors to contour coloring

                    MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#FF0000")
                    MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#FF6600")
                    MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#FF9900")

                    MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFCC00")
                    MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                    MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFFFCC")

                    MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                    MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#99CCFF")
                    MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#3366FF")

                    'No reversal needed to be applied to max and min labels
                    If max_min_hidden = False Then
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor

                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor
                    End If

                Next

            Else
                'Switch contour to "Red-to-blue"
                '(Points are currently colored using "sigzz_colors_alt")
                For j As Integer = 0 To (point_index - 1)

                    MAD_Propz.Chart.Series("sigzz").Points(j).MarkerColor = _
                        ColorTranslator.FromHtml(sigzz_colors_alt(j))

                    'Indicate the current contour type is "blue-to-red" 
                    sigzz_red_to_blue = False

                    'Match range panel colors to contour coloring

                    MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#FF0000")
                    MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#FF6600")
                    MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#FF9900")

                    MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFCC00")
                    MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                    MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFFFCC")

                    MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                    MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#99CCFF")
                    MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#3366FF")

                    'No reversal needed to be applied to max and min labels
                    If max_min_hidden = False Then
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_max_index).MarkerColor


                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor
                        MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("sigzz").Points(sigzz_min_index).MarkerColor
                    End If

                Next
            End If

        ElseIf epszz_toggle = True Then
            'If contour is currently "Red-to-blue"
            '(Points are currently colored using "epszz_colors")
            If epszz_red_to_blue = False Then
                'Switch contour to "Blue-to-red"
                '(Points are currently colored using "epszz_colors_alt")
                For j As Integer = 0 To (point_index - 1)

                    MAD_Propz.Chart.Series("epszz").Points(j).MarkerColor = _
                        ColorTranslator.FromHtml(epszz_colors(j))

                    'Indicate the current contour type is "red-to-blue" 
                    epszz_red_to_blue = True

                    'Match range panel colors to contour coloring

                    MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#FF0000")
                    MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#FF6600")
                    MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#FF9900")

                    MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFCC00")
                    MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                    MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFFFCC")

                    MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                    MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#99CCFF")
                    MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#3366FF")

                    'No reversal needed to be applied to max and min labels
                    If max_min_hidden = False Then
                        MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor
                        MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor

                        MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor
                        MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor
                    End If

                Next

            Else
                'Switch contour to "Red-to-blue"
                '(Points are currently colored using "epszz_colors_alt")
                For j As Integer = 0 To (point_index - 1)

                    MAD_Propz.Chart.Series("epszz").Points(j).MarkerColor = _
                        ColorTranslator.FromHtml(epszz_colors_alt(j))

                    'Indicate the current contour type is "blue-to-red" 
                    epszz_red_to_blue = False

                    'Match range panel colors to contour coloring

                    MAD_Propz.range_panel_1.BackColor = ColorTranslator.FromHtml("#FF0000")
                    MAD_Propz.range_panel_2.BackColor = ColorTranslator.FromHtml("#FF6600")
                    MAD_Propz.range_panel_3.BackColor = ColorTranslator.FromHtml("#FF9900")

                    MAD_Propz.range_panel_4.BackColor = ColorTranslator.FromHtml("#FFCC00")
                    MAD_Propz.range_panel_5.BackColor = ColorTranslator.FromHtml("#FFCC99")
                    MAD_Propz.range_panel_6.BackColor = ColorTranslator.FromHtml("#FFFFCC")

                    MAD_Propz.range_panel_7.BackColor = ColorTranslator.FromHtml("#CCFFCC")
                    MAD_Propz.range_panel_8.BackColor = ColorTranslator.FromHtml("#99CCFF")
                    MAD_Propz.range_panel_9.BackColor = ColorTranslator.FromHtml("#3366FF")

                    'No reversal needed to be applied to max and min labels
                    If max_min_hidden = False Then
                        MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor
                        MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_max_index).MarkerColor

                        MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelBorderColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor
                        MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).LabelForeColor = _
                            MAD_Propz.Chart.Series("epszz").Points(epszz_min_index).MarkerColor
                    End If


                Next
            End If

        End If

    End Sub

    'Calls sub to unlock main form when current subform is closed
    Private Sub Range_Toggles_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MAD_Propz.Enabled = True
    End Sub

    'Show/hide stress or strain contour range panels
    Private Sub Show_Hide_Rang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show_Hide_Rang.Click

        'If no contour results have been posted yet
        If sigzz_toggle = False And epszz_toggle = False Then
            MsgBox("Please post a stress or strain plot first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If range_hidden = True Then
            show_range()
        Else
            hide_range()
        End If

    End Sub
End Class
