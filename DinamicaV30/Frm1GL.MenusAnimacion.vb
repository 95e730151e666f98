Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the chosen load case for display: it sets the oscillator count, computes the mass
    ''' for the response factor, locks MnPantalla, enables the graph, data and animation groups, and
    ''' stores the load name and oscillator count before drawing menus, oscillators and the first
    ''' graphs, because those later calls read NombreCarga, NumOscil and CalcularSx.
    ''' </summary>
    Private Sub Entrar(ByVal nombre As String)

        EstableceNumOscil()

        'Calculo de la masa para el factor de respuesta
        CalcularMasa(K1GL, NUD.Value)

        'Desabilito el entorno de calculo
        MnPantalla.Enabled = False
        ' Signal length in time units, for example deltaT = 0.02 and maxpuntos = 1500 give
        ' Duracion = 30; MnuApariencia hands it to the options dialog.
        Duracion = (deltaT) * maxpuntos


        GpBGraficas.Enabled = True
        GroupBox1.Enabled = True
        GpBAnimacionOsc.Enabled = True
        NombreCarga = nombre
        NumOscil = NUD.Value
        Activar = True
        ' With CalcularSx True, ParametrosCuadricula resets SeparacionX to one time unit on the
        ' next redraw; MnuApariencia clears it so a spacing chosen by the user is kept.
        CalcularSx = True

        ' Menus are attached before drawing so their captions already match AceptarEspectros and
        ' ActivarMismaEscala.
        ColocarMenusEnGraficas()

        'Despliego los osciladores
        DibujarOsciladores()

        'Lllamado para dibujar la primer grafica del modelo
        DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)

    End Sub
    ''' <summary>
    ''' Leaves checked only the items of ColeccionTipoCarga whose Text equals Carga; everything is
    ''' cleared first, so a name that matches nothing leaves all items unchecked and repeated texts
    ''' would all end checked.
    ''' </summary>
    Private Sub ActivarChecked(ByVal Carga As String)

        For Each b As Object In ColeccionTipoCarga
            b.Checked = False
        Next

        For Each b As Object In ColeccionTipoCarga
            If Carga = b.Text Then b.Checked = True
        Next

    End Sub


    ''' <summary>
    ''' Initial conditions live in columns 3 and 4 of Propiedades for rows 1 to 3: they become 1
    ''' when the load is free vibration, matched by the menu caption, and 0 for any other load.
    ''' </summary>
    Private Sub CondIniciales(ByVal nombre As String)
        If nombre = MnVibracionLibre.Text Then
            For i As Integer = 1 To 3
                Propiedades(i, 3) = 1
                Propiedades(i, 4) = 1
            Next

        Else
            For i As Integer = 1 To 3
                Propiedades(i, 3) = 0
                Propiedades(i, 4) = 0
            Next

        End If

        mostrarDatos(False)

    End Sub

    ''' <summary>
    ''' Gives the three graph areas ContextMenu1 and brings its items in line with the current
    ''' state; Menudesplegable decides what item 5 does by comparing this caption text, so both
    ''' strings must stay identical.
    ''' </summary>
    Private Sub ColocarMenusEnGraficas()
        'Cargo el menu desplegable en las areas graficas
        For i = 1 To 3
            AreaGrafica(i).ContextMenuStrip = ContextMenu1
        Next

        If AceptarEspectros = False Then
            ContextMenu1.Items(5).Text = "Habilitar espectros"
        Else
            ContextMenu1.Items(5).Text = "Deshabilitar espectros"
        End If

        ContextMenu1.Items(2).Enabled = ActivarMismaEscala

        ' A disabled same-scale entry is also unchecked, so it is not shown checked while it
        ' cannot be toggled.
        If MnMismaEscala.Enabled = False Then
            MnMismaEscala.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Dispatches ContextMenu1 clicks by item position (0 appearance, 2 same scale, 4 response
    ''' data, 5 spectra toggle), comparing references with Items(i), so reordering the menu changes
    ''' which branch runs.
    ''' </summary>
    Private Sub Menudesplegable(ByVal sender As Object, ByVal e As System.EventArgs) Handles AparienciaToolStripMenuItem.Click, MnMismaEscala.Click, DatosDeRespuestaToolStripMenuItem.Click, HabilitarEspectrosToolStripMenuItem.Click, EjesDeReferenciaToolStripMenuItem.Click

        'Si se quieren cambiar las propiedades de la grafica
        If sender Is ContextMenu1.Items(0) Then
            MnuApariencia()

        ElseIf sender Is ContextMenu1.Items(2) Then

            ' The check is toggled here and copied to MismaEscala, which ColocarGraficas reads to
            ' give every graph the shared factor from IgualEscala.
            MnMismaEscala.Checked = Not MnMismaEscala.Checked
            MismaEscala = MnMismaEscala.Checked

            DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)

            ' During playback the live frame at step n is redrawn as well, so the new scale shows
            ' without restarting.
            If OnPLay = True Then
                DibujoOnLine(n, 1, NUDGraficasAct.Value, 1)
            End If

        ElseIf sender Is ContextMenu1.Items(4) Then

            DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)
            ' The dialog receives the point count, time step and oscillator count; it is modal and
            ' disposed as soon as it closes.
            Dim Mostrar As New FrmMostrar(maxpuntos, deltaT, NumOscil)
            Mostrar.ShowDialog()
            Mostrar.Dispose()

        ElseIf sender Is ContextMenu1.Items(5) Then

            ' Enabling opens FormEspectros and goes on only when OpcionAceptar is True, so
            ' cancelling leaves every setting unchanged.
            If ContextMenu1.Items(5).Text = "Habilitar espectros" Then
                'Se dibujar los osciladores para activar los espectros
                FormEspectros.ShowDialog()
                If FormEspectros.OpcionAceptar = True Then

                    ' The parameters copied below feed ParametrosEspectros, which sizes PuntosMax
                    ' and MaxAmplitudEspectros from NumEspectros and PuntosEsp, so they must all
                    ' be set before it runs.
                    AceptarEspectros = True

                    'Valores para el periodo final e inicial para el calculo de espectros     
                    Tinicial = FormEspectros.PeriodoInicial
                    TFinal = FormEspectros.PeriodoFinal
                    'Intervalo
                    IntervaloT = FormEspectros.IntervaloDT
                    'Numero de puntos para el espectro
                    PuntosEsp = FormEspectros.NumeroPuntos
                    ListaPuntosEsp = FormEspectros.ListPuntos
                    'Numero de oscilaciones para los cuales se va graficar el espectro de respuesta
                    NumEspectros = FormEspectros.BloquesEspectros
                    'Valores iniciales de cada espectro , estos valores iniciales se analizan dentro de una matriz          
                    P_Espectros = FormEspectros.DatosIniciales

                    ' The load type cannot change while spectra are active; the disabling branch
                    ' turns it back on.
                    MnTipodeCarga.Enabled = False

                    RevisionTipoCarga()
                    ColocarOscilador(False)
                    PosicionCapasEjesSeñal(False)
                    ParametrosEspectros()
                End If
            Else
                ' Disabling undoes what ParametrosEspectros set up: run flags cleared, load choice
                ' restored, controls unlocked and oscillators redrawn.
                AceptarEspectros = False
                FinCalculoEspectro = False
                RunPlay = False
                MnTipodeCarga.Enabled = True
                'Borramos el valor maximo del acelerograma
                QuitarFv(False)
                BloquearControles(True)
                mostrarDatos(False)
                PosicionCapasEjesEspectros(False, 3)
                DibujarOsciladores()
            End If

            ' Run again so item 5 shows the caption matching the new AceptarEspectros on the next
            ' click.
            ColocarMenusEnGraficas()

        End If

    End Sub

    ''' <summary>
    ''' Handles the reference-axes submenu by item position: 0 shows or hides the synchronisation
    ''' axes, 1 toggles the individual axes, 2 draws the axes at the signal maximum.
    ''' </summary>
    Private Sub SubMenuDesplegableEjesRef(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnMostrar.Click, MnEjesInd.Click, MnRespmaximas.Click
        'Para quitar o mostrar los ejes de sincronización y la linea base
        If sender Is EjesDeReferenciaToolStripMenuItem.DropDownItems(0) Then

            ' The inverse of MnMostrar.Checked is passed; when it reads unchecked, the basal-line
            ' and individual-axes entries are unchecked too so they are not left marked while
            ' hidden.
            PosicionCapasEjesSeñal(Not MnMostrar.Checked)
            If MnMostrar.Checked = False Then
                MnVBasal.Checked = False
                MnEjesInd.Checked = False
            End If

        ElseIf sender Is EjesDeReferenciaToolStripMenuItem.DropDownItems(1) Then 'El submenu desplegable el segundo elemanto

            If MnEjesInd.Checked = False Then
                MnEjesInd.Checked = True
            Else
                MnEjesInd.Checked = False
            End If

            'Se anclan los ejes para que se vuelvan a dibujar
            AnclarEjes(0) = False
            AnclarEjes(1) = False
            AnclarEjes(2) = False
            AnclarEjes(3) = False
            ColocarVBasal()

            'El submenu desplegable el tercer elemento
        ElseIf sender Is EjesDeReferenciaToolStripMenuItem.DropDownItems(2) Then
            EjesValorMaximoSeñal()
            ColocarVBasal()


        End If

    End Sub


    ''' <summary>
    ''' Opens the appearance dialog for the graph that raised the context menu and, on acceptance,
    ''' stores that graph's pen, thickness and grid spacing, then redraws statically or live
    ''' depending on OnPLay.
    ''' </summary>
    Private Sub MnuApariencia()

        Dim frmPropiedades As FrmOpciones
        ' Graf is found by matching SourceControl against AreaGrafica(1..3); if it is none of them
        ' Graf stays 0.
        Dim Graf As Integer
        ' Grid spacing goes to the dialog in time units: pixels divided by FacEscalaHoriz give
        ' points, times deltaT give time, for example 50 / 0.5 × 0.01 = 1, rounded by CInt.
        Dim SepMalla As Integer

        If ContextMenu1.SourceControl Is AreaGrafica(1) Then
            Graf = 1
        ElseIf ContextMenu1.SourceControl Is AreaGrafica(2) Then
            Graf = 2
        ElseIf ContextMenu1.SourceControl Is AreaGrafica(3) Then
            Graf = 3
        End If

        'Armo las propiedades para el modulo frmopciones.vb
        SepMalla = CInt(SeparacionX / FacEscalaHoriz * deltaT)
        frmPropiedades = New FrmOpciones(LapizGrafica(Graf), Grueso(Graf), Duracion, SepMalla)
        frmPropiedades.ShowDialog()
        If frmPropiedades.AceptarCambios = True Then
            ' CalcularSx False stops ParametrosCuadricula from overwriting the spacing chosen
            ' here.
            CalcularSx = False
            LapizGrafica(Graf) = frmPropiedades.ObtenerColorLapiz
            Grueso(Graf) = frmPropiedades.ObtenerGrosor
            ' Reverse of the conversion above, time back to pixels: with the same numbers 1 × 0.5
            ' / 0.01 = 50.
            SeparacionX = frmPropiedades.ObtenerSepMalla * FacEscalaHoriz / deltaT

            If OnPLay = False Then
                DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)
            Else
                ' During playback only the edited graph index is passed to the live redraw.
                DibujoOnLine(n, 2, NUDGraficasAct.Value, Graf)
            End If

        End If
        frmPropiedades.Dispose()

    End Sub


    ''' <summary>
    ''' Computes UnicaEscala, the single vertical factor used while MismaEscala is on, from
    ''' ValorMinimo over FactoresEscalaVert.
    ''' </summary>
    Private Sub IgualEscala(ByVal graf As Integer)

        ' Only when graf is 2 and NUD is 3 does graph 3 take graph 2's factor before the shared
        ' value is computed.
        If graf = 2 And NUD.Value = 3 Then
            FactoresEscalaVert(3) = FactoresEscalaVert(2)
        End If

        Dim valor As MaxValorSeñal.ValorMaxSeñal(Of Single, MaxValorSeñal.Calculadora)
        Dim valor2 As Single
        valor = New MaxValorSeñal.ValorMaxSeñal(Of Single, MaxValorSeñal.Calculadora)(FactoresEscalaVert)
        UnicaEscala = valor.ValorMinimo
        valor2 = valor.ValorMaximo

        ' When that value is 0, each zero factor among the active graphs is replaced by
        ' ValorMaximo and ValorMinimo is read again, so a zero entry does not become the shared
        ' scale.
        If UnicaEscala = 0 Then

            For i As Decimal = 1 To NUDGraficasAct.Value
                If FactoresEscalaVert(i) = 0 Then
                    FactoresEscalaVert(i) = valor2
                End If
            Next


            valor = New MaxValorSeñal.ValorMaxSeñal(Of Single, MaxValorSeñal.Calculadora)(FactoresEscalaVert)
            UnicaEscala = valor.ValorMinimo

        End If

    End Sub

    'De aqui parte la ejecucion de espectros
    Private Sub ColocaMenusEspectros()

        'Coloco el menu desplegable para las gráficas de espectros
        CapaEjeEspectro1.ContextMenuStrip = CtxMenuEspectros
        ' All three spectrum axis layers share CtxMenuEspectros, so its handler does not know
        ' which layer opened it and acts on every active graph.
        CapaEjeEspectro2.ContextMenuStrip = CtxMenuEspectros
        CapaEjeEspectro3.ContextMenuStrip = CtxMenuEspectros

    End Sub

    ''' <summary>
    ''' Dispatches spectrum menu clicks by item position: 0 same scale, 2 values dialog, 4 maximum
    ''' markers.
    ''' </summary>
    Private Sub MenuDesplegableEspectros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MismaEscalaToolStripMenuEspectros.Click, DatosDeRespuestaToolStripMenuEspectros.Click, MostrarMáximosValoresToolStripMenuEspectros.Click

        If sender Is CtxMenuEspectros.Items(0) Then
            ' The current check state is passed; MismaEscalaEspectros inverts it.
            MismaEscalaEspectros(MismaEscalaToolStripMenuEspectros.Checked, NUDGraficasAct.Value)
        ElseIf sender Is CtxMenuEspectros.Items(2) Then
            Dim Mostrar As New FrmMostrarValoresEsp(Tinicial, TFinal, IntervaloT, PuntosEsp, ListaPuntosEsp, NumEspectros)
            Mostrar.ShowDialog()
        ElseIf sender Is CtxMenuEspectros.Items(4) Then
            MostrarValoresMaximosEspectros(NUDGraficasAct.Value)
        End If

    End Sub


    ''' <summary>
    ''' Same scale for spectra is offered only when every active graph shows the same type text;
    ''' with one graph or any mismatch it is disabled and unchecked so a stale check cannot remain,
    ''' and counts other than 1 to 3 leave it untouched.
    ''' </summary>
    Private Sub RevisionMismaEscalaEspectros(ByVal Graficas As Integer)

        Select Case Graficas

            Case 1 'Solo hay una grafica
                CtxMenuEspectros.Items(0).Enabled = False
                MismaEscalaToolStripMenuEspectros.Checked = False

            Case 2 'Hay dos gráficas

                If CbGrafica1.Text = CbGrafica2.Text Then
                    CtxMenuEspectros.Items(0).Enabled = True
                Else
                    CtxMenuEspectros.Items(0).Enabled = False
                    MismaEscalaToolStripMenuEspectros.Checked = False
                End If

            Case 3 'Hay tres gráficas

                If CbGrafica1.Text = CbGrafica2.Text And CbGrafica2.Text = CbGrafica3.Text Then
                    CtxMenuEspectros.Items(0).Enabled = True
                Else
                    CtxMenuEspectros.Items(0).Enabled = False
                    MismaEscalaToolStripMenuEspectros.Checked = False
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Flips the same-scale check, draws the spectra with the flipped value and repositions the
    ''' axis layers; callers pass the state from before the click.
    ''' </summary>
    Private Sub MismaEscalaEspectros(ByVal estado As Boolean, ByVal graficas As Integer)

        MismaEscalaToolStripMenuEspectros.Checked = Not estado
        'Para dibujar los espectros
        DibujarEspectros(graficas, Not estado)
        PosicionCapasEjesEspectros(True, NUDGraficasAct.Value)

    End Sub

    ''' <summary>
    ''' For each active graph, takes the largest recorded value of its spectrum (NumeroGrafica) and
    ''' type (SelectedIndex + 1), finds where it sits in PuntosMax, turns that position into a
    ''' horizontal offset and draws a marker axis there.
    ''' </summary>
    Private Sub MostrarValoresMaximosEspectros(ByVal graficas As Object)

        Dim Valor As Double
        Dim VDT As Double
        Dim Tesp As Double
        For i = 1 To graficas
            Valor = MaxAmplitudEspectros(NumeroGrafica(i).Value, TiposGraficas(i).SelectedIndex + 1)
            ' Array.IndexOf returns the first matching index, so when a maximum repeats the
            ' earliest period is marked.
            VDT = Array.IndexOf(PuntosMax(NumeroGrafica(i).Value)(TiposGraficas(i).SelectedIndex + 1), Valor)
            ' The offset is measured from the first period: periods starting at 0.1, a peak at 0.6
            ' and FactEscalaHorizEsp = 100 give Tesp = 50.
            Tesp = (ListaPuntosEsp(VDT) - ListaPuntosEsp(1)) * FactEscalaHorizEsp
            'Si se quiere marcar el valor en las gráficas
            'Primera opción para 1 ala vez
            DibujoEjesEspectros(Tesp, ColeccionEjesEsp(i), TiposGraficas(i).SelectedIndex, NumeroGrafica(i).Value, i)
            AnclarEjesEspectros(i) = True
        Next

        MostrarMáximosValoresToolStripMenuEspectros.Checked = True

    End Sub

    Private Sub Ayuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnAyuda.Click
        ' The help file is named without a directory.
        HelpProvider1.HelpNamespace = "Ayuda.chm"
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    ''' <summary>
    ''' Fits the drawing to Panel2 less a 20-pixel margin but never below 670 by 660; each graph
    ''' band then gets (Y − 280) / 4, so Y = 900 gives 155 and the minimum 660 gives 95.
    ''' </summary>
    Private Sub MnAjustar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnAjustar.Click

        X1 = Panel2.Width - 20
        Y = Panel2.Height

        If X1 < 670 Then X1 = 670
        If Y < 660 Then Y = 660

        AlturaGraf = (Y - 280) / 4
        DibujarAreaCarga()

    End Sub

    Private Sub MnTamañoOrig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnTamañoOrig.Click

        ' The graph height goes back with X1 and Y, as MnAjustar sets it.
        X1 = 670
        Y = 660
        AlturaGraf = (Y - 280) / 4
        DibujarAreaCarga()

    End Sub

    Private Sub MnAcercade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnAcercade.Click
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts the oscillator animation by locking the graph count and computing the oscillators'
    ''' horizontal factor.
    ''' </summary>
    Private Sub BotonPlay1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonPlay1.Click

        OnPLay = True
        NUDGraficasAct.Enabled = False

        FactorEscalaHorizontalOsciladores(NUD.Value)

        ' On a fresh start each active graph's background is rebuilt into BtmpGraf from its title,
        ' grid spacing and factor; after a pause this is skipped so the bitmaps keep what was
        ' already drawn.
        If Pausa = False Then

            Dim Fondos As GraficarSeñal
            For i = 1 To NUDGraficasAct.Value
                Fondos = New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), BtmpGraf(i))
            Next

        End If


        ' All three oscillator layers are shown whatever the oscillator count.
        CapaOscilador(1).Visible = True
        CapaOscilador(2).Visible = True
        CapaOscilador(3).Visible = True

        PosicionCapasEjesSeñal(False)
        MnVBasal.Checked = False
        ColocarVBasal()

        ' Disabled areas cannot open their context menus, so scales are not changed while the
        ' timers draw.
        For i = 1 To 3
            AreaGrafica(i).Enabled = False 'Deshabilito las areas graficas
        Next

        BotonPlay1.Enabled = False
        GroupBox1.Enabled = False


        BotonPausa1.activar()
        BotonStop1.activar()

        ' Timer2 counts ticks in m and Timer1 advances n; pause and stop halt both together.
        Timer2.Start()
        Timer1.Start()

    End Sub

    Private Sub BotonStop1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonStop1.Click
        DetenerAnimacion(False)
    End Sub

    ''' <summary>
    ''' Pause only stops the timers and sets Pausa; n and m keep their values, so Play resumes at
    ''' the same step without rebuilding backgrounds.
    ''' </summary>
    Private Sub BotonPausa1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonPausa1.Click

        If OnPLay = True Then
            Timer1.Stop()
            Timer2.Stop()
            BotonStop1.activar()
            BotonPlay1.activar()
            BotonPlay1.Enabled = True
            Pausa = True
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' Each tick draws the segment from n to the next point drawn, n + NUDincremento or the last
        ' one: a step of 5 from 1 visits 1, 6, 11… and stops at the first n ≥ maxpuntos.
        If n < maxpuntos Then
            Dim Siguiente As Integer = Math.Min(n + NUDincremento.Value, maxpuntos)

            Dim Animacion As FondoOscilador
            For i As Decimal = 1 To NUD.Value
                ' Each oscillator is placed at its displacement RD(i)(n) scaled by
                ' FactorEscalaHorizOscil; RD(i) is series 1 of oscillator i, set in
                ' ColocarGraficas.
                Animacion = New FondoOscilador(CapaOscilador(i), NUDTamañoOscil.Value, CCenOsc(i), CExtOsc(i), RD(i)(n) * FactorEscalaHorizOscil, n, RD(i)(n))
            Next

            Dim GraficarSeñal1 As GraficarSeñal
            For i As Decimal = 1 To NUDGraficasAct.Value
                ' Graph i gains one segment from Rr(i)(n) to Rr(i)(Siguiente), the pixel points
                ' built by ArmarPuntos, drawn into BtmpGraf(i).
                GraficarSeñal1 = New GraficarSeñal(AreaGrafica(i), BtmpGraf(i), Rr(i)(n).X, Rr(i)(n).Y, Rr(i)(Siguiente).X, Rr(i)(Siguiente).Y, LapizGrafica(i), Grueso(i))
            Next

            n += NUDincremento.Value
        Else
            DetenerAnimacion(True)
        End If

    End Sub

    ''' <summary>
    ''' Shared end for Stop and for a finished signal: stops both timers, redraws oscillators and
    ''' graphs in their static state and re-enables the controls.
    ''' </summary>
    Private Sub DetenerAnimacion(ByVal mensaje As Boolean)

        Timer1.Stop()
        Timer2.Stop()
        OnPLay = False

        If mensaje = True Then
            MsgBox("Termino de la señal", vbInformation, version & "Info")
        End If

        DibujarOsciladores()

        'Lllamado para dibujar la primer grafica del modelo
        DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)

        For i = 1 To 3
            AreaGrafica(i).Enabled = True
        Next

        ' n and m go back to 1 and Pausa to False, so the next Play starts from the first point
        ' with fresh backgrounds.
        n = 1
        m = 1

        BotonPausa1.activar()
        BotonPlay1.activar()

        BotonPlay1.Enabled = True
        BotonStop1.activar()
        NUDGraficasAct.Enabled = True

        GroupBox1.Enabled = True

        Pausa = False

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        'Para indicar el tiempo que va transcurriendo
        Label9.Text = "Tiempo = " & CStr(m)
        ' m counts ticks rather than seconds; ParametrosEspectros restarts it at 0 and
        ' DetenerAnimacion at 1.
        m += 1

    End Sub


    ''' <summary>
    ''' Sets up the spectrum run: PuntosMax becomes a jagged array [spectrum 1..NumEspectros][type
    ''' 1..4][point 0..PuntosEsp], so NumEspectros = 2 and PuntosEsp = 50 give 2 × 4 arrays of 51
    ''' values each, and the earlier results are discarded.
    ''' </summary>
    Private Sub ParametrosEspectros()


        'Identificamos el numero de espectros que existen
        ReDim PuntosMax(NumEspectros)
        Dim Calculando As FrmCalculando
        For i = 1 To NumEspectros
            ReDim PuntosMax(i)(4)
        Next

        For i = 1 To NumEspectros
            For j As Integer = 1 To 4 'Se hace referencia a los cuatro tipos de graficas posibles para los espectros
                ReDim PuntosMax(i)(j)(PuntosEsp)
            Next
        Next

        '******************************************************

        NUD.Value = NumEspectros
        ' NUD takes NumEspectros so there is one oscillator per spectrum.
        NUDespectros.Value = NUDGraficasAct.Value
        mostrarDatos(True)

        BloquearControles(False)
        VerEspectros(NUDGraficasAct.Value)
        PosiciónCapasAnimacionSeñal(True, NUDGraficasAct.Value)

        'Dimensiono el valor maximo como un arreglo bidimensional
        ReDim MaxAmplitudEspectros(NumEspectros, 4)

        For i = 1 To 3
            ' Spectrum axes start at the horizontal middle of the first oscillator area.
            XejesEspectros(i) = CInt(AreaOscilador(1).Width / 2)
        Next

        QuitarFv(True)
        ContadorEspectros = 0
        EspectrosOnline = True

        TmEspectros.Interval = 1
        ' The timers start before the modal dialog opens; ShowDialog keeps pumping messages, so
        ' ticks keep running while FrmCalculando is shown.
        TmEspectros.Start()

        m = 0
        Timer2.Start()


        'Creo el formulario de calculos
        Calculando = New FrmCalculando(PuntosEsp)
        Calculando.ShowDialog()


    End Sub

    ''' <summary>
    ''' Advances one spectrum period per tick, writes it into column 1 of DataGrid2 for up to three
    ''' spectrum rows, recomputes the responses and, in RunPlay mode, also draws step p − 1; past
    ''' PuntosEsp it ends the run with a message.
    ''' </summary>
    Private Sub TmEspectros_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmEspectros.Tick

        If p <= PuntosEsp Then

            ' p is not reset when a run starts; DetenerAnimacionEspectros sets it back to 1 after
            ' each run.
            ContadorEspectros = p
            'Podria colocar los puntos de la escala horizaontal
            If NumEspectros = 1 Then
                ' With more than three spectra no grid row is written.
                DataGrid2(1, 0).Value = ListaPuntosEsp(p)
            ElseIf NumEspectros = 2 Then
                DataGrid2(1, 0).Value = ListaPuntosEsp(p)
                DataGrid2(1, 1).Value = ListaPuntosEsp(p)
            ElseIf NumEspectros = 3 Then
                DataGrid2(1, 0).Value = ListaPuntosEsp(p)
                DataGrid2(1, 1).Value = ListaPuntosEsp(p)
                DataGrid2(1, 2).Value = ListaPuntosEsp(p)
            End If


            'La segunda condicion es para dibujar cuando los espectros se realicen sin animación
            'Con el valor PlayEspectros=true indica que los dibuje por pasos    
            If RunPlay = True Then
                DibujarEspectrosPorpasos(p - 1)
                cargardatos()
                DatosPreliminaresRespuesta(NUDGraficasAct.Value, True)
            Else
                cargardatos()
                DatosPreliminaresRespuesta(NUDGraficasAct.Value, True)
            End If


            p += 1
        Else
            DetenerAnimacionEspectros(True)
        End If

    End Sub


    ''' <summary>
    ''' Keeps the running maximum for each oscillator and type; entries start at 0 after the ReDim
    ''' in ParametrosEspectros, so only values above 0 replace them.
    ''' </summary>
    Private Sub ValorMaximoEspectro(ByVal valor As Double, ByVal Oscil As Integer, ByVal Tipo As Integer)

        If valor > MaxAmplitudEspectros(Oscil, Tipo) Then
            MaxAmplitudEspectros(Oscil, Tipo) = valor
        End If


    End Sub

    ''' <summary>
    ''' Starts the animated spectrum run: locks groups, spectrum count and graph areas, sets the
    ''' vertical factors and animation layers, and sets RunPlay so each tick also draws the spectra
    ''' step by step.
    ''' </summary>
    Private Sub BotonPlay2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonPlay2.Click

        BotonPlay2.Enabled = False
        BotonPausa2.activar()
        BotonStop2.activar()

        GroupBox1.Enabled = False
        GpBGraficas.Enabled = False

        NUDespectros.Enabled = False

        BloquearAreasGraficas(False)

        'Para ajustar los factores de escala (Factor respuesta antes de la animacion)
        FactoresEscalaVerticalAnimacion(NUDGraficasAct.Value)

        'Para ajustar la posicion de las capas que contienen los ejes de sincronización
        PosicionCapasEjesSeñal(False)

        'Para que se muestre los osciladores de espectros y grafica
        PosiciónCapasAnimacionSeñal(True, NUDGraficasAct.Value)

        RunPlay = True
        EspectrosOnline = True

        ' Backgrounds are rebuilt only on a fresh start, not when resuming after Pausa.
        If Pausa = False Then

            Dim Fondos As FondoEspectro

            For i = 1 To NUDGraficasAct.Value
                Fondos = New FondoEspectro(AreaOscilador(i), TiposGraficas(i).Text & " " & NumeroGrafica(i).Value, 12, 20, BtmpEsp(i))
            Next

        End If

        ' Speed is set before TmEspectros starts, so the first tick already uses it.
        EstablecerVelocidad()
        TmEspectros.Start()
        Timer2.Start()

    End Sub

    ''' <summary>
    ''' Pause keeps p, so Play continues from the same period.
    ''' </summary>
    Private Sub BotonPausa2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonPausa2.Click

        If RunPlay = True Then

            BotonStop2.activar()
            BotonPlay2.activar()
            BotonPlay2.Enabled = True

            Timer2.Stop()
            TmEspectros.Stop()
            Pausa = True
        End If

    End Sub

    Private Sub BotonStop2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonStop2.Click
        DetenerAnimacionEspectros(False)
    End Sub

    ''' <summary>
    ''' Ends a spectrum run, by Stop or after the last point: resets the flags and p, marks the
    ''' calculation finished and redraws the model graphs and final spectra.
    ''' </summary>
    Private Sub DetenerAnimacionEspectros(ByVal mensaje As Boolean)

        Timer2.Stop()
        TmEspectros.Stop()

        If mensaje = True Then
            MsgBox("Termino el espectro", MsgBoxStyle.Information, version & "Info")
        End If

        BotonPausa2.activar()
        BotonPlay2.activar()
        BotonPlay2.Enabled = True
        BotonStop2.activar()

        GroupBox1.Enabled = True
        GpBGraficas.Enabled = True

        NUDespectros.Enabled = True

        BloquearAreasGraficas(True)

        RunPlay = False
        EspectrosOnline = False
        FinCalculoEspectro = True

        Pausa = False
        p = 1

        PosiciónCapasAnimacionSeñal(False, NUDGraficasAct.Value)

        'Dibujo las graficas modelo
        DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)

        ' Same-scale availability is checked first, so DibujarEspectros gets a check state that
        ' fits the graph types shown.
        RevisionMismaEscalaEspectros(NUDGraficasAct.Value)
        DibujarEspectros(NUDGraficasAct.Value, MismaEscalaToolStripMenuEspectros.Checked)
        PosicionCapasEjesEspectros(True, NUDGraficasAct.Value)

    End Sub

    ''' <summary>
    ''' Only the first NUDGraficasAct.Value areas are switched; the others keep their state.
    ''' </summary>
    Private Sub BloquearAreasGraficas(ByVal valor As Boolean)

        For i = 1 To NUDGraficasAct.Value
            AreaGrafica(i).Enabled = valor
        Next

    End Sub

    ''' <summary>
    ''' Draws each graph's full response Rr(i) in one pass, unlike Timer1, which adds one segment
    ''' per tick.
    ''' </summary>
    Private Sub DibujaSeñalRespuesta(ByVal Graficas As Integer)

        Dim Respuesta As GraficarSeñal
        For i = 1 To Graficas
            Respuesta = New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), Rr(i), LapizGrafica(i), Grueso(i), BtmpGraf(i))
        Next

    End Sub

    ''' <summary>
    ''' One grid division equals one time unit: FacEscalaHoriz / deltaT, so 0.5 / 0.01 = 50 pixels.
    ''' </summary>
    Private Sub ParametrosCuadricula()

        If CalcularSx = True Then
            SeparacionX = 1 * FacEscalaHoriz / deltaT
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the response graphs: lays out the areas, response matrix and vertical factors, then
    ''' picks each graph's series, title and factor and converts it to pixel points.
    ''' </summary>
    Private Sub ColocarGraficas(ByVal graficas As Integer)

        Dim MaxGraf As Integer
        ' Covers at least the active graph count, so graficas = 2 with three active graphs still
        ' prepares 3.
        MaxGraf = Math.Max(graficas, NUDGraficasAct.Value)
        DibujarAreasGraficas()
        MatrisDatosRespuesta()
        ' The horizontal factor below spreads maxpuntos points over the width minus CoordX: 800 −
        ' 50 over 1500 intervals gives 0.5 pixels per point.
        FactoresEscalaVertical(MaxGraf)

        'Calculo el factor de escala horizontal, en funcion del numero de puntos maximos
        FacEscalaHoriz = (AreaGrafica(0).Width - CoordX) / (maxpuntos - 1)

        'Se inicia la grafica del modelo de respuesta con el primer punto
        For i = 1 To MaxGraf
            'Se almacenan las respuestas matemáticas , Respuesta(1) es desplazamiento, respuesta(2) es velocidad y respuesta(3) es aceleracion
            R(i) = Respuestas(5 * (NumeroGrafica(i).value - 1) + TiposGraficas(i).SelectedIndex + 1)
            ' Respuestas holds five series per oscillator, so index 5·(k−1)+t picks type t of
            ' oscillator k: type 3 of oscillator 2 is 8; RD uses series 1 of oscillator i for the
            ' oscillator animation.
            RD(i) = Respuestas(5 * (i - 1) + 1)
            titulo(i) = TituloGrafica(TiposGraficas(i).text, NumeroGrafica(i).value)

            If MismaEscala = False Then
                Factor(i) = FactoresEscalaVert(i)
            Else 'Se busca que factor de escala sea el menor de las escalas para colocarle a las 3 graficas
                ' IgualEscala runs once per graph, so every Factor(i) gets the same UnicaEscala.
                IgualEscala(NUDGraficasAct.Value)
                Factor(i) = UnicaEscala
            End If

            Rr(i) = ArmarPuntos(AreaGrafica(i), 0, R(i), Factor(i), FacEscalaHoriz, maxpuntos)
        Next

        'LEE LOS PARAMETROS DE LA CUADRICULA
        ParametrosCuadricula()

        ' During playback Timer1 paints the graphs, so only the points are prepared here.
        If OnPLay = False Then 'Graficar si no se esta animando el osc
            DibujaSeñalCarga(NombreCarga)
            DibujaSeñalRespuesta(NUDGraficasAct.Value)
        End If

    End Sub

End Class
