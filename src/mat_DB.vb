' Runs a modal editor for two tables, plain materials in Homo_DB and laminates in Compo_DB. It
' loads them from the shared arrays homo_mat_array and compo_mat_array, with their counts
' num_materials and num_composites, and writes them back only through check_and_commit when OK or
' export is pressed. While the user edits, cell events call homo_row_valid and compo_row_valid,
' then update_ROW_compo_propz or update_ALL_compo_propz. Those look up each laminate's ply
' material by name and fill result columns 11 to 14 from Ply_Count_Propz, or show "Check Data".
' Material names link the grids: renames are pushed into referencing laminates, referenced
' materials cannot be deleted, and the ply list is rebuilt from valid names on each edit. Export
' writes comma lines tagged *MAT or *COMPO plus units_toggle, and import reads that layout back
' into the grids, converting between metric and english by 6.895; both grids are held to 150 rows.
Imports System.Windows.Forms.DataGridView
Imports System.Windows.Forms.DataGridViewCellCollection
Imports System.Windows.Forms.ComboBox.ObjectCollection
Imports System.IO
Imports System.Windows.Forms
Imports MAD_Propz.Composites

''' <summary>
''' Grid columns are addressed by index throughout. In Homo_DB, 0 is the row number, 1 the name and
''' 2 to 5 numeric properties, with 5 limited to (0, 0.5]. In Compo_DB, 0 is the row number, 1 the
''' name, 2 the ply material combo, 3 to 6 angles, 7 to 10 ply counts and 11 to 14 computed results.
''' </summary>
Public Class mat_DB

#Region "Form Load/Unload functions"
    ''' <summary>
    ''' Runs on every close, whether by OK, Cancel or the window button, and re-enables the parent
    ''' form disabled at load. Cancel therefore leaves the shared arrays as they were, because only
    ''' check_and_commit writes them.
    ''' </summary>
    Private Sub mat_DB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MAD_Propz.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the parent form until FormClosed, sizes both grids with spare rows, copies the
    ''' shared arrays in and relabels the modulus columns for non-metric units.
    ''' </summary>
    Private Sub mat_DB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MAD_Propz.Enabled = False ' Disable Mother form
        ' Both forms are kept on top so the editor stays in view over the disabled parent.
        MAD_Propz.TopMost = True
        Me.TopMost = True
        Me.Location = MAD_Propz.centerForm(Me)


        ' Fewer than 30 stored entries gives 28; otherwise the size is the count plus 5 spare
        ' rows, capped at 148. For 40 materials numHrows is 45; for 200 it is 148.
        Dim numHrows, numCrows As Integer
        If num_materials < 30 Then
            numHrows = 28
        Else
            numHrows = Math.Min(num_materials + 5, 148)
        End If
        If num_composites < 30 Then
            numCrows = 28
        Else
            numCrows = Math.Min(num_composites + 5, 148)
        End If

        ' Add default empty rows to DBs
        Dim n As Integer
        ' The loop adds numHrows + 1 rows: 29 rows for the default 28, and 149 for the cap of 148.
        ' That is one below the 150-row limit kept by the UserAddedRow handlers. Column 0 holds
        ' the 1-based row number.
        For n = 0 To numHrows
            Homo_DB.Rows.Add()
            Homo_DB.Rows(n).Cells(0).Value = n + 1
        Next
        ' After the loop n is numHrows + 1 (29 by default), so this numbers the row that follows
        ' the last one added.
        Homo_DB.Rows(n).Cells(0).Value = n + 1
        For n = 0 To numCrows
            Compo_DB.Rows.Add()
            Compo_DB.Rows(n).Cells(0).Value = n + 1
        Next
        Compo_DB.Rows(n).Cells(0).Value = n + 1

        ' Add contents of material arrays to DBs
        For r As Integer = 1 To num_materials
            ' The shared arrays are 1-based in both row and column. Array row r goes to grid row r
            ' - 1, and array column c to grid column c, leaving column 0 for the row number.
            For c As Integer = 1 To 5
                Homo_DB.Rows(r - 1).Cells(c).Value = homo_mat_array(r, c)
            Next
        Next
        ' Composite entries fill columns 1 to 14. The stored results in 11 to 14 are reformatted,
        ' and the ply material in column 2 goes into a combo cell.
        For r As Integer = 1 To num_composites
            For c As Integer = 1 To 14
                If c <> 2 Then
                    If c >= 11 Then
                        ' Val turns the stored text into a number before formatting. 123456 shows
                        ' as 1.2346e+5, and an empty or non-numeric entry shows as 0.0000e+0.
                        Compo_DB.Rows(r - 1).Cells(c).Value = Format(Val(compo_mat_array(r, c)), "0.0000e+0")
                    Else
                        Compo_DB.Rows(r - 1).Cells(c).Value = compo_mat_array(r, c)
                    End If
                Else
                    ' A combo cell only shows a value present in its Items, so the stored material
                    ' name is added to this row's list before it is assigned. The full list is
                    ' built later by Compo_DB_CellBeginEdit.
                    Dim mycell As DataGridViewComboBoxCell = Compo_DB.Rows(r - 1).Cells(c)
                    mycell.Items.Add(compo_mat_array(r, c))
                    Compo_DB.Rows(r - 1).Cells(c).Value = compo_mat_array(r, c)
                End If
            Next
        Next


        ' Clears the selection left by the loading, so no composite cell starts out highlighted.
        Compo_DB.ClearSelection()

        ' Any units setting other than metric relabels the three modulus columns of both grids as
        ' Msi. The values themselves are shown as stored, without conversion.
        If units_toggle <> "metric" Then
            E1.HeaderText = "E1 (Msi)"
            E2.HeaderText = "E2 (Msi)"
            G12.HeaderText = "G12 (Msi)"
            comp_E1.HeaderText = "E1 (Msi)"
            comp_E2.HeaderText = "E2 (Msi)"
            comp_G12.HeaderText = "G12 (Msi)"
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Validates both grids and rebuilds the shared arrays and counts only when every non-empty row
    ''' passes, then returns True. On the first failure it shows a message naming the 1-based row,
    ''' selects the offending cell where it can, and returns False with the arrays untouched.
    ''' Callers (OK, export and append-import) then stop. Empty rows are skipped, and rows are
    ''' checked top to bottom and columns left to right, so only the first problem is reported.
    ''' </summary>
    Public Function check_and_commit() As Boolean
        Dim c1, c2, r1, r2 As Integer

        ' Check Homo Data
        For r1 = 1 To Homo_DB.RowCount  ' To Select Row to Check
            If homo_row_empty(r1 - 1) = False Then ' If empty, do nothing
                For c1 = 1 To 5  ' To Check Each Cell in Selected Row
                    If c1 = 1 Then ' If Checking Name
                        If Text_Functions.IsNullOrWhiteSpace(Homo_DB.Rows(r1 - 1).Cells(c1).Value) Then
                            MsgBox("Data found in material row " & r1 & " but no name. " & _
                                   "Please choose name or delete data.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                            Return False
                        End If
                        ' Each name is compared with the rows above it, and the r2 <> r1 test
                        ' excludes the row itself. Of two rows with the same name, the lower one
                        ' is reported.
                        For r2 = 1 To r1  ' To check each row for Duplicate Name
                            If Homo_DB.Rows(r1 - 1).Cells(c1).Value = Homo_DB.Rows(r2 - 1).Cells(1).Value _
                                And r2 <> r1 Then
                                MsgBox("Duplicate name found in material row " & r1 & ". " & _
                                       "Please choose unique name for each material.", MsgBoxStyle.Exclamation)
                                Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                                Return False
                            End If
                        Next
                    Else ' Check Binary Data
                        ' Columns 2 to 5 must be numeric, greater than zero and at most 1e10. The
                        ' comparisons below rely on the numeric check having passed first.
                        If IsNumeric(Homo_DB.Rows(r1 - 1).Cells(c1).Value) = False Then
                            MsgBox("Non-numeric or empty properties found in material row " & r1 & _
                                    ". Please correct.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                            Return False
                        End If
                        If Homo_DB.Rows(r1 - 1).Cells(c1).Value <= 0 Then
                            MsgBox("Negative or zero properties found in material row " & r1 & _
                                     ". Please correct.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                            Return False
                        End If
                        If Homo_DB.Rows(r1 - 1).Cells(c1).Value > 10000000000.0 Then
                            MsgBox("Material row " & r1 & " contains properties greater than 1e10 (the maximum)." & _
                                   " Please correct.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                            Return False
                        End If
                        ' Column 5 has the tighter range (0, 0.5]. 0.3 and 0.5 pass, 0.6 fails,
                        ' and 0 has already failed the check above.
                        If c1 = 5 And Not (Homo_DB.Rows(r1 - 1).Cells(c1).Value > 0 And Homo_DB.Rows(r1 - 1).Cells(c1).Value <= 0.5) Then
                            MsgBox("The poisson ratio of material row " & r1 & _
                                   " must be between 0.0 and 0.5. Please correct.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows(r1 - 1).Cells(c1).Selected = True
                            Return False
                        End If

                    End If
                Next
            End If
        Next


        ' Check Compo Data
        Dim ply_name As String
        For r1 = 1 To Compo_DB.RowCount  ' To Select Row to Check
            ' r2 holds the zero-based index of the composite row being checked, which leaves c2
            ' free to scan other rows.
            r2 = r1 - 1
            If compo_row_empty(r1 - 1) = False Then ' If empty, do nothing
                For c1 = 1 To 10  ' To Check Each Cell in Selected Row
                    If c1 = 1 Then ' If Checking Name
                        If Text_Functions.IsNullOrWhiteSpace(Compo_DB.Rows(r2).Cells(c1).Value) Then
                            MsgBox("Data found in composite row " & (r2 + 1) & " but no name. " & _
                                   "Please choose name or delete data.", MsgBoxStyle.Exclamation)
                            Compo_DB.Rows(r2).Cells(c1).Selected = True
                            Return False
                        End If
                        ' A composite name must differ from every composite name above it and, in
                        ' the next loop, from the name in every row of the materials grid.
                        For c2 = 0 To r2 - 1  ' To check each row for Duplicate Names
                            If Compo_DB.Rows(r2).Cells(c1).Value = Compo_DB.Rows(c2).Cells(1).Value Then
                                MsgBox("Duplicate name found in composite row " & (r2 + 1) & ". " & _
                                       "Please choose unique name for each material.", MsgBoxStyle.Exclamation)
                                Compo_DB.Rows(r2).Cells(c1).Selected = True
                                Return False
                            End If
                        Next
                        For c2 = 0 To Homo_DB.RowCount - 1  ' To check each row for References to Material Names
                            If Compo_DB.Rows(r2).Cells(c1).Value = Homo_DB.Rows(c2).Cells(1).Value Then
                                MsgBox("Name of composite row " & (r2 + 1) & _
                                       " already used as name in material row " & (c2 + 1) & _
                                       ". Please choose unique name for each material.", MsgBoxStyle.Exclamation)
                                Compo_DB.Rows(r2).Cells(c1).Selected = True
                                Return False
                            End If
                        Next
                    ElseIf c1 = 2 Then  ' If Checking Ply Material
                        ' Only the presence of a ply material is checked here. Which names can be
                        ' chosen is governed by the combo list, which Compo_DB_CellBeginEdit fills
                        ' with valid material names.
                        If Text_Functions.IsNullOrWhiteSpace(Compo_DB.Rows(r2).Cells(c1).Value) Then
                            MsgBox("Composite row " & (r2 + 1) & _
                                   " is missing ply material selection. " & _
                                   "Please choose ply material or delete data.", MsgBoxStyle.Exclamation)
                            Compo_DB.Rows(r2).Cells(c1).Selected = True
                            Return False
                        End If
                    ElseIf c1 >= 3 And c1 <= 6 Then ' If Checking Angle
                        ' Angle columns 3 to 6 may be negative; they only need to be numeric and
                        ' within plus or minus 1e10. These failures report the row but select no
                        ' cell.
                        If IsNumeric(Compo_DB.Rows(r2).Cells(c1).Value) = False Then  ' If not number
                            MsgBox("Non-numeric or empty properties found in composite row " & (r2 + 1) & _
                                ". Please correct.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                        If (Compo_DB.Rows(r2).Cells(c1).Value > 10000000000.0 Or _
                            Compo_DB.Rows(r2).Cells(c1).Value < -10000000000.0) Then
                            MsgBox("Composite row " & (r2 + 1) & " contains properties greater than 1e10 (the maximum)." & _
                                   " Please correct.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    ElseIf c1 >= 7 And c1 <= 10 Then ' If Checking Count
                        If IsNumeric(Compo_DB.Rows(r2).Cells(c1).Value) = False Then  ' If not number
                            MsgBox("Non-numeric or empty properties found in composite row " & (r2 + 1) & _
                                ". Please correct.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                        ' Only a strictly negative count is rejected here and zero counts pass. A
                        ' row whose four counts are all zero is caught after the column loop.
                        If Compo_DB.Rows(r2).Cells(c1).Value < 0 Then  ' If Negative
                            MsgBox("Negative or zero properties found in composite row " & (r2 + 1) & _
                                    ". Please correct.", MsgBoxStyle.Exclamation)
                            Return False
                        End If
                        If (Compo_DB.Rows(r2).Cells(c1).Value > 10000000000.0 Or _
                            Compo_DB.Rows(r2).Cells(c1).Value < -10000000000.0) Then  ' If Greater than 1e10
                            MsgBox("Composite row " & (r2 + 1) & " contains properties greater than 1e10 (the maximum)." & _
                                   " Please correct.", MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    End If
                Next

                ' Counts of 0, 4, 0, 0 pass. Counts of 0, 0, 0, 0 fail, because every count is
                ' zero.
                If Val(Compo_DB.Rows(r2).Cells(7).Value) = 0 And _
                    Val(Compo_DB.Rows(r2).Cells(8).Value) = 0 And _
                    Val(Compo_DB.Rows(r2).Cells(9).Value) = 0 And _
                    Val(Compo_DB.Rows(r2).Cells(10).Value) = 0 Then
                    MsgBox("Composite row " & (r2 + 1) & " has zero ply counts for all angles. Please correct.", MsgBoxStyle.Exclamation)
                    Return False
                End If

            End If
        Next

        ' Copy to material data arrays
        num_materials = 0
        ' Counts are rebuilt from scratch. Rows with a non-blank name are packed into consecutive
        ' array rows from 1: if grid rows 1 and 3 are named and row 2 is blank, they become array
        ' entries 1 and 2.
        num_composites = 0


        For r1 = 1 To Homo_DB.RowCount
            ' A row is copied when its name is non-blank; the checks above have already made sure
            ' such a row is complete.
            If Text_Functions.IsNullOrWhiteSpace(Homo_DB.Rows(r1 - 1).Cells(1).Value) = False Then
                num_materials = num_materials + 1
                For c1 = 1 To 5
                    homo_mat_array(num_materials, c1) = Homo_DB.Rows(r1 - 1).Cells(c1).Value
                Next
            End If
        Next

        For r1 = 1 To Compo_DB.RowCount
            If Text_Functions.IsNullOrWhiteSpace(Compo_DB.Rows(r1 - 1).Cells(1).Value) = False Then
                num_composites = num_composites + 1
                For c1 = 1 To 14
                    ' All 14 composite columns are copied as they stand in the grid, including the
                    ' formatted result text in 11 to 14, which the load handler later reads back
                    ' through Val.
                    compo_mat_array(num_composites, c1) = Compo_DB.Rows(r1 - 1).Cells(c1).Value
                Next
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' OK closes the form only after a successful commit. On failure the form stays open with the
    ''' offending cell selected for the user to correct.
    ''' </summary>
    Private Sub ok_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_button.Click
        If check_and_commit() Then
            Me.Close()
        Else
            Return
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes without calling check_and_commit. The grid edits are dropped, and the shared
    ''' arrays keep their previous contents for the next time the form opens.
    ''' </summary>
    Private Sub cancel_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_button.Click
        Me.Close()
    End Sub

#Region "Check & Commit Functions"
    ''' <summary>
    ''' When the user starts typing in the new-entry row, the grid appends a fresh one. The last
    ''' row, at RowCount - 1, is numbered RowCount. Passing 150 rows turns off further adding until
    ''' a deletion brings the count back down.
    ''' </summary>
    Private Sub Homo_DB_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Homo_DB.UserAddedRow
        Homo_DB.Rows(Homo_DB.RowCount - 1).Cells(0).Value = Homo_DB.RowCount
        If Homo_DB.RowCount > 150 Then
            Homo_DB.AllowUserToAddRows = False
            MsgBox("The maximum number of user-defined materials is 150.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deleting shifts the rows below up, so every row, including the new-entry row, is renumbered
    ''' 1 to Count. Adding is re-enabled once the count is 150 or less.
    ''' </summary>
    Private Sub Homo_DB_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Homo_DB.UserDeletedRow
        For n As Integer = 0 To Homo_DB.Rows.Count - 1
            Homo_DB.Rows(n).Cells(0).Value = n + 1
        Next
        If Homo_DB.RowCount <= 150 Then
            Homo_DB.AllowUserToAddRows = True
        End If
    End Sub

    ''' <summary>
    ''' Same renumbering and re-enabling as for the materials grid, so composite row numbers stay
    ''' consecutive after a deletion.
    ''' </summary>
    Private Sub Compo_DB_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Compo_DB.UserDeletedRow
        For n As Integer = 0 To Compo_DB.Rows.Count - 1
            Compo_DB.Rows(n).Cells(0).Value = n + 1
        Next
        If Compo_DB.RowCount <= 150 Then
            Compo_DB.AllowUserToAddRows = True
        End If
    End Sub


    ''' <summary>
    ''' Mirrors Homo_DB_UserAddedRow for composites, with the same 150-row limit and message.
    ''' </summary>
    Private Sub Compo_DB_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles Compo_DB.UserAddedRow
        Compo_DB.Rows(Compo_DB.RowCount - 1).Cells(0).Value = Compo_DB.RowCount
        If Compo_DB.RowCount > 150 Then
            Compo_DB.AllowUserToAddRows = False
            MsgBox("The maximum number of user-defined composite materials is 150.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes result columns 11 to 14 for every composite row, after changes that can affect
    ''' several laminates at once: a material property edit or an import. A row gets four formatted
    ''' results, or "Check Data" when its inputs are complete but invalid or its ply material is
    ''' invalid, or blank results when its inputs are incomplete. An error in one row is reported
    ''' and the loop moves on to the next row.
    ''' </summary>
    Private Sub update_ALL_compo_propz()

        Dim A1, A2, A3, A4 As Single
        Dim n1, n2, n3, n4 As Single
        Dim Q11, Q12, Q22, Q66 As Single
        Dim r1, r2 As Integer
        Dim ply_name As String

        For r1 = 0 To Compo_DB.RowCount - 1
            Try
                If compo_row_valid(r1) = True Then ' If Rows are Filled In and Valid
                    ply_name = Compo_DB.Rows(r1).Cells(2).Value
                    ' Finds the material row whose name equals the ply material; r2 keeps the
                    ' matched index after Exit For and is read below. When no row matches, r2 ends
                    ' at the row count and the reads below throw, which lands in the Catch.
                    For r2 = 0 To Homo_DB.Rows.Count - 1
                        If Homo_DB.Rows(r2).Cells(1).Value = ply_name Then
                            ' A material that matches but fails homo_row_valid puts "Check Data"
                            ' in all four results, then jumps to the next composite row without
                            ' computing.
                            If homo_row_valid(r2) = True Then
                                Exit For
                            Else
                                Compo_DB.Rows(r1).Cells(11).Value = "Check Data"
                                Compo_DB.Rows(r1).Cells(12).Value = "Check Data"
                                Compo_DB.Rows(r1).Cells(13).Value = "Check Data"
                                Compo_DB.Rows(r1).Cells(14).Value = "Check Data"
                                GoTo next_compo_row
                            End If
                        End If
                    Next

                    ' Material columns 2 to 5 and composite columns 3 to 10 are converted to
                    ' Single on assignment. homo_row_valid and compo_row_valid have already
                    ' confirmed these cells are numeric.
                    Q11 = Homo_DB.Rows(r2).Cells(2).Value
                    Q12 = Homo_DB.Rows(r2).Cells(3).Value
                    Q22 = Homo_DB.Rows(r2).Cells(4).Value
                    Q66 = Homo_DB.Rows(r2).Cells(5).Value
                    A1 = Compo_DB.Rows(r1).Cells(3).Value
                    A2 = Compo_DB.Rows(r1).Cells(4).Value
                    A3 = Compo_DB.Rows(r1).Cells(5).Value
                    A4 = Compo_DB.Rows(r1).Cells(6).Value
                    n1 = Compo_DB.Rows(r1).Cells(7).Value
                    n2 = Compo_DB.Rows(r1).Cells(8).Value
                    n3 = Compo_DB.Rows(r1).Cells(9).Value
                    n4 = Compo_DB.Rows(r1).Cells(10).Value
                    ' Ply_Count_Propz is called once per result with the selector E1, E2, G or nu.
                    ' Each value is shown in the 0.0000e+0 format, for example 71234.5 as
                    ' 7.1235e+4.
                    Compo_DB.Rows(r1).Cells(11).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "E1"), "0.0000e+0")
                    Compo_DB.Rows(r1).Cells(12).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "E2"), "0.0000e+0")
                    Compo_DB.Rows(r1).Cells(13).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "G"), "0.0000e+0")
                    Compo_DB.Rows(r1).Cells(14).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "nu"), "0.0000e+0")
                Else

                    ' An invalid row with all of columns 1 to 10 filled is marked "Check Data". A
                    ' partly filled row gets blank results, so a row still being typed shows
                    ' nothing.
                    If compo_row_full(r1) = True Then
                        Compo_DB.Rows(r1).Cells(11).Value = "Check Data"
                        Compo_DB.Rows(r1).Cells(12).Value = "Check Data"
                        Compo_DB.Rows(r1).Cells(13).Value = "Check Data"
                        Compo_DB.Rows(r1).Cells(14).Value = "Check Data"
                    Else
                        Compo_DB.Rows(r1).Cells(11).Value = Nothing
                        Compo_DB.Rows(r1).Cells(12).Value = Nothing
                        Compo_DB.Rows(r1).Cells(13).Value = Nothing
                        Compo_DB.Rows(r1).Cells(14).Value = Nothing
                    End If

                End If
            Catch

                ' Any exception within one row, such as a failed conversion, shows this message
                ' once for that row, and the loop continues.
                MsgBox("Unknown error calculating composite properties.", MsgBoxStyle.Exclamation)
            End Try
