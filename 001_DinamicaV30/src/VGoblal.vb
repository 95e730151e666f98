Imports Botones
Imports System.Math

Partial Public Class FrmVGL
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"
#End Region

    ''' <summary>
    ''' Each tick computes one period p for storey q1, so the form stays responsive while the
    ''' spectra fill in one point at a time.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If p < ListaPuntosEsp.Length Then 'va guardando Picos del Espectro

            ContadorEspectros = p

            Dim A As New CalculoRes1GL.Respuesta1GL(ListaPuntosEsp(p), P_Espectros(1, 1), P_Espectros(1, 2), P_Espectros(1, 3), Aavgl(q1), maxpuntos, deltaT)
            Dim Valoresp() As Double = A.ValoresMaximos

            For i = 1 To 4
                PuntosEspPiso(q1)(i)(p) = Abs(Valoresp(i))
            Next
            p += 1

        ElseIf q1 < NUDGL.Value Then
            ' Moving to the next storey uses a tick without computing anything, and p restarts at
            ' 1, so index 0 of each series is never filled.
            q1 += 1
            p = 1
        Else
            Timer3.Stop()
            ' The counters are reset to 1 so that a restarted timer begins again from the first
            ' storey and period.
            q1 = 1
            p = 1
            MsgBox("Terminaron los cálculos de los Espectros de Piso", MsgBoxStyle.Information, version)

        End If
    End Sub

    Private Sub CoordenadasEspectros()

        Dim picasa = New Windows.Forms.PictureBox

        picasa.Width = 180
        picasa.Height = 180

        Dim A As New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(PuntosEspPiso(MasaIndex)(4))

        Dim Espectro_Max As Single = A.ValorMaximoAbsoluto
        ' The 180-pixel width spans the period range; for example, periods 0 to 3 give FEH = 60
        ' pixels per unit.
        FEH = 180 / (ListaPuntosEsp(ListaPuntosEsp.Length - 1) - ListaPuntosEsp(1))
        ' The largest absolute value of series 4 is mapped to 130 pixels; for example, a peak of
        ' 2.6 gives FEV = 50. A zero peak gives FEV = 0 and a flat line.
        If Espectro_Max <> 0.0 Then
            FEV = 130 / Abs(Espectro_Max)
        Else : FEV = 0
        End If


        VectorPiso = ArmarPuntosEspectros(picasa, PuntosEspPiso(MasaIndex)(4), ListaPuntosEsp, FEV, FEH, ListaPuntosEsp.Length - 1)

    End Sub

End Class

Module Matrices

    Public Function MultMatriz(ByVal M1(,) As Double, ByVal M2(,) As Double) As Double(,)
        Dim fila1 As Integer = UBound(M1, 2)
        Dim columna2 As Integer
        Dim columna1 As Integer = UBound(M1, 1)
        columna2 = UBound(M2, 2)
        Dim fila2 As Integer = UBound(M2, 1)

        Dim newsuma As Double
        Dim mult(columna1, columna2) As Double

        For x = 1 To columna1
            For z = 1 To columna2
                ' Each entry sums over the columns of M1 against the rows of M2; the arrays are
                ' 1-based and index 0 is unused.
                For ii = 1 To fila1
                    newsuma += M1(x, ii) * M2(ii, z)
                Next
                mult(x, z) = newsuma
                newsuma = 0
            Next
        Next
        Return mult
    End Function


    Public Function Transpuesta(ByVal M1(,) As Double) As Double(,)

        ' The size comes from NGL, not from M1, so M1 must be at least NGL by NGL.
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
            ' For each column, solve m·x = e, where e is the unit vector for that column.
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
                    ' There is no pivoting, so a zero on the diagonal gives Infinity or NaN rather
                    ' than an exception.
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
                inv(z, I_loop) = eyes(z) / mm(z, z)
            Next
        Next
        Return inv
    End Function

End Module
