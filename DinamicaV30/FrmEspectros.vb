''' <summary>
''' Periods and groups of the response spectra. The values are read only when OpcionAceptar is
''' True; ListPuntos and DatosIniciales are used from index 1.
''' </summary>
Public Class FrmEspectros
    Private Aceptar As Boolean
    Private Ti, Tf, Intervalo As Single
    Private Puntos As Integer
    Private Lista() As Single
    Private Datos(,) As Double
    Private Grupos As New DataTable
    Private ObjetoData As ClaseValidacion

    Public Function OpcionAceptar() As Boolean
        Return Aceptar
    End Function
    Public Function PeriodoInicial() As Single
        Return Ti
    End Function
    Public Function PeriodoFinal() As Single
        Return Tf
    End Function
    Public Function IntervaloDT() As Single
        Return Intervalo
    End Function
    Public Function NumeroPuntos() As Integer
        Return Puntos
    End Function
    Public Function ListPuntos() As Single()
        Return Lista
    End Function
    Public Function BloquesEspectros() As Integer
        Return CInt(NUDGrupos.Value)
    End Function
    ''' <summary>
    ''' Xhi, Xo and Vo of each group, in columns 1 to 3.
    ''' </summary>
    Public Function DatosIniciales() As Double(,)
        Return Datos
    End Function

    Private Sub FrmEspectros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ObjetoData Is Nothing Then
            ObjetoData = New ClaseValidacion(DataGridView1, False, False)
            Dim Validacion As ClaseValidacion
            For Each Caja As TextBox In New TextBox() {TbPeriodoInicial, TbPeriodoFinal, TbIntervalo}
                Validacion = New ClaseValidacion(Caja, "0.123456789")
            Next
            Grupos.Columns.Add(New DataColumn("Grupo", GetType(String)))
            Grupos.Columns.Add(New DataColumn("Xhi", GetType(String)))
            Grupos.Columns.Add(New DataColumn("Xo", GetType(String)))
            Grupos.Columns.Add(New DataColumn("Vo", GetType(String)))
            DataGridView1.DataSource = Grupos
            AddHandler NUDGrupos.ValueChanged, AddressOf NUDGrupos_ValueChanged
            NUDGrupos_ValueChanged(NUDGrupos, e)
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.RowHeadersVisible = False
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        ' Reset on every showing, so closing by any way but Aceptar reports not accepted.
        Aceptar = False
    End Sub

    Private Sub NUDGrupos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Do While Grupos.Rows.Count < NUDGrupos.Value
            Grupos.Rows.Add(Grupos.Rows.Count + 1, 0.05, 0, 0)
        Loop
        Do While Grupos.Rows.Count > NUDGrupos.Value
            Grupos.Rows.RemoveAt(Grupos.Rows.Count - 1)
        Loop
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim Bloques As Integer = CInt(NUDGrupos.Value)
        Dim Inicial As Single = CSng(TbPeriodoInicial.Text)
        Dim Final As Single = CSng(TbPeriodoFinal.Text)
        Dim Paso As Single = CSng(TbIntervalo.Text)
        If Inicial <= 0 Or Paso <= 0 Or Final <= Inicial Then
            MsgBox("Los periodos y el intervalo deben ser mayores que CERO, y el periodo final mayor que el inicial", MsgBoxStyle.Exclamation, version)
            Exit Sub
        End If
        ReDim Datos(Bloques, 3)
        For i As Integer = 1 To Bloques
            For j As Integer = 1 To 3
                Datos(i, j) = CDbl(DataGridView1.Item(j, i - 1).Value)
            Next
            If Datos(i, 1) < 0 Or Datos(i, 1) >= 1 Then
                MsgBox("Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1", MsgBoxStyle.Exclamation, version)
                Exit Sub
            End If
        Next
        ' Set only now, so that a refused entry keeps the periods last accepted (FrmVGL reads them
        ' when a mass is clicked).
        Ti = Inicial
        Tf = Final
        Intervalo = Paso
        ' The small allowance keeps a final period that the interval reaches exactly.
        Puntos = CInt(Math.Floor((Tf - Ti) / Intervalo + 0.001)) + 1
        ReDim Lista(Puntos)
        For k As Integer = 1 To Puntos
            Lista(k) = Ti + (k - 1) * Intervalo
        Next
        Aceptar = True
        Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Aceptar = False
        Close()
    End Sub
End Class
