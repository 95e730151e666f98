Partial Public Class FrmVGL
    Inherits System.Windows.Forms.Form

#Region "Dibujar"

    ''' <summary>
    ''' Draws the load in its area, its largest magnitude 5 pixels from the edge, with its name and
    ''' duration. The horizontal scale of every graph, and the grid of one second unless another
    ''' was chosen, come from the load's points.
    ''' </summary>
    Private Sub DibujaSeñal()
        Dim FactorCarga As Double
        FacEscalaHoriz = (AreaGrafica(0).Width - CoordX) / (maxpuntos - 1)
        If CalcularSx Then SeparacionX = FacEscalaHoriz / deltaT
        AmplitudMaximaCarga()
        If AmplitudMaxCarga <> 0 Then FactorCarga = ((AreaGrafica(0).Height - 20) / 2 - 5) / Math.Abs(AmplitudMaxCarga)
        Dim Puntos() As PointF = ArmarPuntos(AreaGrafica(0), 10, DatosGraficaSeñal, FactorCarga, FacEscalaHoriz, maxpuntos)
        Dim Carga As New GraficarSeñal(AreaGrafica(0), NombreCarga, SeparacionX, 20, Puntos, FactorCarga, Format(Duracion, "0.00"))
        puntoCarga = TrasTitulo(NombreCarga)
    End Sub

    Private Sub DibujaRespuestas(ByVal graficas As Integer, ByVal RespModal As Boolean)

        DibujarAreasGraficas()

        Dim GrafSeñal As GraficarSeñal

        If Not RespModal Then

            ' FacEscalaVert must be filled before the loop, because IgualEscala reads the whole
            ' array to pick the common scale.
            FactoresEscalaVertical(graficas)

            For i = 1 To graficas

                R(i) = RespuestaVGL(TiposGraficas(i).SelectedIndex + 1)(NumeroGrafica(i).Value)

                titulo(i) = TituloGrafica(TiposGraficas(i).Text, NumeroGrafica(i).Value)

                If Not MismaEscala Then
                    Factor(i) = FacEscalaVert(i)
                Else
                    IgualEscala()
                    Factor(i) = UnicaEscala
                End If

                Rr(i) = ArmarPuntos(AreaGrafica(i), 0, R(i), Factor(i), FacEscalaHoriz, maxpuntos)

            Next

            ' During playback the points are still rebuilt into Rr, but the response graphs are
            ' not drawn here.
            If Not OnPLay Then
                For i = 1 To graficas
                    GrafSeñal = New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), Rr(i), LapizGrafica(i), Grueso(i), BtmpGraf(i))
                Next
            End If

        Else

            ReDim TituloModos(graficas)

            FactoresEscalaVerticalModos(graficas)

            R(1) = RespuestaVGL(TiposGraficas(1).SelectedIndex + 1)(NumeroGrafica(1).Value)
            TituloModos(1) = TituloGrafica(CbGrafica1.Text, NumeroGrafica(1).Value)

            ' In modal mode graph 1 shows the total response of the chosen degree of freedom, and
            ' graphs 2 and up show the contribution of mode NumeroGrafica(i). Their titles reuse
            ' graph 1's type and number.
            For i = 2 To graficas
                TituloModos(i) = TituloGrafica(CbGrafica1.Text, NumeroGrafica(1).Value) & " modo " & NumeroGrafica(i).Value
                R(i) = RespuestaModal(i - 1)
            Next

            For i = 1 To graficas

                If Not MismaEscala Then
                    Factor(i) = FacEscalaVert(i)
                Else
                    IgualEscala()
                    Factor(i) = UnicaEscala
                End If

                Rr(i) = ArmarPuntos(AreaGrafica(i), 0, R(i), Factor(i), FacEscalaHoriz, maxpuntos)
                ' titulo holds the titles shown, which the animation and the reference lines read.
                titulo(i) = TituloModos(i)

                GrafSeñal = New GraficarSeñal(AreaGrafica(i), TituloModos(i),
                                    SeparacionX, SeparacionY, Factor(i),
                                    Rr(i), LapizGrafica(i), Grueso(i), BtmpGraf(i))
            Next

        End If


    End Sub

    Private Sub DibujarAreasGraficas()

        Dim lugar As Integer
        Dim YLeft As Integer = AlturaGraf + 15
        Dim DeltaP, NGraf As Integer

        NGraf = AlturaGraf * 5 + 30
        ' Integer heights so that 2, 3 or 4 graphs plus their 5 px gaps end at NGraf. With Y =
        ' 535: AlturaGraf = 100, YLeft = 115, NGraf = 530, DeltaP = 205, DeltaTres = 135.
        DeltaP = (NGraf - YLeft - 5) / 2
        Dim DeltaTres As Integer = (NGraf - YLeft - 10) / 3

        Dim vec() As Integer = New Integer() {0, 0, DeltaP, DeltaTres, AlturaGraf}

        ' The number of active graphs indexes vec, so it must stay within 0 to 4.
        lugar = vec(NUDGraficasAct.Value)

        For i = 1 To NUDGraficasAct.Value

            With AreaGrafica(i)
                .Location = New Point(10, YLeft + (i - 1) * (lugar + 5))
                .Width = X1 - 20
                .Height = lugar
                .Visible = True
            End With

        Next

        SeparacionY = CalculaSeparacion(lugar)

        For i = NUDGraficasAct.Value + 1 To 4
            AreaGrafica(i).Visible = False
        Next

    End Sub

    Private Sub DibujaVbasal(ByVal Punto As Integer, ByVal Mostrar As Boolean)
        If Mostrar = True Then

            ' Converts the pixel position of the reference line to a sample index. With
            ' FacEscalaHoriz = 0.5 px per sample, pixel 100 gives sample 200.
            Dim x As Single = Punto / FacEscalaHoriz
            Dim Posicion As Integer = CInt(x)

            ' Must run before the loop below, because it sets FactorEscala for the current scroll
            ' bar value.
            FactorEscalaHorizontalOscilador()

            Dim nuevaDInst(NGL), nuevaF(NGL) As Double

            If Flecha = "Arriba" Then
                For i As Integer = 1 To NGL
                    nuevaDInst(i) = Dvgl(i)(Posicion) * FactorEscala
                    nuevaF(i) = FuerzasV(i)(Posicion)
                Next
            ElseIf Flecha = "Abajo" Then
                For i As Integer = NGL To 1 Step -1
                    ' With the "Abajo" arrow the drawing order is reversed: for NGL = 3, drawn
                    ' mass 1 takes degree of freedom 3. With any other Flecha value both arrays
                    ' stay all zero.
                    nuevaDInst(i) = Dvgl(NGL + 1 - i)(Posicion) * FactorEscala
                    nuevaF(i) = FuerzasV(NGL + 1 - i)(Posicion)
                Next
            End If

            Dim Fondo As FondoOsciladorVGL = New FondoOsciladorVGL(CapaOscilador, "[" & Posicion & "] Instante", tamañoM, nuevaDInst, nuevaF, NGL, True, Posicion)

        Else

            Dim NuevaDesp(NGL) As Double
            Dim Fondo As FondoOsciladorVGL = New FondoOsciladorVGL(CapaOscilador, "", tamañoM, NuevaDesp, NuevaDesp, NUDGL.Value, False, 0)

        End If

    End Sub

#End Region

#Region "Areas"

    ''' <summary>
    ''' Posiciona las Capas sobre los pictureBox q hacen el borde del Eje de Referencia Carga, 
    ''' asi quedan simulados los ejes coordenados
    ''' </summary>
    Private Sub PosicionCapasEjesSeñal(ByVal visibles As Boolean)

        For Each Eje In ColeccionEjesGraf
            Eje.visible = visibles
        Next
        MnMostrarLineas.Checked = visibles
        MnLineasIndependientes.Enabled = visibles
        MnMostrarRespMáximas.Enabled = visibles

        If visibles Then

            For i = 1 To ColeccionEjesGraf.Count

                ' The layer starts at CoordX, so the axis labels to its left are not covered.
                ColeccionEjesGraf(i).Width = AreaGrafica(i - 1).Width - CoordX
                ColeccionEjesGraf(i).Height = AreaGrafica(i - 1).Height
                ColeccionEjesGraf(i).Location = New Point(CoordX, 0)

            Next

            ' -1 marks that no line position has been stored yet, so the lines start at the centre
            ' of the layer.
            If EjeX = -1 Then
                EjeX = CInt(CapaLineaReferenciaSeñal1.Width / 2)
                EjeY = CInt(CapaLineaReferenciaSeñal1.Height / 2)
            End If

            ColocarEjes(EjeX, EjeY, NUDGraficasAct.Value)

        End If

    End Sub

    ''' <summary>
    ''' Activa el dibujo de las gráficas de respuesta VGL en el formulario
    ''' </summary>
    Private Sub ActivarAreasGraficas()

        ' Clearing the panel also removes AreaOscilador, so it has to be added again afterwards.
        ' Index 0 is the load graph and 1 to 4 are the response graphs.
        Panel2.Controls.Clear()
        For i = 0 To 4
            AreaGrafica(i) = New PictureBox
            Panel2.Controls.Add(AreaGrafica(i))
        Next

        ' ColocaAreaCarga sets AlturaGraf, which DibujarAreasGraficas uses. The layers can only be
        ' attached once the new PictureBoxes exist.
        ColocaAreaCarga()
        DibujarAreasGraficas()
        CrearCapasPicturebox()
        ActivarAreaGrafica = True

        Dim GF As GraficarSeñal
        GF = New GraficarSeñal(AreaGrafica(0), "Seleccione un tipo de Carga", SeparacionX, 20)

    End Sub

    ''' <summary>
    ''' Crea las capas superiores de cada Picturebox para poner ahí los ejes de referencia, 
    ''' pues los picturebox no aceptan formas
    ''' </summary>
    Private Sub CrearCapasPicturebox()

        For i = 0 To 4
            ' Layer i + 1 sits on area i. It stays hidden until PosicionCapasEjesSeñal shows it.
            AreaGrafica(i).Controls.Add(ColeccionEjesGraf(i + 1))
            ColeccionEjesGraf(i + 1).BackColor = Color.Transparent
            ColeccionEjesGraf(i + 1).Visible = False
        Next

    End Sub

    ''' <summary>
    ''' Se tiene que ver cuantas masas se van a usar para graficarlas y achcio para que dibuje bien
    ''' </summary>
    Private Sub ActivarAreaOscilador(ByVal nGL As Integer)

        ' Each mass needs about 95 px. With Panel2.Height = 600 only 5 masses fit at the fixed
        ' size of 36. Larger models fill the height, and TamañoMasa shrinks the masses.
        Dim maxcant As Integer = decimal.Truncate((Panel2.Height - 50) / (15 + 2 * 40))

        If nGL <= maxcant Then

            Dim alt As Integer = 50 + 90 * nGL
            ' Centres the model vertically. alt grows 90 px per mass.
            Dim Apos As Integer = 10 + (Y - 15 - alt) / 2

            With AreaOscilador
                .Location = New Point(X1, Apos)
                .Height = alt
                .Width = 180
            End With

            tamañoM = 36

        Else

            With AreaOscilador
                .Location = New Point(X1, 10)
                .Height = Y - 15
                .Width = 180
            End With

            tamañoM = TamañoMasa(nGL, AreaOscilador)

        End If

        Panel2.Controls.Add(AreaOscilador)
        Dim fondo As FondoOsciladorVGL = New FondoOsciladorVGL(AreaOscilador, 12, 20, NUDGL.Value)


        ' se crea la capa que almacena las mansas y los resortes
        AreaOscilador.Controls.Add(CapaOscilador)
        With CapaOscilador
            .Location = New Point(0, 0)
            .Height = AreaOscilador.Height
            .Width = AreaOscilador.Width
            .BackColor = Color.Transparent
        End With

        Dim NuevaDesp(nGL) As Double
        Dim fond As FondoOsciladorVGL = New FondoOsciladorVGL(CapaOscilador, "", tamañoM, NuevaDesp, NuevaDesp, NUDGL.Value, False, 0)

    End Sub

    Private Sub ActivarControles(ByVal valor As Boolean)

        For i = 1 To 4
            If valor Then
                Dim mipicture As GraficarSeñal = New GraficarSeñal(AreaGrafica(i), SeparacionX, 18)
                PosicionCapasEjesSeñal(Not valor)
            End If

            AreaGrafica(i).Enabled = Not valor
        Next

        AceptarEspectros = False
        AreaOscilador.Enabled = Not valor
        CheckBox1.Checked = False
        GroupBox1.Enabled = valor
        GpBAnimacion.Enabled = Not valor
        GpBGraficas.Enabled = Not valor

    End Sub

    ''' <summary>
    ''' Coloca el area de la carga en la grafica (la del fondo) marcando el tipo de carga
    ''' </summary>
    Private Sub ColocaAreaCarga()

        ' The load graph takes one fifth of the height and the response graphs share the rest. Y =
        ' 535 gives AlturaGraf = 100.
        AlturaGraf = (Y - 35) / 5

        With AreaGrafica(0)
            .Location = New Point(10, 10)
            .Width = X1 - 20
            .Height = AlturaGraf
        End With

    End Sub

    ''' <summary>
    ''' Coloca la Capa del distema vibrante (Masa-Resortes-Amortiguadores) en la capa del fondo del Oscilador
    ''' </summary>
    Private Sub ColocarCapaVbasal()

        ' Clearing removes every drawing layered on the oscillator before the base shear layer is
        ' added, hidden.
        CapaOscilador.Controls.Clear()
        CapaOscilador.Controls.Add(CapaVbasal)
        CapaVbasal.BackColor = Color.Transparent
        CapaVbasal.Visible = False
        CapaVbasal.Width = AreaOscilador.Width
        CapaVbasal.Height = AreaOscilador.Height

    End Sub

#End Region

#Region "Factor de Escala"

    Private Sub FactorEscalaHorizontalOscilador()
        '------------------------------------------------
        'Factor de escala
        '-------------------------------------------------

        Dim maximoV(NGL) As Single

        Dim MitadMasa As Integer = tamañoM / 2

        ' Free half width per 1 % of the scroll bar. Width 180 with mass 36 gives (90 - 5 - 18) /
        ' 100 = 0.67, so a value of 100 allows 67 px.
        Dim Maxbase As Double = (AreaOscilador.Width / 2 - 5 - MitadMasa) / 100
        'Esta es la escala máxima proporcionalmente al valor dado. Ahora se necesita escala incremental
        Dim max As Double = Maxbase * HScrollBar1.Value

        For i = 1 To NGL

            If RespMaxVGL(1)(i) Then
                ' A degree of freedom with zero peak gets 0 instead of a division by zero.
                maximoV(i) = max / Math.Abs(RespMaxVGL(1)(i))
            Else
                maximoV(i) = 0
            End If


        Next
        '--------------------Determina la Escala Minima Actual---------------------------
        Dim actualres As MaxValorSeñal.ValorMaxSeñal(Of Single, MaxValorSeñal.Calculadora)
        actualres = New MaxValorSeñal.ValorMaxSeñal(Of Single, MaxValorSeñal.Calculadora)(maximoV)
        FactorEscala = actualres.ValorMinimo

        '----------------------------------------------
        'Fin del factor de escala
        '---------------------------------------------------

    End Sub

    ''' <summary>
    ''' Calcula las escalas verticales de cada graficas y encuentra la minima de ellas, 
    ''' para luego determinar si el gráfico tendrá mas espacios de coordenadas o no segun sea el caso
    ''' </summary>
    Private Sub FactoresEscalaVertical(ByVal graficas As Integer)
        ReDim FacEscalaVert(graficas)
        For i = 1 To graficas
            ' Amplitudes de las graficas de respuesta
            Dim maxgraf As Double = Math.Abs(RespMaxVGL(TiposGraficas(i).SelectedIndex + 1)(NumeroGrafica(i).value))
            If maxgraf Then
                ' The peak reaches 5 px short of the edge. Height 135 and peak 2.5 give (67.5 - 5)
                ' / 2.5 = 25 px per unit. A zero peak gives 0.
                FacEscalaVert(i) = ((AreaGrafica(i).Height / 2) - 5) / maxgraf
            Else
                FacEscalaVert(i) = 0
            End If
        Next

    End Sub

    Private Sub FactoresEscalaVerticalModos(ByVal graficas As Integer)

        ReDim RespMaxModos(graficas)
        ReDim FacEscalaVert(graficas)
        Dim maxgraf As Double = Math.Abs(RespMaxVGL(TiposGraficas(1).SelectedIndex + 1)(NumeroGrafica(1).value))

        If maxgraf Then
            FacEscalaVert(1) = ((AreaGrafica(1).Height / 2) - 5) / maxgraf
        Else
            FacEscalaVert(1) = 0
        End If

        Dim respmax As MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)

        For i = 2 To graficas
            respmax = New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(RespuestaModal(i - 1))
            ' Stored per graph so EjesValorMaximoSeñal can find the same peak later.
            RespMaxModos(i) = respmax.ValorMaximoAbsoluto
            ' Casos extremos en los que la grafica está toda en cero
            If RespMaxModos(i) = 0 Then
                FacEscalaVert(i) = 0
            Else
                FacEscalaVert(i) = (AreaGrafica(i).Height / 2 - 5) / Math.Abs(RespMaxModos(i))
            End If

        Next

    End Sub

    ''' <summary>
    ''' Encuentra la escala minima para que todas las gráficas tengan las misma escala en el eje Y
    ''' </summary>
    Private Sub IgualEscala()
        Dim MaxIguales As MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)
        MaxIguales = New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(FacEscalaVert)
        'uso minimo pq la escala minima es la del mayor punto máximo
        UnicaEscala = MaxIguales.ValorMinimo
    End Sub

