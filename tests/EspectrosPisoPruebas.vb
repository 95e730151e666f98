Imports DinamicaV3._0

''' <summary>
''' Floor spectra of FrmVGL, from its graphs' menu Espectros de piso to the spectrum window
''' opened by a click on a mass. The periods are 0.1, 0.4, 0.7 and 1.0 s (the final 1.1 is not
''' reached by the interval 0.3).
''' </summary>
Public Class EspectrosPisoPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana As FrmVGL
    Private ReadOnly Capa As PictureBox
    Private ReadOnly Niveles As Integer

    Public Sub New()
        Ventana = Abrir(Of FrmVGL)(Principal, Principal.MnVGL)
        Capa = CType(Campo(Ventana, "_CapaOscilador"), PictureBox)
        Niveles = CInt(Ventana.NUDGL.Value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
    End Sub

    <Fact>
    Public Sub EspectroDePisoEsElPicoDeUnOsciladorBajoLaAceleracionAbsolutaDelNivel()
        Respuesta()
        Espectros()
        Assert.Equal({"Terminaron los cálculos de los Espectros de Piso"}, Mensajes)

        Dim Puntos As Integer = CInt(Campo(Ventana, "maxpuntos"))
        Dim Dt As Double = CSng(Campo(Ventana, "deltaT"))
        Dim D(), V(), Ar(), Aa() As Double
        For Nivel As Integer = 1 To Niveles
            For k As Integer = 1 To 4
                Dim Oscilador As New CalculoRes1GL.Respuesta1GL(0.1 + (k - 1) * 0.3, 0.05, 0, 0, Aavgl(Nivel), Puntos, Dt)
                Oscilador.Resultados(D, V, Ar, Aa)
                Assert.Equal(Aa.Max(Function(Valor) Math.Abs(Valor)), Espectro(Nivel)(k), 6)
            Next
        Next

        ' Level 2 in a window of 180 by 180: periods across the width, the largest value 130
        ' pixels above the axis at y = 170.
        Dim Piso As FrmEspectroPiso = ClicEnMasa(2)
        Dim Grafica() As PointF = CType(Campo(Piso, "PuntosGrafica"), PointF())
        Dim Mayor As Double = Enumerable.Range(1, 4).Max(Function(k) Espectro(2)(k))
        Assert.True(Piso.Visible)
        Assert.Equal("Esp de Piso 2", Campo(Piso, "Texto"))
        For k As Integer = 1 To 4
            Assert.Equal((k - 1) * 60, Grafica(k).X, 3)
            Assert.Equal(170 - Espectro(2)(k) * 130 / Mayor, Grafica(k).Y, 3)
        Next

        ' The next click opens level 1's window, which takes the focus: level 2's closes.
        Assert.Equal("Esp de Piso 1", Campo(ClicEnMasa(1), "Texto"))
        Assert.True(Piso.IsDisposed)
    End Sub

    <Fact>
    Public Sub CancelarEnLosPeriodosNoCambiaLosEspectros()
        Respuesta()
        Espectros()
        Dim Calculados As Object = Campo(Ventana, "PuntosEspPiso")
        Dim Antes As FrmEspectroPiso = ClicEnMasa(1)

        ' A refused entry, then Cancelar: nothing is computed again and the window of a mass is
        ' the same as before.
        Usar(Sub() Ventana.MnEspectrosPiso.PerformClick(),
             Sub(Dialogo)
                 Dim Periodos As FrmEspectros = CType(Dialogo, FrmEspectros)
                 Periodos.TbPeriodoInicial.Text = "0.5"
                 Periodos.TbPeriodoFinal.Text = "0"
                 Periodos.TbIntervalo.Text = "0.5"
                 Periodos.BtnAceptar.PerformClick()
                 Periodos.BtnCancelar.PerformClick()
             End Sub)
        Assert.Equal({"Los periodos y el intervalo deben ser mayores que CERO, y el periodo final mayor que el inicial"}, Mensajes)
        Assert.Same(Calculados, Campo(Ventana, "PuntosEspPiso"))
        Dim Despues As FrmEspectroPiso = ClicEnMasa(1)
        Assert.NotSame(Antes, Despues)
        For Each Nombre In {"Ti", "Intervalo", "FEV", "FEH", "PuntosGrafica"}
            Assert.Equal(Campo(Antes, Nombre), Campo(Despues, Nombre))
        Next
    End Sub

    <Fact>
    Public Sub ClicEnUnaMasaAbreElEspectroDeSuNivelEnAmbasNumeraciones()
        Respuesta()
        ' Before the spectra are computed a click on a mass opens nothing.
        Assert.Null(ClicEnMasa(1))

        ' Numbering from the top: drawn mass j is level j. A click between two masses opens nothing.
        Espectros()
        For j As Integer = 1 To Niveles
            Assert.Equal("Esp de Piso " & j, Campo(ClicEnMasa(j), "Texto"))
        Next
        Dim Ultima As Object = Campo(Ventana, "ObjetoForm")
        Dim Tamaño As Single = CSng(Campo(Ventana, "tamañoM"))
        Clic(Capa, 90, CInt(40 + 1.75 * Tamaño))
        Assert.Same(Ultima, Campo(Ventana, "ObjetoForm"))

        ' Numbering from the bottom: drawn mass j is level Niveles - j + 1, with that level's spectrum.
        Usar(Sub() Ventana.MnDesbloquear.PerformClick())
        Usar(Sub() Ventana.MnNumeracion.PerformClick())
        Usar(Sub() Ventana.MnRun.PerformClick())
        Espectros()
        For j As Integer = 1 To Niveles
            Dim Nivel As Integer = Niveles - j + 1
            Dim Piso As FrmEspectroPiso = ClicEnMasa(j)
            Assert.Equal("Esp de Piso " & Nivel, Campo(Piso, "Texto"))
            Assert.Equal(CSng(130 / Enumerable.Range(1, 4).Max(Function(k) Espectro(Nivel)(k))), Campo(Piso, "FEV"))
        Next
    End Sub

    <Fact>
    Public Sub CursorMuestraElPeriodoYElValorBajoElRaton()
        Respuesta()
        Espectros()
        Dim Piso As FrmEspectroPiso = ClicEnMasa(3)
        Dim Cursor As PictureBox = CType(Campo(Piso, "_CapaEspectroPiso"), PictureBox)
        Assert.Equal(New Size(180, 180), Cursor.Size)

        ' Anywhere across the window, up to its right edge past the last period.
        For X As Integer = 0 To Cursor.Width - 1
            Raton(Cursor, "OnMouseMove", X, 90)
        Next

        ' Over periods 0.4 and 0.7 (x = 60 and 120) it shows them and their values, as the
        ' program's reference axis draws them.
        For k As Integer = 2 To 3
            Raton(Cursor, "OnMouseMove", (k - 1) * 60, 90)
            Dim Molde As New PictureBox With {.Size = Cursor.Size}
            Dim Eje As New ClaseEjesReferencia(Molde, (k - 1) * 60, "Aa= " & Format(Espectro(3)(k), "0.00 E00"), New Point(105, 5),
                                               "t = " & Format(0.1 + (k - 1) * 0.3, "0.00"), New Point(5, 20))
            Assert.True(MismaImagen(CType(Molde.Image, Bitmap), CType(Cursor.Image, Bitmap)))
        Next
    End Sub

    ''' <summary>
    ''' Spectrum of absolute acceleration of a level, as the program keeps it (index 1 to 4).
    ''' </summary>
    Private Function Espectro(ByVal Nivel As Integer) As Double()
        Return CType(Campo(Ventana, "PuntosEspPiso"), Double()()())(Nivel)(4)
    End Function

    ''' <summary>
    ''' Tipo de Carga Pulso and Run, with its message accepted.
    ''' </summary>
    Private Sub Respuesta()
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Usar(Sub() Ventana.MnRun.PerformClick())
    End Sub

    ''' <summary>
    ''' Espectros de piso from the graphs' menu, answered with the periods of the tests, until the
    ''' program says the spectra are done.
    ''' </summary>
    Private Sub Espectros()
        Usar(Sub()
                 Ventana.MnEspectrosPiso.PerformClick()
                 Do While Ventana.Timer3.Enabled
                     Application.DoEvents()
                 Loop
             End Sub,
             Sub(Dialogo)
                 Dim Periodos As FrmEspectros = CType(Dialogo, FrmEspectros)
                 Periodos.TbPeriodoInicial.Text = "0.1"
                 Periodos.TbPeriodoFinal.Text = "1.1"
                 Periodos.TbIntervalo.Text = "0.3"
                 Periodos.BtnAceptar.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' A click on the centre of the j-th mass drawn from the top; the spectrum window last opened.
    ''' </summary>
    Private Function ClicEnMasa(ByVal j As Integer) As FrmEspectroPiso
        Dim Tamaño As Single = CSng(Campo(Ventana, "tamañoM"))
        Clic(Capa, 90, CInt(40 + (j - 1) * 2.5 * Tamaño + Tamaño / 2))
        Return CType(Campo(Ventana, "ObjetoForm"), FrmEspectroPiso)
    End Function

    Private Shared Sub Clic(ByVal Control As Control, ByVal X As Integer, ByVal Y As Integer)
        Raton(Control, "OnMouseClick", X, Y)
    End Sub

    ''' <summary>
    ''' The mouse at (X, Y) of a control, as the control reports it to its handlers.
    ''' </summary>
    Private Shared Sub Raton(ByVal Control As Control, ByVal Evento As String, ByVal X As Integer, ByVal Y As Integer)
        GetType(Control).GetMethod(Evento, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(Control, New Object() {New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0)})
        Application.DoEvents()
    End Sub

    Private Shared Function MismaImagen(ByVal A As Bitmap, ByVal B As Bitmap) As Boolean
        For X As Integer = 0 To A.Width - 1
            For Y As Integer = 0 To A.Height - 1
                If A.GetPixel(X, Y) <> B.GetPixel(X, Y) Then Return False
            Next
        Next
        Return True
    End Function
End Class
