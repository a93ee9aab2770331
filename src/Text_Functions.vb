''' <summary>
''' Text checks shared by the forms that read grid cells and file fields.
''' </summary>
Module Text_Functions

    ''' <summary>
    ''' True when the value is Nothing, DBNull, or text that is empty or only blanks.
    ''' </summary>
    Function IsNullOrWhiteSpace(ByVal value As Object) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then Return True
        Return String.IsNullOrWhiteSpace(value.ToString())
    End Function

End Module
