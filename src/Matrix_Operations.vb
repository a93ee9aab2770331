' Inverts a square matrix by Gauss-Jordan elimination with partial pivoting, using indices from 1
' so that row and column 0 are ignored.
Option Strict Off
Option Explicit On
Module Matrix_Operations

    Public Function MInverse(ByVal A As Double(,)) As Double(,)

        Dim Aaug(,) As Double
        Dim M(,) As Double
        Dim sz As Long
        Dim l As Long
        Dim col As Integer
        Dim row As Integer
        Dim clm As Integer
        Dim pivot As Double
        Dim pRow As Double
        Dim temp(,) As Double
        Dim template_num As Double
        Dim size As Integer


        sz = UBound(A, 2)
        l = UBound(A, 1)
        ' The augmented matrix holds A in columns 1 to l and the identity in columns l+1 to 2l.
        sz = sz + sz


        ReDim temp(l, sz)
        ReDim Aaug(l, sz)


        For col = 1 To l
            For row = 1 To l
                Aaug(col, row) = A(col, row)
                Aaug(col, row + l) = 0
            Next row
            Aaug(col, col + l) = 1
        Next col

        For col = 1 To l
            pivot = Aaug(col, col)
            pRow = col

            ' Picks the row with the largest absolute value in this column: if the entries are 0
            ' and 3, the row holding 3 becomes the pivot row. A zero pivot gives Infinity or NaN,
            ' not an exception.
            For row = col + 1 To l
                If Math.Abs(Aaug(row, col)) > Math.Abs(pivot) Then
                    pivot = Aaug(row, col)
                    pRow = row
                End If
            Next row

            For clm = col To sz
                template_num = Aaug(col, clm)
                ' Swaps the pivot row into place while scaling it so the diagonal becomes 1;
                ' columns before col are already zero in both rows.
                Aaug(col, clm) = Aaug(pRow, clm) / pivot
                If Not pRow = col Then Aaug(pRow, clm) = template_num
            Next clm

            For row = 1 To l
                If Not row = col Then
                    ' The products are stored before being added, because updating in place would
                    ' change Aaug(row, col) partway through the row.
                    For clm = 1 To sz
                        temp(row, clm) = (-Aaug(row, col)) * Aaug(col, clm)
                    Next clm
                    For clm = 1 To sz
                        Aaug(row, clm) = Aaug(row, clm) + temp(row, clm)
                    Next clm
                End If
            Next row
        Next col


        ReDim M(UBound(A, 1), UBound(A, 1))
        size = UBound(A, 1)

        For col = 1 To size
            For row = 1 To size
                ' After elimination the right half holds the inverse.
                M(col, row) = Aaug(col, row + size)
            Next row
        Next col

        MInverse = M

    End Function


End Module
