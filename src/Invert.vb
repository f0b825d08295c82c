' Inverts a square matrix in place by Gauss-Jordan elimination with diagonal pivoting, tests that
' routine, and multiplies a matrix by a vector. ETKInvert reports its outcome through its error
' argument: 0 on success and 2 when no usable nonzero diagonal pivot is left. TestEtkInvert
' inverts a symmetric 3x3 matrix twice and writes each result to the debug output, and MVMult
' works on indices 1 to Norder.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module Invert

    Sub ETKInvert(ByRef A(,) As Double, ByRef Norder As Integer, ByRef Error_Renamed As Integer)
        'This subroutine is an implementation of Gaussian elimination
        'reduction
        Dim imax As Integer
        Dim irow, icol, ik As Integer
        Dim pivot, pmax As Double
        Dim indx() As Integer
        '
        'Start by initializing variables
        '
        Const iuse As Integer = 1
        '
        'Error normally 0
        Error_Renamed = 0
        'Initially index all variables to 0
        ReDim indx(Norder)
        Dim i As Integer
        For i = iuse To Norder
            indx(i) = 0
        Next i
        pivot = 0
        For ik = 1 To Norder
            For i = 0 To Norder
                'Look for rows that have not previously had the pivot search
                If indx(i) <> 1 Then
                    ' The difference is positive only when this diagonal entry is strictly larger
                    ' in magnitude than the best so far, so on ties the first row found is kept.
                    pmax = Math.Abs(A(i, i)) - System.Math.Abs(pivot)
                    If pmax > 0 Then
                        pivot = A(i, i)
                        imax = i
                    End If
                End If
            Next i
            pmax = Math.Abs(pivot)
            ' If every unflagged diagonal entry is zero, the routine stops here with A left partly
            ' reduced.
            If (pmax = 0) Then
                Error_Renamed = 2
                Exit Sub
            End If
            pivot = 0
            'Flag the pivot row
            indx(imax) = 1
            For irow = 1 To Norder
                If irow <> imax Then
                    For icol = 0 To Norder
                        If icol <> imax Then
                            A(irow, icol) = A(irow, icol) - A(irow, imax) * A(imax, icol) / A(imax, imax)
                        End If
                    Next icol
                End If
            Next irow
            ' The pivot is replaced by minus its reciprocal, and the loop below scales the pivot
            ' row and column by that value.
            A(imax, imax) = -1.0# / A(imax, imax)
            For icol = 0 To Norder
                If icol <> imax Then
                    A(icol, imax) = A(icol, imax) * A(imax, imax)
                    A(imax, icol) = A(imax, icol) * A(imax, imax)
                End If
            Next icol

        Next ik
        ' The elements in rows and columns 1 to Norder are negated to give the final result.
        For irow = 1 To Norder
            For icol = 1 To Norder
                A(irow, icol) = -A(irow, icol)
            Next icol
        Next irow
        ReDim indx(0)
    End Sub
    Sub TestEtkInvert()
        Dim Error1 As Integer
        Dim TestM(3, 3) As Double
        TestM(1, 1) = 1.0#
        TestM(2, 2) = 2.0#
        TestM(3, 3) = 3.0#
        TestM(1, 2) = 4.0#
        TestM(2, 1) = 4.0#
        TestM(2, 3) = 5.0#
        TestM(3, 2) = 5.0#
        TestM(1, 3) = 6.0#
        TestM(3, 1) = 6.0#
        ETKInvert(TestM, 3, Error1)

        Dim RowD As Integer
        Dim colD As Integer
        For RowD = 1 To 3
            For colD = 1 To 3
                Debug.Write(VB6.TabLayout(TestM(RowD, colD), " "))
            Next colD
            Debug.WriteLine("")
        Next RowD
        ' Inverting the inverse should give back the input matrix, so the second printout can be
        ' checked against the values set above.
        ETKInvert(TestM, 3, Error1)

        For RowD = 1 To 3
            For colD = 1 To 3
                Debug.Write(VB6.TabLayout(TestM(RowD, colD), " "))
            Next colD
            Debug.WriteLine("")
        Next RowD

    End Sub
    ''' <summary>
    ''' Each A(i) is the sum of B(i,j)*C(j) over j; for example, B = [[1,2],[3,4]] and C = (1,1)
    ''' give A = (3,7).
    ''' </summary>
    Sub MVMult(ByRef A() As Double, ByRef B(,) As Double, ByRef C() As Double, ByRef Norder As Integer)
        'Purpose:  Multiplies a matix B by a vector C giving the vector A: B*C = A
        Dim i, j As Integer
        Dim R As Double
        ' Do the Multiply
        For i = 1 To Norder
            R = 0

            For j = 1 To Norder
                R = R + B(i, j) * C(j)
            Next j
            A(i) = R
        Next i
    End Sub
End Module
