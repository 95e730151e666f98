Imports DinamicaV3._0.ModuloGeneral
''' <summary>
''' Edits the stiffness of each oscillator and derives its mass from the period. Changes reach
''' ModuloGeneral only through Aceptar.
''' </summary>
Public Class FrmDefineK
    'Proposito de esta ventana
    ' Determinar la masa de un determinado combinación de resortes.
    ' Saber la Omega de las distintas combinaciones
    ' Obtener masas de forma inversa.

    Private DK() As Single      ' deflexiones
    Private DM() As Single      ' Masa
    Private DT() As Single      ' Periodos
    Private DW() As Single      ' OMEGAs 
    ''' <summary>
    ''' Filling the grid raises CellValueChanged. Until Load has finished, this flag keeps those
    ''' events from reloading the data.
    ''' </summary>
    Private Activar As Boolean = False    ' con esta variable se evita que se actualice el DRID al abrir la ventana.
    Private ObjetoData As ClaseValidacion
    Private NumOscil As Integer

    Public Sub New(ByVal NumeroOsciladores)
        InitializeComponent()
        NumOscil = NumeroOsciladores
    End Sub

    Private Sub FrmDefineK_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ObjetoData.DetenerValidacionDataGrid()
    End Sub

    Private Sub FrmDefineK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Created only once; FormClosing stops its validation.
        If ObjetoData Is Nothing Then ObjetoData = New ClaseValidacion(Me.DataGridView1, False, 0, False)
        PropiedadesIniciales()  ' carga constantes DM, DK=k, DW ,DT iniciales
        CreaDataGrid()                  ' Crea el DataGrid
        Activar = True                      ' Activa el DataGrids
    End Sub

    Private Sub PropiedadesIniciales()
        ' Arrays run 0..NumOscil with the oscillators at 1..NumOscil. The copies therefore move
        ' NumOscil + 1 items, and K1GL needs at least that many.
        ReDim DM(NumOscil), DK(NumOscil), DT(NumOscil), DW(NumOscil)
        Array.Copy(K1GL, DK, NumOscil + 1)
    End Sub

    Private Sub Calcular()
        For i As Integer = 1 To NumOscil
            ' w = 2π/T and m = k/w². Example: T = 0.5 s gives w ≈ 12.57 rad/s; with k = 1000, m ≈
            ' 6.33.
            DW(i) = CSng(2 * pi / Propiedades(i, 1))
            DM(i) = DK(i) / (DW(i) * DW(i))
        Next
    End Sub

    ' los valores iniciales de Peralte y Resorte ya se han cargado
    Private Sub CreaDataGrid()      ' CARGA 
        Calcular()
        Dim DtMasa As New DataTable
        DtMasa.Columns.Add(New DataColumn("Osc", GetType(System.String)))
        DtMasa.Columns.Add(New DataColumn("T", GetType(System.String)))
        DtMasa.Columns.Add(New DataColumn("w", GetType(System.String)))
        DtMasa.Columns.Add(New DataColumn("K", GetType(System.String)))
        DtMasa.Columns.Add(New DataColumn("M", GetType(System.String)))
        For i As Integer = 1 To NumOscil
            DtMasa.Rows.Add(i, Format(Propiedades(i, 1), "0.00"), Format(DW(i), "0.00"), Format(DK(i), "0.00E00"), Format(DM(i), "0.00E00"))
        Next
        FormatoTabla(DtMasa, DataGridView1)
    End Sub

    Private Sub FormatoTabla(ByVal Dt As DataTable, ByVal DataGrid As DataGridView)
        With DataGrid
            Try
                .DataSource = Nothing
            Catch ex As Exception
            End Try
            .BackgroundColor = Color.DarkGray        'Color de fondo del DataGridView
            .ForeColor = Color.MidnightBlue   'Color de los valores del DataGridView
            .GridColor = Color.RoyalBlue     'Color del grid (las tablas internas)
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End With
        DataGrid.DataSource = Dt
        DataGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For i As Integer = 1 To DataGrid.ColumnCount
            DataGrid.Columns(i - 1).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
        DataGrid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        DataGrid.RowHeadersVisible = False
        Dim i2 As Integer = 0

        ' Every column is made read-only, then only K (column 3) is reopened, so stiffness is the
        ' only user input.
        Do
            DataGrid.Columns(i2).ReadOnly = True
            i2 = i2 + 1
        Loop While i2 <= 4
        DataGrid.Columns(3).ReadOnly = False
        ' Sized to the header plus one row per oscillator, using the first row's height. This
        ' needs at least one row.
        DataGrid.Height = (NumOscil + 1) * (DataGridView1.Rows(0).Height) + 1
    End Sub

    Private Sub CargarDatos()
        For i As Integer = 1 To NumOscil
            ' Grid rows are 0-based while oscillators are 1-based. The text is parsed back, and M
            ' is then rebuilt from the edited K.
            DK(i) = CSng(Me.DataGridView1.Item(3, i - 1).Value)
        Next
        CreaDataGrid()  ' Permite No mantenerse en ña misma fila y Borrar el anterior Datagrid
    End Sub

    ' carga de datos------------------------------------------------------------------------

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Activar Then     ' solo si la variable es True
            ' Binding the grid again commits the edit being ended once more; Activar is off so
            ' that commit is no new change.
            Activar = False
            CargarDatos()
            Activar = True
        End If
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        ' Index 0 is copied along with every oscillator.
        Array.Copy(DM, ModuloGeneral.M1GL, NumOscil + 1)
        Array.Copy(DK, ModuloGeneral.K1GL, NumOscil + 1)
        Me.Close()
    End Sub

    Private Sub BtCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancelar.Click
        Me.Close()
    End Sub

End Class
