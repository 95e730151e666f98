Imports DinamicaV3._0

''' <summary>
''' Shows the main form and checks that its menu offers the two oscillator windows and Salir, that
''' PathRegistros equals the current directory, and that clicking Salir disposes the form.
''' </summary>
Public Class PrincipalPruebas

    <Fact>
    Public Sub ElMenuAbreLasVentanasYSalirCierra()
        Dim Principal As New FrmPrincipal
        Principal.Show()
        Assert.Equal({"Osciladores 1 GL", "Osciladores VGL", "Salir"}, Principal.MnMenu.DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(i) i.Text))
        Assert.Equal(IO.Directory.GetCurrentDirectory, PathRegistros)
        Principal.MnSalir.PerformClick()
        Assert.True(Principal.IsDisposed)
    End Sub

End Class