' Target of the GoTo above; sitting just before Next, it skips the rest of the current row's work.
next_compo_row:
        Next

        ' Removes any highlight left on the composite grid after the recompute.
        Compo_DB.ClearSelection()

    End Sub

    ''' <summary>
    ''' Same computation as update_ALL_compo_propz, but only for Compo_DB.CurrentRow. The caller
    ''' must have made the composite to update the current row, which
    ''' Homo_DB_CurrentCellDirtyStateChanged does before calling. An invalid ply material returns
    ''' early after writing "Check Data".
    ''' </summary>
    Private Sub update_ROW_compo_propz()

        Dim A1, A2, A3, A4 As Single
        Dim n1, n2, n3, n4 As Single
        Dim Q11, Q12, Q22, Q66 As Single
        Dim r1, r2 As Integer
        ' CurrentRow must be set; this line sits outside the Try, so an error here is not caught
        ' by it.
        r1 = Compo_DB.CurrentRow.Index
        Dim ply_name As String
        Try
            If compo_row_valid(r1) = True Then
                ply_name = Compo_DB.Rows(r1).Cells(2).Value
                For r2 = 0 To Homo_DB.Rows.Count - 1
                    If Homo_DB.Rows(r2).Cells(1).Value = ply_name Then
                        If homo_row_valid(r2) = True Then
                            Exit For
                        Else
                            Compo_DB.Rows(r1).Cells(11).Value = "Check Data"
                            Compo_DB.Rows(r1).Cells(12).Value = "Check Data"
                            Compo_DB.Rows(r1).Cells(13).Value = "Check Data"
                            Compo_DB.Rows(r1).Cells(14).Value = "Check Data"
                            Return
                        End If
                    End If
                Next
                Q11 = Homo_DB.Rows(r2).Cells(2).Value
                Q12 = Homo_DB.Rows(r2).Cells(3).Value
                Q22 = Homo_DB.Rows(r2).Cells(4).Value
                Q66 = Homo_DB.Rows(r2).Cells(5).Value
                A1 = Compo_DB.Rows(r1).Cells(3).Value
                A2 = Compo_DB.Rows(r1).Cells(4).Value
                A3 = Compo_DB.Rows(r1).Cells(5).Value
                A4 = Compo_DB.Rows(r1).Cells(6).Value
                n1 = Compo_DB.Rows(r1).Cells(7).Value
                n2 = Compo_DB.Rows(r1).Cells(8).Value
                n3 = Compo_DB.Rows(r1).Cells(9).Value
                n4 = Compo_DB.Rows(r1).Cells(10).Value
                Compo_DB.Rows(r1).Cells(11).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "E1"), "0.0000e+0")
                Compo_DB.Rows(r1).Cells(12).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "E2"), "0.0000e+0")
                Compo_DB.Rows(r1).Cells(13).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "G"), "0.0000e+0")
                Compo_DB.Rows(r1).Cells(14).Value = Format(Ply_Count_Propz(Q11, Q12, Q22, Q66, A1, A2, A3, A4, n1, n2, n3, n4, "nu"), "0.0000e+0")
            Else
                If compo_row_full(r1) Then
                    Compo_DB.Rows(r1).Cells(11).Value = "Check Data"
                    Compo_DB.Rows(r1).Cells(12).Value = "Check Data"
                    Compo_DB.Rows(r1).Cells(13).Value = "Check Data"
                    Compo_DB.Rows(r1).Cells(14).Value = "Check Data"
                Else
                    Compo_DB.Rows(r1).Cells(11).Value = Nothing
                    Compo_DB.Rows(r1).Cells(12).Value = Nothing
                    Compo_DB.Rows(r1).Cells(13).Value = Nothing
                    Compo_DB.Rows(r1).Cells(14).Value = Nothing
                End If
            End If
        Catch
            MsgBox("Unknown error calculating composite properties.", MsgBoxStyle.Exclamation)
        End Try

        Compo_DB.ClearSelection()

    End Sub


    ''' <summary>
    ''' Opening the ply material combo rebuilds its list on every edit. The list starts with a blank
    ''' entry, which lets the user clear the choice, followed by the name of each material row that
    ''' homo_row_valid accepts. A name repeated lower down and a row with bad properties are never
    ''' offered.
    ''' </summary>
    Private Sub Compo_DB_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles Compo_DB.CellBeginEdit

        If Compo_DB.CurrentCell.ColumnIndex = 2 Then

            Dim MyCell As DataGridViewComboBoxCell = Compo_DB.CurrentCell
            MyCell.Items.Clear()
            MyCell.Items.Add("")
            For n As Integer = 0 To Homo_DB.RowCount - 1
                ' A row can pass homo_row_valid with an empty name cell, because that check only
                ' compares names with earlier rows. The IsNot Nothing test keeps such rows out of
                ' the list.
                If homo_row_valid(n) = True And Homo_DB.Rows(n).Cells(1).Value IsNot Nothing Then
                    MyCell.Items.Add(Homo_DB.Rows(n).Cells(1).Value)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Committing an edit in either grid recomputes the laminate results, as the
    ''' CurrentCellDirtyStateChanged handlers do where the grid raises that event (Mono never does).
    ''' </summary>
    Private Sub Compo_DB_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Compo_DB.CellEndEdit
        update_ROW_compo_propz()
    End Sub

    ''' <summary>
    ''' Only property columns 2 and up trigger the full recompute. Name edits in column 1 go through
    ''' Homo_DB_CurrentCellDirtyStateChanged, which pushes the new name into the composites.
    ''' </summary>
    Private Sub Homo_DB_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Homo_DB.CellEndEdit
        If e.ColumnIndex > 1 Then update_ALL_compo_propz()
    End Sub

    Private Sub Compo_DB_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Compo_DB.CellValidating

    End Sub

    ''' <summary>
    ''' Silent version of the material checks in check_and_commit, for one zero-based row: columns 2
    ''' to 5 numeric, above 0 and at most 1e10, column 5 at most 0.5, and a name unlike every
    ''' earlier row's. A blank name is not rejected here. The result decides what the ply combo
    ''' offers and whether composites using the material are computed.
    ''' </summary>
    Private Function homo_row_valid(ByVal row_index As Integer) As Boolean

        Dim col, prev_row As Integer
        For col = 1 To 5
            If col = 1 Then ' If Checking Name
                ' The first row has nothing above it, so its name always passes.
                If row_index > 0 Then
                    For prev_row = 0 To row_index - 1
                        If Homo_DB.Rows(row_index).Cells(col).Value = Homo_DB.Rows(prev_row).Cells(1).Value Then
                            homo_row_valid = False
                            Exit Function
                        End If
                    Next
                End If
            Else
                If IsNumeric(Homo_DB.Rows(row_index).Cells(col).Value) = False Then
                    homo_row_valid = False
                    Exit Function
                ElseIf Homo_DB.Rows(row_index).Cells(col).Value <= 0 Then
                    homo_row_valid = False
                    Exit Function
                ElseIf Homo_DB.Rows(row_index).Cells(col).Value > 10000000000.0 Then
                    homo_row_valid = False
                    Exit Function
                ElseIf col = 5 And Not (Homo_DB.Rows(row_index).Cells(col).Value > 0 And _
                                        Homo_DB.Rows(row_index).Cells(col).Value <= 0.5) Then
                    homo_row_valid = False
                    Exit Function
                End If
            End If
        Next
        homo_row_valid = True
    End Function

    ''' <summary>
    ''' Silent version of the composite checks for one zero-based row. It requires a name unlike
    ''' earlier rows, a ply material present, angles in 3 to 6 numeric within plus or minus 1e10,
    ''' counts in 7 to 10 numeric, not negative and at most 1e10, and not all counts zero. It does
    ''' not compare the name with material names.
    ''' </summary>
    Private Function compo_row_valid(ByVal row_index As Integer) As Boolean

        Dim col, prev_row As Integer
        For col = 1 To 10
            If col = 1 Then  ' If Checking Name
                If row_index > 0 Then
                    For prev_row = 0 To row_index - 1
                        If Compo_DB.Rows(row_index).Cells(col).Value = Compo_DB.Rows(prev_row).Cells(1).Value Then
                            compo_row_valid = False
                            Exit Function
                        End If
                    Next
                End If
            ElseIf col = 2 Then  ' If Checking Ply Material
                If Text_Functions.IsNullOrWhiteSpace(Compo_DB.Rows(row_index).Cells(col).Value) Then
                    compo_row_valid = False
                    Exit Function
                End If
            ElseIf col >= 3 And col <= 6 Then
                If IsNumeric(Compo_DB.Rows(row_index).Cells(col).Value) = False Then
                    compo_row_valid = False
                    Exit Function
                ElseIf Compo_DB.Rows(row_index).Cells(col).Value > 10000000000.0 _
                    Or Compo_DB.Rows(row_index).Cells(col).Value < -10000000000.0 Then
                    compo_row_valid = False
                    Exit Function
                End If
            ElseIf col >= 7 And col <= 10 Then
                If IsNumeric(Compo_DB.Rows(row_index).Cells(col).Value) = False Then
                    compo_row_valid = False
                    Exit Function
                ElseIf Compo_DB.Rows(row_index).Cells(col).Value < 0 Then
                    compo_row_valid = False
                    Exit Function
                ElseIf Compo_DB.Rows(row_index).Cells(col).Value > 10000000000.0 _
                    Or Compo_DB.Rows(row_index).Cells(col).Value < -10000000000.0 Then
                    compo_row_valid = False
                    Exit Function
                End If
            End If
            ' This test sits inside the column loop, so it already runs on the first pass. Any row
            ' whose four counts all Val to zero, blank ones included, fails before the per-column
            ' numeric checks.
            If Val(Compo_DB.Rows(row_index).Cells(7).Value) = 0 _
                And Val(Compo_DB.Rows(row_index).Cells(8).Value) = 0 _
                And Val(Compo_DB.Rows(row_index).Cells(9).Value) = 0 _
                And Val(Compo_DB.Rows(row_index).Cells(10).Value) = 0 Then
                compo_row_valid = False
                Exit Function
            End If
        Next
        compo_row_valid = True
    End Function

    ''' <summary>
    ''' True when columns 1 to 5 are all blank. The row number in column 0 is ignored, so numbered
    ''' but unused rows count as empty.
    ''' </summary>
    Private Function homo_row_empty(ByVal row_index As Integer) As Boolean

        Dim cell As DataGridViewCell
        For Each cell In Homo_DB.Rows(row_index).Cells
            If cell.ColumnIndex > 0 And cell.ColumnIndex <= 5 Then
                If Text_Functions.IsNullOrWhiteSpace(cell.Value) = False Then
                    homo_row_empty = False
                    Exit Function
                End If
            End If
        Next
        homo_row_empty = True
    End Function

    ''' <summary>
    ''' Looks only at input columns 1 to 10, so result text in 11 to 14, such as "Check Data", does
    ''' not make a row non-empty.
    ''' </summary>
    Private Function compo_row_empty(ByVal row_index As Integer) As Boolean

        Dim cell As DataGridViewCell
        For Each cell In Compo_DB.Rows(row_index).Cells
            If cell.ColumnIndex > 0 And cell.ColumnIndex < 11 Then
                If Text_Functions.IsNullOrWhiteSpace(cell.Value) = False Then
                    compo_row_empty = False
                    Exit Function
                End If
            End If
        Next
        compo_row_empty = True
    End Function

    ''' <summary>
    ''' True only when every input column 1 to 10 is non-blank. The result updaters use it to tell a
    ''' finished but invalid row ("Check Data") from one still being filled (blank results).
    ''' </summary>
    Private Function compo_row_full(ByVal row_index As Integer) As Boolean

        Dim cell As DataGridViewCell
        For Each cell In Compo_DB.Rows(row_index).Cells
            If cell.ColumnIndex > 0 And cell.ColumnIndex < 11 Then
                If Text_Functions.IsNullOrWhiteSpace(cell.Value) = True Then
                    compo_row_full = False
                    Exit Function
                End If
            End If
        Next
        compo_row_full = True
    End Function

    ''' <summary>
    ''' Fires as soon as a cell becomes dirty, for example on a combo pick. EndEdit commits the
    ''' value so update_ROW_compo_propz reads the new value instead of the old one. Column 0 holds
    ''' the row number and is skipped.
    ''' </summary>
    Private Sub Compo_DB_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Compo_DB.CurrentCellDirtyStateChanged
        If Compo_DB.CurrentCell.ColumnIndex > 0 AndAlso Compo_DB.IsCurrentCellDirty Then
            Compo_DB.EndEdit()  ' Push cell value to datagrid before proceeding.
            update_ROW_compo_propz()
        End If
    End Sub

    ''' <summary>
    ''' Keeps composites in step with edits to a material. A name edit in a valid row is pushed to
    ''' every composite using the old name, and a property edit recomputes each composite that uses
    ''' this material.
    ''' </summary>
    Private Sub Homo_DB_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Homo_DB.CurrentCellDirtyStateChanged
        Dim name_change, look_4_change As Boolean
        ' homo_row_valid and CurrentCell.Value are read before any EndEdit, so they see the value
        ' committed before this edit; ply_name below is therefore the old name.
        If homo_row_valid(Homo_DB.CurrentRow.Index) = True And Homo_DB.CurrentCell.ColumnIndex = 1 AndAlso Homo_DB.IsCurrentCellDirty = True Then
            name_change = True
        Else
            name_change = False
        End If
        ' A name change also needs an old value. A first name typed into an unnamed row has no
        ' composites to update, so it skips this loop.
        If name_change = True And Homo_DB.CurrentCell.Value IsNot Nothing Then
            Dim ply_name As String
            ply_name = Homo_DB.CurrentCell.Value
            For n As Integer = 0 To Compo_DB.RowCount - 1
                If Compo_DB.Rows(n).Cells(2).Value = ply_name Then
                    Dim mycell As DataGridViewComboBoxCell = Compo_DB.Rows(n).Cells(2)
                    ' EndEdit commits the new name before it is read. A blank new name is refused
                    ' and the old one put back, because composites refer to it.
                    Homo_DB.EndEdit()
                    If Homo_DB.CurrentCell.Value = "" Then

                        MsgBox("This material is linked to a composite and cannot have a blank name.", MsgBoxStyle.Exclamation)
                        Homo_DB.CurrentCell.Value = ply_name
                    Else
                        ' The new name is added to this composite's combo items before being
                        ' assigned, so the cell holds a value from its own list.
                        mycell.Items.Add(Homo_DB.CurrentCell.Value)
                        Compo_DB.Rows(n).Cells(2).Value = Homo_DB.CurrentCell.Value
                    End If
                End If
            Next
        ElseIf Homo_DB.CurrentCell.ColumnIndex > 1 AndAlso Homo_DB.IsCurrentCellDirty Then
            Dim ply_name As String
            ' For a property edit, the material's name identifies the composites to recompute.
            ' Each one is made the current row of Compo_DB, because update_ROW_compo_propz works
            ' on the current row.
            ply_name = Homo_DB.CurrentRow.Cells(1).Value
            For n As Integer = 0 To Compo_DB.RowCount - 1
                If Compo_DB.Rows(n).Cells(2).Value = ply_name Then
                    Homo_DB.EndEdit()
                    Compo_DB.CurrentCell = Compo_DB.Rows(n).Cells(0)
                    update_ROW_compo_propz()
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs once per delete and checks every selected row. One referenced material among several
    ''' selected rows cancels the whole deletion.
    ''' </summary>
    Private Sub Homo_DB_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles Homo_DB.UserDeletingRow
        ' Check if deleted material is referenced by a composite. If yes, don't allow deletion and alert user.

        For n As Integer = 0 To Homo_DB.RowCount - 1
            Dim temp As String
            Dim i As Integer
            temp = Homo_DB.Rows(n).Cells(1).Value
            If Homo_DB.SelectedRows.Contains(Homo_DB.Rows(n)) Then
                For i = 0 To Compo_DB.RowCount - 1
                    If Compo_DB.Rows(i).Cells(2).Value = temp And
                            (Not Text_Functions.IsNullOrWhiteSpace(temp)) Then
                        MsgBox("A material linked to a composite cannot be deleted. Please delete all composites which reference the material first.", MsgBoxStyle.Exclamation)
                        e.Cancel = True
                        Return
                    End If
                Next
            End If
        Next

    End Sub

    Private Sub Homo_DB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Homo_DB.Leave
        ' Clearing on leave stops a highlight from lingering in the grid that lost focus.
        Homo_DB.ClearSelection()
    End Sub

    Private Sub Compo_DB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Compo_DB.Leave
        Compo_DB.ClearSelection()
    End Sub
