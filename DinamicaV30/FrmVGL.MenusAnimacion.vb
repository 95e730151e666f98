' Handles the form's menus, toolbar buttons and timed animation. A load menu or record file fills
' deltaT, maxpuntos and DatosGraficaSeñal; CondIniciales then resets columns 5 and 6 of
' PropiedadesVGL, and Entrar derives Duracion, redraws the signal and enables Run. Run checks the
' damping values, computes the responses and locks the input controls until Desbloquear is
' clicked. Play starts Timer1, which draws the oscillator and the curves from point n onward, and
' Timer2, which counts ticks into the time label; Pause stops both and keeps n, while
' DetenerAnimacion resets n and m to 1. The Flecha string, "Arriba" or "Abajo", decides whether
' degrees of freedom are drawn in index order or reversed.
Partial Public Class FrmVGL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each branch tests sender on its own, so exactly one block runs per event. A running
    ''' animation is stopped first, without a message, because every load replaces deltaT, maxpuntos
    ''' and DatosGraficaSeñal, which Timer1 reads on each tick. Each successful load follows the
    ''' same order: set the signal, then CondIniciales, then Entrar, then ActivarChecked.
    ''' </summary>
    Private Sub MenuTipodeCarga(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnTriangular.Click, MnSenoide.Click, MnPulso.Click, MnVibracionLibre.Click, MnArbitraria.Click, MnTipodeCarga.Click, MnVerRegistros.Click, MnBaseDatosCombo.SelectedIndexChanged
        Dim Dt As Single, Puntos As Integer, Señal() As Double

        If OnPLay Then DetenerAnimacion(False)

        If sender Is MnTipodeCarga Then
            CargarBaseDatos()
        End If


        ' The file dialog can end in two ways: OpcionArchivo takes its signal, and OpcionBaseDatos
        ' opens the record browser with HojaBD set to 1. The Ver registros branch uses 0 instead.
        If sender Is MnArbitraria Then
            FormLeerArchivo.ShowDialog()
            If FormLeerArchivo.OpcionArchivo Then
                deltaT = FormLeerArchivo.DeltaT
                maxpuntos = FormLeerArchivo.NumeroPuntos
                DatosGraficaSeñal = FormLeerArchivo.Señal
                CondIniciales(MnArbitraria.Text)
                Entrar(MnArbitraria.Text)
                ActivarChecked(MnArbitraria.Text)
            End If
            If FormLeerArchivo.OpcionBaseDatos Then
                HojaBD = 1
                Dim FLeerBasedatos As New FrmBasedatos(deltaT)
                FLeerBasedatos.ShowDialog()
            End If
        End If

        ' Unit pulse: 10 / 0.01 gives 1000 points of 0.01 s. All points are zero except index 100,
        ' so the impulse falls at 100 × 0.01 = 1 s.
        If sender Is MnPulso Then
            deltaT = 0.01
            maxpuntos = 10 / deltaT

            ' ReDim gives indices 0 to maxpuntos. The loops here start at 1, so index 0 is not
            ' filled by these loops.
            ReDim DatosGraficaSeñal(maxpuntos)
            For i = 1 To maxpuntos
                DatosGraficaSeñal(i) = 0
            Next

            DatosGraficaSeñal(100) = 1
            CondIniciales(MnPulso.Text)
            Entrar(MnPulso.Text)
            ActivarChecked(MnPulso.Text)

        End If

        ' Free vibration uses an all-zero load over 10 s. The motion then comes only from the
        ' initial values that CondIniciales sets for this menu text.
        If sender Is MnVibracionLibre Then
            deltaT = 0.01
            maxpuntos = 10 / deltaT
            ReDim DatosGraficaSeñal(maxpuntos)
            For i = 1 To maxpuntos
                DatosGraficaSeñal(i) = 0
            Next

            CondIniciales(MnVibracionLibre.Text)
            Entrar(MnVibracionLibre.Text)
            ActivarChecked(MnVibracionLibre.Text)

        End If

        If sender Is MnSenoide Then
            ' The sine dialog supplies step, point count and samples. If it is cancelled
            ' (OpcionArchivo false), the current signal is kept unchanged.
            FormSenoide.ShowDialog()
            If FormSenoide.OpcionArchivo Then
                deltaT = FormSenoide.DeltaT
                maxpuntos = FormSenoide.NumeroPuntos
                DatosGraficaSeñal = FormSenoide.Señal
                CondIniciales(MnSenoide.Text)
                Entrar(MnSenoide.Text)
                ActivarChecked(MnSenoide.Text)
            End If
        End If


        ' Triangle over 1000 points: the first loop rises 1, 2 … 500. The second loop starts from
        ' the peak, so at i = 500 the value stays 500, at i = 750 it is 250, and at i = 1000 it is
        ' 0.
        If sender Is MnTriangular Then
            deltaT = 0.01
            maxpuntos = 10 / deltaT
            ReDim DatosGraficaSeñal(maxpuntos)
            For i = 1 To maxpuntos / 2
                DatosGraficaSeñal(i) = i * 1
            Next

            For i = (maxpuntos / 2) To maxpuntos
                DatosGraficaSeñal(i) = DatosGraficaSeñal((maxpuntos / 2)) - (i - maxpuntos / 2) * 1
            Next

            CondIniciales(MnTriangular.Text)
            Entrar(MnTriangular.Text)
            ActivarChecked(MnTriangular.Text)
        End If

        ' A record file holds the step, the point count, a label and then that many samples. The
        ' file is opened on channel 1, so every exit path must close channel 1 before another read
        ' uses it.
        If sender Is MnBaseDatosCombo Then
            Try
                FileOpen(1, PathRegistros + "\Registros\" + MnBaseDatosCombo.Text + ".txt", OpenMode.Input)

                ' Read into Dt, Puntos and Señal, so a refused record leaves the loaded signal whole.
                Input(1, Dt)
                ' A step of zero or less is refused with a message before anything else is read.
                ' The FileClose below still runs in that case.
                If Dt <= 0 Then
                    MsgBox("No se puede cargar la señal debido a un error en el registro ", MsgBoxStyle.Exclamation, version)

                Else

                    Input(1, Puntos)
                    Input(1, Etiqueta)


                    ReDim Señal(Puntos)
                    For i = 1 To Puntos
                        Input(1, Señal(i))
                    Next
                    deltaT = Dt : maxpuntos = Puntos : DatosGraficaSeñal = Señal
                    CondIniciales(MnBaseDatosCombo.Text)
                    Entrar(MnBaseDatosCombo.Text)
                    ActivarChecked(MnBaseDatos.Text)
                End If


                FileClose(1)
            Catch ex As Exception
                FileClose(1)
                MsgBox("No se puede cargar la señal debido a un error en el registro ", MsgBoxStyle.Exclamation, version)

            End Try

        End If


        ' The file name comes from ArchivoSeleccionado in the browser after it closes. A failed
        ' open or read closes channel 1 and shows no message here.
        If sender Is MnVerRegistros Then
            HojaBD = 0
            Dim FLeerBasedatos As New FrmBasedatos(deltaT)
            FLeerBasedatos.ShowDialog()
            Try
                FileOpen(1, PathRegistros + "\Registros\" + FLeerBasedatos.ArchivoSeleccionado + ".txt", OpenMode.Input)

                Input(1, Dt)
                If Dt <= 0 Then
                    MsgBox("No se puede cargar la señal debido a un error en el registro ", MsgBoxStyle.Exclamation, version)
                Else

                    Input(1, Puntos)
                    Input(1, Etiqueta)

                    ReDim Señal(Puntos)
                    For i = 1 To Puntos
                        Input(1, Señal(i))
                    Next
                    deltaT = Dt : maxpuntos = Puntos : DatosGraficaSeñal = Señal
                    CondIniciales(MnBaseDatosCombo.Text)
                    Entrar(FLeerBasedatos.ArchivoSeleccionado)
                    ActivarChecked(MnBaseDatos.Text)
                End If


                FileClose(1)
            Catch ex As Exception
                FileClose(1)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Shared tail of every load. NP copies maxpuntos, and Duracion = deltaT × maxpuntos, so 0.01 ×
    ''' 1000 gives 10. ProcesoCalculado is cleared so results must be recomputed through Run, and
    ''' CalcularSx is set True (FuncionApariencia sets it False). The menus end with Run and the
    ''' options enabled and Desbloquear disabled.
    ''' </summary>
    Private Sub Entrar(ByVal nombre As String)
        NP = maxpuntos
        MnPantalla.Enabled = False
        NombreCarga = nombre
        CalcularSx = True
        ProcesoCalculado = False

        Duracion = deltaT * maxpuntos
        ObtenerProp()
        DibujaSeñal()
        ColocarMenus(False, True, True)
        ActivarControles(True)


    End Sub


    ''' <summary>
    ''' Clears every entry in ColeccionTipoCarga, then checks those whose Text equals Carga. No
    ''' match leaves all of them unchecked, and duplicate texts would all be checked. The members
    ''' are reached through Object, so Checked and Text are bound at run time.
    ''' </summary>
    Private Sub ActivarChecked(ByVal Carga As String)
        For Each opcion As Object In ColeccionTipoCarga
            opcion.Checked = False
        Next
        For Each opcion As Object In ColeccionTipoCarga
            If Carga = opcion.Text Then opcion.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Only the free-vibration load gets non-zero starting values: column 5 takes Fi(i, 1) rounded
    ''' to three decimals, and column 6 is zero. Every other load zeroes both columns for rows 1 to
    ''' NUDGL.Value. mostrarDatos then shows the table.
    ''' </summary>
    Private Sub CondIniciales(ByVal nombre As String)

        If nombre = MnVibracionLibre.Text Then
            For i = 1 To NUDGL.Value
                PropiedadesVGL(i, 5) = Format(Fi(i, 1), "0.000")
                PropiedadesVGL(i, 6) = 0
            Next
        Else
            For i = 1 To NUDGL.Value
                PropiedadesVGL(i, 5) = 0
                PropiedadesVGL(i, 6) = 0
            Next
        End If

        mostrarDatos()

    End Sub

    ''' <summary>
    ''' Re-attaches the graph context menu to the four areas. MnVbasal is usable only while
    ''' MnMostrarLineas is checked, and MnMismaEscala only while ActivarMismEscala is true. Each one
    ''' is unchecked when it is disabled, so no hidden option stays on.
    ''' </summary>
    Private Sub ColocarMenus(ByVal MenuDesbloquear As Boolean, ByVal MenuRun As Boolean, ByVal MenuOpciones As Boolean)

        For i = 1 To 4
            AreaGrafica(i).ContextMenuStrip = ContextMenuGraficas
        Next

        MnMismaEscala.Enabled = ActivarMismEscala
        MnVbasal.Enabled = MnMostrarLineas.Checked
        If MnVbasal.Enabled = False Then MnVbasal.Checked = False
        If ActivarMismEscala = False Then MnMismaEscala.Checked = False

        MnDesbloquear.Enabled = MenuDesbloquear
        MnRun.Enabled = MenuRun
        MnPropiedades.Enabled = MenuOpciones
        MnTipoXhi.Enabled = MenuOpciones
        MnNumeracion.Enabled = MenuOpciones


    End Sub

    ''' <summary>
    ''' Handler for the graph context menu. Each item is tested separately against sender.
    ''' </summary>
    Private Sub MnDesplegableGraficas(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnEspectrosPiso.Click, _
       MnDatosRespuesta.Click, _
       MnMismaEscala.Click, _
       MnApariencia.Click, _
       MnTablaPropiedades2.Click, _
       MnTablasDePropiedades.Click

        If sender Is MnApariencia Then FuncionApariencia()

        ' Toggles the shared MismaEscala flag and redraws the static responses. While playing, it
        ' also redraws every active graph up to the current point n (mode 1 of DibujoOnLine).
        If sender Is MnMismaEscala Then
            MnMismaEscala.Checked = Not MnMismaEscala.Checked
            MismaEscala = MnMismaEscala.Checked
            DibujaRespuestas(NUDGraficasAct.Value, ChBRespuestaModos.Checked)
            If OnPLay Then DibujoOnLine(n, 1, NUDGraficasAct.Value, 1)
        End If

        If sender Is MnDatosRespuesta Then
            Dim NewVerRespuesta As New FrmVerRespuestas(maxpuntos, deltaT)
            NewVerRespuesta.ShowDialog()
            NewVerRespuesta.Dispose()
        End If


        ' Only an accepted spectra dialog changes state. It unchecks CheckBox1, takes the point
        ' list and the initial data, and then runs CalcularEspectrosPiso.
        If sender Is MnEspectrosPiso Then
            FormEspectros.ShowDialog()
            If FormEspectros.OpcionAceptar Then
                CheckBox1.Checked = False
                AceptarEspectros = True
                ListaPuntosEsp = FormEspectros.ListPuntos
                P_Espectros = FormEspectros.DatosIniciales
                CalcularEspectrosPiso()
            End If

        End If

        If sender Is MnTablasDePropiedades Or sender Is MnTablaPropiedades2 Then
            Dim NewTextoTabla As New Frmtexto(deltaT)
            NewTextoTabla.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' tipo is the index of the graph area that opened the context menu. If no area matches, it
    ''' keeps its default of 0.
    ''' </summary>
    Private Sub FuncionApariencia()
        Dim tipo As Integer
        For i = 1 To 4
            If ContextMenuGraficas.SourceControl Is AreaGrafica(i) Then
                tipo = i
                Exit For
            End If
        Next
        Dim Sep As Integer = SeparacionX / FacEscalaHoriz * deltaT
        Dim AparienciaGrafica As New FrmOpciones(LapizGrafica(tipo), Grueso(tipo), Duracion, Sep)
        AparienciaGrafica.ShowDialog()
        If AparienciaGrafica.AceptarCambios Then
            CalcularSx = False
            LapizGrafica(tipo) = AparienciaGrafica.ObtenerColorLapiz
            Grueso(tipo) = AparienciaGrafica.ObtenerGrosor()
            SeparacionX = AparienciaGrafica.ObtenerSepMalla * FacEscalaHoriz / deltaT
            ' A stopped display redraws all responses. During play, only the edited graph is
            ' redrawn up to n.
            If OnPLay = False Then
                DibujaRespuestas(NUDGraficasAct.Value, ChBRespuestaModos.Checked)
            Else
                DibujoOnLine(n, 2, NUDGraficasAct.Value, tipo)
            End If
            DibujaSeñal()

        End If
        AparienciaGrafica.Dispose()
    End Sub

    ''' <summary>
    ''' MnLineasIndependientes clears all five AnclarEjes entries, indices 0 to 4.
    ''' MnMostrarRespMáximas sets them all and then calls EjesValorMaximoSeñal.
    ''' </summary>
    Private Sub SubMenuDesplegableLineasRef(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnMostrarLineas.Click, _
        MnLineasIndependientes.Click, _
        MnMostrarRespMáximas.Click

        If sender Is MnMostrarLineas Then
            MnMostrarLineas.Checked = Not MnMostrarLineas.Checked
            PosicionCapasEjesSeñal(MnMostrarLineas.Checked)
            MnVbasal.Enabled = MnMostrarLineas.Checked
        End If

        If sender Is MnLineasIndependientes Then
            MnLineasIndependientes.Checked = Not MnLineasIndependientes.Checked
            For i = 0 To 4
                AnclarEjes(i) = False
            Next
        End If

        If sender Is MnMostrarRespMáximas Then
            For i = 0 To 4
                AnclarEjes(i) = True
            Next
            EjesValorMaximoSeñal()
        End If
    End Sub

    ''' <summary>
    ''' Switching the Vbasal line unchecks CheckBox1 before DibujaVbasal draws with the new checked
    ''' state.
    ''' </summary>
    Private Sub MnVbasal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnVbasal.Click
        CheckBox1.Checked = False
        MnVbasal.Checked = Not MnVbasal.Checked
        DibujaVbasal(EjeX, MnVbasal.Checked)

    End Sub

    ''' <summary>
    ''' The three flags start False, and each branch sets the ones it needs. ColocarMenus applies
    ''' them at the end, except when Run fails validation, where Return leaves the menus unchanged.
    ''' </summary>
    Private Sub BarraIconos(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnDesbloquear.Click, _
    MnTipoXhi.Click, _
    MnPropiedades.Click, _
    MnRun.Click

        Dim MenuDesbloquear, MenuRun, MenuOpciones As Boolean

        ' Unlocks editing: clears ProcesoCalculado, stops any animation, re-enables the controls
        ' and redraws the oscillator area for NGL.
        If sender Is MnDesbloquear Then
            ProcesoCalculado = False
            MenuDesbloquear = False
            MenuRun = True
            MenuOpciones = True
            If OnPLay Then DetenerAnimacion(False)
            ActivarControles(True)
            ActivarAreaOscilador(NGL)
        End If

        If sender Is MnRun Then
            MenuDesbloquear = True
            MenuRun = False
            ' ValidarValoresXhi must pass before responses are computed. Results are then drawn,
            ' the signal is redrawn, and the input controls are disabled.
            If ValidarValoresXhi() Then
                ProcesoCalculado = True
                CalcularRespuestas()
                DibujaRespuestas(NUDGraficasAct.Value, ChBRespuestaModos.Checked)
                DibujaSeñal()
                ActivarControles(False)
            Else
                MsgBox("Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1", MsgBoxStyle.Exclamation, version)
                Return
            End If
        End If


        If sender Is MnPropiedades Then
            MenuRun = MnRun.Enabled
            MenuOpciones = True
        End If

        ' The damping dialog either uses Alfa and Beta through CalcularXhi, or sets a uniform 0.05
        ' in column 3 and XhiVGL for rows 1 to NUDGL.Value. The menu flags copy the current
        ' enabled states, so the toolbar keeps its state.
        If sender Is MnTipoXhi Then
            MenuDesbloquear = MnDesbloquear.Enabled
            MenuRun = MnRun.Enabled
            MenuOpciones = True
            FormTipoXhi.ShowDialog()
            If FormTipoXhi.OpcionAceptar Then
                Coef = FormTipoXhi.OpcionCoeficientes
                If Coef Then
                    FormTipoXhi.Coeficientes(Alfa, Beta)
                    CalcularXhi()
                Else
                    For i = 1 To NUDGL.Value
                        PropiedadesVGL(i, 3) = 0.05
                        XhiVGL(i) = PropiedadesVGL(i, 3)
                    Next
                    mostrarDatos()
                End If

            End If
        End If

        ColocarMenus(MenuDesbloquear, MenuRun, MenuOpciones)

    End Sub

    ''' <summary>
    ''' Flips Flecha: "Arriba" becomes "Abajo" and shows FlechaUp2, and the reverse shows
    ''' FlechaDown2. The tooltip, properties and initial values for the current load (NombreCarga)
    ''' are then rebuilt, and modes are redrawn only while CheckBox1 is checked.
    ''' </summary>
    Private Sub MnNumeracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnNumeracion.Click
        If Flecha = "Arriba" Then
            MnNumeracion.Image = My.Resources.FlechaUp2
            Flecha = "Abajo"
        Else
            MnNumeracion.Image = My.Resources.FlechaDown2
            Flecha = "Arriba"
        End If

        MensajeFlechas(Flecha)
        ObtenerProp()

        CondIniciales(NombreCarga)
        ObtenerProp()

        If CheckBox1.Checked Then
            DibujaModos(NUDformaM.Value, Flecha)
        End If

    End Sub

    ''' <summary>
    ''' "Abajo" produces the "De ABAJO hacia ARRIBA" text, and any other value produces the
    ''' opposite.
    ''' </summary>
    Private Sub MensajeFlechas(ByVal Opcion As String)
        Dim sentido As String
        If Opcion = "Abajo" Then sentido = " De ABAJO hacia ARRIBA" Else sentido = " De ARRIBA hacia ABAJO"
        MnNumeracion.ToolTipText = "La numeración de grados de libertad es: " + sentido + ControlChars.CrLf + ControlChars.CrLf + "La flecha le indica el sentido de numeración de los grados de libertad" + ControlChars.CrLf + "Haga click en el botón para cambiar el sentido de la numeración"
    End Sub

    ''' <summary>
    ''' Column 3 and XhiVGL become (Alfa + Beta × Omegas2VGL) ÷ (2 × OmegasVGL). For example, Alfa
    ''' 0.5, Beta 0.001, Omegas2VGL 100 and OmegasVGL 10 give 0.6 ÷ 20 = 0.03.
    ''' </summary>
    Private Sub CalcularXhi()

        For i = 1 To NUDGL.Value
            PropiedadesVGL(i, 3) = (Alfa + Beta * Omegas2VGL(i)) / (2 * OmegasVGL(i))
            XhiVGL(i) = PropiedadesVGL(i, 3)
        Next
        mostrarDatos()
    End Sub


    Private Sub OpcionesMenuPropiedades(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnIgualarVo.Click,
        MnIgualarXo.Click,
        MnIgualarJ.Click,
        MnIgualarXhi.Click,
        MnIgualarK.Click,
        MnIgualarM.Click,
        MnGLIguales.Click

        ' The clicked item's position among the first eight MnPropiedades drop-down entries is
        ' passed to IgualarProp. Reordering those entries changes which column is copied.
        For i As Integer = 0 To 7
            If sender Is MnPropiedades.DropDownItems(i) Then
                IgualarProp(i)
                ObtenerProp()
                RedibujarModos()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies row 1 into rows 2 to NUDGL.Value: index 0 copies all six columns, and any other index
    ''' k copies column k − 1 (k = 4 copies column 3). With one degree of freedom the loops do not
    ''' run.
    ''' </summary>
    Private Sub IgualarProp(ByVal opcion As Integer)
        Select Case opcion
            Case 0
                For i As Integer = 2 To NUDGL.Value
                    For j As Integer = 1 To 6
                        PropiedadesVGL(i, j) = PropiedadesVGL(1, j)
                    Next
                Next
            Case Else
                For i As Integer = 2 To NUDGL.Value
                    PropiedadesVGL(i, opcion - 1) = PropiedadesVGL(1, opcion - 1)
                Next
        End Select

        mostrarDatos()
    End Sub

    Private Sub MnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnAyuda.Click
        ' The help file name is relative, so it is resolved from the process's current directory.
        HelpProvider1.HelpNamespace = "Ayuda.chm"
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    ''' <summary>
    ''' Fits the drawing size to Panel2: a width of 900 gives X1 = 900 − 10 − 180 = 710. Both sizes
    ''' are held at least at 540 and 635, the values that MnTamañoOriginal restores.
    ''' </summary>
    Private Sub MnAjustar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnAjustar.Click
        X1 = Panel2.Width - 10 - 180
        Y = Panel2.Height
        If X1 < 540 Then X1 = 540
        If Y < 635 Then Y = 635
        ActivarAreasGraficas()
        ActivarAreaOscilador(NUDGL.Value)
        ActivarControles(True)


    End Sub

    Private Sub MnTamañoOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnTamañoOriginal.Click
        X1 = 540
        Y = 635
        ActivarAreasGraficas()
        ActivarAreaOscilador(NUDGL.Value)
        ActivarControles(True)
    End Sub

    Private Sub MnAcercade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnAcercade.Click
        AboutBox1.ShowDialog()
    End Sub


#Region "Botones Play, Stop y Pause"
    ''' <summary>
    ''' On a fresh start (not after Pausa), each active graph gets a new grid through GraficarSeñal.
    ''' The instances are not kept. When resuming, the existing drawing and n are reused.
    ''' </summary>
    Private Sub BotonPlay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonPlay1.Click

        OnPLay = True
        If Pausa = False Then
            For i = 1 To NUDGraficasAct.Value
                Dim Cuadricula As New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), BtmpGraf(i))
            Next
        End If
        FactorEscalaHorizontalOscilador()
        PosicionCapasEjesSeñal(False)

        ' Graph areas, modes and the graph count are locked while the timers run, because Timer1
        ' reads NUDGraficasAct and the areas on every tick.
        For i = 1 To 4
            AreaGrafica(i).Enabled = False
        Next
        VerEspectros = False
        GpModos.Enabled = False

        BotonPlay1.Enabled = False

        BotonPausa1.activar()
        BotonStop1.activar()
        NUDGraficasAct.Enabled = False
        Timer2.Start()
        Timer1.Start()

    End Sub


    Private Sub BotonStop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonStop1.Click
        DetenerAnimacion(False)
    End Sub

    ''' <summary>
    ''' Stops both timers but keeps n and m. Pausa makes the next Play skip the grid redraw and
    ''' continue from the same point.
    ''' </summary>
    Private Sub BotonPausa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonPausa1.Click

        If OnPLay = True Then
            Timer1.Stop()
            Timer2.Stop()
            BotonStop1.activar()
            BotonPlay1.activar()
            BotonPlay1.Enabled = True
            Pausa = True
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The drawing reads point n + NUDincremento, or the last one, so n must stay below
        ' maxpuntos. Each tick advances n by NUDincremento.
        If n < maxpuntos Then
            ' With maxpuntos 1000, n 997 and an increment of 5, Siguiente is clamped to 1000 and n
            ' becomes 1002. The next tick then ends the animation with a message.
            Dim Siguiente As Integer = Math.Min(n + NUDincremento.Value, maxpuntos)
            DibujarOsciladorPorPasos(FactorEscala, n, Flecha)
            For i = 1 To NUDGraficasAct.Value
                Dim DibujaCurva As New GraficarSeñal(AreaGrafica(i), BtmpGraf(i), Rr(i)(n).X, Rr(i)(n).Y, Rr(i)(Siguiente).X, Rr(i)(Siguiente).Y, LapizGrafica(i), Grueso(i))
            Next
            n = n + NUDincremento.Value
        Else
            DetenerAnimacion(True)
        End If

    End Sub

    ''' <summary>
    ''' The mensaje argument is True only when Timer1 reaches the end of the signal, while menu and
    ''' Stop calls pass False. It resets n and m to 1, Pausa to False and the time label, then
    ''' redraws the full responses and re-enables the controls.
    ''' </summary>
    Private Sub DetenerAnimacion(ByVal mensaje As Boolean)
        Timer1.Stop()
        Timer2.Stop()
        OnPLay = False
        If mensaje Then MsgBox("Termino de la señal", MsgBoxStyle.Information, version + "Info")

        ActivarAreaOscilador(NGL)
        DibujaRespuestas(NUDGraficasAct.Value, ChBRespuestaModos.Checked)
        For i = 1 To 4
            AreaGrafica(i).Enabled = True
        Next

        n = 1
        m = 1
        GpModos.Enabled = True
        VerEspectros = True
        NUDGraficasAct.Enabled = True

        BotonPausa1.activar()
        BotonPlay1.activar()
        BotonPlay1.Enabled = True
        BotonStop1.activar()
        Pausa = False
        Label12.Text = "Tiempo = 0 s"
    End Sub
    ''' <summary>
    ''' The label shows the tick count m, not a measured time. After a reset it shows 1 on the first
    ''' tick.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Label12.Text = "Tiempo = " & m
        m = m + 1
    End Sub
#End Region

#Region "Funciones para animar los modos de vibración y el oscilador"

    ''' <summary>
    ''' Y1 holds the Fi column for this mode scaled by FactorEscModal, and Y2 holds the same values
    ''' unscaled. With "Abajo", degree of freedom i goes to slot NGL − i + 1, so with NGL = 3, i = 1
    ''' lands in slot 3. Any other string leaves both arrays at zero.
    ''' </summary>
    Private Sub DibujaModos(ByVal modo As Integer, ByVal ordenar As String)

        Dim Y1(NGL) As Double
        Dim Y2(NGL) As Double
        Dim Ver As FondoOsciladorVGL
        Dim FactorModal As Double

        FactorModal = FactorEscModal(AreaOscilador, tamañoM, modo, NGL)

        If ordenar = "Arriba" Then
            For i = 1 To NGL
                Y1(i) = Fi(i, modo) * FactorModal
                Y2(i) = Fi(i, modo)
            Next

        ElseIf ordenar = "Abajo" Then
            For i = 1 To NGL
                Y1(NGL - i + 1) = Fi(i, modo) * FactorModal
                Y2(NGL - i + 1) = Fi(i, modo)
            Next
        End If

        Ver = New FondoOsciladorVGL(CapaOscilador, "Modo= " & modo, tamañoM, Y1, Y2, NGL, ChbMostrarValores.Checked, 0)


    End Sub

    ''' <summary>
    ''' TipoMenu 1 redraws every active graph, and TipoMenu 2 redraws only Tipograf. Both build
    ''' points from R up to the global n, not from Paso.
    ''' </summary>
    Private Sub DibujoOnLine(ByVal Paso As Integer, ByVal TipoMenu As Integer, ByVal graficas As Integer, ByVal Tipograf As Integer)
        If TipoMenu = 1 Then
            Dim LineaRespPunto(4)() As PointF
            For i = 1 To NUDGraficasAct.Value
                LineaRespPunto(i) = ArmarPuntos(AreaGrafica(i), 0, R(i), Factor(i), FacEscalaHoriz, n)
                Dim Cuadricula As New GraficarSeñal(AreaGrafica(i), titulo(i), SeparacionX, SeparacionY, Factor(i), LineaRespPunto(i), LapizGrafica(i), Grueso(i), BtmpGraf(i))
            Next
        End If
        If TipoMenu = 2 Then
            Dim Puntos(Paso) As PointF
            Puntos = ArmarPuntos(AreaGrafica(Tipograf), 0, R(Tipograf), Factor(Tipograf), FacEscalaHoriz, n)
            Dim Grafica1 As New GraficarSeñal(AreaGrafica(Tipograf), titulo(Tipograf), SeparacionX, SeparacionY, Factor(Tipograf), Puntos, LapizGrafica(Tipograf), Grueso(Tipograf), BtmpGraf(Tipograf))
        End If


    End Sub

    ''' <summary>
    ''' Same ordering rule as DibujaModos, using point paso of each Dvgl series multiplied by
    ''' FacEsc. The raw values in Y2 go with the checkbox that shows displacements.
    ''' </summary>
    Private Sub DibujarOsciladorPorPasos(ByVal FacEsc As Double, ByVal paso As Integer, ByVal ordenar As String)

        Dim Y1(NGL) As Double
        Dim Y2(NGL) As Double
        Dim VerOsc As FondoOsciladorVGL

        If ordenar = "Arriba" Then
            For i As Integer = 1 To NGL
                Y1(i) = Dvgl(i)(paso) * FacEsc
                Y2(i) = Dvgl(i)(paso)
            Next

        ElseIf ordenar = "Abajo" Then
            For i As Integer = 1 To NGL
                Y1(NGL - i + 1) = Dvgl(i)(paso) * FacEsc
                Y2(NGL - i + 1) = Dvgl(i)(paso)
            Next
        End If

        VerOsc = New FondoOsciladorVGL(CapaOscilador, "[" & paso & "] Punto", tamañoM, Y1, Y2, NGL, ChBMostrarDesp.Checked, paso)
    End Sub

#End Region


End Class
