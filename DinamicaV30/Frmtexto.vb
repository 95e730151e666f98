''' <summary>
''' Shows one of seven property tables of the dynamic model in a read-only grid, chosen from a combo
''' box, and lets the user copy selected cells or save through a file dialog. Each table method
''' reads shared arrays sized by NGL, builds a DataTable of text columns and hands it to
''' FormatoTabla, which rebinds the grid. The form builds the first table on load and then follows
''' combo box changes. The loop counters i and j are fields that every table method reuses.
''' </summary>
Public Class Frmtexto
    '-------------------Declaracion de Variables------------
    Dim i As Integer
    Dim j As Integer
    ''' <summary>
    ''' Stays False until the load handler has built the first table, so SelectedIndexChanged does
    ''' not build a table while the combo box is being set up.
    ''' </summary>
    Dim activar As Boolean = False
    ''' <summary>
    ''' Time step given to the constructor; it is the value passed with the file name when saving,
    ''' and the local DataTables named Dt shadow it.
    ''' </summary>
    Dim Dt As Single

    '-------------------Constructor------------------


    Public Sub New(ByVal DeltaT As Single)
        'Llamada necesaria para el diseñador.
        InitializeComponent()
        '-----------Datos--------
        Dt = DeltaT

    End Sub
    '----------------Metodos de Control---------------
    Private Sub FrmTexto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------Combobox---------------------
        ComboBox1.Text = ComboBox1.Items.Item(0)
        ' Builds the first table explicitly before activar is set, so it is built once whether or
        ' not setting the text raised SelectedIndexChanged.
        seleccion(ComboBox1.SelectedIndex)
        activar = True
        '-------Menu contextual de propiedades--------
        DataGridView1.ContextMenuStrip = MnCopiar
    End Sub
    ''' <summary>
    ''' Maps the combo box index to a table builder in item order, from 0 for masses to 6 for vector
    ''' J; any other index, such as -1 with nothing selected, builds nothing and the grid keeps its
    ''' current table.
    ''' </summary>
    Private Sub seleccion(ByVal Tabla As Integer)
        '---------Metodo para seleccionar el tipo de tabla----
        Select Case Tabla
            '---------Tabla de Masas --------
            Case 0
                TablaMasas()
                '----------Tabla de Rigideces 
            Case 1
                TablaRigidez()
                '---------- Tabla de Periodos---------
            Case 2
                TablaPeriodos()
                '-------- Tabla de Amortiguamiento----
            Case 3
                TablaAmortiguamiento()
                '------------------Tabla de modos----
            Case 4
                TablaModos()
                '----------- Tabla de Factor de participación-----
            Case 5
                TablaFactoresParticipacion()
                '-------Tabla de Vector J--------
            Case 6
                TablaVJ()
        End Select
    End Sub
    '---------------------Tablas--------------
    '---------------------GENERAR DATOS DE TABLAS-----------------------
    Private Sub TablaModos()
        '------------ProduceDatosTablas-------------------
        '----------TablaModos---------
        Dim Dt As New DataTable
        ' The shared arrays are read from index 1 to NGL; with NGL = 0 the table has no columns
        ' and no rows.
        For i = 1 To NGL
            Dt.Columns.Add(New DataColumn("Modo " & i, GetType(System.String)))
        Next i

        For i = 1 To NGL
            Dim Columna(NGL - 1) As Object
            ' Row i holds Fi(i, 1) to Fi(i, NGL), so column "Modo k" shows the second index k;
            ' values become text with four decimals, so 0.123456 shows as 0.1235.
            For j = 0 To NGL - 1
                Columna(j) = Format(Fi(i, j + 1), "0.0000")
            Next j
            Dt.Rows.Add(Columna)
        Next i
        FormatoTabla(Dt)
    End Sub
    Private Sub TablaMasas()
        '----------Tabla Masas---------
        Dim Dt As New DataTable
        For i = 1 To NGL
            Dt.Columns.Add(New DataColumn("GL " & i, GetType(System.String)))
        Next i

        For i = 1 To NGL
            Dim Columna(NGL - 1) As Object
            For j = 0 To NGL - 1
                ' Only diagonal entries get four decimals; off-diagonal values go in unformatted
                ' and the string column turns them into text, so for NGL = 2 row 1 is the
                ' formatted MasaVGL(1,1) then MasaVGL(1,2) as stored.
                If i = j + 1 Then
                    Columna(j) = Format(MasaVGL(i, j + 1), "0.0000")
                Else
                    Columna(j) = MasaVGL(i, j + 1)
                End If

            Next j
            Dt.Rows.Add(Columna)
        Next i
        FormatoTabla(Dt)
    End Sub
    Private Sub TablaRigidez()
        '----------Tabla de Rigideces-------
        Dim dt As New DataTable
        For i = 1 To NGL
            dt.Columns.Add(New DataColumn("GL " & i, GetType(System.String)))
        Next i

        For i = 1 To NGL
            Dim Columna(NGL - 1) As Object
            For j = 0 To NGL - 1
                ' Both branches store the value unformatted; the string column converts it to
                ' text.
                If KVGL(i, j + 1) = 0 Then
                    Columna(j) = KVGL(i, j + 1)
                Else
                    Columna(j) = KVGL(i, j + 1)
                End If

            Next j
            dt.Rows.Add(Columna)
        Next i
        FormatoTabla(dt)
    End Sub
    Private Sub TablaPeriodos()
        '----------Tabla de Periodos------------
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("T ", GetType(System.String)))
        dt.Columns.Add(New DataColumn("Frecn", GetType(System.String)))
        For i = 1 To NGL
            ' One row per degree of freedom, period Tvgl(i) and OmegasVGL(i), both with three
            ' decimals.
            dt.Rows.Add(Format(Tvgl(i), "0.000"), Format(OmegasVGL(i), "0.000"))
        Next i
        FormatoTabla(dt)
    End Sub

    Private Sub TablaAmortiguamiento()
        '------------Tabla de Amortiguamientos---------
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("Xhi", GetType(System.String)))
        For i = 1 To NGL
            dt.Rows.Add(XhiVGL(i))
        Next i
        FormatoTabla(dt)
    End Sub
    Private Sub TablaFactoresParticipacion()
        '-----------Tabla de Factores de participacion---------
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("Fp", GetType(System.String)))
        For i = 1 To NGL
            ' Only column 1 of FP is shown.
            dt.Rows.Add(Format(FP(i, 1), "0.0000"))
        Next i
        FormatoTabla(dt)
    End Sub
    Private Sub TablaVJ()
        '-----------Tabla Vector J------------------
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("Vj", GetType(System.String)))
        For i = 1 To NGL
            ' Only column 1 of Vj is shown, unformatted.
            dt.Rows.Add(Vj(i, 1))
        Next i
        FormatoTabla(dt)
    End Sub
    '--------------------Metodo generales-----------------
    Private Sub FormatoTabla(ByVal Dt As DataTable)
        Dim Col As Integer
        '---Aqui le ponemos el formato que queramos para la tabla---
        With DataGridView1
            .BackgroundColor = Color.DarkGray
            .ForeColor = Color.MidnightBlue
            .GridColor = Color.RoyalBlue
            .ReadOnly = True
        End With
        With DataGridView1
            ' Clearing the source first drops the previous table's columns; row header selection
            ' is set before binding because ColumnHeaderSelect is refused while any column has
            ' automatic sort mode, which generated columns get by default.
            .DataSource = Nothing
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End With
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridView1.DataSource = Dt

        ' Setting each generated column to programmatic sorting makes the switch to column header
        ' selection below allowed; with no columns the loop is skipped.
        For Col = 1 To DataGridView1.ColumnCount
            DataGridView1.Columns.Item(Col - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect

    End Sub
    '-----------Combo Box-----------
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        '--------seleccionar un tipo de tabla-----
        If activar = True Then
            seleccion(ComboBox1.SelectedIndex)
        End If
    End Sub
    '-----Menu contextual -----
    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        '----Copiar en memoria para pegarlo en word o excel----
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            ' GetClipboardContent places the selected cells in formats such as tab-separated text,
            ' which spreadsheets and word processors paste as a table; ExternalException is raised
            ' when the clipboard is held by another process.
            Try
                ' Add the selection to the clipboard.
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        Else
            ' Reached when no cell is selected.
            MsgBox("Seleccione algo que copiar")
        End If
    End Sub


    Private Sub ToolStripGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGuardar.Click
        '----------Guardar como....--------
        With SaveFileDialog1
            .Title = version & "Guardar Respuesta como archivo de Texto"
            .FileName = "Tablas de Propiedades"
            .Filter = "Text files (*.txt)|*.txt"
            ' Cancelling or closing the dialog leaves without writing anything.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        ' Passes the chosen path and the field Dt, the time step from the constructor, because the
        ' DataTables built by the table methods are local.
        ImprimirTabla(SaveFileDialog1.FileName, Dt)
    End Sub

End Class