#End Region

#Region "Import/Export Buttons"
    ''' <summary>
    ''' The grids are committed first, so the arrays written by OpenFileDialog1_FileOk match the
    ''' screen; a failed check stops the export with the offending cell selected. The destination
    ''' file is chosen in an open-file dialog, and the writing happens in its FileOk handler.
    ''' </summary>
    Private Sub export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles export.Click
        Homo_DB.Focus()
        If check_and_commit() = False Then Return
        OpenFileDialog1.Title = "Please Select a Directory and File to Export Material Data"
        OpenFileDialog1.FileName = Nothing
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
        OpenFileDialog1.Filter = "CSV Text Files|*.txt;*.csv|All Files|*.*"
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the committed arrays, not the grids, one line per entry. Each *MAT line holds the
    ''' tag, the units setting and the five material columns, giving 7 fields. Each *COMPO line
    ''' holds the tag, the units setting and the 14 composite columns, giving 16 fields. These are
    ''' the field counts the import requires.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

        Dim AppendMode As Boolean = False
        Dim line_text As String
        Dim n, m As Integer
        Dim myfilename As String = OpenFileDialog1.FileName.ToString

        Try

            Dim fs As FileStream
            If System.IO.File.Exists(myfilename) Then
                Dim dialog_result As DialogResult
                ' For an existing file, Yes replaces it (FileMode.Create truncates), No appends to
                ' it, and Cancel returns without writing.
                dialog_result = MessageBox.Show("You have a selected a file which already exists, " & _
                                                "do you wish to replace it (Yes) or append (No) " & _
                                                "this file with the material data?", "Replace or Append?", MessageBoxButtons.YesNoCancel, _
                                                 MessageBoxIcon.Question)
                If dialog_result = DialogResult.Yes Then
                    fs = New FileStream(myfilename, FileMode.Create, FileAccess.ReadWrite)
                Else
                    If dialog_result = DialogResult.No Then
                        fs = New FileStream(myfilename, FileMode.Append, FileAccess.Write)
                    Else
                        Return
                    End If
                End If
            Else
                fs = New FileStream(myfilename, FileMode.Create, FileAccess.ReadWrite)
            End If

            ' The writer uses the platform default encoding, and the file is closed once every
            ' line is written.
            Dim writer As New IO.StreamWriter(fs, System.Text.Encoding.Default)

            ' ADD MATERIAL TO FILE
            For n = 1 To num_materials
                ' Fields are joined with bare commas. A value containing a comma reads back as
                ' extra fields, and the line then fails the import's field count.
                line_text = "*MAT" & "," & units_toggle
                For m = 1 To 5
                    line_text = line_text & "," & homo_mat_array(n, m)
                Next
                writer.WriteLine(line_text)
            Next

            'ADD COMPOSITES TO FILE
            For n = 1 To num_composites
                line_text = "*COMPO" & "," & units_toggle
                For m = 1 To 14
                    ' Results 11 to 14 are written as stored, in the units named on the line. The
                    ' import converts them when the other unit system is active.
                    line_text = line_text & "," & compo_mat_array(n, m)
                Next
                writer.WriteLine(line_text)
            Next

            writer.Close()

            MsgBox("The MAD_Propz material session file: " & vbCrLf & vbCrLf & myfilename & vbCrLf & vbCrLf & " ...has been successfully created.", MsgBoxStyle.Information)

        Catch ex As Exception
            ' Any failure while opening or writing ends here with a single message, and the
            ' success message is not shown.
            MsgBox("Error opening file, please check folder access privileges and try again.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Only sets up and shows the file dialog. Parsing runs in OpenFileDialog2_FileOk when the user
    ''' confirms a file.
    ''' </summary>
    Private Sub import_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles import.Click
        Homo_DB.Focus()
        OpenFileDialog2.Title = "Please Select a Text/CSV File to Import Material Data from"
        OpenFileDialog2.FileName = Nothing
        OpenFileDialog2.InitialDirectory = Directory.GetCurrentDirectory()
        OpenFileDialog2.Filter = "CSV Text Files|*.txt;*.csv|All Files|*.*"
        OpenFileDialog2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads *MAT and *COMPO lines into the grids, replacing or appending as the user chooses, then
    ''' recomputes every composite. Only the grids change; the shared arrays are updated later by
    ''' check_and_commit on OK or export. User adding is switched off during the read, so each
    ''' grid's last row is a real row and the write indices stay in step with RowCount. It is
    ''' switched back on when the import finishes.
    ''' </summary>
    Private Sub OpenFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk

        Dim import_file As String
        Dim n, m, i, j As Integer

        Homo_DB.AllowUserToAddRows = False
        Compo_DB.AllowUserToAddRows = False

        import_file = OpenFileDialog2.FileName.ToString

        Dim dialog_result As DialogResult

        If import_file IsNot Nothing Then

            dialog_result = MessageBox.Show("Do you wish to replace the current material data (Yes) or " & _
                                            "append (No) it with the material data from the imported file?", "Replace or Append?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' For replace, both grids are cleared and refilled with 31 numbered blank rows
            ' (indices 0 to 30), and writing starts at index 0 of each.
            If dialog_result = DialogResult.Yes Then
                Homo_DB.Rows.Clear()
                Compo_DB.Rows.Clear()
                For m = 0 To 30
                    Homo_DB.Rows.Add()
                    Homo_DB.Rows(m).Cells(0).Value = m + 1
                    Compo_DB.Rows.Add()
                    Compo_DB.Rows(m).Cells(0).Value = m + 1
                Next
                n = 0
                m = 0

            ElseIf dialog_result = DialogResult.No Then
                ' Append commits first and then writes after the last filled grid row, so rows
                ' left blank above a filled one are not written over it.
                If check_and_commit() = False Then
                    GoTo copyback_and_return
                End If
                ' m and n become the index just after the last non-empty row. With 29 rows and
                ' data in rows 1 to 3 and 5, m is 5, so imported materials start at the sixth row.
                m = Homo_DB.RowCount
                Do While m > 0 AndAlso homo_row_empty(m - 1) : m -= 1 : Loop
                n = Compo_DB.RowCount
                Do While n > 0 AndAlso compo_row_empty(n - 1) : n -= 1 : Loop
            Else
                ' Cancel restores adding and leaves the grids untouched.
                Compo_DB.AllowUserToAddRows = True
                Homo_DB.AllowUserToAddRows = True
                Return
            End If

            Dim line_index As Integer = 1

            ' The parser splits each line on commas and trims each field. It throws
            ' MalformedLineException for a line it cannot parse, which is handled below.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(OpenFileDialog2.FileName.ToString)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.TrimWhiteSpace = True
                MyReader.SetDelimiters(",")
                Dim currentRow() As String
                Dim bad_row_counter As Integer = 0

                While MyReader.EndOfData = False

                    Try
                        currentRow = MyReader.ReadFields()
                        ' The error count is checked after the next line is read. The fifth bad
                        ' line is still skipped normally, and the import stops when a sixth line
                        ' is read; a file that ends just after the fifth error gives no message.
                        If bad_row_counter > 4 Then
                            MsgBox("Too many format errors. File import has been terminated.", MsgBoxStyle.Exclamation)
                            GoTo copyback_and_return
                        End If
                        If currentRow(0) = "*MAT" Then
                            ' A material line needs exactly 7 fields: tag, units and five values.
                            If currentRow.Count <> 7 Then
                                MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                bad_row_counter += 1
                            Else
                                ' Fields 3 to 5, which go to grid columns 2 to 4, are converted
                                ' when the file's units differ from units_toggle. Metric to
                                ' english divides by 6.895, so 68.95 becomes 10; english to metric
                                ' multiplies. Field 6, for column 5, is never converted. A units
                                ' field other than metric or english rejects the line.
                                If currentRow(1) = "metric" Then
                                    If units_toggle = "english" Then
                                        For i = 3 To 5
                                            If IsNumeric(currentRow(i)) Then
                                                currentRow(i) = CDbl(currentRow(i)) / 6.895
                                            Else
                                                MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                                bad_row_counter += 1
                                                GoTo skip_import
                                            End If
                                        Next
                                    End If
                                ElseIf currentRow(1) = "english" Then
                                    If units_toggle = "metric" Then
                                        For i = 3 To 5
                                            If IsNumeric(currentRow(i)) Then
                                                currentRow(i) = CDbl(currentRow(i)) * 6.895
                                            Else
                                                MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                                bad_row_counter += 1
                                                GoTo skip_import
                                            End If
                                        Next
                                    End If
                                Else
                                    MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                    bad_row_counter += 1
                                    GoTo skip_import
                                End If
                                ' Fields 2 to 6 fill columns 1 to 5 of row m, which then advances.
                                ' Values are stored as the file's text or as the converted number.
                                For i = 1 To 5
                                    Homo_DB.Rows(m).Cells(i).Value = currentRow(i + 1)
                                Next
                                m += 1
                            End If
                        ElseIf currentRow(0) = "*COMPO" Then
                            ' A composite line needs exactly 16 fields: tag, units and 14 values.
                            If currentRow.Count <> 16 Then
                                MsgBox("Fomat error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                bad_row_counter += 1
                            Else
                                ' Only fields 12 to 14, for result columns 11 to 13, are
                                ' converted. Angles, counts and field 15 for column 14 are stored
                                ' unchanged.
                                If currentRow(1) = "metric" Then
                                    If units_toggle = "english" Then
                                        For i = 12 To 14
                                            If IsNumeric(currentRow(i)) Then
                                                currentRow(i) = CDbl(currentRow(i)) / 6.895
                                            Else
                                                MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                                bad_row_counter += 1
                                                GoTo skip_import
                                            End If
                                        Next
                                    End If
                                ElseIf currentRow(1) = "english" Then
                                    If units_toggle = "metric" Then
                                        For i = 12 To 14
                                            If IsNumeric(currentRow(i)) Then
                                                currentRow(i) = CDbl(currentRow(i)) * 6.895
                                            Else
                                                MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                                bad_row_counter += 1
                                                GoTo skip_import
                                            End If
                                        Next
                                    End If
                                Else
                                    MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                                    bad_row_counter += 1
                                    GoTo skip_import
                                End If
                                For i = 1 To 14
                                    ' The ply material in field 3 must match a name already in
                                    ' column 1 of Homo_DB, including materials imported earlier
                                    ' from the same file. *MAT lines must therefore come before
                                    ' the *COMPO lines that use them.
                                    If i = 2 Then
                                        For j = 0 To Homo_DB.RowCount - 1
                                            If Homo_DB.Rows(j).Cells(1).Value = currentRow(i + 1) Then
                                                GoTo add_mat_to_combolist
                                            End If
                                        Next
                                        ' On a missing material, the name written to column 1 on
                                        ' the previous pass is cleared. n is not advanced, so the
                                        ' next composite line overwrites this row.
                                        Compo_DB.Rows(n).Cells(1).Value = Nothing               ' Remove Bad Ply Material Reference from row
                                        bad_row_counter += 1
                                        MsgBox("Format error with line " & line_index & ". The composite references a ply material which does not exist. This line will be ignored", MsgBoxStyle.Exclamation)
                                        GoTo skip_import
add_mat_to_combolist:
                                        ' The name is added to the combo items before the value is
                                        ' set, so the cell holds a listed value.
                                        Dim mycell As DataGridViewComboBoxCell = Compo_DB.Rows(n).Cells(i)
                                        mycell.Items.Add(currentRow(i + 1))
                                        Compo_DB.Rows(n).Cells(i).Value = currentRow(i + 1)
                                    Else
                                        Compo_DB.Rows(n).Cells(i).Value = currentRow(i + 1)
                                    End If
                                Next
                                n += 1
                            End If
                        Else
                            bad_row_counter += 1
                            MsgBox("Format error with line " & line_index & ". This line will be ignored", MsgBoxStyle.Exclamation)
                        End If
skip_import:
                        ' Reached for every line that is not terminated or thrown on, so
                        ' line_index counts the records read and numbers them in the messages.
                        line_index += 1

                        'Shift focus down to add new rows if needed
                        If n > Compo_DB.RowCount - 1 Then
                            ' With user adding off, a row is added whenever a write index reaches
                            ' the row count, so the next line always has a row to go to.
                            Compo_DB.Rows.Add()
                            Compo_DB.Rows(Compo_DB.RowCount - 1).Cells(0).Value = Compo_DB.RowCount
                        End If
                        If m > Homo_DB.RowCount - 1 Then
                            Homo_DB.Rows.Add()
                            Homo_DB.Rows(Homo_DB.RowCount - 1).Cells(0).Value = Homo_DB.RowCount
                        End If

                        ' A 151st row ends the import at once. The extra row is removed and the
                        ' method returns without reaching copyback_and_return.
                        If Homo_DB.RowCount > 150 Then
                            MsgBox("The maximum number of user-defined materials (150) has been reached. File import has been terminated.", MsgBoxStyle.Exclamation)
                            Homo_DB.Rows.RemoveAt(Homo_DB.RowCount - 1)
                            Compo_DB.AllowUserToAddRows = True
                            Return
                        End If
                        ' The composite limit works the same way, but recomputes the composites
                        ' before returning.
                        If Compo_DB.RowCount > 150 Then
                            MsgBox("The maximum number of user-defined composite materials (150) has been reached. File import has been terminated.", MsgBoxStyle.Exclamation)
                            Compo_DB.Rows.RemoveAt(Compo_DB.RowCount - 1)
                            Homo_DB.AllowUserToAddRows = True
                            update_ALL_compo_propz()
                            Return
                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A line the parser cannot split ends the whole import. Rows already read
                        ' stay in the grids and are recomputed.
                        MsgBox("File format not valid. Please correct and re-open file.")
                        Homo_DB.AllowUserToAddRows = True
                        Compo_DB.AllowUserToAddRows = True
                        update_ALL_compo_propz()
                        Return
                    End Try
                End While
            End Using

        End If

' Common exit for the completed, failed-commit and too-many-errors paths. Re-enabling adding
' brings back the new-entry row, which is then numbered, and every composite is recomputed.
copyback_and_return:

        Compo_DB.AllowUserToAddRows = True
        Homo_DB.AllowUserToAddRows = True
        Homo_DB.Rows(Homo_DB.RowCount - 1).Cells(0).Value = Homo_DB.RowCount
        Compo_DB.Rows(Compo_DB.RowCount - 1).Cells(0).Value = Compo_DB.RowCount

        update_ALL_compo_propz()

    End Sub


    ''' <summary>
    ''' Handling this event replaces the grid's default error dialog with a general message, for
    ''' example for a combo value missing from its list.
    ''' </summary>
    Private Sub Compo_DB_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Compo_DB.DataError
        MsgBox("Unknown data error. Please contact support@materials-app.example.", MsgBoxStyle.Exclamation)
    End Sub
End Class
