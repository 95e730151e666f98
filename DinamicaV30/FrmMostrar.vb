''' <summary>
''' Shows a computed response as a grid of formatted time-history columns, plus eight constant
''' labels for one oscillator. In block mode the grid holds the five series of the oscillator picked
''' in NUDGrafica; otherwise it holds the response type picked in CbTipoGrafica for every
''' oscillator. The constructor stores the point count, time step and oscillator count. Load then
''' builds the labels, constants and grid, and the change handlers rebuild them from Respuestas,
''' Constantes1GL and TituloGrafica. The handlers do nothing while Activar is False.
''' </summary>
Public Class FrmMostrar
    ''' <summary>
    ''' Column titles indexed by oscillator number from 1; index 0 is not used.
    ''' </summary>
    Dim titulo(3) As String
    Dim Activar As Boolean
    Dim Maxpuntos As Integer
    Dim DeltaT As Single
    Dim NumOscil As Integer
    ''' <summary>
    ''' The Collection is 1-based, and its order D1 to D4 then V1 to V4 matches constant indexes 1
    ''' to 8 in CargarConstantes.
    ''' </summary>
    Dim EtiquetasVD As New Collection 'Coleccion de Labels que se lee para mostrar las Constantes
    Public Sub New(ByVal maxpuntos As Integer, ByVal DeltaT As Single, ByVal NumeroOscil As Integer)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Maxpuntos = maxpuntos
        Me.DeltaT = DeltaT
        Me.NumOscil = NumeroOscil
    End Sub
    Private Sub FrmMostrar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set before the controls below change, so setting SelectedIndex and Checked already fires
        ' the handlers and builds the grid before the explicit calls run.
        Activar = 1
        CbTipoGrafica.SelectedIndex = 0
        NUDGrafica.Maximum = NumOscil
        RbBloque.Checked = True
        DataGridView1.ContextMenuStrip = ContextMenuStrip1
        CrearColeccionLabels()
        CargarConstantes(NUDGrafica.Value)
        CrearTablas(RbBloque.Checked, NUDGrafica.Value)
    End Sub
    Private Sub RbBloque_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbBloque.CheckedChanged
        If Activar = True Then
            If RbBloque.Checked Then
                NUDGrafica.Enabled = True
                CbTipoGrafica.Enabled = False
            Else
                NUDGrafica.Enabled = False
                CbTipoGrafica.Enabled = True
            End If
            CrearTablas(RbBloque.Checked, NUDGrafica.Value)
        End If
    End Sub
    Private Sub CrearTablas(ByVal Opcion1 As Boolean, ByVal EspectroN As Integer)
        Dim Opcion2, i, j, k, p, q As Integer
        Dim temp0 As New DataTable
        With DataGridView1
            ' Unbinding and leaving ColumnHeaderSelect first is needed because the new columns
            ' arrive with automatic sorting, which ColumnHeaderSelect does not allow.
            .DataSource = Nothing
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End With

        temp0.Clear()
        temp0.Columns.Add(New DataColumn("Delta T", GetType(String)))

        If Opcion1 = True Then
            ' Respuestas holds five consecutive series per oscillator, so oscillator n uses slots
            ' 5n-4 to 5n; for n = 2 that is 6 to 10.
            Opcion2 = NUDGrafica.Value
            temp0.Columns.Add(New DataColumn("D" & NUDGrafica.Value, GetType(String)))
            temp0.Columns.Add(New DataColumn("V" & NUDGrafica.Value, GetType(String)))
            temp0.Columns.Add(New DataColumn("Ar" & NUDGrafica.Value, GetType(String)))
            temp0.Columns.Add(New DataColumn("Aa" & NUDGrafica.Value, GetType(String)))
            temp0.Columns.Add(New DataColumn("Fc" & NUDGrafica.Value, GetType(String)))
            ' Points are read from index 1, so with DeltaT 0.01 the first rows show times 0.010,
            ' 0.020.
            For j = 1 To Maxpuntos
                temp0.Rows.Add(Format(j * DeltaT, "0.000"), _
                               Format(Respuestas(5 * Opcion2 - 4)(j), "0.0000E00"), _
                               Format(Respuestas(5 * Opcion2 - 3)(j), "0.0000E00"), _
                               Format(Respuestas(5 * Opcion2 - 2)(j), "0.0000E00"), _
                               Format(Respuestas(5 * Opcion2 - 1)(j), "0.0000E00"), _
                               Format(Respuestas(5 * Opcion2)(j), "0.0000E00"))
            Next
        Else
            ' Combo index 0 to 4 becomes offset 1 to 5, the same position inside each oscillator's
            ' block of five. Oscillator k's series is therefore i + 5(k-1).
            i = CbTipoGrafica.SelectedIndex + 1
            For k = 1 To NumOscil
                titulo(k) = TituloGrafica(CbTipoGrafica.Text, k)
                temp0.Columns.Add(New DataColumn(titulo(k), GetType(String)))
            Next

            For p = 1 To Maxpuntos
                ' Rows are added only for 1 to 3 oscillators; any other count leaves the columns
                ' with no rows.
                Select Case NumOscil
                    Case 1
                        temp0.Rows.Add(Format(p * DeltaT, "0.000"), Format(Respuestas(i)(p), "0.0000E00"))
                    Case 2
                        temp0.Rows.Add(Format(p * DeltaT, "0.000"), _
                                   Format(Respuestas(i)(p), "0.0000E00"), _
                                   Format(Respuestas(i + 5)(p), "0.0000E00"))
                    Case 3
                        temp0.Rows.Add(Format(p * DeltaT, "0.000"), Format(Respuestas(i)(p), "0.0000E00"), _
                                                               Format(Respuestas(i + 5)(p), "0.0000E00"), _
                                                               Format(Respuestas(i + 10)(p), "0.0000E00"))
                End Select
            Next
        End If

        DataGridView1.DataSource = temp0
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Programmatic sorting lets a header click select its column under the ColumnHeaderSelect
        ' mode set below.
        For q = 1 To DataGridView1.ColumnCount
            DataGridView1.Columns(q - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        ' Copies only cell values, with no header text.
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
    End Sub
    ''' <summary>
    ''' Handles both the oscillator selector and the type combo. It also refreshes the constants box
    ''' for the selected oscillator.
    ''' </summary>
    Private Sub NUDGrafica_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUDGrafica.ValueChanged, CbTipoGrafica.SelectedIndexChanged
        If Activar = True Then
            CrearTablas(RbBloque.Checked, NUDGrafica.Value)
            GpBConstantes.Text = "Constantes del Osc " & NUDGrafica.Value
            CrearColeccionLabels()
            CargarConstantes(NUDGrafica.Value)
        End If
    End Sub
    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopiarToolStripMenuItem.Click
        ' GetClipboardContent is only used when some cell is selected. ExternalException covers a
        ' clipboard held by another process.
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        Else
            MsgBox("Seleccione algo para copiar")
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click

        With SaveFileDialog1
            .Title = version & "Guardar Respuesta como archivo de Texto"
            .FileName = "Respuesta"
            .Filter = "Text files (*.txt)|*.txt"
            ' Cancelling the dialog writes nothing.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        ImprimirRespuesta(SaveFileDialog1.FileName, Maxpuntos, DeltaT, NumOscil)
    End Sub

    Private Sub CargarConstantes(ByVal n As Integer)
        For i = 1 To 8
            ' Label i shows constant i of oscillator n in scientific format.
            EtiquetasVD.Item(i).text = Format(Constantes1GL(n, i), "0.000E00")
        Next
    End Sub

    Private Sub CrearColeccionLabels()
        EtiquetasVD.Clear()
        EtiquetasVD.Add(LbD1)
        EtiquetasVD.Add(LbD2)
        EtiquetasVD.Add(LbD3)
        EtiquetasVD.Add(LbD4)
        EtiquetasVD.Add(LbV1)
        EtiquetasVD.Add(LbV2)
        EtiquetasVD.Add(LbV3)
        EtiquetasVD.Add(LbV4)
    End Sub
End Class
