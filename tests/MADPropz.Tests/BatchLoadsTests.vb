Imports System.IO
Imports System.Reflection

''' <summary>
''' Batch load cases on a 10 x 20 rectangle at the origin with the first material (E = 70): EA =
''' 14000, EIxx = 466666.7, EIyy = 116666.7 about the centroid (5, 10), so a case gives the strain
''' 1000 * (My * (5 - x) / EIyy - Mx * (10 - y) / EIxx + Pz / EA) and sigma zz = 0.07 * strain.
''' Cases used: axial (Pz 14000): 1000 and 70 everywhere; tilt (Mx = My = 70000): strain
''' 600 (5 - x) - 150 (10 - y), so -4500 / -315 at (10, 0) and 4500 / 315 at (0, 20); down (Pz
''' -28000, Mx -70000, My 35000): -2000 + 300 (5 - x) + 150 (10 - y), so -5000 / -350 at (10, 20)
''' and 1000 / 70 at (0, 0).
''' </summary>
Public Class BatchLoadsTests

    Private Const Axial As String = "axial,0,0,14000,0,0,0"
    Private Const Tilt As String = "tilt,0,0,0,70000,70000,0"
    Private Const Down As String = "down,0,0,-28000,-70000,35000,0"

    ''' <summary>Fresh main form with the rectangle, and Batch__Loads opened as the user does, with no cases.</summary>
    Private Shared Function OpenBatch(withShape As Boolean) As MAD_Propz.Batch__Loads
        ' Closed first, as its Cancel does: closing the toolbox before it would bring a new toolbox up.
        If Application.OpenForms.OfType(Of MAD_Propz.Batch__Loads)().Any() Then MAD_Propz.My.MyProject.Forms.Batch__Loads.Close()
        Dim f = Harness.Fresh()
        If withShape Then Harness.AddRect("R1", "0", "0", "10", "20")
        f.Loads_Toolbox_Launch.PerformClick()
        MAD_Propz.My.MyProject.Forms.Loads_Toolbox.Batch_LC_Button.PerformClick()
        Dim b = MAD_Propz.My.MyProject.Forms.Batch__Loads
        ' Cases outlive the section, so any left from before are cleared with the window's Clear.
        If MAD_Propz.Global_Variables.batch_cases > 0 Then
            Harness.Answers.Enqueue(DialogResult.Yes)
            b.clear.PerformClick()
            Harness.Said.Clear()
        End If
        Return b
    End Function

    ''' <summary>Imports the lines through the Import button.</summary>
    Private Shared Sub Import(b As MAD_Propz.Batch__Loads, ParamArray lines() As String)
        Dim csv = Path.Combine(Path.GetTempPath(), "batch-cases.csv")
        File.WriteAllLines(csv, lines)
        Harness.Replies.Enqueue(csv)
        Try
            b.import.PerformClick()
        Finally
            File.Delete(csv)
        End Try
    End Sub

    ''' <summary>Asserts a maxmin row: value, x, y, case number and name.</summary>
    Private Shared Sub Extreme(b As MAD_Propz.Batch__Loads, row As Integer, value As Double, x As Double, y As Double, lc As Integer, name As String)
        Dim c = b.maxmin.Rows(row).Cells
        Assert.Equal(value, CDbl(c(1).Value), 6)
        Assert.Equal(x, CDbl(c(2).Value), 6)
        Assert.Equal(y, CDbl(c(3).Value), 6)
        Assert.Equal(lc, CInt(c(4).Value))
        Assert.Equal(name, CStr(c(5).Value))
    End Sub

    ''' <summary>Raises a grid's CellDoubleClick on column 0 of the row, as the mouse does.</summary>
    Private Shared Sub DoubleClick(grid As DataGridView, row As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

    <Fact>
    Public Sub Import_computes_each_case_and_the_envelope_exports_the_report_and_a_case_row_applies_its_loads()
        Dim b = OpenBatch(True)
        Dim dir = Path.Combine(Path.GetTempPath(), "batch-report-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Import(b, Axial, Tilt, Down)

            Assert.Equal(3, MAD_Propz.Global_Variables.batch_cases)
            Assert.Equal(3, b.Loads_DB.RowCount)
            ' Case 3: loads in cells 2-7, then sigzz min/x/y, max/x/y, epszz min/x/y, max/x/y.
            Dim down3 = b.Loads_DB.Rows(2).Cells
            Assert.Equal("down", CStr(down3(1).Value))
            Dim want() As Double = {0, 0, -28000, -70000, 35000, 0, -350, 10, 20, 70, 0, 0, -5000, 10, 20, 1000, 0, 0}
            For j = 0 To 17
                Assert.Equal(want(j), CDbl(down3(j + 2).Value), 6)
            Next
            Assert.Equal(70, CDbl(b.Loads_DB.Rows(0).Cells(8).Value), 6)
            Assert.Equal(315, CDbl(b.Loads_DB.Rows(1).Cells(11).Value), 6)
            Extreme(b, 0, -350, 10, 20, 3, "down")
            Extreme(b, 1, 315, 0, 20, 2, "tilt")
            Extreme(b, 2, -5000, 10, 20, 3, "down")
            Extreme(b, 3, 4500, 0, 20, 2, "tilt")

            Harness.Replies.Enqueue(dir)
            Harness.Replies.Enqueue("cases")
            b.export_button.PerformClick()
            Dim report = File.ReadAllLines(Path.Combine(dir, "cases.res"))
            Assert.Contains(Harness.Said, Function(t) t.StartsWith("The file 'cases.res' was successfully created"))
            Assert.Equal(6, report.Length)
            Assert.StartsWith(StrDup(45, " ") & "Vx", report(0))
            Assert.StartsWith("LC#  Loadcase Name", report(1))
            Assert.Equal(StrDup(260, "-"), report(2))
            Dim fields() As String = {"0.000e+0", "0.000e+0", "-2.800e+4", "-7.000e+4", "3.500e+4", "0.000e+0",
                                      "-3.500e+2", "1.000e+1", "2.000e+1", "7.000e+1", "0.000e+0", "0.000e+0",
                                      "-5.000e+3", "1.000e+1", "2.000e+1", "1.000e+3", "0.000e+0", "0.000e+0"}
            Assert.Equal("3    down" & StrDup(29, " ") & String.Concat(fields.Select(Function(t) t.PadLeft(12))), report(5))

            DoubleClick(b.Loads_DB, 1)
            Dim f = MAD_Propz.My.MyProject.Forms.MAD_Propz
            Assert.False(b.Visible)
            Assert.Equal("7.000e+4", f.Loads_row2.Controls("Mx_value").Text)
            Assert.Equal("7.000e+4", f.Loads_row2.Controls("My_value").Text)
            Assert.Equal("-3.150e+2", f.stress_row2.Controls("sigzz_min_value").Text)
            Assert.Equal("3.150e+2", f.stress_row3.Controls("sigzz_max_value").Text)
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Appended_cases_are_compared_with_the_envelope_and_its_row_applies_the_right_case()
        Dim b = OpenBatch(True)
        Import(b, Axial, Tilt)
        Harness.Answers.Enqueue(DialogResult.No)
        Import(b, Down)

        Assert.Contains(Harness.Said, Function(t) t.StartsWith("Do you wish to replace the current loadcase data (Yes) or append (No)"))
        Assert.Equal(3, b.Loads_DB.RowCount)
        Assert.Equal(-350, CDbl(b.Loads_DB.Rows(2).Cells(8).Value), 6)
        ' The appended case 3, "down", enters the envelope under its own number and name.
        Extreme(b, 0, -350, 10, 20, 3, "down")
        Extreme(b, 1, 315, 0, 20, 2, "tilt")
        Extreme(b, 2, -5000, 10, 20, 3, "down")
        Extreme(b, 3, 4500, 0, 20, 2, "tilt")

        DoubleClick(b.maxmin, 0)
        Dim f = MAD_Propz.My.MyProject.Forms.MAD_Propz
        Assert.Equal("-2.800e+4", f.Loads_row2.Controls("Pz_value").Text)
        Assert.Equal("-3.500e+2", f.stress_row2.Controls("sigzz_min_value").Text)
    End Sub

    <Fact>
    Public Sub Replace_reports_and_skips_bad_lines_a_malformed_line_ends_the_import_and_Clear_empties_the_cases()
        Dim b = OpenBatch(False)
        Import(b, Axial, Tilt, Down)
        Harness.Answers.Enqueue(DialogResult.Yes)
        Import(b, "one,1,2,3,4,5,6", "short,1,2,3", "word,1,2,x,4,5,6", "two,6,5,4,3,2,1")

        Assert.Equal({"Format error (more or less than 7 fields found) with line 2. This line will be ignored",
                      "Format error (non-numeric loads data found) with line 3. This line will be ignored"}, Harness.Said.Skip(1))
        Assert.Equal(2, MAD_Propz.Global_Variables.batch_cases)
        Assert.Equal(2, b.Loads_DB.RowCount)
        Assert.Equal("two", CStr(b.Loads_DB.Rows(1).Cells(1).Value))
        Assert.Equal(2, CInt(b.Loads_DB.Rows(1).Cells(0).Value))
        Assert.Equal(1.0, CDbl(b.Loads_DB.Rows(1).Cells(7).Value))

        ' A malformed line stops the import with a message; the progress window closes as well.
        Harness.Said.Clear()
        Harness.Answers.Enqueue(DialogResult.No)
        Import(b, """bad""x,1,2,3,4,5,6", "three,1,1,1,1,1,1")
        Assert.Contains("File format not valid. Please correct and re-open file.", Harness.Said)
        Assert.Equal(2, MAD_Propz.Global_Variables.batch_cases)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is MAD_Propz.p_bar)

        Harness.Answers.Enqueue(DialogResult.Yes)
        b.clear.PerformClick()
        Assert.Equal(0, MAD_Propz.Global_Variables.batch_cases)
        Assert.Equal(31, b.Loads_DB.RowCount)
        Assert.Null(b.Loads_DB.Rows(1).Cells(1).Value)
    End Sub

End Class
