Imports MaxValorSeñal

Public Class MaxValorSeñalPruebas

    <Fact>
    Public Sub ExtremosYMayorMagnitudDeUnaSerieDesdeElIndiceUno()
        ' Index 0 is the unused slot of the program's series, so its 100 is left out.
        Dim Valor As New ValorMaxSeñal(Of Double, Calculadora)({100, 3, -7, 5, 0})
        Assert.Equal(-7.0, Valor.ValorMinimo)
        Assert.Equal(5.0, Valor.ValorMaximo)
        Assert.Equal(-7.0, Valor.ValorMaximoAbsoluto)
        Assert.Equal(4, Valor.NumeroPuntos)
    End Sub

    <Fact>
    Public Sub EnEmpateDeMagnitudGanaElMaximo()
        Assert.Equal(5.0F, New ValorMaxSeñal(Of Single, Calculadora)({0, -5, 2, 5}).ValorMaximoAbsoluto)
        Assert.Equal(4, New Calculadora().Comparar(-4, 4))
    End Sub

End Class
