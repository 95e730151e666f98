''' <summary>
''' Dense matrix helpers for 1-based Double arrays, where index 0 of each dimension is allocated but
''' never read or written. Multiplication sizes its result as the rows of the first matrix by the
''' columns of the second. Transposition always produces an NGL by NGL result, whatever size it is
''' given. Inversion builds the inverse one column at a time, each column by Gauss-Jordan
''' elimination on a fresh copy of the input, without row swapping.
''' </summary>
Module Matrices

    Public Function MultMatriz(ByVal M1(,) As Double, ByVal M2(,) As Double) As Double(,)
        ' columna1 is the shared inner dimension, so M2 needs at least that many rows.
        Dim columna1 As Integer = UBound(M1, 2)
        Dim columna2 As Integer
        Dim fila1 As Integer = UBound(M1, 1)
        columna2 = UBound(M2, 2)

        Dim newsuma As Double
        Dim mult(fila1, columna2) As Double

        For x = 1 To fila1
            For z = 1 To columna2
                For ii = 1 To columna1
                    newsuma += M1(x, ii) * M2(ii, z)
                Next
                mult(x, z) = newsuma
                ' Resetting here gives each result cell its own dot product instead of a running
                ' total.
                newsuma = 0
            Next
        Next
        Return mult
    End Function


    Public Function Transpuesta(ByVal M1(,) As Double) As Double(,)

        ' Only square input is handled; M1 must be at least NGL by NGL.
        Dim T(NGL, NGL) As Double
        For i = 1 To NGL
            For g = 1 To NGL
                T(i, g) = M1(g, i)
            Next
        Next

        Return T
    End Function


    Public Function Inversa(ByVal m(,) As Double, ByVal Orden As Integer) As Double(,)
        'Program to find Inverse of a Matrix
        Dim orden2 As Double = Orden
        Dim I_loop As Integer
        Dim inv(orden2, orden2) As Double
        '*************START**************
        For I_loop = 1 To orden2
            ' Column I_loop of the inverse is the solution of m times x equal to the I_loop-th
            ' unit vector, held in eyes.
            Dim eyes(orden2) As Double
            eyes(I_loop) = 1
            '0 ************************matrix mm = copy of m
            Dim mm(orden2, orden2) As Double
            For mmi = 1 To orden2
                For mmj = 1 To orden2
                    mm(mmi, mmj) = m(mmi, mmj)
                Next
            Next
            Dim L(orden2) As Double
            '1 *************puts zeros under diagonal of matrix
            For j As Integer = 2 To orden2
                For i = j To orden2
                    ' There is no row swapping, so a zero pivot makes these multipliers Infinity
                    ' or NaN.
                    L(i - 1) = mm(i, j - 1) / mm(j - 1, j - 1)
                Next
                For i = j To orden2
                    For z = 1 To orden2
                        mm(i, z) = mm(i, z) - mm(j - 1, z) * L(i - 1)
                    Next
                    eyes(i) = eyes(i) - eyes(j - 1) * L(i - 1)
                Next
            Next
            '***********************************elimination x op
            Dim ss(orden2) As Double
            ' Clearing above the diagonal, from the last column back to the first, leaves mm
            ' diagonal.
            For i As Integer = orden2 - 1 To 1 Step -1
                For z = i To 1 Step -1
                    ss(z) = mm(z, i + 1) / mm(i + 1, i + 1)
                Next
                For z = i To 1 Step -1
                    For j = orden2 To 1 Step -1
                        mm(z, j) = mm(z, j) - mm(i + 1, j) * ss(z)
                    Next
                    eyes(z) = eyes(z) - eyes(i + 1) * ss(z)
                Next
            Next
            For z = 1 To orden2
                ' For example, with diagonal 2 and 4 and nothing to eliminate, column 1 of the
                ' inverse is (0.5, 0) and column 2 is (0, 0.25).
                inv(z, I_loop) = eyes(z) / mm(z, z)
            Next
        Next
        Return inv
    End Function

End Module
