Imports System.Reflection

''' <summary>
''' The materials window (mat_DB) as the Materials button opens it: grids typed into as a user
''' would, its buttons clicked, its file dialogs answered with a path.
''' </summary>
Public Class MaterialsTests

    ''' <summary>
    ''' Types a value into a grid cell (or picks it in a combo cell) and commits the edit with the
    ''' Enter key.
    ''' </summary>
    Private Shared Sub Type(ByVal g As DataGridView, ByVal r As Integer, ByVal c As Integer, ByVal v As String)
        ' Making the cell current and calling BeginEdit(True) gives the grid its editing control.
        ' A combo value is set as an item, so it must be one of the list's items.
        g.CurrentCell = g.Rows(r).Cells(c)
        g.BeginEdit(True)
        If TypeOf g.EditingControl Is ComboBox Then
            CType(g.EditingControl, ComboBox).SelectedItem = v
        Else
            g.EditingControl.Text = v
        End If
        ' The grid's own key processing is called with Enter, so the edit ends through the same
        ' path as a key press before events are pumped.
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, New Object() {New KeyEventArgs(Keys.Enter)})
        Harness.Pump()
    End Sub

    ''' <summary>
    ''' Joins the values of row r from column 1 on with a bar, leaving out column 0. Empty cells
    ''' give empty fields, and the grid needs at least two columns for the Substring.
    ''' </summary>
    Private Shared Function Row(ByVal g As DataGridView, ByVal r As Integer) As String
        Dim s = ""
        For c = 1 To g.ColumnCount - 1 : s &= "|" & CStr(g.Rows(r).Cells(c).Value) : Next
        Return s.Substring(1)
    End Function

    ''' <summary>
    ''' Opens the window through the main form's Materials button and returns the default instance
    ''' that the button showed.
    ''' </summary>
    Private Shared Function Open() As mat_DB
        Harness.Main().Materials.PerformClick()
        Harness.Pump()
        Return MAD_Propz.My.MyProject.Forms.mat_DB
    End Function

    ''' <summary>Runs a test and puts the program's material tables back after it.</summary>
    Private Shared Sub Keeping(ByVal body As Action)
        ' Clone copies each table array, so reassignments inside the body do not reach the saved
        ' arrays; the counts are plain values.
        Dim homo = CType(Global_Variables.homo_mat_array.Clone(), Object(,))
        Dim compo = CType(Global_Variables.compo_mat_array.Clone(), Object(,))
        Dim nm = Global_Variables.num_materials, nc = Global_Variables.num_composites
        Try
            body()
        Finally
            ' Every window but the main form is closed first, then the tables and counts go back
            ' to what they were before the body ran.
            Harness.CloseOthers()
            Global_Variables.homo_mat_array = homo : Global_Variables.compo_mat_array = compo
            Global_Variables.num_materials = nm : Global_Variables.num_composites = nc
        End Try
    End Sub

    ''' <summary>
    ''' Writes the text to a new temporary file and returns its path; the caller deletes it.
    ''' </summary>
    Private Shared Function TempFile(ByVal text As String) As String
        Dim path = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    <Fact>
    Public Sub New_material_and_laminate_are_computed_committed_and_weight_a_rectangle()
        Dim f = Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                ' Recomputing AS4_Quasi after an edit gives back its built-in values.
                Type(d.Compo_DB, 0, 7, "4")
                Assert.NotEqual("5.7413e+1", d.Compo_DB.Rows(0).Cells(11).Value)
                Type(d.Compo_DB, 0, 7, "2")
                Assert.Equal("AS4_Quasi|AS4/3501-6|0|45|-45|90|2|2|2|2|5.7413e+1|5.7413e+1|2.1952e+1|3.0769e-1", Row(d.Compo_DB, 0))
                ' An isotropic ply (G = E / (2 (1 + nu)) = 40 / 2.5 = 16) gives a laminate of the same constants.
                Dim mat = {"Glass", "40", "40", "16", "0.25"}
                ' Row 5 of the material grid and row 3 of the laminate grid are the first empty
                ' rows, since OK raises the counts to 6 and 4.
                For c = 1 To 5 : Type(d.Homo_DB, 5, c, mat(c - 1)) : Next
                ' A laminate row is its name, its ply material, four angles and four ply counts.
                Dim lam = {"GQ", "Glass", "0", "45", "-45", "90", "1", "1", "1", "1"}
                For c = 1 To 10 : Type(d.Compo_DB, 3, c, lam(c - 1)) : Next
                Assert.Equal("GQ|Glass|0|45|-45|90|1|1|1|1|4.0000e+1|4.0000e+1|1.6000e+1|2.5000e-1", Row(d.Compo_DB, 3))
                ' OK commits both tables without a message and hides the window.
                d.ok_button.PerformClick()
                Harness.Pump()
                Assert.False(d.Visible)
                Assert.Equal(6, Global_Variables.num_materials)
                Assert.Equal(4, Global_Variables.num_composites)
                Assert.Empty(Harness.Said)

                ' A 10 x 20 rectangle of GQ: E = 40, Ix = 10 * 20^3 / 12 = 6666.7, EIx = 2.667e+5.
                f.Rect_Shape.PerformClick()
                Dim r = MAD_Propz.My.MyProject.Forms.Rectangular_Section
                r.shape_name.Text = "R1" : r.color_list.Text = "Black"
                r.shape_x1.Text = "0" : r.shape_y1.Text = "0" : r.d1.Text = "10" : r.d2.Text = "20" : r.theta.Text = "0"
                ' The committed material appears in the rectangle's list, and picking the laminate
                ' by name puts its modulus 40 into the field.
                Assert.True(r.modulus.Items.Contains("Glass"))
                r.modulus.SelectedItem = "GQ"
                Harness.Pump()
                Assert.Equal("4.0000e+1", r.modulus.Text)
                r.ok.PerformClick()
                Harness.Pump()
                Assert.Equal("4.000e+1", f.Propz_Row_2.Controls("Eavg_value").Text)
                ' EIx = 40 * 6666.7 = 2.667e+5.
                Assert.Equal("2.667e+5", f.Propz_Row_2.Controls("EIx_value").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Editing_a_ply_material_recomputes_the_laminates_made_of_it()
        Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                ' AS4/3501-6 made isotropic (G = 130 / 2.6 = 50): every angle mix gives the ply's constants.
                Dim mat = {"130", "130", "50", "0.3"}
                ' Row 3 holds the ply material of the first three laminates. Typing its constants
                ' into columns 2 to 5 recomputes each laminate that names it, with no other
                ' action.
                For c = 2 To 5 : Type(d.Homo_DB, 3, c, mat(c - 2)) : Next
                For r = 0 To 2
                    Assert.EndsWith("1.3000e+2|1.3000e+2|5.0000e+1|3.0000e-1", Row(d.Compo_DB, r))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Export_then_import_gives_the_tables_back_and_converts_english_lines()
        Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                ' GetTempFileName creates the file, so it is deleted to give the export a path
                ' that does not exist yet.
                Dim path = IO.Path.GetTempFileName()
                IO.File.Delete(path)
                Dim before = Enumerable.Range(0, 5).Select(Function(i) Row(d.Homo_DB, i)).ToList()
                Dim compo = Row(d.Compo_DB, 0)
                ' The harness hands this path to the dialog that the export raises.
                Harness.Replies.Enqueue(path)
                d.export.PerformClick()
                Assert.Contains("successfully created", Harness.Said.Last())
                ' Spoil a row, then replace the tables with the file plus two english lines
                ' (1 Msi = 6.895 GPa; v12 has no unit).
                Type(d.Homo_DB, 0, 2, "1")
                IO.File.AppendAllText(path, "*MAT,english,Eng,10,5,2,0.3" & vbCrLf &
                                      "*COMPO,english,EL,Eng,0,45,-45,90,1,0,0,0,10,5,2,0.3" & vbCrLf)
                ' Yes replaces the tables with the file, as the spoiled row coming back shows; the
                ' last test answers No to append.
                Harness.Answers.Enqueue(DialogResult.Yes)
                Harness.Replies.Enqueue(path)
                d.import.PerformClick()
                IO.File.Delete(path)
                Assert.Equal(before, Enumerable.Range(0, 5).Select(Function(i) Row(d.Homo_DB, i)).ToList())
                Assert.Equal(compo, Row(d.Compo_DB, 0))
                ' The english values 10, 5, 2 become 68.95, 34.475, 13.79 (times 6.895), with 0.3
                ' kept. The laminate with one ply at 0 and none at the other angles gets exactly
                ' the ply's constants.
                Assert.Equal("Eng|68.95|34.475|13.79|0.3", Row(d.Homo_DB, 5))
                Assert.Equal("EL|Eng|0|45|-45|90|1|0|0|0|6.8950e+1|3.4475e+1|1.3790e+1|3.0000e-1", Row(d.Compo_DB, 3))
            End Sub)
    End Sub

    <Fact>
    Public Sub OK_refuses_a_nameless_row_and_a_non_numeric_modulus_and_import_an_unknown_ply()
        Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                ' Index 5 is reported as row 6. A value without a name is refused first; once
                ' named, a non-numeric column 3 is refused. Neither refusal commits, so the window
                ' stays open and the count stays 5.
                Type(d.Homo_DB, 5, 2, "40")
                d.ok_button.PerformClick()
                Assert.StartsWith("Data found in material row 6 but no name.", Harness.Said.Last())
                Type(d.Homo_DB, 5, 1, "Glass")
                Type(d.Homo_DB, 5, 3, "abc")
                d.ok_button.PerformClick()
                Assert.StartsWith("Non-numeric or empty properties found in material row 6.", Harness.Said.Last())
                Assert.True(d.Visible)
                Assert.Equal(5, Global_Variables.num_materials)
                Dim path = TempFile("*COMPO,metric,C1,Nope,0,45,-45,90,1,0,0,0,1,1,1,0.3" & vbCrLf)
                Harness.Answers.Enqueue(DialogResult.Yes)
                Harness.Replies.Enqueue(path)
                d.import.PerformClick()
                IO.File.Delete(path)
                Assert.Contains("references a ply material which does not exist", Harness.Said.Last())
                ' The laminate naming the unknown ply Nope is not written: row 0's name cell is
                ' blank after the refused import.
                Assert.True(Text_Functions.IsNullOrWhiteSpace(d.Compo_DB.Rows(0).Cells(1).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Import_computes_every_laminate_after_one_with_an_invalid_ply_material()
        Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                ' Stale results in the file for C2 must be replaced by its computed values.
                Dim path = TempFile("*MAT,metric,Bad,0,1,1,0.3" & vbCrLf & "*MAT,metric,AS4,148,10.5,5.61,0.3" & vbCrLf &
                                    "*COMPO,metric,C1,Bad,0,45,-45,90,1,0,0,0,1,1,1,0.3" & vbCrLf &
                                    "*COMPO,metric,C2,AS4,0,45,-45,90,2,2,2,2,1,1,1,0.3" & vbCrLf)
                Harness.Answers.Enqueue(DialogResult.Yes)
                Harness.Replies.Enqueue(path)
                d.import.PerformClick()
                IO.File.Delete(path)
                Assert.Equal("Check Data", d.Compo_DB.Rows(0).Cells(11).Value)
                Assert.Equal("C2|AS4|0|45|-45|90|2|2|2|2|5.7413e+1|5.7413e+1|2.1952e+1|3.0769e-1", Row(d.Compo_DB, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub Import_append_keeps_rows_addable_when_refused_and_writes_below_the_last_filled_row()
        Harness.Fresh()
        Keeping(
            Sub()
                Dim d = Open()
                Dim path = TempFile("*MAT,metric,A1,2,2,2,0.3" & vbCrLf)
                ' Index 7, reported as row 8, gets a value but no name, with rows 6 and 7 left
                ' blank. Appending with No runs the same row check and is refused, and both grids
                ' must still let the user add rows.
                Type(d.Homo_DB, 7, 2, "1")
                Harness.Answers.Enqueue(DialogResult.No)
                Harness.Replies.Enqueue(path)
                d.import.PerformClick()
                Assert.StartsWith("Data found in material row 8 but no name.", Harness.Said.Last())
                Assert.True(d.Homo_DB.AllowUserToAddRows)
                Assert.True(d.Compo_DB.AllowUserToAddRows)
                ' With rows 6 and 7 left blank, the appended material goes below row 8, not over it.
                Dim mat = {"Far", "1", "1", "1", "0.3"}
                For c = 1 To 5 : Type(d.Homo_DB, 7, c, mat(c - 1)) : Next
                Harness.Answers.Enqueue(DialogResult.No)
                Harness.Replies.Enqueue(path)
                d.import.PerformClick()
                IO.File.Delete(path)
                ' Once the row is named, the appended A1 goes to index 8, just below the last
                ' filled row, rather than into the first blank row.
                Assert.Equal("Far|1|1|1|0.3", Row(d.Homo_DB, 7))
                Assert.Equal("A1|2|2|2|0.3", Row(d.Homo_DB, 8))
            End Sub)
    End Sub
End Class