#End Region

#Region "Coordenadas los Máximos"


    Private Sub EjesValorMaximoSeñal()

        '--------------CARGA -----------------------------
        Dim amp(4) As Double
        Dim pos(4) As Integer
        Dim codmax As MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)
        codmax = New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(DatosGraficaSeñal)
        amp(0) = codmax.ValorMaximoAbsoluto
        ' Finds the sample whose value equals the peak, so the line can be placed at its time.
        pos(0) = Array.IndexOf(DatosGraficaSeñal, amp(0))
        ColocarMaximo(CapaLineaReferenciaCarga, pos(0), amp(0), puntoCarga, New Point(5, AreaGrafica(0).Height - 15))
        '------------------------------------------------------------
        If Not ChBRespuestaModos.Checked Then
            For i = 1 To NUDGraficasAct.Value
                amp(i) = RespMaxVGL(TiposGraficas(i).SelectedIndex + 1)(NumeroGrafica(i).Value)
                pos(i) = Array.IndexOf(R(i), amp(i))
                CoordenadaTextoAmplitud(i, titulo(i))
                ColocarMaximo(ColeccionEjesGraf(i + 1), pos(i), amp(i), puntoXY, puntoXYdown)
            Next
        Else
            amp(1) = RespMaxVGL(TiposGraficas(1).SelectedIndex + 1)(NumeroGrafica(1).Value)
            pos(1) = Array.IndexOf(R(1), amp(1))
            CoordenadaTextoAmplitud(1, titulo(1))
            ColocarMaximo(ColeccionEjesGraf(2), pos(1), amp(1), puntoXY, puntoXYdown)
            For i = 2 To NUDGraficasAct.Value
                pos(i) = Array.IndexOf(R(i), RespMaxModos(i))
                CoordenadaTextoAmplitud(i, titulo(i))
                ColocarMaximo(ColeccionEjesGraf(i + 1), pos(i), RespMaxModos(i), puntoXY, puntoXYdown)
            Next

        End If

    End Sub

    Private Sub ColocarMaximo(ByVal pic As PictureBox, ByVal tiempo As Integer, ByVal amplitud As Double, ByVal CoordXYup As Point, ByVal CoordXYdown As Point)

        ' Sample index to pixel and to time. Sample 200 with deltaT = 0.01 reads t = 2.00.
        Dim CoordenateX As Integer = CInt(tiempo * FacEscalaHoriz)
        Dim LineaReferencia As ClaseEjesReferencia
        LineaReferencia = New ClaseEjesReferencia(pic, CoordenateX, "= " & Format(amplitud, "0.00 E00"), CoordXYup, "t = " & Format(tiempo * deltaT, "0.00"), CoordXYdown)

    End Sub

    ''' <summary>
    ''' Me fija los ejes como estrcitamente los quiere el usuario
    ''' </summary>
    Private Sub AnclarLineasReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles CapaLineaReferenciaSeñal1.Click,
                   CapaLineaReferenciaSeñal2.Click, CapaLineaReferenciaSeñal3.Click,
                   CapaLineaReferenciaSeñal4.Click, CapaLineaReferenciaCarga.Click

        Dim lineasIndependientes As Boolean = True
        Dim MnLineasIndChecked As Boolean = MnLineasIndependientes.Checked

        If Not MnLineasIndChecked Then
            For i = 0 To 4
                ' Linked lines are anchored or released all together. The instant drawing is shown
                ' only while they are anchored.
                AnclarEjes(i) = Not AnclarEjes(i)
            Next
            If MnVbasal.Checked Then
                DibujaVbasal(EjeX, AnclarEjes(0))
            End If
        Else
            If MnLineasIndChecked = lineasIndependientes Then
                For i = 0 To 4
                    ' In independent mode only the clicked layer toggles. Layer i + 1 maps to
                    ' anchor i.
                    If sender Is ColeccionEjesGraf(i + 1) Then
                        AnclarEjes(i) = Not AnclarEjes(i)
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Un movimiento con el mouse de alguna de las líneas de referencia para poder ver los estados        
    ''' del sistema en otros instantes de tiempo.
    ''' </summary>
    Private Sub MovimientoLineasReferencia(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
              Handles CapaLineaReferenciaSeñal1.MouseMove, CapaLineaReferenciaSeñal2.MouseMove,
              CapaLineaReferenciaSeñal3.MouseMove, CapaLineaReferenciaSeñal4.MouseMove, CapaLineaReferenciaCarga.MouseMove

        Dim lineasIndependientes As Boolean = True
        Dim MnLineasIndChecked As Boolean = MnLineasIndependientes.Checked

        If Not MnLineasIndChecked Then
            'Si al mover las lineas de referencia tambíen se mueven otras, no se graficará en aras de la VELOCIDAD
            If Not AnclarEjes(1) Or Not AnclarEjes(2) Or Not AnclarEjes(3) Then
                ColocarEjes(e.X, e.Y, NUDGraficasAct.Value)
            End If
        Else
            If MnLineasIndChecked = lineasIndependientes Then
                If sender Is CapaLineaReferenciaCarga Then
                    If Not AnclarEjes(0) Then
                        ColocarEjesCarga(e.X, e.Y)
                    End If
                Else
                    ' The sender is matched by identity to find its graph. An anchored line
                    ' ignores the mouse.
                    For q = 1 To 4
                        If sender Is ColeccionEjesGraf(q + 1) Then
                            If AnclarEjes(q) Then
                                'No graficar pues está anclada la liea
                                Exit Sub
                            Else
                                CoordenadaTextoAmplitud(q, titulo(q))
                                ColocarEjesPorGrafica(e.X, e.Y, q, ColeccionEjesGraf(q + 1))
                                Exit Sub
                            End If
                        End If
                    Next
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Dadas las posiciones en pixels en las cuales se mueven las barras, calcula los valores que se quieren leer
    ''' y permite colocar la linea de referencia en estos lugares. Solo para la grafica de carga
    ''' </summary>
    Private Sub ColocarEjesCarga(ByVal X As Integer, ByVal Y As Integer)

        Dim tiempo As Single = (X * deltaT) / FacEscalaHoriz
        ' Same as rounding X / FacEscalaHoriz. Pixel 100 at 0.5 px per sample reads sample 200.
        Dim p As Integer = CInt(CSng(tiempo / deltaT))
        Dim ampX As Single = DatosGraficaSeñal(p)
        Dim LineaReferencia As ClaseEjesReferencia = New ClaseEjesReferencia(CapaLineaReferenciaCarga, X, "= " & Format(ampX, "0.00 E00"), puntoCarga,
                                                                             "t = " & Format(tiempo, "0.00"), New Point(5, AreaGrafica(0).Height - 15))
        ' Kept so the lines reappear at the same place when the layers are laid out again.
        EjeX = X
        EjeY = Y

    End Sub

    Private Sub ColocarEjesPorGrafica(ByVal X As Integer, ByVal Y As Integer, ByVal Tipo As Integer, ByVal Pic As PictureBox)

        Dim tiempo As Single = (X * deltaT) / FacEscalaHoriz
        Dim p As Integer = CInt(CSng(tiempo / deltaT))
        Dim ampX As Single = R(Tipo)(p)
        Dim LineaReferencia As ClaseEjesReferencia = New ClaseEjesReferencia(Pic, X, "= " & Format(ampX, "0.00 E00"), puntoXY,
                                                                             "t = " & Format(tiempo, "0.00"), puntoXYdown)
        EjeX = X
        EjeY = Y

    End Sub

    ''' <summary>
    ''' Linked reference lines: the same instant on the load and on every active graph.
    ''' </summary>
    Private Sub ColocarEjes(ByVal X As Integer, ByVal Y As Integer, ByVal Graficas As Integer)
        ColocarEjesCarga(X, Y)
        For i As Integer = 1 To Graficas
            CoordenadaTextoAmplitud(i, titulo(i))
            ColocarEjesPorGrafica(X, Y, i, ColeccionEjesGraf(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' The value read on graph Grafica goes just after its title, and the time at its bottom left.
    ''' </summary>
    Private Sub CoordenadaTextoAmplitud(ByVal Grafica As Integer, ByVal Titulo As String)
        puntoXY = TrasTitulo(Titulo)
        puntoXYdown = New Point(5, AreaGrafica(Grafica).Height - 15)
    End Sub

#End Region

#Region "Espectros"

    ''' <summary>
    ''' Obteniene las coordenadas para ubicar el nuevo espectro y a su vez calcula las coordenadas del puntos sobre el piso
    ''' </summary>
    Private Sub CapaOscilador_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CapaOscilador.MouseClick

        ' Clicks create spectrum windows only when both flags are set. ActivarControles clears
        ' AceptarEspectros.
        If AceptarEspectros And VerEspectros Then

            If AreaOk(e.X, e.Y) Then

                ObtenerCoordenadasDisplay()

                If Flecha = "Abajo" Then
                    ' AreaOk counts masses from the top of the drawing, so with the "Abajo" arrow
                    ' the index is mirrored to the degree of freedom (5 masses: clicked 1 becomes
                    ' 5). This must follow ObtenerCoordenadasDisplay, which needs the on-screen
                    ' position.
                    MasaIndex = NUDGL.Value - MasaIndex + 1
                End If

                CoordenadasEspectros()
                ObjetoForm = New FrmEspectroPiso(Xpiso, Ypiso, "Esp de Piso " & MasaIndex, VectorPiso, FormEspectros.PeriodoInicial, _
                                                 FormEspectros.IntervaloDT, FEV, FEH)
                ObjetoForm.Show()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Determina el area (masa) dadas las coordenadas del mouse X, Y
    ''' </summary>
    ''' <param name="X">Coordenada eje x</param>
    ''' <param name="Y">Coordenada eje y</param>
    Private Function AreaOk(ByVal X As Single, ByVal Y As Single) As Boolean

        Dim separA As Single = 2.5 * tamañoM
        ' Masses are centred on x = 90, half the 180 px area width. Row i starts at 40 + (i - 1) *
        ' 2.5 * tamañoM. With tamañoM = 36, mass 2 spans y 130 to 166, edges excluded.
        Dim xinitial As Single = 90 - tamañoM / 2
        Dim xFin As Single = 90 + tamañoM / 2

        If X > xinitial And X < xFin Then

            For i = 1 To NGL

                If Y > 40 + (i - 1) * separA And Y < (40 + (i - 1) * separA + tamañoM) Then
                    ' Side effect that the caller reads. On a miss MasaIndex keeps its previous
                    ' value.
                    MasaIndex = i
                    Return True
                End If

            Next

        End If

        Return False

    End Function

    Private Sub ObtenerCoordenadasDisplay()

        ' Screen coordinates, so the spectrum window opens next to the clicked mass.
        Xpiso = Me.Location.X + X1 + 10 + (CapaOscilador.Width + tamañoM) / 2
        Ypiso = Me.Location.Y + AreaOscilador.Location.Y + 30 + (MasaIndex - 1) * 2.5 * tamañoM

    End Sub

    Private Sub CalcularEspectrosPiso()

        ReDim PuntosEspPiso(NUDGL.Value)
        Dim j As Integer
        Dim calculando As FrmCalculando

        For i = 1 To NUDGL.Value
            ' Layout is [degree of freedom][1 to 4][spectrum point]. Slot 0 of the middle level is
            ' left unallocated.
            ReDim PuntosEspPiso(i)(4)
            j = 1
            Do
                ReDim PuntosEspPiso(i)(j)(ListaPuntosEsp.Length - 1)
                j += 1
            Loop Until j = 5
        Next
        ' Dibuja formulario de progreso de la barroBarra FrmCalculando
        Timer3.Start()
        calculando = New FrmCalculando(ListaPuntosEsp.Length - 1, NUDGL.Value)
        calculando.ShowDialog()

    End Sub

#End Region

End Class
