Imports System.Reflection
Imports DinamicaV3._0

Public Class FrmVGLPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana As FrmVGL = Abrir(Of FrmVGL)(Principal, Principal.MnVGL)

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
    End Sub

    ''' <summary>
    ''' Types a value in a cell of the table of levels and leaves the cell, as a user does.
    ''' </summary>
    Private Sub Escribir(ByVal Nivel As Integer, ByVal Columna As Integer, ByVal Texto As String)
        With Ventana.DataGridView1
            .CurrentCell = .Item(Columna, Nivel - 1)
            .BeginEdit(True)
            .EditingControl.Text = Texto
            .EndEdit()
        End With
    End Sub

    ''' <summary>
    ''' Raises a mouse event of a control as the mouse does (OnClick, OnMouseMove...).
    ''' </summary>
    Private Sub Raton(ByVal Control As Control, ByVal Evento As String, ByVal Argumentos As EventArgs)
        GetType(Control).GetMethod(Evento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Control, {Argumentos})
    End Sub

    ''' <summary>
    ''' Lets the window's timers run until the condition holds (at most 10 s).
    ''' </summary>
    Private Sub Esperar(ByVal Condicion As Func(Of Boolean))
        Dim Inicio As Date = Now
        Do Until Condicion() OrElse (Now - Inicio).TotalSeconds > 10
            Application.DoEvents()
        Loop
    End Sub

    Private Function Areas() As PictureBox()
        Return CType(Campo(Ventana, "AreaGrafica"), PictureBox())
    End Function

    ''' <summary>
    ''' Whether a mass of the building is drawn with its centre at (x, y) of the oscillator's layer.
    ''' </summary>
    Private Function MasaEn(ByVal x As Double, ByVal y As Double) As Boolean
        Dim Punto As Color = CType(CType(Campo(Ventana, "_CapaOscilador"), PictureBox).Image, Bitmap).GetPixel(CInt(x), CInt(y))
        Return Punto.A > 200 AndAlso Punto.G > 150 AndAlso Punto.G > Punto.R + 40
    End Function

    Private Function LineaEn(ByVal Capa As PictureBox, ByVal x As Integer) As Boolean
        Return CType(Capa.Image, Bitmap).GetPixel(x, Capa.Height \ 2).ToArgb = Color.DarkBlue.ToArgb
    End Function

    Private Sub Cargar(ByVal Carga As ToolStripMenuItem)
        Usar(Sub() Carga.PerformClick())
        Usar(Sub() Ventana.MnRun.PerformClick())
    End Sub

    <Fact>
    Public Sub TablaDeNivelesRechazaValoresFueraDeRango()
        Ventana.NUDGL.Value = 2
        Assert.Equal(2, Ventana.DataGridView1.RowCount)
        Assert.Equal(2D, Ventana.NUDModos.Maximum)
        For Each Rechazo In {(1, "0", "La masa no puede ser menor o igual a CERO"), (2, "-1", "La rigidez no puede ser menor o igual a CERO"),
                             (3, "1", "Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1"),
                             (3, "-0.1", "Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1"),
                             (4, "0", "El vector de forma no puede ser menor o igual a CERO")}
            Dim Anterior As Double = PropiedadesVGL(2, Rechazo.Item1)
            Usar(Sub() Escribir(2, Rechazo.Item1, Rechazo.Item2))
            Assert.Equal({Rechazo.Item3}, Mensajes)
            Assert.Equal(Anterior, CDbl(Ventana.DataGridView1.Item(Rechazo.Item1, 1).Value))
            Assert.Equal(Anterior, PropiedadesVGL(2, Rechazo.Item1))
        Next
        ' Accepted values reach the model; Igualar M copies level 1's mass to level 2 only.
        Usar(Sub()
                 Escribir(1, 1, "2")
                 Escribir(1, 2, "300")
                 Escribir(2, 3, "0")
                 Ventana.MnIgualarM.PerformClick()
             End Sub)
        Assert.Empty(Mensajes)
        Assert.Equal({2.0, 2.0}, {MasaVGL(1, 1), MasaVGL(2, 2)})
        Assert.Equal({300.0, 100.0}, {Rigidez(1), Rigidez(2)})
        Assert.Equal(0.0, XhiVGL(2))
        ' Tipo de amortiguamiento, direct option: 5 % on every level.
        Usar(Sub() Ventana.MnTipoXhi.PerformClick(), Sub(Dialogo) CType(Dialogo, FrmTipoAmortiguamiento).BtnAceptar.PerformClick())
        Assert.Equal({0.05, 0.05}, {XhiVGL(1), XhiVGL(2)})
        Assert.False(Ventana.DataGridView1.Columns(3).ReadOnly)
    End Sub

    <Fact>
    Public Sub RunDaLosPeriodosDeLaFormaCerradaYDesbloquearDejaCambiarLosDatos()
        Ventana.NUDGL.Value = 2
        Usar(Sub()
                 Escribir(1, 2, "1")
                 Ventana.MnGLIguales.PerformClick()
             End Sub)
        Cargar(Ventana.MnVibracionLibre)
        Assert.Equal({"Cálculo de la respuesta terminado"}, Mensajes)
        ' M = 1 and K = 1 on both levels: w² = (3 ∓ √5) / 2.
        Dim w2() As Double = {(3 - Math.Sqrt(5)) / 2, (3 + Math.Sqrt(5)) / 2}
        Assert.Equal(2 * Math.PI / Math.Sqrt(w2(0)), Tvgl(1), 9)
        Assert.Equal(2 * Math.PI / Math.Sqrt(w2(1)), Tvgl(2), 9)
        Assert.Equal(1 - w2(0), Fi(2, 1), 9)
        ' Level 1 starts from the first mode shape and decays as one oscillator of that mode.
        Dim w As Double = Math.Sqrt(w2(0)), xi As Double = 0.05, wd As Double = w * Math.Sqrt(1 - xi * xi)
        For Each i In {1, 250, 700}
            Dim t As Double = (i - 1) * 0.01
            Assert.Equal(Math.Exp(-xi * w * t) * (Math.Cos(wd * t) + xi * w / wd * Math.Sin(wd * t)), Dvgl(1)(i), 4)
        Next
        ' The four graphs show X, V, relative and absolute acceleration of level 1.
        Dim Graficas = CType(Campo(Ventana, "R"), Double()())
        Assert.Equal({Dvgl(1), Vvgl(1), Arvgl(1), Aavgl(1)}, Graficas.Skip(1).ToArray)
        Assert.True(Areas().Skip(1).All(Function(Area) Area.Visible))
        Assert.False(Ventana.GroupBox1.Enabled)

        Usar(Sub() Ventana.MnDesbloquear.PerformClick())
        Assert.True(Ventana.GroupBox1.Enabled)
        Assert.True(Ventana.MnRun.Enabled)
        Assert.False(Ventana.GpBGraficas.Enabled)
    End Sub

    <Fact>
    Public Sub FormasModalesDibujaElModoElegidoConSusValores()
        Ventana.NUDGL.Value = 2
        Ventana.CheckBox1.Checked = True
        Ventana.NUDformaM.Value = 2
        ' Mode 2 of two equal levels is (1, -1.618): the larger one reaches 5 px from the edge of
        ' the 180 px area, masses of 36 px, 90 px apart from y = 40.
        Dim Escala As Double = (90 - 5 - 18) / Math.Abs(Fi(2, 2))
        Assert.Equal(-(1 + Math.Sqrt(5)) / 2, Fi(2, 2), 9)
        Assert.True(MasaEn(90 + Fi(1, 2) * Escala, 58))
        Assert.True(MasaEn(90 + Fi(2, 2) * Escala, 148))
        Assert.False(MasaEn(90, 148))

        Dim Capa = CType(Campo(Ventana, "_CapaOscilador"), PictureBox)
        Dim Negros = Function()
                         Dim Imagen = CType(Capa.Image, Bitmap), Cuenta As Integer
                         For x = 0 To Imagen.Width - 1
                             For y = 0 To Imagen.Height - 1
                                 Dim Punto = Imagen.GetPixel(x, y)
                                 If Punto.A > 200 AndAlso Punto.R < 60 AndAlso Punto.G < 60 AndAlso Punto.B < 60 Then Cuenta += 1
                             Next
                         Next
                         Return Cuenta
                     End Function
        Assert.Equal(0, Negros())
        Ventana.ChbMostrarValores.Checked = True
        Assert.True(Negros() > 20)
    End Sub

    <Fact>
    Public Sub RespuestaPorModosSumaLaRespuestaDelNivel()
        Ventana.NUDGL.Value = 2
        Cargar(Ventana.MnPulso)
        Ventana.NUDGraficasAct.Value = 3
        Ventana.NUDGrafica1.Value = 2
        Ventana.NUDGrafica3.Value = 2
        Ventana.ChBRespuestaModos.Checked = True
        ' Graph 1 is level 2's displacement; graphs 2 and 3 its parts from modes 1 and 2.
        Dim Graficas = CType(Campo(Ventana, "R"), Double()())
        Assert.Same(Dvgl(2), Graficas(1))
        For Each j In {150, 400, 999}
            Assert.NotEqual(0.0, Graficas(3)(j))
            Assert.Equal(Dvgl(2)(j), Graficas(2)(j) + Graficas(3)(j), 12)
        Next
        Assert.Equal("Desplazamiento 2 modo 2", CType(Campo(Ventana, "TituloModos"), String())(3))
        Assert.False(Ventana.CbGrafica2.Enabled)
    End Sub

    <Fact>
    Public Sub AnimacionPlayPausaYStop()
        Ventana.NUDGL.Value = 2
        Cargar(Ventana.MnVibracionLibre)
        Raton(Ventana.BotonPlay1, "OnClick", EventArgs.Empty)
        Esperar(Function() CInt(Campo(Ventana, "n")) > 40)
        Raton(Ventana.BotonPausa1, "OnClick", EventArgs.Empty)
        Dim Paso As Integer = CInt(Campo(Ventana, "n"))
        Application.DoEvents()
        Assert.Equal(Paso, CInt(Campo(Ventana, "n")))
        Assert.False(Ventana.Timer1.Enabled)
        ' The building stands as it was at the last step drawn: the top mass at its displacement.
        Dim Escala As Double = CDbl(Campo(Ventana, "FactorEscala"))
        Assert.True(MasaEn(90 + Dvgl(1)(Paso - 1) * Escala, 58))

        Raton(Ventana.BotonPlay1, "OnClick", EventArgs.Empty)
        Esperar(Function() CInt(Campo(Ventana, "n")) > Paso + 10)
        Raton(Ventana.BotonStop1, "OnClick", EventArgs.Empty)
        Assert.Equal(1, CInt(Campo(Ventana, "n")))
        Assert.False(Ventana.Timer1.Enabled)
        Assert.Equal("Tiempo = 0 s", Ventana.Label12.Text)
        Assert.True(MasaEn(90, 58))
    End Sub

    <Fact>
    Public Sub LineasDeReferenciaMaximosYVbasalEnElInstante()
        Ventana.NUDGL.Value = 2
        Cargar(Ventana.MnVibracionLibre)
        Ventana.MnMostrarLineas.PerformClick()
        Dim Capa1 As PictureBox = Ventana.CapaLineaReferenciaSeñal1
        Assert.True(LineaEn(Capa1, CInt(Campo(Ventana, "EjeX"))))
        ' The linked lines follow the mouse until a click anchors them.
        Raton(Capa1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 100, 10, 0))
        Raton(Capa1, "OnClick", EventArgs.Empty)
        Raton(Capa1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 150, 10, 0))
        Assert.True(LineaEn(Ventana.CapaLineaReferenciaSeñal2, 100))
        Assert.False(LineaEn(Ventana.CapaLineaReferenciaSeñal2, 150))

        ' V basal: the building at the lines' instant.
        Ventana.MnVbasal.PerformClick()
        Dim Instante As Integer = CInt(100 / CDbl(Campo(Ventana, "FacEscalaHoriz")))
        Dim Escala As Double = CDbl(Campo(Ventana, "FactorEscala"))
        Assert.True(MasaEn(90 + Dvgl(1)(Instante) * Escala, 58))
        Assert.True(MasaEn(90 + Dvgl(2)(Instante) * Escala, 148))

        ' Maximum responses: graph 2's line goes to the largest velocity of level 1.
        Ventana.MnMostrarRespMáximas.PerformClick()
        Dim Maximo As Integer = 1
        For j = 1 To 1000
            If Math.Abs(Vvgl(1)(j)) > Math.Abs(Vvgl(1)(Maximo)) Then Maximo = j
        Next
        Dim EnMaximo As Integer = CInt(Maximo * CDbl(Campo(Ventana, "FacEscalaHoriz")))
        Assert.True(LineaEn(Ventana.CapaLineaReferenciaSeñal2, EnMaximo))

        ' Independent lines: the mouse moves only the line of the graph under it.
        Ventana.MnLineasIndependientes.PerformClick()
        Raton(Ventana.CapaLineaReferenciaSeñal3, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 50, 10, 0))
        Assert.True(LineaEn(Ventana.CapaLineaReferenciaSeñal3, 50))
        Assert.True(LineaEn(Ventana.CapaLineaReferenciaSeñal2, EnMaximo))
    End Sub

    <Fact>
    Public Sub PantallaAparienciaYMismaEscala()
        Principal.Size = New Size(1270, 890)
        Application.DoEvents()
        Ventana.MnAjustar.PerformClick()
        Assert.Equal(Ventana.Panel2.Width - 210, Areas()(0).Width)
        Ventana.MnTamañoOriginal.PerformClick()
        Assert.Equal(520, Areas()(0).Width)

        Ventana.NUDGL.Value = 2
        Cargar(Ventana.MnVibracionLibre)
        ' Both graphs show displacements: one scale, the one of the larger peak.
        Ventana.NUDGraficasAct.Value = 2
        Ventana.CbGrafica2.SelectedIndex = 0
        Ventana.NUDGrafica2.Value = 2
        Assert.True(Ventana.MnMismaEscala.Enabled)
        Ventana.MnMismaEscala.PerformClick()
        Dim Factores = CType(Campo(Ventana, "Factor"), Double())
        Assert.Equal(Factores(1), Factores(2))
        Assert.Equal((Areas()(1).Height / 2 - 5) / Math.Abs(RespMaxVGL(1)(1)), Factores(1), 9)
        Ventana.CbGrafica2.SelectedIndex = 1
        Assert.False(Ventana.MnMismaEscala.Enabled)

        ' Apariencia of graph 2, from its menu as the right button opens it: pen width 3, grid of 2 s.
        Dim Mensaje As Message = Message.Create(Areas()(2).Handle, &H7B, Areas()(2).Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Areas()(2), {Mensaje})
        Usar(Sub() Ventana.MnApariencia.PerformClick(), Sub(Dialogo)
                                                            Dim Opciones = CType(Dialogo, FrmOpciones)
                                                            Opciones.NUDGrueso.Value = 3
                                                            Opciones.NUDSeparacionX.Value = 2
                                                            Opciones.BtnAceptar.PerformClick()
                                                        End Sub)
        Ventana.ContextMenuGraficas.Close()
        Assert.Equal(3, CType(Campo(Ventana, "Grueso"), Integer())(2))
        Assert.Equal(2 * CDbl(Campo(Ventana, "FacEscalaHoriz")) / 0.01, CSng(Campo(Ventana, "SeparacionX")), 2)
    End Sub

    <Fact>
    Public Sub AcercaDeYCerrarDejaVolverAAbrirLaVentana()
        Usar(Sub() Ventana.MnAcercade.PerformClick(), AddressOf CerrarAcercaDe)
        Ventana.Mncerrar.PerformClick()
        Assert.True(Ventana.IsDisposed)
        Raton(Principal.MainMenu1, "OnClick", EventArgs.Empty)
        Assert.True(Principal.MnVGL.Enabled)
        Dim Otra = Abrir(Of FrmVGL)(Principal, Principal.MnVGL)
        Assert.NotSame(Ventana, Otra)
        Assert.False(CerrarVgl)
    End Sub

    <Fact>
    Public Sub AmortiguamientoDeRayleighSeCalculaDeCadaFrecuencia()
        Ventana.NUDGL.Value = 3
        Usar(Sub() Ventana.MnTipoXhi.PerformClick(), Sub(Dialogo)
                                                        Dim Tipo = CType(Dialogo, FrmTipoAmortiguamiento)
                                                        Tipo.RbOpcion2.Checked = True
                                                        Tipo.TbAlfa.Text = "0.5"
                                                        Tipo.TbBeta.Text = "0.001"
                                                        Tipo.BtnAceptar.PerformClick()
                                                    End Sub)
        Assert.True(Ventana.DataGridView1.Columns(3).ReadOnly)
        ' A stiffer level changes the frequencies, and the damping follows them.
        Usar(Sub() Escribir(1, 2, "400"))
        For i = 1 To 3
            Assert.Equal((0.5 + 0.001 * Omegas2VGL(i)) / (2 * OmegasVGL(i)), XhiVGL(i), 6)
        Next
        Assert.Equal(Format(XhiVGL(2), "0.000"), CStr(Ventana.DataGridView1.Item(3, 1).Value))
    End Sub

    <Fact>
    Public Sub RunRechazaElAmortiguamientoFueraDeRangoSinCalcular()
        Usar(Sub() Ventana.MnTipoXhi.PerformClick(), Sub(Dialogo)
                                                        Dim Tipo = CType(Dialogo, FrmTipoAmortiguamiento)
                                                        Tipo.RbOpcion2.Checked = True
                                                        Tipo.TbAlfa.Text = "50"
                                                        Tipo.BtnAceptar.PerformClick()
                                                    End Sub)
        Assert.True(XhiVGL(1) > 1)
        Cargar(Ventana.MnPulso)
        Assert.Equal({"Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1"}, Mensajes)
        Assert.True(Ventana.MnRun.Enabled)
        Assert.False(Ventana.MnDesbloquear.Enabled)
        ' Nothing was computed, so the graph controls stay locked after the mode shapes are shown.
        Ventana.CheckBox1.Checked = True
        Ventana.CheckBox1.Checked = False
        Assert.False(Ventana.GpBGraficas.Enabled)
    End Sub

    <Fact>
    Public Sub NumeracionInvertidaDaLosMismosPeriodosYFormasEnEspejo()
        Ventana.NUDGL.Value = 3
        Dim Periodos() As Double = CType(Tvgl.Clone, Double()), Formas(,) As Double = CType(Fi.Clone, Double(,))
        Usar(Sub() Ventana.MnVibracionLibre.PerformClick())
        Ventana.MnNumeracion.PerformClick()
        Assert.Contains("De ABAJO hacia ARRIBA", Ventana.MnNumeracion.ToolTipText)
        For k = 1 To 3
            Assert.Equal(Periodos(k), Tvgl(k), 9)
            For i = 1 To 3
                ' Level i now counts from the ground; each shape starts again at 1 on level 1.
                Assert.Equal(Formas(4 - i, k) / Formas(3, k), Fi(i, k), 9)
            Next
        Next
        ' Free vibration starts again from the first shape in the new numbering.
        Assert.Equal(Format(Fi(3, 1), "0.000"), CStr(Ventana.DataGridView1.Item(5, 2).Value))
    End Sub

    <Fact>
    Public Sub VeinticincoNivelesIgualesDanLosPeriodosYModosDeLaFormaCerrada()
        Ventana.NUDGL.Value = 25
        ' w_n = 2 √(k/m) sin((2n - 1) π / (4N + 2)), with modes orthogonal to one another.
        For n = 1 To 25
            Assert.Equal(Math.PI / (10 * Math.Sin((2 * n - 1) * Math.PI / 102)), Tvgl(n), 9)
        Next
        For Each Par In {(1, 25), (12, 13), (24, 25)}
            Dim Producto As Double, Norma1 As Double, Norma2 As Double
            For i = 1 To 25
                Producto += Fi(i, Par.Item1) * Fi(i, Par.Item2)
                Norma1 += Fi(i, Par.Item1) ^ 2
                Norma2 += Fi(i, Par.Item2) ^ 2
            Next
            Assert.Equal(0, Producto / Math.Sqrt(Norma1 * Norma2), 9)
        Next
    End Sub

    <Fact>
    Public Sub ElBalanceoAislaUnaFilaSinAcoplesYConservaLosValoresPropios()
        ' Row 1 of K·M⁻¹ has no off-diagonal term, so balanc swaps it with row 2 before the
        ' reduction; the triangular matrix keeps its diagonal as eigenvalues.
        Dim Niveles As Integer = NGL
        NGL = 2
        Try
            Dim Valores() As Double = EigenVal({{0, 0, 0}, {0, 2.5, 0}, {0, 1, 3.25}}, {{0, 0, 0}, {0, 1, 0}, {0, 0, 1}})
            Assert.Equal(2.5, Valores(1), 9)
            Assert.Equal(3.25, Valores(2), 9)
        Finally
            NGL = Niveles
        End Try
    End Sub

    <Fact>
    Public Sub NumeroDeModosNoPasaDeLosNivelesYUnModoMueveElEdificioEnSuForma()
        Ventana.NUDModos.UpButton()
        Assert.Equal(6D, Ventana.NUDModos.Value)
        Ventana.NUDGL.Value = 2
        Ventana.NUDModos.Value = 1
        Cargar(Ventana.MnPulso)
        For Each j In {150, 400, 999}
            Assert.Equal(Fi(2, 1) * Dvgl(1)(j), Dvgl(2)(j), 12)
        Next
    End Sub
End Class
