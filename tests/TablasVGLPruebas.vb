Imports DinamicaV3._0

Public Class TablasVGLPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana As FrmVGL
    Private ReadOnly Ruta As String = IO.Path.Combine(IO.Path.GetTempPath, "TablasVGL.txt")
    Private Falla As Exception
    ''' <summary>
    ''' Point 300 of the responses (row 299 of the tables), two seconds after the pulse.
    ''' </summary>
    Private Const P As Integer = 300

    Public Sub New()
        ' Six levels (the window's start), a unit pulse, then Run.
        Ventana = Abrir(Of FrmVGL)(Principal, Principal.MnVGL)
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Usar(Sub() Ventana.MnRun.PerformClick())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
    End Sub

    ''' <summary>
    ''' An answer that runs accion on the dialog, keeping what fails for the test, then closes the
    ''' dialog.
    ''' </summary>
    Private Function Dentro(Of T As Form)(ByVal accion As Action(Of T)) As Action(Of Form)
        Return Sub(Dialogo)
                   Try
                       accion(CType(Dialogo, T))
                   Catch ex As Exception
                       Falla = ex
                   Finally
                       Dialogo.Close()
                   End Try
               End Sub
    End Function

    ''' <summary>
    ''' Opens a dialog from the window's menu and runs accion in it; its save dialog, if any, is
    ''' answered with Ruta.
    ''' </summary>
    Private Sub EnDialogo(Of T As Form)(ByVal Opcion As ToolStripItem, ByVal accion As Action(Of T))
        Dim Dialogo As T = Nothing
        Falla = Nothing
        Usar(Sub() Opcion.PerformClick(),
             Dentro(Of T)(Sub(v)
                              Dialogo = v
                              accion(v)
                          End Sub),
             Archivo(Ruta))
        If Falla IsNot Nothing Then Throw Falla
    End Sub

    ''' <summary>
    ''' Types texto in the cell of row 0, column Columna, of a choice table and leaves the cell, as
    ''' a user does.
    ''' </summary>
    Private Sub Escribir(ByVal Tabla As DataGridView, ByVal Columna As Integer, ByVal Texto As String)
        Tabla.CurrentCell = Tabla(Columna, 0)
        Tabla.BeginEdit(True)
        Tabla.EditingControl.Text = Texto
        Tabla.EndEdit()
    End Sub

    ''' <summary>
    ''' The figures after the time in the line of a saved file that starts with Tiempo.
    ''' </summary>
    Private Function Linea(ByVal Archivo As String, ByVal Tiempo As String) As String()
        Return Cifras(IO.File.ReadAllLines(Archivo).First(Function(l) l.StartsWith(Tiempo & vbTab))).Skip(1).ToArray
    End Function

    Private Shared Function Cifras(ByVal Texto As String) As String()
        Return Texto.Split(vbTab).Select(Function(c) c.Trim).Where(Function(c) c <> "").ToArray
    End Function

    ''' <summary>
    ''' Checks the title of a column of a response table and the figure it shows at point P.
    ''' </summary>
    Private Shared Sub Columna(ByVal Tabla As DataGridView, ByVal Indice As Integer, ByVal Titulo As String, ByVal Valor As Double)
        Assert.Equal(Titulo, Tabla.Columns(Indice).HeaderText)
        Assert.Equal(Format(Valor, "0.0000E00"), Tabla(Indice, P - 1).Value)
    End Sub

    <Fact>
    Public Sub DatosDeRespuestaMuestranYGuardanLaRespuestaCalculada()
        Dim Grado2 As String = Ruta.Replace(".txt", " Grado 2.txt")
        Try
            EnDialogo(Of FrmVerRespuestas)(Ventana.MnDatosRespuesta,
                Sub(v)
                    v.NUDgl.Value = 2
                    For i = 1 To 4
                        Columna(v.DataGridResTotal, i, {"D", "V", "Ar", "Aa"}(i - 1) & " 2", RespuestaVGL(i)(2)(P))
                    Next
                    Columna(v.DataGridViewResTipo, 3, "Desplazamiento 3", Dvgl(3)(P))
                    ' Level 1 (NUDmodo) in mode 2: phi(1, 2) * Gamma(2) * q2(t).
                    Columna(v.DataGridModo, 2, "Desplazamiento 1 modo2", auxD(2)(P) * Fi(1, 2) * FP(2, 1))
                    Columna(v.DataGridCortante, 5, "Fv 5", FuerzasV(5)(P))
                    Assert.Equal(Format(ConstantesVGL(3, 6), "0.00000E00"), v.DataGridConstantes(3, 5).Value)
                    v.TabControl1.SelectedTab = v.TabPage1
                    v.BtRespTotal.PerformClick()
                End Sub)
            ' One file per level; point P is written at time P * 0.01 s.
            Assert.Equal({Dvgl(2)(P), Vvgl(2)(P), Arvgl(2)(P), Aavgl(2)(P)}.Select(Function(x) x.ToString("0.0000E+00")), Linea(Grado2, "3.000"))
            EnDialogo(Of FrmVerRespuestas)(Ventana.MnDatosRespuesta,
                Sub(v)
                    v.TabControl1.SelectedTab = v.TabPage4
                    v.BtRespCortante.PerformClick()
                End Sub)
            ' The shears of every level; point P is written at time (P - 1) * 0.01 s.
            Assert.Equal(Enumerable.Range(1, NGL).Select(Function(n) FuerzasV(n)(P).ToString("0.0000E+00")), Linea(Ruta, "2.990"))
        Finally
            For Each Escrito In IO.Directory.GetFiles(IO.Path.GetTempPath, "TablasVGL*.txt")
                IO.File.Delete(Escrito)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub LasTablasDeEleccionRechazanLoQueNoEsUnNivelYDevuelvenElValor()
        EnDialogo(Of FrmVerRespuestas)(Ventana.MnDatosRespuesta,
            Sub(v)
                For Each Tabla In {v.DataGridDatosTipo, v.DataGridDatosModo, v.DataGridDatosFv}
                    Mensajes.Clear()
                    For Each Texto In {"abc", "0", "7", "3"}
                        Escribir(Tabla, 1, Texto)
                        Assert.Equal("2", Tabla(1, 0).Value)
                    Next
                    Assert.Equal({"El dato no es un valor númerico", "El valor MÍNIMO es: 1", "El valor MÁXIMO es: 6", "No se pueden repetir los valores en la tabla"}, Mensajes)
                Next
                Columna(v.DataGridViewResTipo, 2, "Desplazamiento 2", Dvgl(2)(P))
            End Sub)
    End Sub

    <Fact>
    Public Sub LasTablasSiguenLaEleccion()
        EnDialogo(Of FrmVerRespuestas)(Ventana.MnDatosRespuesta,
            Sub(v)
                Escribir(v.DataGridDatosTipo, 1, "6")
                v.CbTipo.SelectedIndex = 1
                Columna(v.DataGridViewResTipo, 2, "Velocidad 6", Vvgl(6)(P))
                v.NUDmodo.Value = 3
                Escribir(v.DataGridDatosModo, 0, "6")
                Columna(v.DataGridModo, 1, "Desplazamiento 3 modo6", auxD(6)(P) * Fi(3, 6) * FP(6, 1))
                Escribir(v.DataGridDatosFv, 4, "6")
                Columna(v.DataGridCortante, 5, "Fv 6", FuerzasV(6)(P))
            End Sub)
    End Sub

    <Fact>
    Public Sub TablasDePropiedadesMuestranCopianYGuardanLoCalculado()
        Try
            EnDialogo(Of Frmtexto)(Ventana.MnTablaPropiedades2,
                Sub(v)
                    Dim Celda = Function(Tabla As Integer, Columna As Integer, Fila As Integer)
                                    v.ComboBox1.SelectedIndex = Tabla
                                    Return v.DataGridView1(Columna, Fila).Value
                                End Function
                    Assert.Equal(Format(MasaVGL(3, 3), "0.0000"), Celda(0, 2, 2))
                    Assert.Equal(CStr(KVGL(2, 3)), Celda(1, 2, 1))
                    Assert.Equal(Format(Tvgl(2), "0.000"), Celda(2, 0, 1))
                    Assert.Equal(Format(OmegasVGL(2), "0.000"), Celda(2, 1, 1))
                    Assert.Equal(CStr(XhiVGL(4)), Celda(3, 0, 3))
                    Assert.Equal(Format(Fi(5, 3), "0.0000"), Celda(4, 2, 4))
                    Assert.Equal(Format(FP(2, 1), "0.0000"), Celda(5, 0, 1))
                    Assert.Equal(CStr(Vj(6, 1)), Celda(6, 0, 5))
                    v.ComboBox1.SelectedIndex = 4
                    v.DataGridView1.ClearSelection()
                    v.DataGridView1(2, 4).Selected = True
                    v.CopiarToolStripMenuItem.PerformClick()
                    Assert.Equal(Format(Fi(5, 3), "0.0000"), Clipboard.GetText)
                    v.ToolStripGuardar.PerformClick()
                End Sub)
            ' Below each title: the period and frequency of mode 2, and level 2 in every mode.
            Dim Lineas As String() = IO.File.ReadAllLines(Ruta)
            Assert.Equal({Format(Tvgl(2), "0.000"), Format(OmegasVGL(2), "0.000")}, Cifras(Lineas(Array.IndexOf(Lineas, "Vectores de Periodos y Frecuencias") + 3)))
            Assert.Equal(Enumerable.Range(1, NGL).Select(Function(k) Fi(2, k).ToString("0.000")), Cifras(Lineas(Array.IndexOf(Lineas, "Modos de Vibrar Normalizados") + 2)))
        Finally
            IO.File.Delete(Ruta)
        End Try
    End Sub
End Class
