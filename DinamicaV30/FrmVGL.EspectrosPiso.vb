' Floor spectra are built one period per Timer3 tick: for level q1 and period p, a one-degree
' response to that level's absolute acceleration stores the magnitudes of its four peaks in
' PuntosEspPiso(q1)(i)(p). After the last period q1 advances, and after the last level the timer
' stops with q1 and p back at 1. CoordenadasEspectros then scales series 4 of level MasaIndex into
' VectorPiso.
Imports Botones
Imports System.Math

Partial Public Class FrmVGL
    Inherits System.Windows.Forms.Form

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
            ' A tick that changes level computes nothing, and p restarts at 1 because periods are
            ' used from index 1.
            q1 += 1
            p = 1
        Else
            Timer3.Stop()
            q1 = 1
            p = 1
            MsgBox("Terminaron los cálculos de los Espectros de Piso", MsgBoxStyle.Information, version)

        End If
    End Sub

    Private Sub CoordenadasEspectros()

        Dim picEspectro = New Windows.Forms.PictureBox

        picEspectro.Width = 180
        picEspectro.Height = 180

        Dim A As New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(PuntosEspPiso(MasaIndex)(4))

        Dim Espectro_Max As Single = A.ValorMaximoAbsoluto
        ' The span from the first to the last period fills 180 pixels, so periods 0.1 to 3.7 give
        ' FEH = 50.
        FEH = 180 / (ListaPuntosEsp(ListaPuntosEsp.Length - 1) - ListaPuntosEsp(1))
        ' The largest absolute value of series 4 is mapped to 130 pixels; for example, a peak of
        ' 2.6 gives FEV = 50. A zero peak gives FEV = 0 and a flat line.
        If Espectro_Max <> 0.0 Then
            FEV = 130 / Abs(Espectro_Max)
        Else : FEV = 0
        End If


        VectorPiso = ArmarPuntosEspectros(picEspectro, PuntosEspPiso(MasaIndex)(4), ListaPuntosEsp, FEV, FEH, ListaPuntosEsp.Length - 1)

    End Sub

End Class
