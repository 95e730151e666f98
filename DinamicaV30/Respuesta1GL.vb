Namespace Global.CalculoRes1GL

    ''' <summary>
    ''' The response of one oscillator of period T, as class Respuesta computes it, kept with the
    ''' instance so that several oscillators can be computed one after another.
    ''' </summary>
    Public Class Respuesta1GL
        Inherits DinamicaV3._0.Respuesta

        Private X(), V(), Ar(), Aa() As Double

        Public Sub New(ByVal T As Double, ByVal Xi As Double, ByVal x0 As Double, ByVal v0 As Double, _
                       ByVal DatosSeñal() As Double, ByVal MaxP As Integer, ByVal dt As Double)
            MyBase.New(T, Xi, x0, v0, DatosSeñal, MaxP, dt)
            X = DinamicaV3._0.D1gl
            V = DinamicaV3._0.V1gl
            Ar = DinamicaV3._0.Ar1gl
            Aa = DinamicaV3._0.Aa1gl
        End Sub

        Public Sub Resultados(ByRef D() As Double, ByRef Vel() As Double, ByRef AcelR() As Double, ByRef AcelA() As Double)
            D = X
            Vel = V
            AcelR = Ar
            AcelA = Aa
        End Sub

        Public ReadOnly Property Constantes1GL() As Constantes
            Get
                Return ConstantesVGL
            End Get
        End Property

        ''' <summary>
        ''' Largest magnitude, with its sign, of displacement, velocity, relative and absolute
        ''' acceleration, at indices 1 to 4.
        ''' </summary>
        Public Function ValoresMaximos() As Double()
            Dim Maximos(4) As Double
            Dim Series()() As Double = {Nothing, X, V, Ar, Aa}
            For i As Integer = 1 To 4
                Maximos(i) = New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(Series(i)).ValorMaximoAbsoluto
            Next
            Return Maximos
        End Function
    End Class

End Namespace
