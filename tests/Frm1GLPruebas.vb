' Drives the one-degree-of-freedom oscillator window through its menus, grid cells and buttons, as
' a user would. It then checks the shared response arrays (RX1, RX2, RX3, Respuestas, K1GL, M1GL)
' against closed-form damped-oscillator formulas, and reads the window's private fields by name.
' Each test instance builds its own main form and opens Frm1GL from that form's menu. Dispose
' closes the main form and puts back the Propiedades and K1GL arrays cloned when the instance was
' created, so edits made by one test don't reach the next.
Imports DinamicaV3._0

Public Class Frm1GLPruebas
    Implements IDisposable

    Private ReadOnly Principal As New FrmPrincipal
    Private ReadOnly Ventana As Frm1GL
    ''' <summary>
    ''' Field initializers run before the constructor body, so this copy is taken before the window
    ''' opens and holds the values every test starts from.
    ''' </summary>
    Private ReadOnly PropiedadesIniciales As Double(,) = CType(Propiedades.Clone, Double(,))
    Private ReadOnly KIniciales As Single() = CType(K1GL.Clone, Single())

    Public Sub New()
        Ventana = Abrir(Of Frm1GL)(Principal, Principal.Mn1GL)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Principal.Close()
        Principal.Dispose()
        ' Restored after the forms are closed, so no window handler can write into the arrays
        ' after they are put back.
        Propiedades = PropiedadesIniciales
        K1GL = KIniciales
    End Sub

    ''' <summary>
    ''' The cell is made current first so the value is written as an edit of the current cell;
    ''' arguments go column first, as DataGridView.Item expects.
    ''' </summary>
    Private Sub Editar(ByVal Columna As Integer, ByVal Fila As Integer, ByVal Valor As String)
        Ventana.DataGrid2.CurrentCell = Ventana.DataGrid2.Item(Columna, Fila)
        Usar(Sub() Ventana.DataGrid2.Item(Columna, Fila).Value = Valor)
    End Sub

    <Fact>
    Public Sub VibracionLibreDecaeComoLaFormaCerrada()
        Usar(Sub() Ventana.MnVibracionLibre.PerformClick())
        ' Oscillator 1: T = 1 s, Xhi = 0.05, from Xo = 1 and Vo = 1; sample i is t = (i - 1) * 0.01.
        Dim w As Double = 2 * Math.PI, xi As Double = 0.05, wd As Double = w * Math.Sqrt(1 - xi * xi)
        ' Sample 1 is t = 0, where the formula gives exactly Xo = 1; sample 600 is t = 5.99 s,
        ' late in the decay.
        For Each i In {1, 50, 137, 600}
            Dim t As Double = (i - 1) * 0.01
            ' For Xo = Vo = 1 the closed form is e^(-xi w t)(cos wd t + (Vo + xi w Xo)/wd sin wd
            ' t), with w = 2π and wd ≈ 6.2753.
            Dim Esperado As Double = Math.Exp(-xi * w * t) * (Math.Cos(wd * t) + (1 + xi * w) / wd * Math.Sin(wd * t))
            Assert.Equal(Esperado, RX1(i), 5)
        Next
        Assert.True(Ventana.MnVibracionLibre.Checked)
    End Sub

    <Fact>
    Public Sub CadaCargaCalculaYDibujaYQuedaMarcada()
        For Each Carga In {Ventana.MnPulso, Ventana.MnTriangular, Ventana.MnVibracionLibre}
            Usar(Sub() Carga.PerformClick())
            ' Exactly one item of the load menu may be checked, and it must be the one just
            ' clicked.
            Assert.Equal({Carga}, Ventana.MnTipodeCarga.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(c) c.Checked))
            Assert.NotNull(CType(Campo(Ventana, "CapaOscilador"), PictureBox())(3).Image)
        Next
        ' The pulse is a unit ground acceleration at sample 100 (t = 0.99 s) spread over two steps
        ' of 0.01 s, so long after it oscillator 1 moves as -0.01 times its impulse response.
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Dim w As Double = 2 * Math.PI, wd As Double = w * Math.Sqrt(1 - 0.05 ^ 2), t As Double = 3 - 0.99
        ' Sample 301 is t = 3 s, so the time since the pulse is 3 - 0.99 = 2.01 s.
        Assert.Equal(-0.01 * Math.Exp(-0.05 * w * t) * Math.Sin(wd * t) / wd, RX1(301), 5)
        ' The shear of oscillator 2 must equal its stiffness times its displacement exactly, with
        ' no rounding allowed.
        Assert.Equal(K1GL(2) * RX2(301), CType(Respuestas(10), Double())(301))
    End Sub

    <Fact>
    Public Sub LaTablaRecalculaYRechazaPeriodoYAmortiguamientoFueraDeRango()
        Usar(Sub() Ventana.MnVibracionLibre.PerformClick())
        Dim Anterior As Double = RX2(200)
        ' Grid row r maps to Propiedades(r + 1, column), so row 1 column 1 is the period of
        ' oscillator 2.
        Editar(1, 1, "1.5")
        Assert.Equal(1.5, Propiedades(2, 1))
        Assert.NotEqual(Anterior, RX2(200))

        Editar(1, 0, "0")
        Assert.Equal({"El periodo no puede ser menor o igual a CERO"}, Mensajes)
        ' A rejected value is replaced in the cell by the previous one, here the period 1.
        Assert.Equal("1", Ventana.DataGrid2.Item(1, 0).Value.ToString)
        Editar(2, 2, "1")
        Assert.Equal({"Los valores del amortiguamiento deben estar dentro del rango de 0 < Xhi < 1"}, Mensajes)
        Assert.Equal(0.05, CDbl(Ventana.DataGrid2.Item(2, 2).Value))
        Assert.Equal(0.05, Propiedades(3, 2))
    End Sub

    ''' <summary>
    ''' Reads a non-public field of the window through Campo and casts it to T.
    ''' </summary>
    Private Function Privado(Of T)(ByVal Nombre As String) As T
        Return CType(Campo(Ventana, Nombre), T)
    End Function

    <Fact>
    Public Sub LasGraficasSiguenSuEleccionYLaMismaEscala()
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Ventana.NUDGraficasAct.Value = 2
        ' With two graphs active, the third area is hidden.
        Assert.False(Privado(Of PictureBox())("AreaGrafica")(3).Visible)
        Ventana.NUDGrafica2.Value = 2
        Ventana.CbGrafica2.SelectedIndex = 4
        Assert.Equal("Fuerza Cortante 2", Privado(Of String())("titulo")(2))
        ' Choosing entry 4 for oscillator 2 must plot the very array held in Respuestas(10), not a
        ' copy.
        Assert.Same(Respuestas(10), Privado(Of Double()())("R")(2))

        Ventana.CbGrafica2.SelectedIndex = 0
        Assert.True(Ventana.MnMismaEscala.Enabled)
        ' The checks after the click read the scale factors again through this array.
        Dim Factor As Single() = Privado(Of Single())("Factor")
        Assert.NotEqual(Factor(1), Factor(2))
        Ventana.MnMismaEscala.PerformClick()
        Assert.True(Ventana.MnMismaEscala.Checked)
        Assert.Equal(Math.Min(Factor(1), Factor(2)), Factor(2))
        Assert.Equal(Factor(2), Factor(1))
    End Sub

    <Fact>
    Public Sub LasLineasDeReferenciaLeenElInstanteYLosMaximosConSuVBasal()
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Ventana.CbGrafica3.SelectedIndex = 4
        Ventana.MnMostrar.PerformClick()
        Dim Capa As PictureBox = Privado(Of PictureBox)("_Capa2PictureBox2")
        Assert.True(Capa.Visible And Ventana.MnEjesInd.Enabled And Ventana.MnVBasal.Enabled)
        ' OnMouseMove is protected, so it is raised by reflection at x = 120; the graph 3 line
        ' must follow that x.
        GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Capa, {New MouseEventArgs(MouseButtons.None, 0, 120, 30, 0)})
        Assert.Equal(120.0F, Privado(Of Single())("EjeX")(3))

        Ventana.MnRespmaximas.PerformClick()
        Dim FEH As Double = Privado(Of Double)("FacEscalaHoriz")
        ' Pico is the sample whose value equals the absolute maximum that the calculator reports
        ' for RX1.
        Dim Pico As Integer = Array.IndexOf(RX1, New MaxValorSeñal.ValorMaxSeñal(Of Double, MaxValorSeñal.Calculadora)(RX1).ValorMaximoAbsoluto)
        ' The line sits at the sample index times the horizontal scale, rounded to whole pixels.
        Assert.Equal(CSng(CInt(Pico * FEH)), Privado(Of Single())("EjeX")(1))
        Ventana.MnVBasal.PerformClick()
        Assert.True(Privado(Of PictureBox())("CapaVbasal")(3).Visible)
        Assert.False(Privado(Of PictureBox())("CapaVbasal")(1).Visible)
        ' V basal turned off while two oscillators are shown stays off on graph 3 when the third
        ' oscillator is shown again.
        Ventana.NUD.Value = 2
        Ventana.MnVBasal.PerformClick()
        Ventana.NUD.Value = 3
        Assert.False(Privado(Of PictureBox())("CapaVbasal")(3).Visible)
    End Sub

    <Fact>
    Public Sub AparienciaYTamañoDeLasGraficas()
        Usar(Sub() Ventana.MnTriangular.PerformClick())
        Dim Areas As PictureBox() = Privado(Of PictureBox())("AreaGrafica")
        ' A right click on graph 2 opens its menu with graph 2 as its source.
        Ventana.ContextMenu1.Show(Areas(2), New Point(5, 5))
        ' Sets the menu's source control to graph 2, which the Apariencia handler uses to decide
        ' which graph to change.
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ventana.ContextMenu1, {Areas(2)})
        Usar(Sub() Ventana.AparienciaToolStripMenuItem.PerformClick(),
             Sub(f)
                 CType(f, FrmOpciones).NUDGrueso.Value = 3
                 CType(f, FrmOpciones).BtnAceptar.PerformClick()
             End Sub)
        Ventana.ContextMenu1.Close()
        Assert.Equal(3, Privado(Of Integer())("Grueso")(2))

        Ventana.MnAjustar.PerformClick()
        ' Fitting never shrinks the graph below the original 670 px width.
        Assert.Equal(Math.Max(670, Ventana.Panel2.Width - 20), Areas(0).Width)
        Ventana.MnTamañoOrig.PerformClick()
        Assert.Equal(670, Areas(0).Width)
    End Sub

    <Fact>
    Public Sub PlayPausaYStopAnimanLosOsciladores()
        Usar(Sub() Ventana.MnVibracionLibre.PerformClick())
        Pulsar(Ventana.BotonPlay1)
        ' Play must have advanced the animation step n past 20 within the wait.
        Assert.True(Esperar(Function() Privado(Of Integer)("n") > 20))
        Pulsar(Ventana.BotonPausa1)
        Dim Paso As Integer = Privado(Of Integer)("n")
        ' The condition never holds, so this waits out its full limit and lets any running timer
        ' tick.
        Esperar(Function() False, 0.2)
        Assert.Equal(Paso, Privado(Of Integer)("n"))
        Assert.False(Ventana.Timer1.Enabled)
        Pulsar(Ventana.BotonStop1)
        ' Stop resets the step counter to the first sample.
        Assert.Equal(1, Privado(Of Integer)("n"))

        ' A step of 4 samples lets the animation reach the end of the signal within the 30 s
        ' limit.
        Ventana.NUDincremento.Value = 4
        Usar(Sub()
                 Pulsar(Ventana.BotonPlay1)
                 Esperar(Function() Mensajes.Count > 0, 30)
             End Sub)
        Assert.Equal({"Termino de la señal"}, Mensajes)
    End Sub

    <Fact>
    Public Sub DatosDeRespuestaMuestranYGuardanLasRespuestas()
        Usar(Sub() Ventana.MnPulso.PerformClick())
        ' The third argument to Usar is built from this path; the test reads the saved file back
        ' and then deletes it.
        Dim Ruta As String = IO.Path.Combine(IO.Path.GetTempPath, "Respuesta1GL.txt")
        Usar(Sub() Ventana.DatosDeRespuestaToolStripMenuItem.PerformClick(),
             Sub(f)
                 Dim Mostrar As FrmMostrar = CType(f, FrmMostrar)
                 ' Grid rows start at 0, so row 300 holds sample 301.
                 Assert.Equal(Format(RX1(301), "0.0000E00"), Mostrar.DataGridView1.Item(1, 300).Value)
                 Assert.Equal(Format(Constantes1GL(1, 8), "0.000E00"), Mostrar.LbV4.Text)
                 Mostrar.RbTipoEspectro.Checked = True
                 Assert.Equal("Desplazamiento 3", Mostrar.DataGridView1.Columns(3).HeaderText)
                 Mostrar.ToolStripButton1.PerformClick()
                 Mostrar.Close()
             End Sub,
             Archivo(Ruta))
        Dim Texto As String = IO.File.ReadAllText(Ruta)
        IO.File.Delete(Ruta)
        ' Splitting on the label gives one more piece than its count, so 4 pieces mean 3
        ' oscillator blocks.
        Assert.Equal(3, Texto.Split({"Oscilador:"}, StringSplitOptions.None).Length - 1)
        ' The saved file uses the E+00 exponent format, unlike the grid's E00.
        Assert.Contains(Format(RX3(301), "0.0000E+00"), Texto)
    End Sub

    <Fact>
    Public Sub DefinirKDaLaMasaYElCortante()
        Usar(Sub() Ventana.MnPulso.PerformClick())
        Usar(Sub() Ventana.MnDefinirK.PerformClick(),
             Sub(f)
                 Dim Tabla As DataGridView = CType(f, FrmDefineK).DataGridView1
                 ' Typed into the K cell of oscillator 2, then of oscillator 1, and committed as Return does.
                 For Each Fila In {1, 0}
                     Tabla.CurrentCell = Tabla.Item(3, Fila)
                     Tabla.BeginEdit(True)
                     ' Row 1 gets K = 4, row 0 gets K = 9.
                     Tabla.EditingControl.Text = CStr(9 - 5 * Fila)
                     Tabla.EndEdit()
                 Next
                 ' The mass is K/w²: for oscillator 2, 4/π² ≈ 0.405 shows as "4.05E-01", so its w
                 ' is π.
                 Assert.Equal({"4.00E00", Format(4 / Math.PI ^ 2, "0.00E00")}, {Tabla.Item(3, 1).Value, Tabla.Item(4, 1).Value})
                 Assert.Equal(Format(9 / (2 * Math.PI) ^ 2, "0.00E00"), Tabla.Item(4, 0).Value)
                 CType(f, FrmDefineK).BtAceptar.PerformClick()
             End Sub)
        Assert.Equal(4.0F, K1GL(2))
        Assert.Equal(4 / Math.PI ^ 2, M1GL(2), 5)
        ' After K becomes 4, the shear of oscillator 2 must be four times its displacement.
        Assert.Equal(4 * RX2(301), CType(Respuestas(10), Double())(301), 10)
    End Sub

    <Fact>
    Public Sub VentanaAcercaDeYCerrar()
        ' Opening the window must add an entry for it to the main form's window list.
        Assert.Contains(Principal.MnVentana.DropDownItems.Cast(Of ToolStripItem), Function(i) i.Text.Contains("Oscilador de 1 GL"))
        Principal.CascadaToolStripMenuItem.PerformClick()
        Principal.HorizontalToolStripMenuItem.PerformClick()

        Usar(Sub() Ventana.MnAcercade.PerformClick(), AddressOf CerrarAcercaDe)

        Ventana.MnCerrar.PerformClick()
        Assert.True(Ventana.IsDisposed)
        ' Closing through the menu must set the shared Cerrar1gl flag as well as dispose the form.
        Assert.True(Cerrar1gl)
        Principal.Mn1GL.PerformClick()
        ' The menu opens a new Frm1GL after the old one is closed.
        Assert.IsType(Of Frm1GL)(Principal.ActiveMdiChild)
    End Sub

    <Fact>
    Public Sub AyudaAbreElArchivoDeAyudaEnElVisor()
        Dim Visor As String = IO.Path.Combine(IO.Path.GetTempPath, "visor.sh"), Abierto As String = Visor & ".txt"
        ' The script writes the first argument it receives to the .txt file, so the test can see
        ' which file the viewer was asked to open.
        IO.File.WriteAllText(Visor, "#!/bin/sh" & vbLf & "echo ""$1"" > " & Abierto & vbLf)
        ' The script must be executable for Process.Start to run it as the viewer.
        Process.Start("chmod", "+x " & Visor).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Visor)
        Usar(Sub() Ventana.MnAyuda.PerformClick())
        Assert.True(Esperar(Function() IO.File.Exists(Abierto)))
        Assert.Empty(Mensajes)
        ' The viewer must be passed the bare file name "Ayuda.chm".
        Assert.Equal("Ayuda.chm", IO.File.ReadAllText(Abierto).Trim)
        Assert.True(IO.File.Exists("Ayuda.chm"))
        IO.File.Delete(Abierto)
        IO.File.Delete(Visor)
    End Sub
End Class
