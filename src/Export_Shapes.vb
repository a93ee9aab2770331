' Exports chart shapes to text files: the load handler lists every shape plus two fixed entries,
' and OK asks for a folder and calls export once for the chosen shape or once per shape. Opening
' the dialog disables MAD_Propz and closing it re-enables it. The shape arrays (shape_names,
' shape_types, shape_colors, sect_props, shape_form_data) are read by 1-based index up to
' num_shapes. Each .shp file holds a header line, section and form data, then the chart's X,Y
' points for that shape.
Imports System.IO

Public Class Export_Shapes
    Private Sub Export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, idx As Integer
        i = 0
        MAD_Propz.Enabled = False
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.TopMost = True
        'shift the form to the left by 14% of the width of the form, and down by 12% of the height
        'because windows bases everything at the top left of the form...
        Dim dialog_loc As Point = MAD_Propz.Toolbox.PointToScreen(New Point(0, 0))
        ' For example, a 500 by 400 form moves 70 pixels left and 48 pixels down from the
        ' toolbox's top-left screen corner.
        dialog_loc.X -= 0.14 * Me.Width
        dialog_loc.Y += 0.12 * Me.Height
        'now send the new location to the form:
        Me.Location = dialog_loc

        ' Shape names fill indices 1 to num_shapes, and the two fixed entries come last; the
        ' handlers below recognise them only by this exact text.
        For i = 1 To num_shapes
            Shape_List.Items.Add(shape_names(i))
        Next
        Shape_List.Items.Add("Choose shape from chart")
        Shape_List.Items.Add("EXPORT ALL SHAPES")
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub Export_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MAD_Propz.Enabled = True
    End Sub

    Private Sub Shape_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shape_List.SelectedIndexChanged
        Dim idx As Integer
        idx = 0
        ' Picking this entry hands control back to the main form: this dialog is disabled and sent
        ' behind, the chart is enlarged, and waiting_for_shape_selection is raised.
        If Shape_List.Text = "Choose shape from chart" Then
            Call clear_stress_strain_plots()
            Me.Enabled = False
            Me.SendToBack()
            MAD_Propz.Enabled = True
            MAD_Propz.BringToFront()
            Call make_chart_big()
            waiting_for_shape_selection = True
        End If
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        ' An empty Text means nothing is selected, so no folder prompt is shown.
        If Shape_List.Text = "Choose shape from chart" Or Shape_List.Text = "" Then
            MsgBox("Please select shape(s) for data export.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Dim invalidChars As Boolean

            With FolderBrowserDialog1
                .Description() = "Please Select a Directory to Export Shape Data"
                .SelectedPath() = Directory.GetCurrentDirectory()
                .ShowNewFolderButton() = False
            End With
            Dim fulldirpath As String

            Dim DIR_RESULT As DialogResult = FolderBrowserDialog1.ShowDialog()

            If DIR_RESULT = DialogResult.OK Then
                fulldirpath = FolderBrowserDialog1.SelectedPath

                ' Every shape gets its own file, so each can raise its own overwrite prompt and
                ' success message.
                If Shape_List.Text = "EXPORT ALL SHAPES" Then
                    Dim n As Integer
                    For n = 1 To num_shapes
                        export(shape_names(n), fulldirpath)
                    Next
                Else
                    export(Shape_List.Text, fulldirpath)
                End If
            End If
        End If
        'CALL EXPORT FUNCTION
    End Sub

    Private Sub export(ByVal shp As String, ByVal dir As String)
        Dim outputstr As String
        Dim stream As FileStream

        Dim x, j, datasets, i As Integer
        Dim filename As String
        Dim current_series As System.Windows.Forms.DataVisualization.Charting.Series

        Dim oWrite As System.IO.StreamWriter


        ' x ends on the first shape whose name matches, so with duplicate names the first entry's
        ' data is written.
        For x = 1 To num_shapes
            If shape_names(x) = shp Then
                Exit For
            End If
        Next

        ' For example, folder C:\data and shape Beam1 give C:\data\Beam1.shp.
        filename = dir & "\" & shp & ".shp"
        Try
            If File.Exists(filename) Then
                Dim DIALOG_RESULT As DialogResult = MessageBox.Show("A file for the shape '" & shp & "' already exists, do you wish to overwrite?", "Confirm File Overwrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' FileMode.Create empties an existing file, which is why overwriting is confirmed
                ' first.
                If DIALOG_RESULT = DialogResult.Yes Then
                    stream = New FileStream(filename, FileMode.Create, FileAccess.ReadWrite)
                ElseIf DIALOG_RESULT = DialogResult.No Then
                    MsgBox("A file for the shape '" & shp & "' could not be created.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                stream = New FileStream(filename, FileMode.Create, FileAccess.ReadWrite)
            End If
            oWrite = New System.IO.StreamWriter(stream, System.Text.Encoding.Default)


            ' The header line has the shape name, type, colour and the current units_toggle value,
            ' all separated by commas.
            outputstr = "*SHAPE," & shp & "," & shape_types(x) & "," & shape_colors(x) & "," & units_toggle
            oWrite.WriteLine(outputstr)

            oWrite.WriteLine("********** FORM DATA **********")

            ' Only section property 0 and properties 16 to 20 are written, on one comma-separated
            ' line.
            outputstr = sect_props(x, 0) & "," & sect_props(x, 16) & "," & sect_props(x, 17) & "," & sect_props(x, 18) & "," & sect_props(x, 19) & "," & sect_props(x, 20)
            oWrite.WriteLine(outputstr)

            ' Form data values 1 to 20 are written as four lines of five values each (1-5, 6-10,
            ' 11-15, 16-20).
            outputstr = shape_form_data(x, 1)
            For j = 2 To 5
                outputstr &= "," & shape_form_data(x, j)
            Next
            oWrite.WriteLine(outputstr)
            outputstr = Nothing
            outputstr = shape_form_data(x, 6)
            For j = 7 To 10
                outputstr &= "," & shape_form_data(x, j)
            Next
            oWrite.WriteLine(outputstr)
            outputstr = Nothing
            outputstr = shape_form_data(x, 11)
            For j = 12 To 15
                outputstr &= "," & shape_form_data(x, j)
            Next
            oWrite.WriteLine(outputstr)
            outputstr = Nothing
            outputstr = shape_form_data(x, 16)
            For j = 17 To 20
                outputstr &= "," & shape_form_data(x, j)
            Next
            oWrite.WriteLine(outputstr)
            outputstr = Nothing

            oWrite.WriteLine("********** X,Y COORDS **********")

            ' The chart series is looked up by the shape's name, and each point is written as its
            ' X value and its first Y value.
            current_series = MAD_Propz.Chart.Series(shp)
            datasets = current_series.Points.Count
            For i = 0 To datasets - 1
                outputstr = current_series.Points(i).XValue & "," & current_series.Points(i).YValues(0)
                oWrite.WriteLine(outputstr)
                outputstr = Nothing
            Next

            ' Closing the writer also flushes buffered text to the file.
            oWrite.Close()

            MsgBox("The file '" & shp & ".shp' was successfully created here:" & _
            vbCrLf & vbCrLf & dir & "\", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Any failure, such as a denied folder or a missing series, closes the stream if it
            ' was opened and shows one generic message.
            If stream IsNot Nothing Then
                Try
                    stream.Close()
                Catch
                End Try
            End If
            MsgBox("Error opening file, please check folder access privileges and try again.", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
