''' <summary>
''' Builds a new Double matrix whose rows 1 through the last row are in reverse order of the
''' input's, with columns kept in place.
''' </summary>
Module Array_Manip
    Public Function reverse_rows(ByVal my_array As Object) As Double(,)
        Dim last_row, last_col, i, j As Integer
        Dim new_array(,) As Double

        ' ===============================================================================================
        ' Purpose: reverse rows of given matrix
        ' ===============================================================================================
        '     1 2            3 4
        '     3 4            1 2
        ' ===============================================================================================

        last_col = UBound(my_array, 2)
        last_row = UBound(my_array, 1)

        ' ReDim is zero-based, and the loops start at 1, so row 0 and column 0 of the result stay
        ' zero.
        ReDim new_array(last_row, last_col)

        For i = 1 To last_row
            For j = 1 To last_col
                ' With last_row = 3, result row 1 takes input row 3, row 3 takes row 1, and row 2
                ' stays.
                new_array(i, j) = my_array(last_row - i + 1, j)
            Next j
        Next i

        reverse_rows = new_array

    End Function
End Module
