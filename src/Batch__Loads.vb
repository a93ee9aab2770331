' Manages a set of batch loadcases, each a name plus six loads. It imports them from
' comma-separated text, computes each case's extreme axial strain and stress with their locations
' over sample points of the section, and exports everything to a fixed-width results file.
' Imported data goes into the shared batch_names and batch_loads arrays and into the grid.
' calc_batch_stresses then fills batch_results and the bb_ envelope values, which the form copies
' into both grids. batch_cases counts stored cases and batch_results_num counts computed ones, so
' a calculation resumes at batch_results_num + 1 and appended cases are added without recomputing
' earlier ones. Double-clicking a case or an envelope row makes its loads current on the main
' window and replots there.
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Strings
Imports System.Text
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Form with two grids: Loads_DB holds one row per case (column 0 case number, 1 name, 2 to 7 the
''' six loads, 8 onward results), and maxmin holds the envelope of extremes across all computed
''' cases.
''' </summary>
Public Class Batch__Loads

    ''' <summary>
    ''' Sets unit-dependent column headers, builds the eight-row maxmin grid, and fills Loads_DB
    ''' from the shared arrays, calculating any pending cases when shapes exist.
    ''' </summary>
    Private Sub Batch_Loads_Load(sender As Object, e As EventArgs) Handles Me.Load
        Loads_Toolbox.Enabled = False 'prevents the calculate button from being used before the form is closed
        Loads_Toolbox.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)

        'dealing with units
        If units_toggle = "metric" Then
            ' Only the exact string "metric" selects these SI labels; any other value of
            ' units_toggle gives the imperial labels in the Else branch.
            Vx.HeaderText = "Vx" & vbCrLf & "(N)"
            Vy.HeaderText = "Vy" & vbCrLf & "(N)"
            Pz.HeaderText = "Pz" & vbCrLf & "(N)"
            Mx.HeaderText = "Mx" & vbCrLf & "(N-mm)"
            Myy.HeaderText = "My" & vbCrLf & "(N-mm)"
            Mz.HeaderText = "Mz" & vbCrLf & "(N-mm)"

            Sigzz_min_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigzz_min_y.HeaderText = "y" & vbCrLf & "(mm)"
            Sigzz_max_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigzz_max_y.HeaderText = "y" & vbCrLf & "(mm)"
            epszz_min_x.HeaderText = "x" & vbCrLf & "(mm)"
            epszz_min_y.HeaderText = "y" & vbCrLf & "(mm)"
            epszz_max_x.HeaderText = "x" & vbCrLf & "(mm)"
            epszz_max_y.HeaderText = "y" & vbCrLf & "(mm)"

            Sigxz_min_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigxz_min_y.HeaderText = "y" & vbCrLf & "(mm)"
            Sigxz_max_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigxz_max_y.HeaderText = "y" & vbCrLf & "(mm)"

            Sigyz_min_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigyz_min_y.HeaderText = "y" & vbCrLf & "(mm)"
            Sigyz_max_x.HeaderText = "x" & vbCrLf & "(mm)"
            Sigyz_max_y.HeaderText = "y" & vbCrLf & "(mm)"

            Sigzz_min.HeaderText = "sigzz min (MPa)"
            Sigzz_max.HeaderText = "sigzz max (MPa)"

            Sigxz_min.HeaderText = "sigxz min (MPa)"
            Sigxz_max.HeaderText = "sigxz max (MPa)"

            Sigyz_min.HeaderText = "sigyz min (MPa)"
            Sigyz_max.HeaderText = "sigyz max (MPa)"

        Else
            Vx.HeaderText = "Vx" & vbCrLf & "(lbs)"
            Vy.HeaderText = "Vy" & vbCrLf & "(lbs)"
            Pz.HeaderText = "Pz" & vbCrLf & "(lbs)"
            Mx.HeaderText = "Mx" & vbCrLf & "(in-lbs)"
            Myy.HeaderText = "My" & vbCrLf & "(in-lbs)"
            Mz.HeaderText = "Mz" & vbCrLf & "(in-lbs)"

            Sigzz_min_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigzz_min_y.HeaderText = "y" & vbCrLf & "(in)"
            Sigzz_max_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigzz_max_y.HeaderText = "y" & vbCrLf & "(in)"
            epszz_min_x.HeaderText = "x" & vbCrLf & "(in)"
            epszz_min_y.HeaderText = "y" & vbCrLf & "(in)"
            epszz_max_x.HeaderText = "x" & vbCrLf & "(in)"
            epszz_max_y.HeaderText = "y" & vbCrLf & "(in)"

            Sigxz_min_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigxz_min_y.HeaderText = "y" & vbCrLf & "(in)"
            Sigxz_max_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigxz_max_y.HeaderText = "y" & vbCrLf & "(in)"

            Sigyz_min_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigyz_min_y.HeaderText = "y" & vbCrLf & "(in)"
            Sigyz_max_x.HeaderText = "x" & vbCrLf & "(in)"
            Sigyz_max_y.HeaderText = "y" & vbCrLf & "(in)"

            Sigzz_min.HeaderText = "sigzz min (ksi)"
            Sigzz_max.HeaderText = "sigzz max (ksi)"

            Sigxz_min.HeaderText = "sigxz min (ksi)"
            Sigxz_max.HeaderText = "sigxz max (ksi)"

            Sigyz_min.HeaderText = "sigyz min (ksi)"
            Sigyz_max.HeaderText = "sigyz max (ksi)"
        End If

        Loads_DB.Rows.Clear()
        ' Every cell is shown in scientific format with three decimals except the case-number
        ' column 0; in maxmin, column 4 also holds a loadcase number and is shown as an integer.
        Loads_DB.DefaultCellStyle.Format = "0.000e+0"
        Loads_DB.Columns(0).DefaultCellStyle.Format = "0"
        maxmin.DefaultCellStyle.Format = "0.000e+0"
        maxmin.Columns(0).DefaultCellStyle.Format = "0"
        maxmin.Columns(4).DefaultCellStyle.Format = "0"

        maxmin.Rows.Clear()
        ' Rows alternate min and max: odd i gives "min", so i = 1 fills row 0 and i = 2 fills row
        ' 1 with "max". Rows 0 and 1 are sigzz, rows 2 and 3 are epszz, and rows 4 to 7 only ever
        ' get "Coming Soon".
        For i = 1 To 8
            maxmin.Rows.Add()
            If i Mod 2 <> 0 Then
                maxmin.Rows(i - 1).Cells(0).Value = "min"
            Else
                maxmin.Rows(i - 1).Cells(0).Value = "max"
            End If
        Next
        ' Each min/max pair shares one colour so the four quantities read as separate bands.
        maxmin.Rows(0).DefaultCellStyle.BackColor = Drawing.Color.NavajoWhite
        maxmin.Rows(1).DefaultCellStyle.BackColor = Drawing.Color.NavajoWhite
        maxmin.Rows(2).DefaultCellStyle.BackColor = Drawing.Color.PaleGreen
        maxmin.Rows(3).DefaultCellStyle.BackColor = Drawing.Color.PaleGreen
        maxmin.Rows(4).DefaultCellStyle.BackColor = Drawing.Color.PaleGoldenrod
        maxmin.Rows(5).DefaultCellStyle.BackColor = Drawing.Color.PaleGoldenrod
        maxmin.Rows(6).DefaultCellStyle.BackColor = Drawing.Color.Thistle
        maxmin.Rows(7).DefaultCellStyle.BackColor = Drawing.Color.Thistle

        ' With no stored cases the grid gets 31 blank rows numbered 1 to 31; otherwise exactly
        ' batch_cases rows are built from the 1-based arrays.
        If batch_cases = 0 Then
            For i = 0 To 30
                Loads_DB.Rows.Add()
                Loads_DB.Rows(i).Cells(0).Value = i + 1
            Next

        Else
            For i = 1 To batch_cases
                Loads_DB.Rows.Add()
                ' Array index i maps to grid row i - 1, so case 1 sits in row 0.
                Loads_DB.Rows(i - 1).Cells(0).Value = i
                Loads_DB.Rows(i - 1).Cells(1).Value = batch_names(i)
                For j = 1 To 6
                    ' Load j goes to column j + 1, so load 1 lands in column 2 and load 6 in
                    ' column 7.
                    Loads_DB.Rows(i - 1).Cells(j + 1).Value = batch_loads(i, j)
                Next
            Next

            ' If every stored case already has results they are copied straight in; otherwise,
            ' with at least one shape, calc_batch_stresses resumes at the first uncomputed case
            ' and writes the grid itself. With no shapes the result columns stay empty.
            If batch_results_num = batch_cases Then
                For i = 1 To batch_results_num
                    For j = 1 To 12
                        ' Results 1 to 12 fill columns 8 to 19, and columns 20 to 31 get the
                        ' placeholder text.
                        Loads_DB.Rows(i - 1).Cells(j + 7).Value = batch_results(i, j)
                    Next
                    For j = 13 To 24
                        Loads_DB.Rows(i - 1).Cells(j + 7).Value = "Coming Soon"
                    Next
                Next

            ElseIf num_shapes > 0 Then
                calc_batch_stresses()
            End If

        End If

        Loads_DB.ClearSelection()

        ' The envelope appears only when shapes exist and at least one case has been computed; the
        ' bb_ values are those left by the last calc_batch_stresses run. Column 1 is the value, 2
        ' and 3 its x and y, 4 the case number that maxmin_CellDoubleClick reads back, 5 the case
        ' name.
        If num_shapes > 0 And batch_results_num > 0 Then
            maxmin.Rows(0).Cells(1).Value = bb_sigzz_min
            maxmin.Rows(1).Cells(1).Value = bb_sigzz_max
            maxmin.Rows(2).Cells(1).Value = bb_epszz_min
            maxmin.Rows(3).Cells(1).Value = bb_epszz_max

            maxmin.Rows(0).Cells(2).Value = bb_sigzz_min_x
            maxmin.Rows(1).Cells(2).Value = bb_sigzz_max_x
            maxmin.Rows(2).Cells(2).Value = bb_epszz_min_x
            maxmin.Rows(3).Cells(2).Value = bb_epszz_max_x

            maxmin.Rows(0).Cells(3).Value = bb_sigzz_min_y
            maxmin.Rows(1).Cells(3).Value = bb_sigzz_max_y
            maxmin.Rows(2).Cells(3).Value = bb_epszz_min_y
            maxmin.Rows(3).Cells(3).Value = bb_epszz_max_y

            maxmin.Rows(0).Cells(4).Value = bb_sigzz_min_lc
            maxmin.Rows(1).Cells(4).Value = bb_sigzz_max_lc
            maxmin.Rows(2).Cells(4).Value = bb_epszz_min_lc
            maxmin.Rows(3).Cells(4).Value = bb_epszz_max_lc

            maxmin.Rows(0).Cells(5).Value = bb_sigzz_min_name
            maxmin.Rows(1).Cells(5).Value = bb_sigzz_max_name
            maxmin.Rows(2).Cells(5).Value = bb_epszz_min_name
            maxmin.Rows(3).Cells(5).Value = bb_epszz_max_name

            For i = 4 To 7
                For j = 1 To 5
                    maxmin.Rows(i).Cells(j).Value = "Coming Soon"
                Next
            Next
        End If

        maxmin.ClearSelection()

    End Sub

    ''' <summary>
    ''' Re-enables the toolbox that the Load handler disabled, whichever way this form closes.
    ''' </summary>
    Private Sub Batch_Loads_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Loads_Toolbox.Enabled = True
        Loads_Toolbox.TopMost = True
    End Sub

    ''' <summary>
    ''' Reading happens in the dialog's FileOk handler. After the dialog returns, any uncomputed
    ''' cases are calculated, so a cancelled dialog still starts a calculation when cases are
    ''' pending.
    ''' </summary>
    Private Sub import_Click(sender As Object, e As EventArgs) Handles import.Click
        Loads_DB.Focus()

        'set the options for the open file dialog
        OpenFileDialog1.Title = "Please Select a Text/CSV File to Import Loadcase Data from"
        ' Clearing FileName stops a previous choice from being offered again.
        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()      'start directory
        OpenFileDialog1.Filter = "CSV Text Files|*.txt;*.csv|All Files|*.*"

        'show the open file dialog
        OpenFileDialog1.ShowDialog()

        ' Without shapes, imported cases keep empty result columns until a later calculation.
        If num_shapes > 0 And batch_cases <> batch_results_num Then
            calc_batch_stresses()
        End If

        Loads_DB.ClearSelection()
        Me.BringToFront()
        Me.TopMost = True       'apparently, this forces the window to the front, even if another window is topmost

    End Sub

    ''' <summary>
    ''' Runs only when the user confirms a file. It chooses replace or append, then parses each
    ''' record as seven comma-separated fields: a name followed by six numeric loads in Loads_DB
    ''' column order.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

        Dim datainput As String = OpenFileDialog1.FileName.ToString

        If datainput IsNot Nothing Then

            Dim how As DialogResult
            Dim startcase As Integer
            Dim line_count As Integer

            ' With cases present, Yes clears the grid and results and restarts numbering, No keeps
            ' them and writes new rows after the last stored case, and Cancel leaves everything
            ' unchanged.
            If batch_cases > 0 Then
                how = MessageBox.Show("Do you wish to replace the current loadcase data (Yes) or append (No) it with the loadcase data from the imported file?", _
                                      "Replace or Append?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                If how = Windows.Forms.DialogResult.Yes Then
                    Loads_DB.Rows.Clear()
                    Section_Stresses.clear_batch_results()
                    startcase = 0
                    line_count = 1
                    batch_cases = 0

                ElseIf how = Windows.Forms.DialogResult.No Then
                    startcase = batch_cases
                    line_count = 1

                Else
                    Exit Sub
                End If

            Else
                ' With no stored cases the import always replaces, which also removes the 31
                ' placeholder rows.
                Loads_DB.Rows.Clear()
                Section_Stresses.clear_batch_results()
                startcase = 0
                line_count = 1
                batch_cases = 0
            End If
            Dim error_count As Integer = 0
            ' The whole file is read here only to size the progress bar; the parser below reads it
            ' again for the data.
            Dim lines() As String = IO.File.ReadAllLines(datainput)
            Dim parts() As String

            p_bar.Show()
            p_bar.TopMost = True
            p_bar.ProgressBar1.Maximum = lines.Length

            Using MyReader As New FileIO.TextFieldParser(OpenFileDialog1.FileName.ToString)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.TrimWhiteSpace = True
                MyReader.SetDelimiters(",")
                While Not MyReader.EndOfData
                    Try
                        parts = MyReader.ReadFields()

                        ' The limit is checked before the current record is examined, so five bad
                        ' records are reported and skipped, and the import stops at the next
                        ' record read, good or bad.
                        If error_count > 4 Then
                            MsgBox("Too many format errors. File import has been terminated.", MsgBoxStyle.Exclamation)
                            Exit While
                        ElseIf parts.Count <> 7 Then
                            ' Each skipped record counts toward the limit of five errors.
                            MsgBox("Format error (more or less than 7 fields found) with line " & line_count & ". This line will be ignored", MsgBoxStyle.Exclamation)
                            error_count += 1
                        ElseIf Not (IsNumeric(parts(1)) And IsNumeric(parts(2)) And IsNumeric(parts(3)) And IsNumeric(parts(4)) And IsNumeric(parts(5)) And IsNumeric(parts(6))) Then
                            MsgBox("Format error (non-numeric loads data found) with line " & line_count & ". This line will be ignored", MsgBoxStyle.Exclamation)
                            error_count += 1
                        Else
                            ' The cap counts every grid row, including rows kept on append.
                            ' clear_Click resets the arrays over indices 1 to 5000, the same
                            ' limit.
                            If Loads_DB.RowCount >= 5000 Then
                                MsgBox("The maximum number of batch loadcases (5000) has been reached. File import has been terminated.", MsgBoxStyle.Exclamation)
                                Exit While
                            Else
                                Loads_DB.Rows.Add()
                                ' startcase is the 0-based grid row, and startcase + 1 is the
                                ' displayed case number; batch_cases + 1 is the 1-based array
                                ' slot. Replace mode starts both counters at 0 and append mode
                                ' starts startcase at batch_cases, so row k always pairs with slot
                                ' k + 1.
                                Loads_DB.Rows(startcase).Cells(0).Value = startcase + 1
                                Loads_DB.Rows(startcase).Cells(1).Value = parts(0)
                                batch_names(batch_cases + 1) = parts(0)
                                For i = 1 To 6
                                    ' The same Val result goes to both the grid and batch_loads,
                                    ' so the two always hold identical numbers.
                                    Loads_DB.Rows(startcase).Cells(i + 1).Value = Val(parts(i))
                                    batch_loads(batch_cases + 1, i) = Val(parts(i))
                                Next
                                batch_cases += 1
                                startcase += 1
                            End If
                        End If
10:                     p_bar.p_label.Text = "Importing line number " & line_count & "\" & lines.Length
                        p_bar.Refresh()
                        p_bar.ProgressBar1.Value = line_count
                        line_count += 1
                    Catch ex As MalformedLineException
                        ' Rows added before the malformed line are kept; p_bar is closed below.
                        MsgBox("File format not valid. Please correct and re-open file.")
                        Exit While
                    Finally
                    End Try
                End While
            End Using
        End If
50:     p_bar.Close()

    End Sub


    ''' <summary>
    ''' Closing raises FormClosed, which re-enables the toolbox.
    ''' </summary>
    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the number or name cell of a data row (the header row has index -1 and is
    ''' ignored) makes that row's loads current, closes this form and the toolbox, recalculates, and
    ''' shows the sigzz plot with its extremes.
    ''' </summary>
    Private Sub Loads_DB_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Loads_DB.CellDoubleClick

        If e.ColumnIndex <= 1 And e.RowIndex >= 0 Then
            ' Plotting needs at least one shape, so the loads are not transferred without one.
            If num_shapes = 0 Then
                MsgBox("Please add a shape to the section first if you wish to plot stress/strain contours.", MsgBoxStyle.Exclamation)
                Loads_DB.Focus()
                Loads_DB.ClearSelection()
            Else
                ' Grid columns 2 to 7 map to sect_loads(1) to sect_loads(6), the order the main
                ' window's six load boxes use below.
                sect_loads(1) = Loads_DB.Rows(e.RowIndex).Cells(2).Value
                sect_loads(2) = Loads_DB.Rows(e.RowIndex).Cells(3).Value
                sect_loads(3) = Loads_DB.Rows(e.RowIndex).Cells(4).Value
                sect_loads(4) = Loads_DB.Rows(e.RowIndex).Cells(5).Value
                sect_loads(5) = Loads_DB.Rows(e.RowIndex).Cells(6).Value
                sect_loads(6) = Loads_DB.Rows(e.RowIndex).Cells(7).Value

                'pop the loads onto the main window
                MAD_Propz.Loads_row2.Controls("Vx_value").Text = Format(sect_loads(1), "0.000e+0")
                MAD_Propz.Loads_row2.Controls("Vy_value").Text = Format(sect_loads(2), "0.000e+0")
                MAD_Propz.Loads_row2.Controls("Pz_value").Text = Format(sect_loads(3), "0.000e+0")
                MAD_Propz.Loads_row2.Controls("Mx_value").Text = Format(sect_loads(4), "0.000e+0")
                MAD_Propz.Loads_row2.Controls("My_value").Text = Format(sect_loads(5), "0.000e+0")
                MAD_Propz.Loads_row2.Controls("Mz_value").Text = Format(sect_loads(6), "0.000e+0")

                'close the Loads_DB and toolbox
                Me.Close()
                Loads_Toolbox.Close()

                ' The main window is re-enabled before calc_stresses runs on the new sect_loads.
                MAD_Propz.Enabled = True
                calc_stresses()

                'update the chart
                sigzz_toggle = False
                ' sigzz_toggle is cleared just before the Sigma_zz button is clicked in code, so
                ' the click starts from the cleared state.
                MAD_Propz.Sigma_zz.PerformClick()
                show_max_min()
                max_min_hidden = False
                MAD_Propz.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, removes every loadcase and result and returns the grid to the 31 blank
    ''' numbered rows that Load builds when there are no cases.
    ''' </summary>
    Private Sub clear_Click(sender As Object, e As EventArgs) Handles clear.Click

        If batch_cases = 0 Then
            MsgBox("There are no loadcases to clear.", MsgBoxStyle.Exclamation)
            Loads_DB.Focus()
            Loads_DB.ClearSelection()
        Else
            Dim resp As DialogResult
            resp = MessageBox.Show("Are you sure you wish to delete all batch loadcases?", "Confirm Deletion", MessageBoxButtons.YesNo)
            If resp = Windows.Forms.DialogResult.No Then
                Loads_DB.Focus()
                Loads_DB.ClearSelection()
            ElseIf resp = Windows.Forms.DialogResult.Yes Then
                Loads_DB.Rows.Clear()
                For i = 0 To 30
                    Loads_DB.Rows.Add()
                    Loads_DB.Rows(i).Cells(0).Value = i + 1
                Next
                Loads_DB.Focus()
                Loads_DB.ClearSelection()

                ' Zeroing both counts makes the next import start fresh and the next calculation
                ' begin at case 1.
                batch_cases = 0
                batch_results_num = 0

                ' Slots 1 to 5000 are reset, loads and results to 1 and names to empty. The bb_
                ' envelope values are left as they are, but the next calculation from case 1
                ' reinitialises them.
                For i = 1 To 5000
                    For j = 1 To 6
                        batch_loads(i, j) = 1
                    Next
                    For j = 1 To 24
                        batch_results(i, j) = 1
                    Next
                    batch_names(i) = ""
                Next

                ' Columns 1 to 5 are emptied in all eight rows, which keeps the min/max labels in
                ' column 0.
                For i = 1 To 8
                    For j = 1 To 5
                        maxmin.Rows(i - 1).Cells(j).Value = ""
                    Next
                Next
                maxmin.ClearSelection()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds, for each uncomputed loadcase, the extreme sigzz and epszz over sample points of the
    ''' section, with their locations, and merges them into the all-case envelope. Sample points are
    ''' gathered once: each vertex of each shape's chart series plus a regular grid of interior
    ''' points, each tagged with its shape's factor sect_props(i, 0). The first pending case is
    ''' evaluated while gathering; then every pending case, that one included, is evaluated over the
    ''' stored points. Only loads 3, 4 and 5 (Pz, Mx, My) enter the formula.
    ''' </summary>
    Public Sub calc_batch_stresses()

        'set up variables for stress/strain calculations
        Dim EIxx, EIyy, Pz_ans, Mx_ans, My_ans As Double
        Dim q, r, epszz_temp, sigzz_temp, EA, test_x, test_y As Double
        Dim min, max, xmin_pt, xmax_pt, ymin_pt, ymax_pt As Double
        Dim minlong, maxlong, xminlong, xmaxlong, yminlong, ymaxlong As Double
        Dim EIxy, shape_modulus, x_bar, y_bar, xloc, yloc As Double
        Dim shape_xmin, shape_xmax, shape_ymin, shape_ymax As Double
        Dim i, j, h, m As Integer
        ' h is the next free index, so at most 40006 points can be stored.
        Dim x_array(40005), y_array(40005), area(40005) As Double       'these need to be dimensioned to expected small interval maximum
        Dim temp_dir(9) As String

        Dim section_point As DataVisualization.Charting.DataPoint

        ' Without shapes there are no sample points, so nothing is calculated or changed.
        If num_shapes = 0 Then
            MsgBox("Please add a shape to the section first.", MsgBoxStyle.Exclamation)
            Loads_DB.Focus()
            Loads_DB.ClearSelection()

        Else
            ' The main window and this form are disabled while the loops run; only this form is
            ' re-enabled at the end of the method.
            p_bar.Show()
            p_bar.TopMost = True
            MAD_Propz.Enabled = False
            Me.Enabled = False

            'set the progress bar values
            p_bar.ProgressBar1.Maximum = batch_cases
            ' Starting at the count already done shows earlier cases as complete on a resumed run.
            p_bar.ProgressBar1.Value = batch_results_num

            'perform initial small incements calculations
            minlong = 1000000000000000
            ' minlong and maxlong track sigzz, min and max track epszz, and each starts at plus or
            ' minus 1e15 so the first point replaces it.
            maxlong = -1000000000000000
            min = 1000000000000000
            max = -1000000000000000

            h = 0

            ' Grid steps divide the whole section's extent by the resolution; for example xmin 0,
            ' xmax 10 and res_x 20 give a step of 0.5, applied inside each shape's own bounds.
            test_x = (xmax - xmin) / res_x
            test_y = (ymax - ymin) / res_y

            'define section constants
            EIxx = sect_props(0, 8)
            ' Row 0 of sect_props supplies the stiffnesses, EA and centroid used for every shape;
            ' rows 1 and up supply only each shape's factor.
            EIyy = sect_props(0, 9)
            EIxy = sect_props(0, 10)
            EA = sect_props(0, 7)
            x_bar = sect_props(0, 2)
            y_bar = sect_props(0, 3)

            ' The next uncomputed case drives the geometry scan; after 3 computed cases, for
            ' example, this is case 4.
            batch_results_num += 1
            Pz_ans = batch_loads(batch_results_num, 3)
            Mx_ans = batch_loads(batch_results_num, 4)
            My_ans = batch_loads(batch_results_num, 5)

            ''''''''''''''''''''loop through shapes''''''''''''''''''''
            For i = 1 To num_shapes
                ' The x bounds come from shape_min_x and shape_max_x, and the y bounds from the
                ' lowest and highest Y of the shape's chart points.
                shape_xmin = shape_min_x(i)
                shape_xmax = shape_max_x(i)
                shape_ymin = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMinByValue.YValues(0)
                shape_ymax = MAD_Propz.Chart.Series(shape_names(i)).Points.FindMaxByValue.YValues(0)

                ' This factor converts strain to stress for every point of the shape and is stored
                ' per point in area(), which therefore holds factors, not areas.
                shape_modulus = sect_props(i, 0)

                ''''''''''''''''''''''''''check if node is in section and save coordinates/check max/min for actual nodes''''''''''''''''''''''''''
                For Each section_point In MAD_Propz.Chart.Series(shape_names(i)).Points

                    ' Each vertex of the series is a sample point, taken exactly as plotted.
                    xloc = section_point.XValue
                    yloc = section_point.YValues(0)
                    ' Offsets are measured from the section centroid sect_props(0, 2..3) as
                    ' centroid minus point, so their sign matters in the formula.
                    q = x_bar - xloc
                    r = y_bar - yloc
                    ' With EIxy = 0 this reduces to 1000 * (My/EIyy * q - Mx/EIxx * r) + 1000 *
                    ' Pz/EA. For example, Pz = 2, EA = 4 and no moments give 500 before
                    ' Stress_Adj. The values are Doubles, so a zero denominator EIxx*EIyy - EIxy^2
                    ' gives Infinity or NaN rather than an exception.
                    epszz_temp = 1000 * (-((-My_ans * EIxx - Mx_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2)) * q - (Mx_ans * EIyy + My_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2) * r) + 1000 * Pz_ans / EA
                    epszz_temp = Stress_Adj * epszz_temp         ' *** insert stress adjust if applicable ***
                    ' This is scaled by the shape's own factor sect_props(i, 0). For example,
                    ' epszz_temp = 500 and shape_modulus = 2 give 1.
                    sigzz_temp = epszz_temp * shape_modulus / 1000
                    ' Storing the point lets later cases reuse it without scanning the geometry
                    ' again.
                    x_array(h) = xloc
                    y_array(h) = yloc
                    area(h) = shape_modulus
                    h += 1

                    ''''''''sigzz section'''''''
                    If sigzz_temp < minlong Then
                        ' The comparisons are strict, so when two points tie, the first one found
                        ' keeps the location.
                        minlong = sigzz_temp
                        xminlong = xloc
                        yminlong = yloc
                    End If
                    If sigzz_temp > maxlong Then
                        maxlong = sigzz_temp
                        xmaxlong = xloc
                        ymaxlong = yloc
                    End If

                    ''''''''epszz section'''''''
                    If epszz_temp < min Then
                        min = epszz_temp
                        xmin_pt = xloc
                        ymin_pt = yloc
                    End If
                    If epszz_temp > max Then
                        max = epszz_temp
                        xmax_pt = xloc
                        ymax_pt = yloc
                    End If
                Next
                ''''''''''''''''''''''''''check if node is in section and save coordinates/check max/min for additional nodes''''''''''''''''''''''''''

                For xloc = shape_xmin To shape_xmax Step test_x
                    ' Grid points start at each shape's lower bounds and step by test_x and test_y
                    ' up to the upper bounds.
                    For yloc = shape_ymin To shape_ymax Step test_y
                        ' Only points that Point_in_Chart_Polygon places inside this shape's
                        ' series are sampled.
                        If Point_in_Chart_Polygon(xloc, yloc, MAD_Propz.Chart.Series(shape_names(i))) Then
                            q = x_bar - xloc
                            r = y_bar - yloc
                            epszz_temp = 1000 * (-((-My_ans * EIxx - Mx_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2)) * q - (Mx_ans * EIyy + My_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2) * r) + 1000 * Pz_ans / EA
                            epszz_temp = Stress_Adj * epszz_temp         ' *** insert stress adjust if applicable ***
                            sigzz_temp = epszz_temp * shape_modulus / 1000
                            x_array(h) = xloc
                            y_array(h) = yloc
                            area(h) = shape_modulus
                            h += 1

                            ''''''''sigzz section'''''''
                            If sigzz_temp < minlong Then
                                minlong = sigzz_temp
                                xminlong = xloc
                                yminlong = yloc
                            End If
                            If sigzz_temp > maxlong Then
                                maxlong = sigzz_temp
                                xmaxlong = xloc
                                ymaxlong = yloc
                            End If

                            ''''''''epszz section'''''''
                            If epszz_temp < min Then
                                min = epszz_temp
                                xmin_pt = xloc
                                ymin_pt = yloc
                            End If
                            If epszz_temp > max Then
                                max = epszz_temp
                                xmax_pt = xloc
                                ymax_pt = yloc
                            End If
                        End If
                    Next
                Next
                ''''''''''''''''''''''''''check if node is in section and save coordinates/check max/min for additional stress nodes''''''''''''''''''''''''''

            Next
            ''''''''''''''''''''loop through shapes''''''''''''''''''''

            h -= 1
            ' After the decrement h is the last filled index, which bounds the reuse loop. Result
            ' columns hold 1 to 3 the sigzz min with its x and y, 4 to 6 the sigzz max, 7 to 9 the
            ' epszz min, and 10 to 12 the epszz max.
            batch_results(batch_results_num, 1) = minlong
            batch_results(batch_results_num, 2) = xminlong
            batch_results(batch_results_num, 3) = yminlong
            batch_results(batch_results_num, 4) = maxlong
            batch_results(batch_results_num, 5) = xmaxlong
            batch_results(batch_results_num, 6) = ymaxlong
            batch_results(batch_results_num, 7) = min
            batch_results(batch_results_num, 8) = xmin_pt
            batch_results(batch_results_num, 9) = ymin_pt
            batch_results(batch_results_num, 10) = max
            batch_results(batch_results_num, 11) = xmax_pt
            batch_results(batch_results_num, 12) = ymax_pt

            ' A fresh batch starts the envelope empty; appended cases keep the earlier envelope. Either
            ' way the loop below compares each new case with it.
            If batch_results_num = 1 Then
                bb_sigzz_min = 1.0E+15
                bb_sigzz_max = -1.0E+15
                bb_epszz_min = 1.0E+15
                bb_epszz_max = -1.0E+15
            End If

            ' The loop below starts again at this case, redoing it from the stored nodes so that it
            ' is compared with the envelope too.
            ' Value may not exceed Maximum (batch_cases); ProgressBar throws
            ' ArgumentOutOfRangeException otherwise.
            If batch_results_num <= batch_cases Then
                p_bar.ProgressBar1.Value = batch_results_num
            End If

            ''''''''''''''''''''''''''loop through loadcase and calculate stresses/strains and max/min''''''''''''''''''''''''''
            For i = batch_results_num To batch_cases
                ' Each case starts its own extremes from the sentinels, so no case inherits
                ' another's values.
                minlong = 1000000000000000
                maxlong = -1000000000000000
                min = 1000000000000000
                max = -1000000000000000

                Pz_ans = batch_loads(i, 3)
                Mx_ans = batch_loads(i, 4)
                My_ans = batch_loads(i, 5)

                '''''''''''''''''''''loop through all sets of stress nodes''''''''''''''''''''
                For j = 0 To h
                    ' Each stored point carries its shape's factor, so stress is scaled correctly
                    ' across mixed shapes.
                    xloc = x_array(j)
                    yloc = y_array(j)
                    shape_modulus = area(j)

                    ' This is the same formula as the geometry pass, so the first pending case
                    ' gets identical values here.
                    q = x_bar - xloc
                    r = y_bar - yloc

                    epszz_temp = 1000 * (-((-My_ans * EIxx - Mx_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2)) * q - (Mx_ans * EIyy + My_ans * EIxy) / (EIxx * EIyy - EIxy ^ 2) * r) + 1000 * Pz_ans / EA
                    epszz_temp = Stress_Adj * epszz_temp         ' *** insert stress adjust if applicable ***
                    sigzz_temp = epszz_temp * shape_modulus / 1000

                    ''''''''sigzz section'''''''
                    If sigzz_temp < minlong Then
                        minlong = sigzz_temp
                        xminlong = xloc
                        yminlong = yloc
                    End If
                    If sigzz_temp > maxlong Then
                        maxlong = sigzz_temp
                        xmaxlong = xloc
                        ymaxlong = yloc
                    End If

                    ''''''''epszz section'''''''
                    If epszz_temp < min Then
                        min = epszz_temp
                        xmin_pt = xloc
                        ymin_pt = yloc
                    End If
                    If epszz_temp > max Then
                        max = epszz_temp
                        xmax_pt = xloc
                        ymax_pt = yloc
                    End If
                Next
                ''''''''''''''''''''''loop through all sets of stress nodes''''''''''''''''''''''
                batch_results(i, 1) = minlong
                batch_results(i, 2) = xminlong
                batch_results(i, 3) = yminlong
                batch_results(i, 4) = maxlong
                batch_results(i, 5) = xmaxlong
                batch_results(i, 6) = ymaxlong
                batch_results(i, 7) = min
                batch_results(i, 8) = xmin_pt
                batch_results(i, 9) = ymin_pt
                batch_results(i, 10) = max
                batch_results(i, 11) = xmax_pt
                batch_results(i, 12) = ymax_pt

                ' Strict comparisons keep the earlier case when two cases reach the same extreme;
                ' if cases 2 and 5 both give sigzz -40, the envelope keeps case 2 and its name.
                If minlong < bb_sigzz_min Then
                    bb_sigzz_min = minlong
                    bb_sigzz_min_x = xminlong
                    bb_sigzz_min_y = yminlong
                    bb_sigzz_min_lc = i
                    bb_sigzz_min_name = batch_names(i)
                End If
                If maxlong > bb_sigzz_max Then
                    bb_sigzz_max = maxlong
                    bb_sigzz_max_x = xmaxlong
                    bb_sigzz_max_y = ymaxlong
                    bb_sigzz_max_lc = i
                    bb_sigzz_max_name = batch_names(i)
                End If
                If min < bb_epszz_min Then
                    bb_epszz_min = min
                    bb_epszz_min_x = xmin_pt
                    bb_epszz_min_y = ymin_pt
                    bb_epszz_min_lc = i
                    bb_epszz_min_name = batch_names(i)
                End If
                If max > bb_epszz_max Then
                    bb_epszz_max = max
                    bb_epszz_max_x = xmax_pt
                    bb_epszz_max_y = ymax_pt
                    bb_epszz_max_lc = i
                    bb_epszz_max_name = batch_names(i)
                End If
                ' batch_results_num advances as each case finishes, so it equals batch_cases when
                ' the loop ends.
                batch_results_num = i
                p_bar.Refresh()
                p_bar.p_label.Text = "Calculating results for loadcase " & i & "\" & batch_cases
                ' i never exceeds batch_cases, the bar's Maximum, so this assignment stays in
                ' range.
                p_bar.ProgressBar1.Value = batch_results_num

            Next
            ''''''''''''''''''''''''''loop through loadcase and calculate stresses/strains and max/min''''''''''''''''''''''''''

            p_bar.Close()
            Me.Enabled = True

            'update the loadcase database
            For i = 1 To batch_cases
                ' Every case, not only the new ones, is rewritten, which needs Loads_DB to hold at
                ' least batch_cases rows.
                For j = 1 To 12
                    Loads_DB.Rows(i - 1).Cells(j + 7).Value = batch_results(i, j)
                Next
                For j = 13 To 24
                    Loads_DB.Rows(i - 1).Cells(j + 7).Value = "Coming Soon"
                Next
            Next

            'update the max/min box
            batch_results_num = batch_cases
            ' The envelope is laid out as in the Load handler: value, x, y, case number, name.
            maxmin.Rows(0).Cells(1).Value = bb_sigzz_min
            maxmin.Rows(1).Cells(1).Value = bb_sigzz_max
            maxmin.Rows(2).Cells(1).Value = bb_epszz_min
            maxmin.Rows(3).Cells(1).Value = bb_epszz_max

            maxmin.Rows(0).Cells(2).Value = bb_sigzz_min_x
            maxmin.Rows(1).Cells(2).Value = bb_sigzz_max_x
            maxmin.Rows(2).Cells(2).Value = bb_epszz_min_x
            maxmin.Rows(3).Cells(2).Value = bb_epszz_max_x

            maxmin.Rows(0).Cells(3).Value = bb_sigzz_min_y
            maxmin.Rows(1).Cells(3).Value = bb_sigzz_max_y
            maxmin.Rows(2).Cells(3).Value = bb_epszz_min_y
            maxmin.Rows(3).Cells(3).Value = bb_epszz_max_y

            maxmin.Rows(0).Cells(4).Value = bb_sigzz_min_lc
            maxmin.Rows(1).Cells(4).Value = bb_sigzz_max_lc
            maxmin.Rows(2).Cells(4).Value = bb_epszz_min_lc
            maxmin.Rows(3).Cells(4).Value = bb_epszz_max_lc

            maxmin.Rows(0).Cells(5).Value = bb_sigzz_min_name
            maxmin.Rows(1).Cells(5).Value = bb_sigzz_max_name
            maxmin.Rows(2).Cells(5).Value = bb_epszz_min_name
            maxmin.Rows(3).Cells(5).Value = bb_epszz_max_name

            For i = 4 To 7
                For j = 1 To 5
                    maxmin.Rows(i).Cells(j).Value = "Coming Soon"
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Responds only on rows 0 to 3, and only once a calculation has run. Column 4 holds the
    ''' 1-based case number, so subtracting one gives the grid row; an envelope case 7 loads row 6.
    ''' </summary>
    Private Sub maxmin_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles maxmin.CellDoubleClick

        If num_shapes = 0 Or e.RowIndex >= 4 Or e.RowIndex < 0 Or batch_results_num = 0 Then
            Exit Sub
        End If

        Dim lccase As Integer
        lccase = maxmin.Rows(e.RowIndex).Cells(4).Value - 1

        ' The loads are read from the grid row, with the same column mapping as
        ' Loads_DB_CellDoubleClick.
        sect_loads(1) = Loads_DB.Rows(lccase).Cells(2).Value
        sect_loads(2) = Loads_DB.Rows(lccase).Cells(3).Value
        sect_loads(3) = Loads_DB.Rows(lccase).Cells(4).Value
        sect_loads(4) = Loads_DB.Rows(lccase).Cells(5).Value
        sect_loads(5) = Loads_DB.Rows(lccase).Cells(6).Value
        sect_loads(6) = Loads_DB.Rows(lccase).Cells(7).Value

        'pop the loads onto the main window
        MAD_Propz.Loads_row2.Controls("Vx_value").Text = Format(sect_loads(1), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Vy_value").Text = Format(sect_loads(2), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Pz_value").Text = Format(sect_loads(3), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Mx_value").Text = Format(sect_loads(4), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("My_value").Text = Format(sect_loads(5), "0.000e+0")
        MAD_Propz.Loads_row2.Controls("Mz_value").Text = Format(sect_loads(6), "0.000e+0")

        'close the Loads_DB and toolbox
        Me.Close()
        Loads_Toolbox.Close()

        MAD_Propz.Enabled = True
        calc_stresses()

        'update the chart
        sigzz_toggle = False
        ' Both toggles are cleared, then rows 0 and 1 show the sigzz plot and rows 2 and 3 the
        ' epszz plot, matching the clicked extreme.
        epszz_toggle = False
        If e.RowIndex = 0 Or e.RowIndex = 1 Then
            MAD_Propz.Sigma_zz.PerformClick()
        End If
        If e.RowIndex = 2 Or e.RowIndex = 3 Then
            MAD_Propz.Epsilon_zz.PerformClick()
        End If
        show_max_min()
        max_min_hidden = False
        MAD_Propz.Refresh()

    End Sub

    ''' <summary>
    ''' Writes a fixed-width .res text file: a names header, a units header, a 260-dash rule, then
    ''' one line per case with number, name, six loads and twelve results, each number right-aligned
    ''' in 12 characters.
    ''' </summary>
    Private Sub export_button_Click(sender As Object, e As EventArgs) Handles export_button.Click

        Dim Path, str, filename, fname As String
        Loads_DB.Focus()

        If batch_results_num = 0 Then
            MsgBox("There are currently no batch results to export.", MsgBoxStyle.Exclamation)
            Exit Sub    'if no loadcase has been calculated rather than calculated for all, this will be an issue
        End If

        Dim answer2 As DialogResult
        FolderBrowserDialog1.Description = "Please Select a Directory to Export Batch Loadcase Results Data"
        FolderBrowserDialog1.SelectedPath = Directory.GetCurrentDirectory()
        FolderBrowserDialog1.ShowNewFolderButton = False

        ' Cancelling the folder choice exits before any TopMost flag is changed.
        answer2 = FolderBrowserDialog1.ShowDialog()
        If answer2 <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            Path = FolderBrowserDialog1.SelectedPath
            ' TopMost is cleared on all three windows while the input box and prompts are up.
            ' Every path past here ends at restore_topmost, which sets it back.
            MAD_Propz.TopMost = False
            Loads_Toolbox.TopMost = False
            Me.TopMost = False

            fname = InputBox("Please enter a name for the file where you wish to export batch loadcase results data.", "Enter file name", "")
            ' An empty entry cancels the export; InputBox also returns an empty string when its
            ' Cancel button is pressed.
            If fname <> "" Then
                ' The file always gets the .res extension, added to the typed name in the chosen
                ' folder.
                filename = Path & "\" & fname & ".res"
            Else
                MsgBox("Export cancelled.", MsgBoxStyle.Exclamation)
                GoTo restore_topmost
            End If

            Dim respon As DialogResult
            Dim fs As FileStream
            Try
                ' FileMode.Create truncates an existing file, so overwriting replaces its contents
                ' entirely.
                If File.Exists(filename) Then
                    respon = MessageBox.Show("A file with the name '" & filename & "' already exists, do you wish to overwrite?", "Confirm File Overwrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If respon = Windows.Forms.DialogResult.Yes Then
                        fs = New FileStream(filename, FileMode.Create, IO.FileAccess.ReadWrite)
                    ElseIf respon = Windows.Forms.DialogResult.No Then
                        MsgBox("Export cancelled.", MsgBoxStyle.Exclamation)
                        GoTo restore_topmost
                    End If
                Else
                    fs = New FileStream(filename, FileMode.Create, IO.FileAccess.ReadWrite)
                End If

                Dim sw As New StreamWriter(fs, System.Text.Encoding.Default)
                ' The spacing puts each label over the right-aligned 12-character number columns
                ' written below.
                str = StrDup(45, " ") & "Vx" & StrDup(10, " ") & "Vy" & StrDup(10, " ") & "Pz" & StrDup(10, " ") & "Mx" & StrDup(10, " ") & "My" & StrDup(10, " ") & "Mz"
                str = str & StrDup(6, " ") & "sigzz_min" & StrDup(7, " ") & "x" & StrDup(11, " ") & "y"
                str = str & StrDup(7, " ") & "sigzz_max" & StrDup(7, " ") & "x" & StrDup(11, " ") & "y"
                str = str & StrDup(7, " ") & "epszz_min" & StrDup(7, " ") & "x" & StrDup(11, " ") & "y"
                str = str & StrDup(7, " ") & "epszz_max" & StrDup(7, " ") & "x" & StrDup(11, " ") & "y"

                sw.WriteLine(str)

                If units_toggle = "metric" Then
                    str = "LC#" & StrDup(2, " ") & "Loadcase Name" & StrDup(26, " ") & "(N)" & StrDup(9, " ") & "(N)" & StrDup(9, " ") & "(N)" & StrDup(8, " ") & "(N-mm)" & StrDup(6, " ") & "(N-mm)" & StrDup(6, " ") & "(N-mm)"
                    str = str & StrDup(6, " ") & "(MPa)" & StrDup(8, " ") & "(mm)" & StrDup(8, " ") & "(mm)"
                    str = str & StrDup(7, " ") & "(MPa)" & StrDup(8, " ") & "(mm)" & StrDup(8, " ") & "(mm)"
                    str = str & StrDup(3, " ") & "(microstrain)" & StrDup(4, " ") & "(mm)" & StrDup(8, " ") & "(mm)"
                    str = str & StrDup(3, " ") & "(microstrain)" & StrDup(4, " ") & "(mm)" & StrDup(8, " ") & "(mm)"
                    sw.WriteLine(str)
                Else
                    str = "LC#" & StrDup(2, " ") & "Loadcase Name" & StrDup(26, " ") & "(lbs)" & StrDup(7, " ") & "(lbs)" & StrDup(7, " ") & "(lbs)" & StrDup(5, " ") & "(in-lbs)" & StrDup(4, " ") & "(in-lbs)" & StrDup(4, " ") & "(in-lbs)"
                    str = str & StrDup(5, " ") & "(ksi)" & StrDup(8, " ") & "(in)" & StrDup(8, " ") & "(in)"
                    str = str & StrDup(7, " ") & "(ksi)" & StrDup(8, " ") & "(in)" & StrDup(8, " ") & "(in)"
                    str = str & StrDup(3, " ") & "(microstrain)" & StrDup(4, " ") & "(in)" & StrDup(8, " ") & "(in)"
                    str = str & StrDup(3, " ") & "(microstrain)" & StrDup(4, " ") & "(in)" & StrDup(8, " ") & "(in)"
                    sw.WriteLine(str)
                End If
                sw.WriteLine(StrDup(260, "-"))

                For i = 1 To batch_cases
                    ' Names of 32 or more characters are cut to 32 plus a space, and shorter names
                    ' are padded to 33 characters, so the loads always start at the same column.
                    ' Conversion.Str adds a leading space to non-negative numbers, so i = 7 gives
                    ' " 7", length 2, and "7" plus 4 spaces fills 5 characters, as "LC#" plus 2
                    ' spaces does in the header.
                    If batch_names(i).Length >= 32 Then
                        str = i & StrDup(6 - Conversion.Str(i).Length, " ") & batch_names(i).Substring(0, 32) & " "
                    Else
                        str = i & StrDup(6 - Conversion.Str(i).Length, " ") & batch_names(i) & StrDup(33 - batch_names(i).Length, " ")
                    End If

                    For j = 1 To 6
                        ' The padding is 12 minus the formatted width; "1.234e+3" takes 8
                        ' characters and gets 4 spaces, a negative value one space fewer.
                        str = str & StrDup(12 - Format(batch_loads(i, j), "0.000e+0").Length, " ") & Format(batch_loads(i, j), "0.000e+0")
                    Next
                    For j = 1 To 12
                        ' Only results 1 to 12 are written; the placeholder columns of the grid
                        ' are not exported.
                        str = str & StrDup(12 - Format(batch_results(i, j), "0.000e+0").Length, " ") & Format(batch_results(i, j), "0.000e+0")
                    Next

                    sw.WriteLine(str)
                Next
                ' Closing the writer flushes its buffer and closes the underlying FileStream.
                sw.Close()

                MsgBox("The file '" & fname & ".res' was successfully created here:" & vbCrLf & vbCrLf & Path & "\", MsgBoxStyle.Information)
            Catch ex As Exception
                ' Any failure while creating or writing the file ends here, then falls through to
                ' restore_topmost.
                MsgBox("Error creating file. Please check file name, folder access privileges and try again.", MsgBoxStyle.Exclamation)

            End Try
        End If

' Reached after success, after either cancel, and after the Catch, so the TopMost flags are always
' restored.
restore_topmost:
99:     MAD_Propz.TopMost = True
        Loads_Toolbox.TopMost = True
        Me.TopMost = True

        Exit Sub

    End Sub

    ''' <summary>
    ''' Selection is cleared at every change, so neither grid keeps a highlighted cell; the
    ''' double-click handlers read the row from the event arguments instead.
    ''' </summary>
    Private Sub Loads_DB_SelectionChanged(sender As Object, e As EventArgs) Handles Loads_DB.SelectionChanged
        Loads_DB.ClearSelection()
    End Sub

    Private Sub maxmin_SelectionChanged(sender As Object, e As EventArgs) Handles maxmin.SelectionChanged
        maxmin.ClearSelection()
    End Sub
End Class
