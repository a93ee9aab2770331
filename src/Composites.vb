Module Composites
    ''' <summary>
    ''' Returns one in-plane constant of a laminate of one ply material at four angles a1 to a4
    ''' (degrees) with counts n1 to n4. Counts act as ply thicknesses. Flag "E1", "E2", "G" or "nu"
    ''' picks the value; any other returns 0.
    ''' </summary>
    Function Ply_Count_Propz(ByVal E1 As Double, ByVal E2 As Double, ByVal G As Double, ByVal nu As Double, ByVal a1 As Double, ByVal a2 As Double, ByVal a3 As Double, ByVal a4 As Double, ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String) As Double
        '***************************************************************
        'PURPOSE: Calculate ply count properties for mutiple plies of different directions
        'INPUT: E1, E2, nu, G, a1 to a4, n1 to n4
        'LOCAL VARIABLES: transformed Q matrices, A, a inverse, number of plies,
        '   laminate properties
        'OUTPUT: the desired value of the chosen material modulus property
        'MODIFICATION HISTORY: Started 2/14/11, 2/16/11
        '***************************************************************
        Dim ply_angles(4) As Double, ply_angle As Double
        Dim Ainverse(3, 3) As Double, A(3, 3) As Double
        Dim h(3, 3) As Double 'temp variable for passing value by reference since VB doesn't allow it with property arrays
        Dim i3(3, 3) As Double 'temp variable for passing value by reference since VB doesn't allow it with property arrays'
        Dim nplies(4) As Double, plyrow As Integer, lam_props(4) As Double
        Dim num_plies As Double
        Dim temp_props(4) As Double
        '***************************************************************


        nplies(1) = n1
        nplies(2) = n2
        nplies(3) = n3
        nplies(4) = n4
        ply_angles(1) = a1
        ply_angles(2) = a2
        ply_angles(3) = a3
        ply_angles(4) = a4

        'First, collect the contribution of each of the four ply directions...
        For plyrow = 1 To 4

            'Load material property data into properties array
            temp_props(1) = E1
            temp_props(2) = E2
            temp_props(3) = nu
            temp_props(4) = G

            ply_angle = ply_angles(plyrow)
            ' h and i3 are arrays, so the routines fill them even though they are passed ByVal.
            ' Index 3 holds the shear terms.
            Call GET_QMATRIX(temp_props, h)     'Load Q transform arra
            Call GET_QTRANSFORM(h, ply_angle, i3)  'Send data to transform terms function
            For m As Integer = 1 To 3 'Add matrix values for A matrix
                For mm As Integer = 1 To 3
                    ' A starts at zero; a direction with count 0 adds nothing.
                    A(m, mm) = A(m, mm) + i3(m, mm) * nplies(plyrow)
                Next mm
            Next m


        Next plyrow

        'Now, retrieve ply count properties from modulus values
        Ainverse = MInverse(A)
        ' With every count zero, A stays all zero and cannot be inverted.
        num_plies = n1 + n2 + n3 + n4                     'Total number of plies
        ' With only 0 degree plies, A = n*Q, so Ainverse(1,1) = 1/(E1*n) and the ply's own E1
        ' comes back.
        lam_props(1) = (1 / (Ainverse(1, 1) * num_plies))    'Ply count E1
        lam_props(2) = (1 / (Ainverse(2, 2) * num_plies))    'Ply count E2
        ' Equals -a12/a11 because lam_props(1) is 1/(a11*n), so it must follow that line.
        lam_props(3) = (-Ainverse(1, 2) * num_plies * lam_props(1))    'Ply count nu
        lam_props(4) = (1 / (Ainverse(3, 3) * num_plies))    'Ply count G

        Ply_Count_Propz = 0
        'Load the proper value and pass it as the function's output
        If flag = "E1" Then
            Ply_Count_Propz = lam_props(1)  'Ply count E1
        ElseIf flag = "E2" Then
            Ply_Count_Propz = lam_props(2)  'Ply count E2
        ElseIf flag = "G" Then
            Ply_Count_Propz = lam_props(4)  'Ply count G
        ElseIf flag = "nu" Then
            Ply_Count_Propz = lam_props(3)  'Ply countnu
        End If

    End Function

    ''' <summary>
    ''' Q(1,3) and Q(2,3) are never written. E1 must be nonzero and nu12*v21 must differ from 1.
    ''' </summary>
    Sub GET_QMATRIX(ByVal properties() As Double, ByVal Q(,) As Double)
        '***************************************************************
        'PURPOSE: Calculate Q matrix
        'INPUT: Properties of matrix
        'LOCAL VARIABLES: v21, G12
        'OUTPUT: Q matrix for given property set
        'MODIFICATION HISTORY: Started 1/29/11
        '***************************************************************
        Dim E1 As Double, E2 As Double, nu12 As Double, v21 As Double, G12 As Double
        '***************************************************************
        E1 = properties(1)                     'Extract variables from properties array
        E2 = properties(2)
        nu12 = properties(3)
        ' E1=20, E2=1, nu12=0.3 give v21=0.015 and divisor 0.9955, so Q(1,1) is about 20.09.
        v21 = nu12 * E2 / E1
        G12 = properties(4)

        Q(1, 1) = E1 / (1 - nu12 * v21)
        Q(1, 2) = nu12 * E2 / (1 - nu12 * v21)
        Q(2, 1) = Q(1, 2)
        Q(2, 2) = E2 / (1 - nu12 * v21)
        Q(3, 3) = G12


    End Sub

    Sub GET_QTRANSFORM(ByVal Q(,) As Double, ByVal angle As Double, ByVal Qtrans(,) As Double)
        '***************************************************************
        'PURPOSE: Calculate transformed Q matrix for the given angle
        'INPUT: Q matrix, angle of Qtrans in degrees
        'LOCAL VARIABLES: radian angle, sin angle, cos angle
        'OUTPUT: Qbar11, Qbar12, Qbar16, Qbar21, Qbar22, Qbar26, Qbar61, Qbar62, Qbar66
        'MODIFICATION HISTORY: Started 1/29/11
        '***************************************************************
        Dim rad_angle As Double, sin_angle As Double, cos_angle As Double
        '***************************************************************

        rad_angle = radians(angle)
        sin_angle = Math.Sin(rad_angle)
        cos_angle = Math.Cos(rad_angle)
        Qtrans(1, 1) = cos_angle ^ 4 * Q(1, 1) + sin_angle ^ 4 * Q(2, 2) + 2 * cos_angle ^ 2 * sin_angle ^ 2 * (Q(1, 2) + 2 * Q(3, 3))
        Qtrans(2, 2) = sin_angle ^ 4 * Q(1, 1) + cos_angle ^ 4 * Q(2, 2) + 2 * cos_angle ^ 2 * sin_angle ^ 2 * (Q(1, 2) + 2 * Q(3, 3))
        Qtrans(1, 2) = cos_angle ^ 2 * sin_angle ^ 2 * (Q(1, 1) + Q(2, 2) - 4 * Q(3, 3)) + (cos_angle ^ 4 + sin_angle ^ 4) * Q(1, 2)
        Qtrans(2, 1) = Qtrans(1, 2)
        Qtrans(3, 3) = cos_angle ^ 2 * sin_angle ^ 2 * (Q(1, 1) + Q(2, 2) - 2 * Q(1, 2)) + (cos_angle ^ 2 - sin_angle ^ 2) ^ 2 * Q(3, 3)
        ' These coupling terms change sign with the angle, so equal counts at +theta and -theta
        ' cancel them in A.
        Qtrans(1, 3) = cos_angle * sin_angle * (cos_angle ^ 2 * Q(1, 1) - sin_angle ^ 2 * Q(2, 2) - (cos_angle ^ 2 - sin_angle ^ 2) * (Q(1, 2) + 2 * Q(3, 3)))
        Qtrans(3, 1) = Qtrans(1, 3)
        Qtrans(2, 3) = cos_angle * sin_angle * (sin_angle ^ 2 * Q(1, 1) - cos_angle ^ 2 * Q(2, 2) + (cos_angle ^ 2 - sin_angle ^ 2) * (Q(1, 2) + 2 * Q(3, 3)))
        Qtrans(3, 2) = Qtrans(2, 3)

    End Sub

End Module
