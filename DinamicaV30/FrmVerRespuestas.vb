''' <summary>
''' Shows time series already held in shared arrays, in read-only grids with one row per time step
''' at I * DeltaT. Three one-row editable grids, two combo boxes and two numeric selectors choose
''' which series appear. Load builds the grid collection, caps columnas at five, fills the selector
''' grids from Valores and then draws every table; the activar flag keeps the change handlers idle
''' until that is done and again once the form closes. Editing a selector grid copies its row into
''' the matching row of Valores and redraws only the table fed by that row. RespuestaModal is
''' recomputed on each modal redraw, and three buttons write results to text files through shared
''' routines.
''' </summary>
Public Class FrmVerRespuestas
    ''' <summary>
    ''' Stays False while Load sets the combo boxes and fills the grids, so their change events do
    ''' not redraw tables before everything is ready; it is set True at the end of Load and reset on
    ''' closing.
    ''' </summary>
    Dim activar As Boolean = False
    ''' <summary>
    ''' Number of series columns in each selector and result table, set by NumeroColumnas to NGL
    ''' capped at five; it sizes Columna, RespuestaModal and the Select Case branches.
    ''' </summary>
    Dim columnas As Integer
    ''' <summary>
    ''' One-based collection whose insertion order in CreaMatrisControles is relied on: positions 2
    ''' to 4 are the selector grids for Valores rows 1 to 3.
    ''' </summary>
    Dim ColeccionDataGrid As New Collection
    ''' <summary>
    ''' Jagged array indexed (column)(time step), both from 1; index 0 in each dimension is
    ''' allocated but not filled.
    ''' </summary>
    Dim RespuestaModal()() As Double
    Dim Maxpuntos As Integer
    Dim DeltaT As Single
    Dim ObjetoData As ClaseValidacion
    ''' <summary>
    ''' Row 1: levels of the table by quantity; row 2: modes of the modal table; row 3: levels of
    ''' the shears. Each table starts with the first ones, in columns 1 to 5.
    ''' </summary>
    Dim Valores(,) As Integer = {{0, 0, 0, 0, 0, 0}, {0, 1, 2, 3, 4, 5}, {0, 1, 2, 3, 4, 5}, {0, 1, 2, 3, 4, 5}}

    ''' <summary>
    ''' Maxpuntos and DeltaT must be set here before Load runs, because every table builds Maxpuntos
    ''' rows and computes each time as step number times DeltaT.
    ''' </summary>
    Public Sub New(ByVal MaxPuntos As Integer, ByVal DeltaT As Single)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.Maxpuntos = MaxPuntos
        Me.DeltaT = DeltaT
    End Sub

    Private Sub FrmVerRespuestas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        activar = False
        ' ObjetoData is created in Load, so closing assumes Load has run.
        ObjetoData.DetenerValidacionDataGrid()

    End Sub


    Private Sub FrmVerRespuestas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The degree and mode selectors are limited to NGL so that they cannot index past the
        ' shared arrays.
        NUDgl.Maximum = NGL
        NUDmodo.Maximum = NGL
        If ObjetoData Is Nothing Then

            ObjetoData = New ClaseValidacion(DataGridDatosTipo, True, 1, NGL, True)

            Dim OBJETODATA1 As New ClaseValidacion(DataGridDatosModo, True, 1, NGL, True)
            Dim objetodata2 As New ClaseValidacion(DataGridDatosFv, True, 1, NGL, True)
        End If

        ' Order matters: the grid collection must exist and columnas must be set before
        ' CargarDatosRelacion reads them, and both combo boxes need a selection before the Mostrar
        ' methods read SelectedIndex + 1.
        CreaMatrisControles()
        NumeroColumnas()
        CargarDatosRelacion()
        CbModo.SelectedIndex = 0
        CbTipo.SelectedIndex = 0
        MostrarRespuestas(NUDgl.Value)
        MostrarRespuestasModales()
        MostrarRespuestaTipo()
        MostrarFuerzasCortantes()
        MostrarConstantes()
        activar = True
    End Sub

    Private Sub NUDgl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDgl.ValueChanged
        If activar Then MostrarRespuestas(NUDgl.Value)
    End Sub

    Private Sub CbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbTipo.SelectedIndexChanged
        If activar Then MostrarRespuestaTipo()
    End Sub

    Private Sub CargarDatosModal(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbModo.SelectedIndexChanged, NUDmodo.ValueChanged
        If activar Then MostrarRespuestasModales()
    End Sub

    ''' <summary>
    ''' Maps a selector grid back to its Valores row: sender equal to collection item I + 1 means
    ''' row I. For example, typing 7 in the second cell of DataGridDatosModo sets Valores(2, 2) = 7
    ''' and redraws only the modal table. Each cell value is converted implicitly to Integer.
    ''' </summary>
    Private Sub CargarDatos(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridDatosTipo.CellValueChanged, DataGridDatosModo.CellValueChanged, DataGridDatosFv.CellValueChanged
        If activar Then
            Dim I As Integer
            Dim J As Integer
            For I = 1 To 3
                If sender Is ColeccionDataGrid(I + 1) Then
                    For J = 1 To columnas
                        Valores(I, J) = ColeccionDataGrid(I + 1).Item(J - 1, 0).Value
                    Next
                    MostrarTablas(I)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Table 1 is the type table, 2 the modal table and 3 the Fv table, matching the Valores rows.
    ''' </summary>
    Private Sub MostrarTablas(ByVal Tabla As Integer)


        Select Case Tabla
            Case 1
                MostrarRespuestaTipo()
            Case 2
                MostrarRespuestasModales()
            Case 3
                MostrarFuerzasCortantes()

        End Select

    End Sub


    ''' <summary>
    ''' Grado selects which inner array of Dvgl, Vvgl, Arvgl and Aavgl is shown. With DeltaT = 0.01,
    ''' step 3 gives the time text "0.030", and each value is shown in scientific form such as
    ''' "1.2345E-03".
    ''' </summary>
    Private Sub MostrarRespuestas(ByVal Grado As Integer)
        Dim dt As New DataTable
        Dim I As Integer
        dt.Clear()
        dt.Columns.Add(New DataColumn("Tiempo", GetType(String)))
        dt.Columns.Add(New DataColumn("D " & Grado, GetType(String)))
        dt.Columns.Add(New DataColumn("V " & Grado, GetType(String)))
        dt.Columns.Add(New DataColumn("Ar " & Grado, GetType(String)))
        dt.Columns.Add(New DataColumn("Aa " & Grado, GetType(String)))
        For I = 1 To Maxpuntos
            dt.Rows.Add(Format(I * DeltaT, "0.000"), Format(Dvgl(Grado)(I), "0.0000E00"), Format(Vvgl(Grado)(I), "0.0000E00"), Format(Arvgl(Grado)(I), "0.0000E00"), Format(Aavgl(Grado)(I), "0.0000E00"))
        Next

        FormatoTabla(dt, DataGridResTotal, True)
    End Sub

    ''' <summary>
    ''' Tipo is the combo index plus one and selects the first index of RespuestaVGL; each column
    ''' then takes the series whose index is stored in Valores row 1. Rows are added only when
    ''' columnas is 2 to 5, so with a single column the table gets its headers but no rows.
    ''' </summary>
    Private Sub MostrarRespuestaTipo()
        Dim dt As New DataTable
        Dim I As Integer
        Dim Columna(columnas) As String
        Dim Tipo As Integer
        Tipo = CbTipo.SelectedIndex + 1
        dt.Clear()
        dt.Columns.Add(New DataColumn("Tiempo", GetType(String)))
        For I = 1 To columnas
            Columna(I) = TituloGrafica(CbTipo.Text, Valores(1, I))
            dt.Columns.Add(New DataColumn(Columna(I), GetType(String)))
        Next
        For I = 1 To Maxpuntos
            Select Case columnas
                Case 2
                    dt.Rows.Add(Format(I * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(1, 1))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 2))(I), "0.0000E00"))
                Case 3
                    dt.Rows.Add(Format(I * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(1, 1))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 2))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 3))(I), "0.0000E00"))
                Case 4
                    dt.Rows.Add(Format(I * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(1, 1))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 2))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 3))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 4))(I), "0.0000E00"))
                Case 5
                    dt.Rows.Add(Format(I * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(1, 1))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 2))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 3))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 4))(I), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(1, 5))(I), "0.0000E00"))
            End Select
        Next

        FormatoTabla(dt, DataGridViewResTipo, True)
    End Sub

    ''' <summary>
    ''' Each column header joins the combo text and NUDmodo value through TituloGrafica with the
    ''' mode number from Valores row 2.
    ''' </summary>
    Private Sub MostrarRespuestasModales()
        Dim dt As New DataTable
        Dim I As Integer
        Dim J As Integer
        Dim Columna(columnas) As String
        dt.Clear()
        dt.Columns.Add(New DataColumn("Tiempo", GetType(String)))
        For I = 1 To columnas
            Columna(I) = TituloGrafica(CbModo.Text, CInt(NUDmodo.Value)) & " modo" & Valores(2, I)
            dt.Columns.Add(New DataColumn(Columna(I), GetType(String)))
        Next
        ' Must run after columnas is final and before the rows are added, because the rows read
        ' RespuestaModal(1..columnas).
        CalculaRespuestaModal()
        For J = 1 To Maxpuntos
            Select Case columnas
                Case 2
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaModal(1)(J), "0.0000E00"), Format(RespuestaModal(2)(J), "0.0000E00"))
                Case 3
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaModal(1)(J), "0.0000E00"), Format(RespuestaModal(2)(J), "0.0000E00"), Format(RespuestaModal(3)(J), "0.0000E00"))
                Case 4
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaModal(1)(J), "0.0000E00"), Format(RespuestaModal(2)(J), "0.0000E00"), Format(RespuestaModal(3)(J), "0.0000E00"), Format(RespuestaModal(4)(J), "0.0000E00"))
                Case 5
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaModal(1)(J), "0.0000E00"), Format(RespuestaModal(2)(J), "0.0000E00"), Format(RespuestaModal(3)(J), "0.0000E00"), Format(RespuestaModal(4)(J), "0.0000E00"), Format(RespuestaModal(5)(J), "0.0000E00"))
            End Select

        Next
        FormatoTabla(dt, DataGridModo, True)
    End Sub

    ''' <summary>
    ''' Tipo is fixed at 5, so this table always reads the fifth set of RespuestaVGL, with columns
    ''' chosen by the indices in Valores row 3 and labelled "Fv n".
    ''' </summary>
    Private Sub MostrarFuerzasCortantes()
        Dim dt As New DataTable
        Dim I As Integer
        Dim J As Integer
        Dim Columna(columnas) As String
        Dim Tipo As Integer
        Tipo = 5
        dt.Clear()
        dt.Columns.Add(New DataColumn("Tiempo", GetType(String)))
        For I = 1 To columnas
            Columna(I) = "Fv " & Valores(3, I)
            dt.Columns.Add(New DataColumn(Columna(I), GetType(String)))
        Next
        For J = 1 To Maxpuntos
            Select Case columnas
                Case 2
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(3, 1))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 2))(J), "0.0000E00"))
                Case 3
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(3, 1))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 2))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 3))(J), "0.0000E00"))
                Case 4
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(3, 1))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 2))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 3))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 4))(J), "0.0000E00"))
                Case 5
                    dt.Rows.Add(Format(J * DeltaT, "0.000"), Format(RespuestaVGL(Tipo)(Valores(3, 1))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 2))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 3))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 4))(J), "0.0000E00"), Format(RespuestaVGL(Tipo)(Valores(3, 5))(J), "0.0000E00"))
            End Select

        Next
        FormatoTabla(dt, DataGridCortante, True)
    End Sub

    ''' <summary>
    ''' Fills the three selector grids in Valores row order 1 to 3, which are collection items 2 to
    ''' 4.
    ''' </summary>
    Private Sub CargarDatosRelacion()
        Dim I As Integer
        For I = 1 To 3 'Se cargan los datos de las grillas (variables
            MatrisDatos(I) 'que corresponden a los grados de libertad a mostrar.
        Next
    End Sub

  
    ''' <summary>
    ''' Builds eight rows and one column per index 1 to NGL from ConstantesVGL(I, J). Rows 1 to 4
    ''' are labelled D1 to D4 and rows 5 to 8 V1 to V4, so J = 6 gives "V2". Element 0 of dr is
    ''' never used.
    ''' </summary>
    Private Sub MostrarConstantes()
        Dim dt As New DataTable
        Dim I As Integer
        Dim J As Integer
        Dim dr(8) As DataRow
        dt.Clear()
        dt.Columns.Add(New DataColumn("Ctes", GetType(String)))
        For I = 1 To NGL
            dt.Columns.Add(New DataColumn("GL " & I, GetType(String)))
        Next

        For J = 1 To 8
            dr(J) = dt.NewRow
            If J <= 4 Then
                dr(J)(0) = "D" & J
            Else
                dr(J)(0) = "V" & J - 4
            End If

            For I = 1 To NGL
                dr(J)(I) = Format(ConstantesVGL(I, J), "0.00000E00")
            Next
            dt.Rows.Add(dr(J))
        Next

        FormatoTabla(dt, DataGridConstantes, False)

    End Sub

    ''' <summary>
    ''' Builds a single editable row holding Valores(Tipo, 1..columnas). Because + binds tighter
    ''' than &amp;, the headers read "Col 2" onward, one ahead of the Valores column they hold.
    ''' </summary>
    Private Sub MatrisDatos(ByVal Tipo As Integer)

        Dim dt As New DataTable
        Dim I As Integer
        Dim J As Integer
        Dim dr As DataRow
        dr = dt.NewRow()
        For I = 1 To columnas
            dt.Columns.Add(New DataColumn("Col " & I + 1, GetType(String)))
        Next

        For J = 1 To columnas
            dr(J - 1) = Valores(Tipo, J)
        Next
        dt.Rows.Add(dr)
        FormatoTabla(dt, ColeccionDataGrid(Tipo + 1), False)
    End Sub

    ''' <summary>
    ''' estado True makes a read-only result grid with Fill sizing and row headers; False makes an
    ''' editable selector grid sized to its displayed cells with no row headers.
    ''' </summary>
    Private Sub FormatoTabla(ByVal Dt As DataTable, ByVal DataGrid As DataGridView, ByVal estado As Boolean)
        'Desactiva el datagrid
        With DataGrid
            Try
                .DataSource = Nothing
            Catch ex As Exception

            End Try

            ' Switched to row-header selection before binding, because the newly generated columns
            ' get automatic sorting, which column-header selection does not allow.
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .ReadOnly = estado
        End With

        'Carga el datagrid
        DataGrid.DataSource = Dt
        If estado = False Then
            DataGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Else
            DataGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        Dim I As Integer
        'Poner como no ordenable la primera columna
        For I = 1 To DataGrid.ColumnCount
            DataGrid.Columns(I - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next

        DataGrid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        ' Copying selected columns puts only the cell values on the clipboard, without the header
        ' text.
        DataGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGrid.RowHeadersVisible = estado
    End Sub

    ''' <summary>
    ''' For example, NGL = 3 gives three columns and NGL = 8 gives five.
    ''' </summary>
    Private Sub NumeroColumnas()
        If NGL < 5 Then
            columnas = NGL
        Else
            columnas = 5
        End If
    End Sub

    Private Sub CreaMatrisControles()
        With ColeccionDataGrid
            ' Cleared first so that a second Load does not append the grids again and shift the
            ' positions that CargarDatos and MatrisDatos rely on.
            ColeccionDataGrid.Clear()
            .Add(DataGridResTotal)
            .Add(DataGridDatosTipo)
            .Add(DataGridDatosModo)
            .Add(DataGridDatosFv)
            .Add(DataGridViewResTipo)
            .Add(DataGridModo)
            .Add(DataGridCortante)
        End With
    End Sub

    ''' <summary>
    ''' CbModo index 0 to 3 picks auxD, auxV, auxAr or auxAa, and Nivel comes from NUDmodo. Each
    ''' value is the chosen series for mode Valores(2, K) at step J, times Fi(Nivel, Modo) and
    ''' FP(Modo, 1). Any other index leaves the arrays at zero.
    ''' </summary>
    Private Sub CalculaRespuestaModal()
        Dim Modo As Integer
        Dim Tipo As Integer = CbModo.SelectedIndex + 1
        Dim Nivel As Integer = CInt(NUDmodo.Value)
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        ' Reallocated on every call, so old columns are dropped when columnas or Maxpuntos differ.
        ReDim RespuestaModal(columnas)
        For I = 1 To columnas
            ReDim RespuestaModal(I)(Maxpuntos)
        Next

        For J = 1 To Maxpuntos
            For K = 1 To columnas
                Modo = Valores(2, K)
                Select Case Tipo
                    Case 1
                        RespuestaModal(K)(J) = auxD(Modo)(J) * Fi(Nivel, Modo) * FP(Modo, 1)
                    Case 2
                        RespuestaModal(K)(J) = auxV(Modo)(J) * Fi(Nivel, Modo) * FP(Modo, 1)
                    Case 3
                        RespuestaModal(K)(J) = auxAr(Modo)(J) * Fi(Nivel, Modo) * FP(Modo, 1)
                    Case 4
                        RespuestaModal(K)(J) = auxAa(Modo)(J) * Fi(Nivel, Modo) * FP(Modo, 1)
                End Select
            Next
        Next
    End Sub

    Private Sub BtRespTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRespTotal.Click
        With SaveFileDialog1
            .Title = version & "Guardar Respuesta VGL "
            .FileName = "Respuesta VGL"
            .Filter = "Text files (*.txt)|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Maxpuntos and DeltaT are passed so that the file has the same time steps as the
                ' grids.
                imprimirRespuestaVGL(SaveFileDialog1.FileName, Maxpuntos, DeltaT)
            End If
        End With
    End Sub

    Private Sub BtRespTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRespTipo.Click

        Dim tipo As String = CbTipo.Text
        ' Indexes 2 and 3 replace the combo text with fixed text for the suggested file name only;
        ' the title and the writer still receive CbTipo.Text.
        If CbTipo.SelectedIndex = 2 Then
            tipo = "Acel Relativa"
        ElseIf CbTipo.SelectedIndex = 3 Then
            tipo = "Acel Absoluta"
        End If

        With SaveFileDialog1
            .Title = version & "Guardar " & CbTipo.Text
            .FileName = tipo
            .Filter = "Text files (*.txt)|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ImprimirRespuestaVGLTipo(CbTipo.Text, SaveFileDialog1.FileName, Maxpuntos, DeltaT)
            End If
        End With

    End Sub

    Private Sub BtRespCortante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRespCortante.Click
        With SaveFileDialog1
            .Title = version & "Guardar Fuerza cortante"
            .FileName = "FuerzaV"
            .Filter = "Text files (*.txt)|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Uses the same step count and time step as the Fv table shown in
                ' DataGridCortante.
                ImprimeVbasal(SaveFileDialog1.FileName, Maxpuntos, DeltaT)
            End If
        End With
    End Sub

End Class
