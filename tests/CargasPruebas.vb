Imports DinamicaV3._0

''' <summary>
''' The loads that come through dialogs (Senoide, Arbitraria, stored records), run from the load
''' menu of both windows.
''' </summary>
Public Class CargasPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana1GL As Frm1GL
    Private ReadOnly VentanaVGL As FrmVGL
    ''' <summary>
    ''' Two columns of 300 rows: the row number, then 0.5; both are written exactly as records.
    ''' </summary>
    Private ReadOnly Datos As String = IO.Path.Combine(IO.Path.GetTempPath, "CargasPrueba.txt")

    Public Sub New()
        Ventana1GL = Abrir(Of Frm1GL)(Principal, Principal.Mn1GL)
        VentanaVGL = Abrir(Of FrmVGL)(Principal, Principal.MnVGL)
        IO.File.WriteAllLines(Datos, Enumerable.Range(1, 300).Select(Function(i) i & vbTab & "0.5"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
        IO.File.Delete(Datos)
        For Each Registro In IO.Directory.GetFiles(Registros, "CargasPrueba*")
            IO.File.Delete(Registro)
        Next
    End Sub

    Private ReadOnly Property Registros As String
        Get
            Return IO.Path.Combine(PathRegistros, "Registros")
        End Get
    End Property

    Private Shared Function Señal(ByVal Ventana As Form) As Double()
        Return CType(Campo(Ventana, "DatosGraficaSeñal"), Double())
    End Function

    ''' <summary>
    ''' Answers Arbitraria of that window, then the forms that follow. Mono shows FrmLeerArchivo as
    ''' modal while its Load opens the file dialog, so it comes first and is answered once shown;
    ''' the file dialog gets the path.
    ''' </summary>
    Private Shared Function Arbitraria(ByVal Ventana As Form, ByVal Ruta As String, ByVal Respuesta As Action(Of Form),
                                       ByVal ParamArray Siguientes() As Action(Of Form)) As Action(Of Form)()
        Dim Dialogo As FrmLeerArchivo = CType(Campo(Ventana, "FormLeerArchivo"), FrmLeerArchivo)
        Dim Mostrado As Action(Of Form) = Sub(f) AddHandler Dialogo.Shown, Sub() Respuesta(Dialogo)
        Return {Mostrado, Archivo(Ruta)}.Concat(Siguientes).ToArray
    End Function

    ''' <summary>
    ''' Fills FrmLeerArchivo (number of columns, column to draw, time step, Base de datos) and
    ''' accepts it.
    ''' </summary>
    Private Shared Function Leer(ByVal Columnas As Integer, ByVal Columna As Integer, ByVal BaseDatos As Boolean) As Action(Of Form)
        Return Sub(f)
                   Dim Dialogo As FrmLeerArchivo = CType(f, FrmLeerArchivo)
                   Dialogo.NUDColumnas.Value = Columnas
                   Dialogo.NUDDibujar.Value = Columna
                   Dialogo.TbDeltaT.Text = "0.02"
                   Dialogo.ChBaseDatos.Checked = BaseDatos
                   Dialogo.BtnAceptar.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Run in FrmVGL: with every mode superposed, the absolute acceleration of each level exceeds
    ''' the relative one by the load at every point.
    ''' </summary>
    Private Sub CorrerVGL()
        Usar(Sub() VentanaVGL.MnRun.PerformClick())
        Dim Carga() As Double = Señal(VentanaVGL)
        For Each k In {2, 37, Carga.Length - 1}
            Assert.Equal(Carga(k), Aavgl(NGL)(k) - Arvgl(NGL)(k), 0.000001)
        Next
    End Sub

    ''' <summary>
    ''' Types a new name in the editor that Cambiar nombre opens over a list, then leaves it, as a
    ''' click elsewhere does; Mono moves the focus through its message queue.
    ''' </summary>
    Private Shared Sub Renombrar(ByVal Dialogo As FrmBasedatos, ByVal Menu As ToolStripMenuItem, ByVal Editor As String, ByVal Nombre As String)
        Menu.PerformClick()
        Application.DoEvents()
        CType(Campo(Dialogo, Editor), TextBox).Text = Nombre
        Dialogo.TCOpciones.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Arbitraria of Frm1GL with Base de datos: both columns of Datos go to the list to store, the
    ''' second is selected, and pasos go on in FrmBasedatos.
    ''' </summary>
    Private Function Guardar(ByVal Pasos As Action(Of FrmBasedatos)) As Action(Of Form)()
        Return Arbitraria(Ventana1GL, Datos, Leer(2, 2, True),
                          Sub(f)
                                    Dim Dialogo As FrmBasedatos = CType(f, FrmBasedatos)
                                    Dialogo.BtPasatodos.PerformClick()
                                    Dialogo.LBSeñales.SelectedIndex = 1
                                    Pasos(Dialogo)
                                End Sub)
    End Function

    ''' <summary>
    ''' Ver registros of Frm1GL: selects the record, then pasos go on in FrmBasedatos. Returns the
    ''' properties shown for the record.
    ''' </summary>
    Private Function VerRegistros(ByVal Registro As String, ByVal Pasos As Action(Of FrmBasedatos)) As String
        Dim Propiedades As String = ""
        Usar(Sub() Ventana1GL.MnVerRegistros.PerformClick(),
             Sub(f)
                       Dim Dialogo As FrmBasedatos = CType(f, FrmBasedatos)
                       Dialogo.LBRegistros.SelectedItem = Registro
                       Propiedades = Dialogo.LbPropiedades.Text
                       Pasos(Dialogo)
                   End Sub)
        Return Propiedades
    End Function

    <Fact>
    Public Sub SenoideDaLaCargaYSuRespuestaEnAmbasVentanas()
        Dim Seno As Action(Of Form) = Sub(f)
                                          Dim Dialogo As FrmSenoide = CType(f, FrmSenoide)
                                          Dialogo.TbAmplitud.Text = "2"
                                          Dialogo.TbDuracion.Text = "2"
                                          Dialogo.TbPeriodo.Text = "0.5"
                                          Dialogo.TbDeltaT.Text = "0.005"
                                          Dialogo.BtnAceptar.PerformClick()
                                      End Sub
        Usar(Sub() Ventana1GL.MnSenoide.PerformClick(), Seno)
        Usar(Sub() VentanaVGL.MnSenoide.PerformClick(), Seno)

        ' 2 s / 0.005 s = 400 points of 2 sin(4 pi t), t = (i - 1) * 0.005.
        For Each Ventana As Form In {Ventana1GL, VentanaVGL}
            Assert.Equal(400, Señal(Ventana).Length - 1)
            Assert.Equal(2 * Math.Sin(4 * Math.PI * 0.005 * 99), Señal(Ventana)(100), 0.000001)
        Next
        ' Oscillator 1 (T = 1 s, Xhi = 0.05) from rest: x'' + 2 xi w x' + w^2 x = -2 sin(W t).
        Dim w As Double = 2 * Math.PI, xi As Double = 0.05, Wc As Double = 4 * Math.PI, A As Double = 2
        Dim wd As Double = w * Math.Sqrt(1 - xi * xi), D As Double = (w * w - Wc * Wc) ^ 2 + (2 * xi * w * Wc) ^ 2
        Dim C1 As Double = -A / D * 2 * xi * w * Wc
        Dim C2 As Double = (xi * w * C1 + A / D * (w * w - Wc * Wc) * Wc) / wd
        For Each i In {50, 161, 400}
            Dim t As Double = (i - 1) * 0.005
            Dim Esperado As Double = -A / D * ((w * w - Wc * Wc) * Math.Sin(Wc * t) - 2 * xi * w * Wc * Math.Cos(Wc * t)) +
                                     Math.Exp(-xi * w * t) * (C1 * Math.Cos(wd * t) + C2 * Math.Sin(wd * t))
            Assert.Equal(Esperado, RX1(i), 0.00005)
        Next
        Assert.True(Ventana1GL.MnSenoide.Checked)
        CorrerVGL()
    End Sub

    <Fact>
    Public Sub SenoideRehusaValoresCeroYPuntosFueraDeRango()
        Usar(Sub() Ventana1GL.MnPulso.PerformClick())
        Dim Abierto As New List(Of Boolean)
        Usar(Sub() Ventana1GL.MnSenoide.PerformClick(),
             Sub(f)
                 Dim Dialogo As FrmSenoide = CType(f, FrmSenoide)
                 Dialogo.TbAmplitud.Text = "0"
                 Dialogo.BtnAceptar.PerformClick()
                 Abierto.Add(Dialogo.Visible)
                 Dialogo.TbAmplitud.Text = "1"
                 Dialogo.TbDuracion.Text = "0.3"
                 Dialogo.BtnAceptar.PerformClick()
                 Abierto.Add(Dialogo.Visible)
                 Dialogo.TbDuracion.Text = "200"
                 Dialogo.BtnAceptar.PerformClick()
                 Abierto.Add(Dialogo.Visible)
                 Dialogo.BtnCancelar.PerformClick()
             End Sub)

        Assert.Equal({True, True, True}, Abierto)
        Assert.Equal(3, Mensajes.Count)
        Assert.Equal("Ninguno de los datos puede ser menor o igual a CERO", Mensajes(0))
        Assert.StartsWith("Número de puntos: 30" & vbNewLine, Mensajes(1))
        Assert.StartsWith("Número de puntos: 20000" & vbNewLine, Mensajes(2))
        ' Cancel keeps the pulse of 2000 points.
        Assert.True(Ventana1GL.MnPulso.Checked)
        Assert.Equal(2000, Señal(Ventana1GL).Length - 1)
    End Sub

    <Fact>
    Public Sub ArbitrariaCargaLaColumnaElegidaEnAmbasVentanas()
        Dim Lineas As Integer
        Usar(Sub() Ventana1GL.MnArbitraria.PerformClick(), Arbitraria(Ventana1GL, Datos,
             Sub(f)
                 Lineas = CType(f, FrmLeerArchivo).RichTextBox1.Lines.Length
                 Leer(2, 2, False)(f)
             End Sub))
        Usar(Sub() VentanaVGL.MnArbitraria.PerformClick(), Arbitraria(VentanaVGL, Datos, Leer(2, 1, False)))

        Assert.Equal(300, Lineas)
        Assert.Equal(Enumerable.Repeat(0.5, 300), Señal(Ventana1GL).Skip(1))
        Assert.Equal(Enumerable.Range(1, 300).Select(Function(i) CDbl(i)), Señal(VentanaVGL).Skip(1))
        ' Oscillator 1 (T = 1 s, Xhi = 0.05) from rest under the constant load 0.5 (the method is
        ' exact for it): x = -0.5 / w^2 * (1 - e^(-xi w t) (cos wd t + xi w / wd sin wd t)).
        Dim w As Double = 2 * Math.PI, xi As Double = 0.05, wd As Double = w * Math.Sqrt(1 - xi * xi)
        For Each i In {2, 77, 300}
            Dim t As Double = (i - 1) * 0.02
            Assert.Equal(-0.5 / (w * w) * (1 - Math.Exp(-xi * w * t) * (Math.Cos(wd * t) + xi * w / wd * Math.Sin(wd * t))), RX1(i), 0.000000001)
        Next
        Assert.True(Ventana1GL.MnArbitraria.Checked)
        CorrerVGL()
    End Sub

    <Fact>
    Public Sub ArbitrariaRehusaDatosNoNumericosPocosValoresYPasoCero()
        Dim Ruta As String = IO.Path.Combine(IO.Path.GetTempPath, "CargasPrueba letras.txt")
        IO.File.WriteAllLines(Ruta, Enumerable.Repeat("1.5", 30).Concat({"abc"}).Concat(Enumerable.Repeat("1.5", 100)))
        Usar(Sub() Ventana1GL.MnPulso.PerformClick())
        Dim Abierto As New List(Of Boolean)
        Try
            Usar(Sub() Ventana1GL.MnArbitraria.PerformClick(), Arbitraria(Ventana1GL, Ruta,
                 Sub(f)
                     Dim Dialogo As FrmLeerArchivo = CType(f, FrmLeerArchivo)
                     Dialogo.BtnAceptar.PerformClick()
                     Abierto.Add(Dialogo.Visible)
                     ' The lines are edited in the dialog, as its note asks, and read again.
                     Dialogo.RichTextBox1.Lines = Enumerable.Repeat("1.5", 20).ToArray
                     Dialogo.BtnAceptar.PerformClick()
                     Abierto.Add(Dialogo.Visible)
                     Dialogo.RichTextBox1.Lines = Enumerable.Repeat("1.5", 100).ToArray
                     Dialogo.TbDeltaT.Text = "0"
                     Dialogo.BtnAceptar.PerformClick()
                     Abierto.Add(Dialogo.Visible)
                     Dialogo.BtnCancelar.PerformClick()
                 End Sub))
        Finally
            IO.File.Delete(Ruta)
        End Try

        Assert.Equal({True, True, True}, Abierto)
        Assert.Equal({"Se interrumpió la lectura debido a que se encontraron datos NO numéricos" & vbNewLine &
                      "Datos cargados: 30" & vbNewLine & "No se pueden cargar señales con menos de 50 puntos",
                      "La señal debe de contener mínimo 50 puntos",
                      "El intervalo de tiempo no puede ser CERO"}, Mensajes)
        Assert.True(Ventana1GL.MnPulso.Checked)
        Assert.Equal(2000, Señal(Ventana1GL).Length - 1)
    End Sub

    <Fact>
    Public Sub RegistrosSeGuardanMuestranRenombranBorranYCargan()
        ' Arbitraria with Base de datos: both columns are stored, the second renamed.
        Usar(Sub() Ventana1GL.MnArbitraria.PerformClick(),
             Guardar(Sub(Dialogo)
                         Renombrar(Dialogo, Dialogo.MnCambiarNombre, "_TextBox1", "CargasPrueba B")
                         Dialogo.TextBox3.Text = "g"
                         Dialogo.BtnAceptar.PerformClick()
                     End Sub))
        Dim Guardado() As String = IO.File.ReadAllLines(IO.Path.Combine(Registros, "CargasPrueba B.txt"))
        Assert.Equal({"0.02", "300", "g"}, Guardado.Take(3))
        Assert.Equal(Enumerable.Repeat(0.5, 300), Guardado.Skip(3).Select(Function(l) Val(l)))

        ' The Base de datos list of FrmVGL loads it.
        Usar(Sub() VentanaVGL.MnTipodeCarga.PerformClick())
        Assert.Contains("CargasPrueba C-1", VentanaVGL.MnBaseDatosCombo.Items.Cast(Of String))
        Usar(Sub() VentanaVGL.MnBaseDatosCombo.SelectedItem = "CargasPrueba B")
        Assert.Equal(Enumerable.Repeat(0.5, 300), Señal(VentanaVGL).Skip(1))
        Assert.Equal(0.02F, CType(Campo(VentanaVGL, "deltaT"), Single))
        CorrerVGL()

        ' Ver registros of Frm1GL: properties, rename, delete, and load the one selected.
        Dim Propiedades As String = VerRegistros("CargasPrueba C-1",
            Sub(Dialogo)
                Renombrar(Dialogo, Dialogo.MnCambiarNombre2, "_TextBox2", "CargasPrueba A")
                Dialogo.LBRegistros.SelectedItem = "CargasPrueba B"
                Dialogo.MnBorrarUno.PerformClick()
                Dialogo.LBRegistros.SelectedItem = "CargasPrueba A"
                Dialogo.BtnSeleccionar.PerformClick()
            End Sub)
        Assert.Contains("Número de puntos : 300", Propiedades)
        Assert.Contains("Delta T : 0.02", Propiedades)
        Assert.Contains("Fecha de creación", Propiedades)
        Assert.Contains("Unidades : g", Propiedades)
        Assert.Equal({"CargasPrueba A.txt"}, IO.Directory.GetFiles(Registros, "CargasPrueba*").Select(Function(r) IO.Path.GetFileName(r)))
        Assert.Equal(Enumerable.Range(1, 300).Select(Function(i) CDbl(i)), Señal(Ventana1GL).Skip(1))
        Assert.True(Ventana1GL.MnBaseDatos.Checked)
    End Sub

    <Fact>
    Public Sub RegistrosRehusanNombresRepetidosOInvalidosYRegistrosMalFormados()
        Dim Nombres As New List(Of String)
        Usar(Sub() Ventana1GL.MnArbitraria.PerformClick(),
             Guardar(Sub(Dialogo)
                         Renombrar(Dialogo, Dialogo.MnCambiarNombre, "_TextBox1", "CargasPrueba C-1")
                         Renombrar(Dialogo, Dialogo.MnCambiarNombre, "_TextBox1", "Sintetico")
                         Nombres.AddRange(Dialogo.LBSeñales.Items.Cast(Of String))
                         Dialogo.BtnCancelar.PerformClick()
                     End Sub))
        Assert.Equal({"No se puede repetir el nombre de un registro", "Ya existe un registro con ese nombre, ¿desea sustituirlo?"}, Mensajes)
        Assert.Equal({"CargasPrueba C-1", "CargasPrueba C-2"}, Nombres)
        Assert.Empty(IO.Directory.GetFiles(Registros, "CargasPrueba*"))

        ' Pasar todos (here from FrmVGL) refuses the name of a stored record too, and moves the
        ' other column.
        Dim Existente As String = IO.Path.Combine(Registros, "CargasPrueba C-1.txt")
        IO.File.WriteAllLines(Existente, {"0.02", "300", "g"}.Concat(Enumerable.Repeat("7", 300)))
        Nombres.Clear()
        Usar(Sub() VentanaVGL.MnArbitraria.PerformClick(), Arbitraria(VentanaVGL, Datos, Leer(2, 2, True),
             Sub(f)
                 Dim Dialogo As FrmBasedatos = CType(f, FrmBasedatos)
                 Dialogo.BtPasatodos.PerformClick()
                 Nombres.AddRange(Dialogo.LBSeñales.Items.Cast(Of String))
                 Dialogo.BtnAceptar.PerformClick()
             End Sub))
        Assert.Equal({"Ya existe un registro con ese nombre, ¿desea sustituirlo?"}, Mensajes)
        Assert.Equal({"CargasPrueba C-2"}, Nombres)
        Assert.Equal("7", IO.File.ReadAllLines(Existente)(3))
        Assert.True(IO.File.Exists(IO.Path.Combine(Registros, "CargasPrueba C-2.txt")))

        IO.File.WriteAllLines(IO.Path.Combine(Registros, "CargasPrueba malo.txt"), {"hola", "mundo"})
        ' A time step of zero, and fewer values than the points declared.
        IO.File.WriteAllLines(IO.Path.Combine(Registros, "CargasPrueba cero.txt"), {"0", "300", "g"}.Concat(Enumerable.Repeat("1", 300)))
        IO.File.WriteAllLines(IO.Path.Combine(Registros, "CargasPrueba corto.txt"), {"0.02", "300", "g"}.Concat(Enumerable.Repeat("1", 100)))
        Dim Propiedades As String = VerRegistros("CargasPrueba malo",
            Sub(Dialogo)
                Renombrar(Dialogo, Dialogo.MnCambiarNombre2, "_TextBox2", "Sintetico")
                Renombrar(Dialogo, Dialogo.MnCambiarNombre2, "_TextBox2", "CargasPrueba/a")
                Dialogo.BtnSeleccionar.PerformClick()
            End Sub)
        Assert.Equal("El Registro no tiene el formato correcto ", Propiedades)
        Assert.Equal({"Nombre del registro no válido", "Nombre del registro no válido"}, Mensajes)
        Assert.True(IO.File.Exists(IO.Path.Combine(Registros, "CargasPrueba malo.txt")))

        ' The malformed record is refused from the list, and a good one loads after it.
        For Each Ventana As Form In {Ventana1GL, VentanaVGL}
            Dim Menu As ToolStripMenuItem = CType(Campo(Ventana, "_MnTipodeCarga"), ToolStripMenuItem)
            Dim Lista As ToolStripComboBox = CType(Campo(Ventana, "_MnBaseDatosCombo"), ToolStripComboBox)
            Usar(Sub() Menu.PerformClick())
            Usar(Sub() Lista.SelectedItem = "CargasPrueba malo")
            Assert.Equal({"No se puede cargar la señal debido a un error en el registro "}, Mensajes)
            Usar(Sub() Lista.SelectedItem = "Sintetico")
            Assert.Empty(Mensajes)
            Assert.Equal(1000, Señal(Ventana).Length - 1)
            ' A refused record leaves the loaded signal, its time step and its points as they were.
            For Each Registro In {"CargasPrueba cero", "CargasPrueba corto"}
                Usar(Sub() Lista.SelectedItem = Registro)
                Assert.Equal({"No se puede cargar la señal debido a un error en el registro "}, Mensajes)
                Assert.Equal(1000, Señal(Ventana).Length - 1)
                Assert.Equal({0.01F, 1000.0F}, {CType(Campo(Ventana, "deltaT"), Single), CType(Campo(Ventana, "maxpuntos"), Integer)})
            Next
        Next
        VerRegistros("CargasPrueba corto", Sub(Dialogo) Dialogo.BtnSeleccionar.PerformClick())
        Assert.Equal(1000, Señal(Ventana1GL).Length - 1)
        Assert.Equal(1000, CType(Campo(Ventana1GL, "maxpuntos"), Integer))
    End Sub
End Class
