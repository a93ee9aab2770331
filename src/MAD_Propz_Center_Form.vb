Imports System.Math

Partial Public Class MAD_Propz
    Inherits System.Windows.Forms.Form

    'Layout: This code contains all of the extensible subroutines and functions to be used throughout the series of
    'modules separated by type.

    '--------------------------------FUNCTIONS---------------------------------------

    Function centerForm(ByVal Form_to_Center As Form) As Point
        ' Returns the top-left corner that centres the given form over this one, in the same
        ' coordinates as this form's Left and Top. If the given form is larger than this one, the
        ' offset is negative and it overhangs this form's edges.
        With Me
            ' "/" gives a Double, and passing it as the Integer X rounds halves to even: a
            ' 101-pixel gap gives 50.5, stored as 50, while 103 gives 51.5, stored as 52.
            Return New Point(.Left + (.Width - Form_to_Center.Width) / 2,
                             .Top + (.Height - Form_to_Center.Height) / 2)
        End With
    End Function
End Class
