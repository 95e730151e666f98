' Edits the per-GL properties of the model in a grid and drives the graphs and mode-shape views
' built from them. Values flow from PropiedadesVGL into a string DataTable (mostrarDatos), back
' from the grid into PropiedadesVGL (cargardatos), then into the arrays handed to Calculos
' (LecturaVGL, ObtenerProp). The shared flag Activar gates most handlers so that programmatic
' control changes do not start recomputation, and ProcesoCalculado keeps graph handlers idle until
' a response exists. TiposGraficas and NumeroGrafica are 1-based collections pairing each graph's
' quantity combo with its numeric selector.
Option Explicit On
Imports CalculoRes1GL
Imports MaxValorSeñal
Partial Public Class FrmVGL
    Inherits System.Windows.Forms.Form


    Private Sub FrmVGL_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The validation object is created only once, so reloading the form keeps the existing
        ' one.
        If ObjetoData Is Nothing Then
            ObjetoData = New ClaseValidacion(Me.DataGridView1, False, False)
        End If
        If ActivarAreaGrafica = False Then
            ' The collections must be filled first, because EstableceNUD_GL iterates
            ' NumeroGrafica.
            CreaMatrisControles()
            ActivarAreasGraficas()
            ActivarAreaOscilador(NUDGL.Value)
            EstableceNUD_GL()
            ColocarMenus(False, False, True)
            ActivarControles(True)
            ' These selectors are set while Activar is still False, so NUDGL-driven handlers do
            ' not fire any recomputation during setup.
            NUDModos.Maximum = NUDGL.Value
            NUDModos.Value = NUDGL.Value
            Me.CbGrafica1.SelectedIndex = 0
            CbGrafica2.SelectedIndex = 1
            CbGrafica3.SelectedIndex = 2
            CbGrafica4.SelectedIndex = 3
            Me.MnMenu.Visible = False
            Me.Activar = True
            Call LlenarMatrizVGL(NUDGL.Maximum)
            ' mostrarDatos has to run before ObtenerProp, since cargardatos reads the grid cells
            ' it creates.
            Me.CargarBaseDatos()
            mostrarDatos()
            ObtenerProp()
            MensajeFlechas(Flecha)
        End If
    End Sub

    Private Sub FrmVGL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ObjetoData.DetenerValidacionDataGrid()
        CerrarVgl = True
    End Sub

    ''' <summary>
    ''' Insertion order fixes the 1-based index used elsewhere, e.g. TiposGraficas.Item(2) is
    ''' CbGrafica2; clearing first keeps repeated calls from duplicating entries.
    ''' </summary>
    Private Sub CreaMatrisControles()
        TiposGraficas.Clear()
        TiposGraficas.Add(CbGrafica1)
        TiposGraficas.Add(CbGrafica2)
        TiposGraficas.Add(CbGrafica3)
        TiposGraficas.Add(CbGrafica4)

        NumeroGrafica.Clear()
        NumeroGrafica.Add(NUDGrafica1)
        NumeroGrafica.Add(NUDGrafica2)
        NumeroGrafica.Add(NUDGrafica3)
        NumeroGrafica.Add(NUDGrafica4)

        ColeccionEjesGraf.Clear()
        ColeccionEjesGraf.Add(CapaLineaReferenciaCarga)
        ColeccionEjesGraf.Add(CapaLineaReferenciaSeñal1)
        ColeccionEjesGraf.Add(CapaLineaReferenciaSeñal2)
        ColeccionEjesGraf.Add(CapaLineaReferenciaSeñal3)
        ColeccionEjesGraf.Add(CapaLineaReferenciaSeñal4)


        ColeccionTipoCarga.Clear()
        ColeccionTipoCarga.Add(MnVibracionLibre)
        ColeccionTipoCarga.Add(MnPulso)
        ColeccionTipoCarga.Add(MnTriangular)
        ColeccionTipoCarga.Add(MnSenoide)
        ColeccionTipoCarga.Add(MnArbitraria)
        ColeccionTipoCarga.Add(MnBaseDatos)
    End Sub

    Private Sub NUDGL_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUDGL.ValueChanged
        If Activar = True Then
            ' Lowering a NumericUpDown Maximum below its Value clamps the Value and raises
            ' ValueChanged, so NMS and the graph selectors follow the new GL count.
            NUDModos.Maximum = NUDGL.Value
            EstableceNUD_GL()
            ' The grid is rebuilt from PropiedadesVGL before ObtenerProp reads it back, so added
            ' rows show stored values and removed rows are dropped.
            mostrarDatos()
            ActivarAreaOscilador(NUDGL.Value)
            GL = NUDGL.Value
            ObtenerProp()
            RedibujarModos()
        End If
    End Sub

    Private Sub NUDModos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDModos.ValueChanged
        NMS = NUDModos.Value
    End Sub

    Private Sub presionar(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbGrafica1.SelectedIndexChanged, CbGrafica2.SelectedIndexChanged, CbGrafica3.SelectedIndexChanged, CbGrafica4.SelectedIndexChanged, NUDGrafica1.ValueChanged, NUDGrafica2.ValueChanged, NUDGrafica3.ValueChanged, NUDGrafica4.ValueChanged, NUDGraficasAct.ValueChanged
        ' Graph controls only redraw once a response exists and setup has finished.
        If Activar = True And ProcesoCalculado = True Then
            If ChBRespuestaModos.Checked = True Then
                ActivarMismEscala = True
                ColocarMenus(True, False, False)
                ' In modal mode the same-scale option stays on, because every curve is one GL's
                ' response split by mode.
                ProcesoModos(True)
            Else
                ActivarMismaEscalaGraficas()
            End If
            DibujaRespuestas(NUDGraficasAct.Value, ChBRespuestaModos.Checked)
            PosicionCapasEjesSeñal(MnMostrarLineas.Checked)
            If OnPLay = True Then
                DibujoOnLine(n, 1, NUDGraficasAct.Value, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same scale is allowed only when every active graph shows the same quantity. For example,
    ''' with three graphs showing the same text it is enabled; if the third differs, both flags are
    ''' cleared. With one graph neither flag changes.
    ''' </summary>
    Private Sub ActivarMismaEscalaGraficas()
        If NUDGraficasAct.Value = 2 Then
            If CbGrafica1.Text = CbGrafica2.Text Then
                ActivarMismEscala = True
            Else
                ActivarMismEscala = False
                MismaEscala = False
            End If
        ElseIf NUDGraficasAct.Value = 3 Then
            If CbGrafica1.Text = CbGrafica2.Text And CbGrafica2.Text = CbGrafica3.Text Then
                ActivarMismEscala = True
            Else
                ActivarMismEscala = False
                MismaEscala = False
            End If
        ElseIf NUDGraficasAct.Value = 4 Then
            If CbGrafica1.Text = CbGrafica2.Text And CbGrafica2.Text = CbGrafica3.Text And CbGrafica3.Text = CbGrafica4.Text Then
                ActivarMismEscala = True
            Else
                ActivarMismEscala = False
                MismaEscala = False
            End If
        End If
        ColocarMenus(True, False, False)
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Activar = True Then
            If ValidarTyXhi(e.ColumnIndex, e.RowIndex, sender.CurrentCell.FormattedValue) = True Then
                ' With Coef set, showing the computed damping binds the grid again, which commits
                ' the edit being ended once more; Activar is off so that commit is no new change.
                Activar = False
                ' Reloads the grid into PropiedadesVGL and the calculation arrays, so the accepted
                ' value takes effect immediately.
                ObtenerProp()
                If Coef = True Then
                    CalcularXhi()
                End If
                Activar = True
                RedibujarModos()
            End If
        End If
    End Sub

    Private Sub GpBanimacion_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GpBAnimacion.MouseMove
        BotonPlay1.QuitarResaltado()
        BotonPausa1.QuitarResaltado()
        BotonStop1.QuitarResaltado()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Activar Then
            If CheckBox1.Checked Then
                ' Mode-shape view: response graphs and animation are disabled, and only the mode
                ' chosen in NUDformaM is drawn.
                Me.GpBGraficas.Enabled = False
                Me.GpBAnimacion.Enabled = False
                MnVbasal.Checked = False
                NUDformaM.Enabled = True
                VerEspectros = False
                DibujaModos(NUDformaM.Value, Flecha)
            Else
                ' Leaving mode-shape view re-enables the groups only if a response has already
                ' been calculated.
                Me.GpBGraficas.Enabled = ProcesoCalculado
                Me.GpBAnimacion.Enabled = ProcesoCalculado
                NUDformaM.Enabled = False
                VerEspectros = True
                ActivarAreaOscilador(NUDGL.Value)
            End If
        End If
    End Sub

    Private Sub NUDformaM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDformaM.ValueChanged
        If Activar Then
            DibujaModos(NUDformaM.Value, Flecha)
        End If
    End Sub

    Private Sub ChbMostrarValores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbMostrarValores.CheckedChanged
        If CheckBox1.Checked Then DibujaModos(NUDformaM.Value, Flecha)
    End Sub

    Private Sub ChBRespuestaModos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChBRespuestaModos.CheckedChanged
        Dim k As Integer
        For k = 2 To 4
            ' CalculaRespuestaModal uses only graph 1's quantity, so combos 2 to 4 are locked
            ' while modal responses are shown.
            TiposGraficas.Item(k).Enabled = Not (sender.checked)
        Next k
        ' Titles are rebuilt for the active graphs only; this handler is not gated by Activar.
        For i = 1 To NUDGraficasAct.Value
            titulo(i) = TituloGrafica(TiposGraficas.Item(i).Text, NumeroGrafica.Item(i).Value)
        Next i
        ProcesoModos(sender.Checked)
        DibujaRespuestas(NUDGraficasAct.Value, sender.checked)
        PosicionCapasEjesSeñal(MnMostrarLineas.Checked)
    End Sub

    Private Sub EstableceNUD_GL()
        Dim nud As Object
        For Each nud In NumeroGrafica
            ' Each graph's GL or mode selector is capped at the number of GL.
            nud.Maximum = NUDGL.Value
        Next
        NUDformaM.Maximum = NUDGL.Value
    End Sub

    Private Sub mostrarDatos()
        Dim dt As New Data.DataTable
        dt.Clear()
        dt.Columns.Add(New System.Data.DataColumn("GL", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("M", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("K", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("Xhi", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("J", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("X0", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("V0", GetType(String)))
        For i As Integer = 1 To NUDGL.Value
            ' Row i maps to PropiedadesVGL(i, 1..6) in grid columns 1 to 6; column 0 is the GL
            ' number.
            dt.Rows.Add(i, PropiedadesVGL(i, 1), PropiedadesVGL(i, 2), Format(PropiedadesVGL(i, 3), "0.000"), PropiedadesVGL(i, 4), PropiedadesVGL(i, 5), PropiedadesVGL(i, 6))
        Next
        DataGridView1.DataSource = dt

        ' SortMode is set while row-header selection is active, because WinForms rejects
        ' ColumnHeaderSelect while any column still has Automatic sorting.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView1.ReadOnly = False
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        For i As Integer = 1 To DataGridView1.ColumnCount
            DataGridView1.Columns(i - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        DataGridView1.RowHeadersVisible = False
        ' The grid grows 17 pixels per row, e.g. 3 GL gives 76 + 51 = 127; from 7 GL on it stays
        ' 176 high and scrolls.
        If NUDGL.Value < 7 Then
            DataGridView1.Height = 76 + 17 * NUDGL.Value
        Else
            DataGridView1.Height = 176
        End If
        DataGridView1.Columns(0).ReadOnly = True
        ' When Coef is set, Xhi is computed by CalcularXhi, so its column cannot be edited.
        DataGridView1.Columns(3).ReadOnly = Coef
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Dim FondoVGL As FondoOsciladorVGL
        ' The instance is not stored; the handler relies only on what its constructor does with
        ' CapaOscilador at the scroll position.
        FondoVGL = New FondoOsciladorVGL(CapaOscilador, "", tamañoM, NUDGL.Value, HScrollBar1.Value)
    End Sub

    Private Sub AmplitudMaximaCarga()
        Dim Amplitudcarga As ValorMaxSeñal(Of Double, Calculadora)
        Amplitudcarga = New ValorMaxSeñal(Of Double, Calculadora)(DatosGraficaSeñal)
        ' Stores the largest absolute value of the load signal in DatosGraficaSeñal.
        AmplitudMaxCarga = Amplitudcarga.ValorMaximoAbsoluto
    End Sub

    Private Sub ObtenerProp()
        ' The order is required: grid into PropiedadesVGL, then into the arrays, then Calculos
        ' reads those arrays.
        cargardatos()
        LecturaVGL(Flecha)
        Calculos.ObtenerPropiedades(Flecha, NombreCarga)
        If Coef = True Then CalcularXhi()
    End Sub

    Private Sub CalcularRespuestas()
        Calculos.ObtenerRespuesta(DatosGraficaSeñal, deltaT, maxpuntos, Flecha, NombreCarga)
        MsgBox("Cálculo de la respuesta terminado", MsgBoxStyle.Information, version)
    End Sub

    Private Sub cargardatos()
        Dim colM As Integer
        Dim filas As Integer
        For filas = 1 To NUDGL.Value
            For colM = 1 To 6
                ' Grid cells hold strings, so CDbl converts them; the grid must already have
                ' NUDGL.Value rows, which mostrarDatos ensures.
                PropiedadesVGL(filas, colM) = CDbl(DataGridView1.Item(colM, filas - 1).Value)
            Next
        Next
    End Sub

    Private Sub CargarBaseDatos()
        Dim DirectorioBDatos As String = PathRegistros & "\Registros"
        Dim file() As String
        ' GetFiles throws if the Registros folder does not exist; the combo lists file names
        ' without their extension.
        file = IO.Directory.GetFiles(DirectorioBDatos, "*.txt")
        MnBaseDatosCombo.Items.Clear()
        For i = 1 To file.Length
            MnBaseDatosCombo.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file(i - 1)))
        Next
        If file.Length = 0 Then
            MnBaseDatosCombo.Enabled = False
        Else
            MnBaseDatosCombo.Enabled = True
        End If
    End Sub

    Private Sub LecturaVGL(ByVal ordenar As String)
        NGL = NUDGL.Value
        NMS = NUDModos.Value
        ' Arrays are sized NGL + 1 so indices run 1 to NGL; index 0 is left unused.
        Rigidez = New Double(NGL) {}
        MasaVGL = New Double(NGL, NGL) {}
        XhiVGL = New Double(NGL) {}
        Vj = New Double(NGL, 1) {}
        XoVGL = New Double(NGL, 1) {}
        VoVGL = New Double(NGL, 1) {}
        For i As Integer = 1 To NGL
            ' Only the diagonal of MasaVGL is filled, so the mass matrix is diagonal with zeros
            ' elsewhere.
            MasaVGL(i, i) = PropiedadesVGL(i, 1)
            Rigidez(i) = PropiedadesVGL(i, 2)
            XhiVGL(i) = PropiedadesVGL(i, 3)
            ' Vj, XoVGL and VoVGL are column vectors stored in column 1 of an (NGL + 1) by 2
            ' array.
            Vj(i, 1) = PropiedadesVGL(i, 4)
            XoVGL(i, 1) = PropiedadesVGL(i, 5)
            VoVGL(i, 1) = PropiedadesVGL(i, 6)
        Next
    End Sub

    Private Sub ProcesoModos(ByVal check As Boolean)
        If check Then
            CalculaRespuestaModal()
            ActivarMismEscala = True
            ColocarMenus(True, False, False)
        Else
            ActivarMismaEscalaGraficas()
        End If
    End Sub

    Private Sub CalculaRespuestaModal()
        Dim Tipo, NumG, Ngraficas As Integer
        Dim P As Integer
        Dim n As Integer
        ' Graph 1 supplies the quantity (combo index + 1) and the GL NumG; each later graph
        ' supplies a mode number.
        Tipo = CbGrafica1.SelectedIndex + 1
        NumG = NUDGrafica1.Value
        Ngraficas = NUDGraficasAct.Value - 1
        ReDim RespuestaModal(Ngraficas)
        ' Each curve has maxpuntos + 1 slots, and only slots 1 to maxpuntos are filled.
        For P = 1 To Ngraficas
            ReDim RespuestaModal(P)(maxpuntos)
        Next
        For j As Integer = 1 To maxpuntos
            For P = 1 To Ngraficas
                ' Curve P takes its mode from graph P + 1, e.g. with 3 active graphs curve 1 uses
                ' NUDGrafica2 and curve 2 uses NUDGrafica3.
                n = CInt(NumeroGrafica.Item(P + 1).value)
                Select Case Tipo
                    Case 1
                        ' The contribution of mode n at GL NumG is the modal history times
                        ' Fi(NumG, n) times FP(n, 1).
                        RespuestaModal(P)(j) = auxD(n)(j) * Fi(NumG, n) * FP(n, 1)
                    Case 2
                        RespuestaModal(P)(j) = auxV(n)(j) * Fi(NumG, n) * FP(n, 1)
                    Case 3
                        RespuestaModal(P)(j) = auxAr(n)(j) * Fi(NumG, n) * FP(n, 1)
                    Case 4
                        RespuestaModal(P)(j) = auxAa(n)(j) * Fi(NumG, n) * FP(n, 1)
                    Case 5
                        RespuestaModal(P)(j) = Calculos.CalculaVbasalModal(NumG, n, j, Flecha)
                    Case 6
                End Select
            Next
        Next
    End Sub

    Private Sub RedibujarModos()
        If CheckBox1.Checked Then
            DibujaModos(NUDformaM.Value, Flecha)
        End If
    End Sub

    ''' <summary>
    ''' Column 1 (M), 2 (K) and 4 (J) must be positive, and column 3 (Xhi) must satisfy 0 &lt;= Xhi
    ''' &lt; 1; columns 5 and 6 are not checked. For example, 1.0 in column 3 is rejected while 0.05
    ''' passes.
    ''' </summary>
    Private Function ValidarTyXhi(ByVal Columna As Integer, ByVal Fila As Integer, ByVal Valor As Single) As Boolean
        For i = 1 To NGL
            If Columna = 1 Then
                If Valor <= 0 Then
                    MsgBox("La masa no puede ser menor o igual a CERO", MsgBoxStyle.Exclamation, version)
                    ' A rejected cell gets back its last accepted value, because PropiedadesVGL is
                    ' refreshed only after validation succeeds; the grid row index is 0-based,
                    ' hence Fila + 1.
                    DataGridView1.Item(Columna, Fila).Value = PropiedadesVGL(Fila + 1, Columna)
                    Return False
                End If
            ElseIf Columna = 2 Then
                If Valor <= 0 Then
                    MsgBox("La rigidez no puede ser menor o igual a CERO", MsgBoxStyle.Exclamation, version)
                    DataGridView1.Item(Columna, Fila).Value = PropiedadesVGL(Fila + 1, Columna)
                    Return False
                End If
            ElseIf Columna = 3 Then
                If Valor < 0 Or Valor >= 1 Then
                    MsgBox("Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1", MsgBoxStyle.Exclamation, version)
                    DataGridView1.Item(Columna, Fila).Value = PropiedadesVGL(Fila + 1, Columna)
                    Return False
                End If
            ElseIf Columna = 4 Then
                If Valor <= 0 Then
                    MsgBox("El vector de forma no puede ser menor o igual a CERO", MsgBoxStyle.Exclamation, version)
                    DataGridView1.Item(Columna, Fila).Value = PropiedadesVGL(Fila + 1, Columna)
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Private Function ValidarValoresXhi() As Boolean
        For i = 1 To NUDGL.Value
            ' This reads XhiVGL, so LecturaVGL must already have run for the current GL count.
            If XhiVGL(i) < 0 Or XhiVGL(i) >= 1 Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function CalculaSeparacion(ByVal H As Single) As Single
        Dim Nsep As Integer
        Dim S As Single
        ' The height minus a 10 margin is halved, and that half is split into as many 15-unit
        ' steps as fit. For example, H = 120 gives S = 55, Nsep = 3 and a result of about 18.33.
        ' If H is below 40, Nsep is 0 and the Single division gives Infinity, or NaN when H = 10.
        S = (H - 10) / 2
        Nsep = CInt(Decimal.Truncate(S / 15))
        Return S / Nsep
    End Function

    Private Sub Mncerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mncerrar.Click
        ' Close raises FormClosing.
        Me.Close()
    End Sub

End Class
