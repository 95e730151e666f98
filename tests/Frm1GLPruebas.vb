Imports DinamicaV3._0

Public Class Frm1GLPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana As Frm1GL

    Public Sub New()
        Ventana = Abrir(Of Frm1GL)(Principal, Principal.Mn1GL)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub VibracionLibreDecaeComoLaFormaCerrada()
        Usar(Sub() Ventana.MnVibracionLibre.PerformClick())
        ' Oscillator 1: T = 1 s, Xhi = 0.05, from Xo = 1 and Vo = 1; sample i is t = (i - 1) * 0.01.
        Dim w As Double = 2 * Math.PI, xi As Double = 0.05, wd As Double = w * Math.Sqrt(1 - xi * xi)
        For Each i In {1, 50, 137, 600}
            Dim t As Double = (i - 1) * 0.01
            Dim Esperado As Double = Math.Exp(-xi * w * t) * (Math.Cos(wd * t) + (1 + xi * w) / wd * Math.Sin(wd * t))
            Assert.Equal(Esperado, RX1(i), 5)
        Next
        Assert.True(Ventana.MnVibracionLibre.Checked)
    End Sub
End Class
