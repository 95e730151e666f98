' Partial form code that builds or loads the excitation signal, keeps the oscillator property
' table in sync with DataGrid2, and computes each oscillator's response and peak values.
' MenuTipoCarga sets deltaT, maxpuntos and DatosGraficaSeñal and then hands off to CondIniciales,
' Entrar and ActivarChecked. DatosPreliminaresRespuesta resizes RespMax and calls
' CalculoRespuesta. That method runs one Respuesta1GL per row of Propiedades and fills the
' form-level response arrays, Constantes1GL and RespMax. CalcularVbasal then derives base shear
' from those arrays. Several helpers gather controls and arrays into ordered collections, and
' other form code reaches them by position.
Imports System.Data.SqlClient
Imports System.Math
Imports CalculoRes1GL
Imports Botones
Imports MaxValorSeñal
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Drawing.Imaging


Partial Public Class Frm1GL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' After the stiffness dialog closes, the responses are recomputed in time-history mode
    ''' (CalculaBloque False), so any change made in the dialog reaches RespMax column 5 and the Fs
    ''' arrays before the axes and base-shear display are redrawn.
    ''' </summary>
    Private Sub MnDefinirK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnDefinirK.Click
        Dim FrmK As New FrmDefineK(NumOscil)
        FrmK.ShowDialog()
        DatosPreliminaresRespuesta(NUDGraficasAct.Value, False)
        PosicionCapasEjesSeñal(MnMostrar.Checked)
        ColocarVBasal()
    End Sub

    Private Sub HScrollBar2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        EstablecerVelocidad()
    End Sub

    ''' <summary>
    ''' The result is stored in the form-level AmplitudMaxCarga and reflects whatever signal is
    ''' currently in DatosGraficaSeñal, so it must be called again after a new load is built.
    ''' </summary>
    Private Sub AmplitudMaximaCarga()
        Dim Calculadora1 As New ValorMaxSeñal(Of Double, Calculadora)(Me.DatosGraficaSeñal)
        AmplitudMaxCarga = Calculadora1.ValorMaximoAbsoluto
    End Sub

    ''' <summary>
    ''' Caps the three graph selectors at the oscillator count, so a graph cannot point at a row of
    ''' Propiedades that does not exist.
    ''' </summary>
    Private Sub EstableceNumOscil()
        NUDGrafica1.Maximum = NUD.Value
        NUDGrafica2.Maximum = NUD.Value
        NUDGrafica3.Maximum = NUD.Value
    End Sub

    ''' <summary>
    ''' Grid rows are 0-based and Propiedades rows are 1-based, so grid row k-1 fills Propiedades(k,
    ''' 1..4), in the column order T, Xhi, Xo, Vo set by mostrarDatos. CDec throws on text that is
    ''' not numeric, and nothing here catches it.
    ''' </summary>
    Private Sub cargardatos()
        For k As Integer = 1 To NUD.Value
            For s = 1 To 4
                Propiedades(k, s) = CDec(DataGrid2.Item(s, k - 1).Value)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Only column 1 (period, must be &gt; 0) and column 2 (damping, must be in [0, 1)) are
    ''' checked; every other column returns True. For example, Valor 1.0 in column 2 is refused and
    ''' 0 is accepted. On refusal the cell is restored from Propiedades(Fila + 1, Columna), which
    ''' relies on cargardatos not having copied the bad value yet.
    ''' </summary>
    Private Function ValidarTyXhi(ByVal Columna As Integer, ByVal Fila As Integer, ByVal Valor As Single) As Boolean
        For i = 1 To NUD.Value
            If Columna = 1 Then
                If Valor <= 0 Then
                    MsgBox("El periodo no puede ser menor o igual a CERO", MsgBoxStyle.Exclamation, version)
                    DataGrid2.Item(Columna, Fila).Value = Propiedades(Fila + 1, Columna)
                    Return False
                End If
            ElseIf Columna = 2 Then
                If Valor < 0 Or Valor >= 1 Then
                    MsgBox("Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1", MsgBoxStyle.Exclamation, version)
                    DataGrid2.Item(Columna, Fila).Value = Propiedades(Fila + 1, Columna)
                    Return False
                End If

            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' Rebuilds the table from scratch on every call, with every column typed as String. In
    ''' spectrum mode there is one row per spectrum oscillator; the T column shows the same Tinicial
    ''' in each row, and the other three columns come from P_Espectros.
    ''' </summary>
    Private Sub mostrarDatos(ByVal Pespectros As Boolean)
        Dim DT As DataTable = New DataTable
        DT.Clear()

        DT.Columns.Add(New DataColumn("Osc", GetType(String)))
        DT.Columns.Add(New DataColumn("T(s)", GetType(String)))
        DT.Columns.Add(New DataColumn("Xhi", GetType(String)))
        DT.Columns.Add(New DataColumn("Xo", GetType(String)))
        DT.Columns.Add(New DataColumn("Vo", GetType(String)))
        DT.Columns(0).ReadOnly = True

        If Pespectros = False Then
            For i As Integer = 1 To NUD.Value
                DT.Rows.Add(i, Propiedades(i, 1), Propiedades(i, 2), Propiedades(i, 3), _
                            Propiedades(i, 4))
            Next
        ElseIf Pespectros = True Then
            For i As Integer = 1 To NumEspectros
                DT.Rows.Add(i, Tinicial, P_Espectros(i, 1), P_Espectros(i, 2), P_Espectros(i, 3))
            Next
        End If


        DataGrid2.DataSource = DT
        DataGrid2.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGrid2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGrid2.ReadOnly = False
        DataGrid2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        ' Every column must leave Automatic sort mode before SelectionMode becomes
        ' ColumnHeaderSelect, because WinForms throws InvalidOperationException otherwise.
        For i As Integer = 1 To DataGrid2.Columns.Count
            DataGrid2.Columns(i - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGrid2.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        DataGrid2.RowHeadersVisible = False
        ' Fits the grid to its rows: 23 pixels for the header plus 22 per oscillator, so 3
        ' oscillators give 89 pixels.
        DataGrid2.Height = 23 + NUD.Value * 22
    End Sub

    ''' <summary>
    ''' Refills the combo with the record names, without extension, from the Registros subfolder.
    ''' IO.Directory.GetFiles throws if that folder is missing, and the exception reaches the
    ''' caller.
    ''' </summary>
    Private Sub CargarBaseDatos()
        Dim files() As String
        Dim p As String = PathRegistros & "\Registros"
        files = IO.Directory.GetFiles(p, "*.txt")
        MnBaseDatosCombo.Items.Clear()

        For i = 1 To files.Length
            MnBaseDatosCombo.Items.Add(IO.Path.GetFileNameWithoutExtension(files(i - 1)))
        Next

        If files.Length = 0 Then
            MnBaseDatosCombo.Enabled = False
        Else
            MnBaseDatosCombo.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' ReDim discards the previous constants. RespMax must already be sized to at least Oscil rows
    ''' by the caller. Each oscillator gets its own Respuesta1GL, built from its row of Propiedades
    ''' plus the shared signal, point count and time step.
    ''' </summary>
    Private Sub CalculoRespuesta(ByVal Oscil As Integer)
        ReDim Constantes1GL(Oscil, 8)
        Dim SOL1GL As Respuesta1GL
        Dim MaxRes() As Double


        For n = 1 To Oscil
            SOL1GL = New Respuesta1GL(Propiedades(n, 1), Propiedades(n, 2), Propiedades(n, 3), Propiedades(n, 4), _
                                                 DatosGraficaSeñal, maxpuntos, deltaT)
            ' Only oscillators 1 to 3 have named time-history arrays. A higher n would still store
            ' constants and peaks, but no time histories.
            Select Case n
                Case 1
                    SOL1GL.Resultados(RX1, RV1, RAr1, RAa1)
                Case 2
                    SOL1GL.Resultados(RX2, RV2, RAr2, RAa2)
                Case 3
                    SOL1GL.Resultados(RX3, RV3, RAr3, RAa3)
            End Select

            ' Columns 1 to 4 hold a1 to a4 and columns 5 to 8 hold b1 to b4 of the solver's
            ' constants.
            Constantes1GL(n, 1) = SOL1GL.Constantes1GL.a1
            Constantes1GL(n, 2) = SOL1GL.Constantes1GL.a2
            Constantes1GL(n, 3) = SOL1GL.Constantes1GL.a3
            Constantes1GL(n, 4) = SOL1GL.Constantes1GL.a4

            Constantes1GL(n, 5) = SOL1GL.Constantes1GL.b1
            Constantes1GL(n, 6) = SOL1GL.Constantes1GL.b2
            Constantes1GL(n, 7) = SOL1GL.Constantes1GL.b3
            Constantes1GL(n, 8) = SOL1GL.Constantes1GL.b4

            MaxRes = SOL1GL.ValoresMaximos
            For i = 1 To 4
                RespMax(n, i) = MaxRes(i)
            Next

            ' Must follow Resultados, because base shear is built from the RX array that call
            ' fills.
            CalcularVbasal(n)
            ' Peak base shear is taken as peak displacement times stiffness. For example, 0.02 ×
            ' 500 gives 10.
            RespMax(n, 5) = RespMax(n, 1) * K1GL(n)
        Next
    End Sub

    ''' <summary>
    ''' n is the index of the spectrum point being built, and p runs over the spectrum rows. Only
    ''' the four response peaks are stored, as absolute values, and the base-shear column 5 is not
    ''' used. BloqueEsp must not exceed the rows RespMax was sized with.
    ''' </summary>
    Private Sub CrearMatrisEspectros(ByVal n As Integer, ByVal BloqueEsp As Integer)
        For p As Integer = 1 To BloqueEsp
            PuntosMax(p)(1)(n) = Abs(RespMax(p, 1))
            PuntosMax(p)(2)(n) = Abs(RespMax(p, 2))
            PuntosMax(p)(3)(n) = Abs(RespMax(p, 3))
            PuntosMax(p)(4)(n) = Abs(RespMax(p, 4))

            For i = 1 To 4
                ValorMaximoEspectro(Abs(RespMax(p, i)), p, i)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The order of each Add sets the position other code uses to reach a control. For example,
    ''' ColeccionEjesGraf starts with the load-axis layer and then holds the three graph layers.
    ''' </summary>
    Private Sub CreaMatrisControles()
        TiposGraficas.Clear()
        TiposGraficas.Add(CbGrafica1)
        TiposGraficas.Add(CbGrafica2)
        TiposGraficas.Add(CbGrafica3)

        NumeroGrafica.Clear()
        NumeroGrafica.Add(NUDGrafica1)
        NumeroGrafica.Add(NUDGrafica2)
        NumeroGrafica.Add(NUDGrafica3)

        ColeccionEjesEsp.Clear()
        ColeccionEjesEsp.Add(CapaEjeEspectro1)
        ColeccionEjesEsp.Add(CapaEjeEspectro2)
        ColeccionEjesEsp.Add(CapaEjeEspectro3)

        ColeccionEjesGraf.Clear()
        ColeccionEjesGraf.Add(Capa2Carga)
        ColeccionEjesGraf.Add(Capa2PictureBox1)
        ColeccionEjesGraf.Add(Capa2PictureBox2)
        ColeccionEjesGraf.Add(Capa2PictureBox3)

        ColeccionTipoCarga.Clear()
        ColeccionTipoCarga.Add(MnVibracionLibre)
        ColeccionTipoCarga.Add(MnPulso)
        ColeccionTipoCarga.Add(MnTriangular)
        ColeccionTipoCarga.Add(MnSenoide)
        ColeccionTipoCarga.Add(MnArbitraria)
        ColeccionTipoCarga.Add(MnBaseDatos)
    End Sub

    ''' <summary>
    ''' Stores five arrays per oscillator in the order RX, RV, RAr, RAa, Fs, so oscillator n,
    ''' quantity q sits at position 5(n-1)+q; oscillator 2, quantity 5 gives 10, which is Fs2. The
    ''' collection holds references to the arrays, so it must be rebuilt after CalcularVbasal, whose
    ''' ReDim creates new Fs arrays.
    ''' </summary>
    Private Sub MatrisDatosRespuesta()
        Respuestas.Clear()
        Respuestas.Add(RX1)
        Respuestas.Add(RV1)
        Respuestas.Add(RAr1)
        Respuestas.Add(RAa1)
        Respuestas.Add(Fs1)

        Respuestas.Add(RX2)
        Respuestas.Add(RV2)
        Respuestas.Add(RAr2)
        Respuestas.Add(RAa2)
        Respuestas.Add(Fs2)

        Respuestas.Add(RX3)
        Respuestas.Add(RV3)
        Respuestas.Add(RAr3)
        Respuestas.Add(RAa3)
        Respuestas.Add(Fs3)
    End Sub


    ''' <summary>
    ''' Resizing RespMax clears the old peaks before CalculoRespuesta fills it again.
    ''' </summary>
    Private Sub DatosPreliminaresRespuesta(ByVal graficas As Integer, ByVal CalculaBloque As Boolean)
        ReDim RespMax(NumOscil, 5)

        CalculoRespuesta(NumOscil)

        If CalculaBloque = True Then
            If RunPlay = False Then
                ' p here is the form-level spectrum point index. Points are accumulated and the
                ' vertical scales recomputed only while the animation is not running; the spectrum
                ' graphs are placed in both cases.
                CrearMatrisEspectros(p, NumEspectros)
                FactoresEscalaVertical(graficas)
            End If
            ColocarGraficasEspectros(graficas)
        Else
            ColocarGraficas(NUD.Value)
        End If
    End Sub


    ''' <summary>
    ''' A shared scale is offered only when every active graph shows the same quantity, and never
    ''' for a single graph. Whenever it is not offered, MismaEscala is also reset so a stale choice
    ''' cannot remain.
    ''' </summary>
    Private Sub ActivarMismaEscalaGraficas()
        If NUDGraficasAct.Value = 3 Then
            If CbGrafica1.Text = CbGrafica2.Text And CbGrafica2.Text = CbGrafica3.Text Then
                ActivarMismaEscala = 1
            Else
                ActivarMismaEscala = 0
                MismaEscala = 0
            End If
        ElseIf NUDGraficasAct.Value = 2 Then
            If CbGrafica1.Text = CbGrafica2.Text Then
                ActivarMismaEscala = 1
            Else
                ActivarMismaEscala = 0
                MismaEscala = 0
            End If
        ElseIf NUDGraficasAct.Value = 1 Then
            ActivarMismaEscala = 0
            MismaEscala = 0
        End If

        ColocarMenusEnGraficas()
    End Sub

    ''' <summary>
    ''' True unlocks the oscillator count, columns 2 to 4 (Xhi, Xo, Vo) and the animation group, and
    ''' locks the spectrum group; False does the reverse. Column 1 (the period) is left as it is.
    ''' </summary>
    Private Sub BloquearControles(ByVal valor As Boolean)
        'Establecer parametros de Analisis
        NUD.Enabled = valor
        For i = 2 To 4
            DataGrid2.Columns(i).ReadOnly = Not (valor)
        Next
        'Establecer spectro deseado
        GpBAnimacionOsc.Enabled = valor
        GBEspectros.Enabled = Not (valor)
    End Sub


    ''' <summary>
    ''' Builds the shear history point by point as stiffness times displacement over indices 1 to
    ''' maxpuntos; index 0 stays zero after the ReDim. For example, K1GL = 200 and RX(i) = 0.01 give
    ''' Fs(i) = 2. Oscillators above 3 are ignored.
    ''' </summary>
    Private Sub CalcularVbasal(ByVal Osc As Integer)
        Select Case Osc
            Case 1
                ReDim Fs1(maxpuntos)
                For i As Integer = 1 To maxpuntos
                    Fs1(i) = K1GL(1) * RX1(i)
                Next
            Case 2
                ReDim Fs2(maxpuntos)
                For i As Integer = 1 To maxpuntos
                    Fs2(i) = K1GL(2) * RX2(i)
                Next
            Case 3
                ReDim Fs3(maxpuntos)
                For i As Integer = 1 To maxpuntos
                    Fs3(i) = K1GL(3) * RX3(i)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Scroll positions 1, 2 and 3 give timer intervals of 1, 50 and 100 ms. Any other value leaves
    ''' the interval unchanged.
    ''' </summary>
    Private Sub EstablecerVelocidad()
        If HScrollBar2.Value = 1 Then
            TmEspectros.Interval = 1
            Lbvelocidad.Text = "Alta"
        ElseIf HScrollBar2.Value = 2 Then
            TmEspectros.Interval = (HScrollBar2.Value - 1) * 50
            Lbvelocidad.Text = "Media"
        ElseIf HScrollBar2.Value = 3 Then
            TmEspectros.Interval = (HScrollBar2.Value - 1) * 50
            Lbvelocidad.Text = "Baja"
        End If
    End Sub


    ''' <summary>
    ''' False appends "Fuerza Cortante" to the end of each graph selector, and True removes whatever
    ''' sits at index 4. The calls must therefore alternate, and each list must hold four items
    ''' before the append, for both to refer to the same entry.
    ''' </summary>
    Private Sub QuitarFv(ByVal Valor As Boolean)
        If Valor = True Then
            For Each GrafObjt In TiposGraficas
                GrafObjt.Items.Remove(GrafObjt.Items(4))
            Next
        Else
            For Each GrafObjt In TiposGraficas
                GrafObjt.Items.Add("Fuerza Cortante")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Splits half of the height left after a 10-pixel margin into whole steps of about 20. For
    ''' example, H = 250 gives 120 / 6 = 20, and H = 60 gives 25 / 1 = 25. Below H = 50 the step
    ''' count truncates to 0, and the Single division returns Infinity, or NaN at H = 10, instead of
    ''' throwing.
    ''' </summary>
    Private Function CalculaSeparacion(ByVal H As Single) As Single
        Dim SeparacionEsc As Single
        Dim Mult1 As Single
        Dim Entero As Integer

        SeparacionEsc = (H - 10) / 2
        Mult1 = SeparacionEsc / 20
        Entero = Decimal.Truncate(Mult1)
        Return SeparacionEsc / Entero
    End Function

    ''' <summary>
    ''' Any active graph showing item 4 (shear) is switched back to item 0.
    ''' </summary>
    Private Sub RevisionTipoCarga()
        For i As Integer = 1 To NUDGraficasAct.Value
            If TiposGraficas(i).SelectedIndex = 4 Then
                TiposGraficas(i).SelectedIndex = 0
            End If
        Next
    End Sub

    Private Sub MnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dispatches on which menu item raised the event. Each load branch first sets deltaT,
    ''' maxpuntos and DatosGraficaSeñal, and only then calls CondIniciales, Entrar and
    ''' ActivarChecked.
    ''' </summary>
    Private Sub MenuTipoCarga(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnTipodeCarga.Click, MnVibracionLibre.Click, MnPulso.Click, MnTriangular.Click, MnSenoide.Click, MnArbitraria.Click, MnBaseDatosCombo.SelectedIndexChanged, MnVerRegistros.Click
        Dim Dt As Single, Puntos As Integer, Señal() As Double

        If sender Is MnTipodeCarga Then
            ' Opening the load menu refreshes the record list, so files added on disk appear.
            CargarBaseDatos()
        End If

        If sender Is MnArbitraria Then
            FormLeerArchivo.ShowDialog()
            ' The signal is taken only if the dialog reports a file choice. A database choice
            ' instead opens the records form with HojaBD = 1.
            If FormLeerArchivo.OpcionArchivo() Then
                deltaT = FormLeerArchivo.DeltaT
                maxpuntos = FormLeerArchivo.NumeroPuntos
                DatosGraficaSeñal = FormLeerArchivo.Señal
                CondIniciales(MnArbitraria.Text)
                Entrar(MnArbitraria.Text)
                ActivarChecked(MnArbitraria.Text)
            End If
            If FormLeerArchivo.OpcionBaseDatos() Then
                HojaBD = 1
                Dim frmBD As New FrmBasedatos(deltaT)
                frmBD.ShowDialog()
            End If
        End If

        If sender Is MnPulso Then
            deltaT = 0.01
            ' A 20 s window at 0.01 s gives 2000 points. All are zero except a unit value at index
            ' 100, that is t = 1.0 s.
            maxpuntos = 20 / deltaT
            ReDim DatosGraficaSeñal(maxpuntos)
            For i = 1 To maxpuntos
                DatosGraficaSeñal(i) = 0
            Next
            DatosGraficaSeñal(100) = 1
            CondIniciales(MnPulso.Text)
            Entrar(MnPulso.Text)
            ActivarChecked(MnPulso.Text)
        End If

        If sender Is MnVibracionLibre Then
            deltaT = 0.01
            ' A 10 s all-zero signal, so the motion comes only from the initial conditions.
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
            FormSenoide.ShowDialog()
            If FormSenoide.OpcionArchivo() Then
                deltaT = FormSenoide.DeltaT
                maxpuntos = FormSenoide.NumeroPuntos
                DatosGraficaSeñal = FormSenoide.Señal
                CondIniciales(MnSenoide.Text)
                Entrar(MnSenoide.Text)
                ActivarChecked(MnSenoide.Text)
            End If
        End If


        If sender Is MnTriangular Then
            deltaT = 0.01
            maxpuntos = 10 / deltaT
            ReDim DatosGraficaSeñal(maxpuntos)
            ' The signal rises by deltaT/5 per step to 500 × 0.01 / 5 = 1.0 at index 500, then
            ' falls back to 0 at index 1000. Both loops write index 500 with the same value.
            For i = 1 To maxpuntos / 2
                DatosGraficaSeñal(i) = (i * deltaT) / 5
            Next
            For i = (maxpuntos / 2) To maxpuntos
                DatosGraficaSeñal(i) = DatosGraficaSeñal(maxpuntos / 2) - (i - maxpuntos / 2) * deltaT / 5
            Next
            CondIniciales(MnTriangular.Text)
            Entrar(MnTriangular.Text)
            ActivarChecked(MnTriangular.Text)
        End If


        If sender Is MnBaseDatosCombo Then
            'Leemos datos de archivo
            Try
                ' File number 1 is closed in both the success and the failure path, so a later
                ' FileOpen(1, ...) does not find it still open.
                FileOpen(1, PathRegistros & "\Registros\" & MnBaseDatosCombo.Text & ".txt", OpenMode.Input)
                ' Read into Dt, Puntos and Señal, so a refused record leaves the loaded signal whole.
                Input(1, Dt)
                ' A non-positive time step refuses the record before any point is read.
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

        ' HojaBD = 0 opens the records form in the other mode. Afterwards the chosen file is read
        ' the same way as a combo selection, but a read failure only closes the file and shows no
        ' message.
        If sender Is MnVerRegistros Then
            HojaBD = 0
            Dim frmbasedatos1 As New FrmBasedatos(deltaT)
            frmbasedatos1.ShowDialog()
            Try
                FileOpen(1, PathRegistros & "\Registros\" & frmbasedatos1.ArchivoSeleccionado & ".txt", OpenMode.Input)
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
                    Entrar(frmbasedatos1.ArchivoSeleccionado)
                    ActivarChecked(MnBaseDatos.Text)
                End If
                FileClose(1)
            Catch ex As Exception
                FileClose(1)
            End Try
        End If

    End Sub

End Class
