Public Class FrmMostrarValoresEsp
    ''' <summary>
    ''' Filled from index 1 to NumEspectros. Index 0 is unused, so at most 3 blocks fit, matching
    ''' NUDGrafica's maximum of 3 and the three Select Case branches.
    ''' </summary>
    Private titulo(3) As String ' Se definen los títulos 
    Dim Activar As Boolean ' Variable para que no salte la tabla automáticamente
    Private Tinicial, TFinal, IntervaloT As Single
    Private PuntosEsp, NumEspectros As Integer
    Private ListaPuntos() As Single

    Public Sub New(ByVal Ti As Single, ByVal Tf As Single, ByVal Intervalo As Single, ByVal NPuntos As Integer, ByVal Lista() As Single, ByVal NEsp As Integer)
        InitializeComponent()
        Tinicial = Ti
        TFinal = Tf
        IntervaloT = Intervalo
        PuntosEsp = NPuntos
        NumEspectros = NEsp
        ListaPuntos = Lista
    End Sub

    Private Sub FrmMostrarValoresEsp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Activar = True
        CbTipoGrafica.SelectedIndex = 0 'Se pone un número seleccionado
        NUDGrafica.Maximum = NumEspectros
        RbBloque.Checked = True
        DataGridView1.ContextMenuStrip = ContextMenuStrip1 'Se llama al menú 'ContextMenuStrip1'
    End Sub

    Private Sub RbBloque_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbBloque.CheckedChanged
        If Activar = True Then ' La Primera vez que arranca no debe activar la tabla
            If RbBloque.Checked = True Then
                NUDGrafica.Enabled = True
                CbTipoGrafica.Enabled = False
            Else
                NUDGrafica.Enabled = False
                CbTipoGrafica.Enabled = True
            End If
            ' Only RbBloque is handled; checking RbTipoEspectro unchecks it, which also raises
            ' this event.
            CrearTablas(RbBloque.Checked, NUDGrafica.Value)
        End If
    End Sub

    Private Sub CrearTablas(ByVal Opcion1 As Boolean, ByVal EspectroN As Integer)
        'Si Opcion1 = True Activa la tabla una vez y Opcion1 = False activa la tabla en la que se pueden ver todos los espectros de un tipo determinado
        'Opcion1 = True --> Muestra Tabla de Bloque numero EsperctroN
        'Opcion1 = False --> Muestra Tabla de Tipo EsperctroN
        'Leemos el tipo actual antes de cambiar
        Dim TipoEspc As Integer
        Dim DT As DataTable
        ' Converted to 1-based so that 1..4 map to D, V, Ar and Aa in the second index of
        ' PuntosMax.
        TipoEspc = CbTipoGrafica.SelectedIndex + 1
        'Definimos los títulos para las tabls
        Dim iesp, IPunto As Integer
        DT = New DataTable
        'Actualizción de Tablas
        With DataGridView1
            ' SelectionMode goes back to RowHeaderSelect before rebinding, because the new columns
            ' arrive with automatic sorting, which ColumnHeaderSelect does not allow.
            .DataSource = Nothing
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End With
        DT.Clear()
        DT.Columns.Add(New DataColumn("Periodo", GetType(String)))
        If Opcion1 Then
            ' Headers carry the block number, for example "D2" for block 2.
            DT.Columns.Add(New DataColumn("D" & NUDGrafica.Value, GetType(String)))
            DT.Columns.Add(New DataColumn("V" & NUDGrafica.Value, GetType(String)))
            DT.Columns.Add(New DataColumn("Ar" & NUDGrafica.Value, GetType(String)))
            DT.Columns.Add(New DataColumn("Aa" & NUDGrafica.Value, GetType(String)))
            ' ListaPuntos and the point index of PuntosMax start at 1; element 0 is never read.
            For IPunto = 1 To PuntosEsp
                ' For example, a period of 0.5 shows as "0.500" and a value of 0.01234 as
                ' "1.2340E-02".
                DT.Rows.Add(Format(ListaPuntos(IPunto), "0.000"), _
                           Format(PuntosMax(EspectroN)(1)(IPunto), "0.0000E00"), _
                           Format(PuntosMax(EspectroN)(2)(IPunto), "0.0000E00"), _
                           Format(PuntosMax(EspectroN)(3)(IPunto), "0.0000E00"), _
                           Format(PuntosMax(EspectroN)(4)(IPunto), "0.0000E00"))
            Next
        Else
            'Preparamos la tabla en caso de que se soliccite la segunda opción
            For iesp = 1 To NumEspectros
                titulo(iesp) = TituloGrafica(CbTipoGrafica.Text, iesp)
                DT.Columns.Add(New DataColumn(titulo(iesp), GetType(String)))
            Next
            For IPunto = 1 To PuntosEsp
                ' With any count outside 1..3, no rows are added.
                Select Case NumEspectros
                    Case 1
                        DT.Rows.Add(Format(ListaPuntos(IPunto), "0.000"), _
                                   Format(PuntosMax(1)(TipoEspc)(IPunto), "0.0000E00"))
                    Case 2
                        DT.Rows.Add(Format(ListaPuntos(IPunto), "0.000"), _
                                   Format(PuntosMax(1)(TipoEspc)(IPunto), "0.0000E00"), _
                                   Format(PuntosMax(2)(TipoEspc)(IPunto), "0.0000E00"))
                    Case 3
                        DT.Rows.Add(Format(ListaPuntos(IPunto), "0.000"), _
                                   Format(PuntosMax(1)(TipoEspc)(IPunto), "0.0000E00"), _
                                   Format(PuntosMax(2)(TipoEspc)(IPunto), "0.0000E00"), _
                                   Format(PuntosMax(3)(TipoEspc)(IPunto), "0.0000E00"))
                End Select
            Next
        End If
        DataGridView1.DataSource = DT
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For IPunto = 1 To DataGridView1.ColumnCount
            DataGridView1.Columns(IPunto - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        ' Copied cells go to the clipboard without header text.
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

    End Sub

    Private Sub NUDGrafica_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDGrafica.ValueChanged, CbTipoGrafica.SelectedIndexChanged
        If Activar = True Then
            CrearTablas(RbBloque.Checked, NUDGrafica.Value)
        End If
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Copiar al Portapapeles, el valor seleccionado
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Hay que ponerlo todo con los guiones porque reconoce el otro
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' The clipboard can be held by another process.
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        Else : MsgBox("Seleccione algo que copiar")
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        With SaveFileDialog1
            .Title = version & "Guardar Espectros como archivo de Texto"
            .FileName = "Espectros"
            .Filter = "Text files (*.txt)|*.txt"
            ' Cancelling the dialog writes no file.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        'Se imprime Archivo
        ImprimirEspectros(SaveFileDialog1.FileName, PuntosEsp, Tinicial, IntervaloT, NumEspectros)
    End Sub
   
End Class
