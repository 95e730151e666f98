Partial Class Frm1GL
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm1GL))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.MnCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnTipodeCarga = New System.Windows.Forms.ToolStripMenuItem
        Me.MnVibracionLibre = New System.Windows.Forms.ToolStripMenuItem
        Me.MnPulso = New System.Windows.Forms.ToolStripMenuItem
        Me.MnTriangular = New System.Windows.Forms.ToolStripMenuItem
        Me.MnSenoide = New System.Windows.Forms.ToolStripMenuItem
        Me.MnArbitraria = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnBaseDatos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnBaseDatosCombo = New System.Windows.Forms.ToolStripComboBox
        Me.MnVerRegistros = New System.Windows.Forms.ToolStripMenuItem
        Me.TutorialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.MnPantalla = New System.Windows.Forms.ToolStripMenuItem
        Me.MnAjustar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnTamañoOrig = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.MnAcercade = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGrid2 = New System.Windows.Forms.DataGridView
        Me.NUD = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GpBGraficas = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.NUDGrafica3 = New System.Windows.Forms.NumericUpDown
        Me.NUDGrafica2 = New System.Windows.Forms.NumericUpDown
        Me.NUDGrafica1 = New System.Windows.Forms.NumericUpDown
        Me.CbGrafica3 = New System.Windows.Forms.ComboBox
        Me.CbGrafica2 = New System.Windows.Forms.ComboBox
        Me.CbGrafica1 = New System.Windows.Forms.ComboBox
        Me.NUDGraficasAct = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GBEspectros = New System.Windows.Forms.GroupBox
        Me.HScrollBar2 = New System.Windows.Forms.HScrollBar
        Me.BotonStop2 = New Botones.BotonStop
        Me.BotonPausa2 = New Botones.BotonPausa
        Me.BotonPlay2 = New Botones.BotonPlay
        Me.NUDespectros = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.GpBAnimacionOsc = New System.Windows.Forms.GroupBox
        Me.BotonStop1 = New Botones.BotonStop
        Me.BotonPausa1 = New Botones.BotonPausa
        Me.BotonPlay1 = New Botones.BotonPlay
        Me.Label9 = New System.Windows.Forms.Label
        Me.NUDincremento = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.NUDTamañoOscil = New System.Windows.Forms.NumericUpDown
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AparienciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnMismaEscala = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.DatosDeRespuestaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HabilitarEspectrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.EjesDeReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnMostrar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnEjesInd = New System.Windows.Forms.ToolStripMenuItem
        Me.MnRespmaximas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnVBasal = New System.Windows.Forms.ToolStripMenuItem
        Me.MnDefinirK = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TmEspectros = New System.Windows.Forms.Timer(Me.components)
        Me.CtxMenuEspectros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MismaEscalaToolStripMenuEspectros = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DatosDeRespuestaToolStripMenuEspectros = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.MostrarMáximosValoresToolStripMenuEspectros = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Lbvelocidad = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpBGraficas.SuspendLayout()
        CType(Me.NUDGrafica3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGrafica2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGrafica1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGraficasAct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBEspectros.SuspendLayout()
        CType(Me.NUDespectros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpBAnimacionOsc.SuspendLayout()
        CType(Me.NUDincremento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDTamañoOscil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu1.SuspendLayout()
        Me.CtxMenuEspectros.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'MainMenu1
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnMenu, Me.MnTipodeCarga, Me.TutorialToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1010, 24)
        Me.MainMenu1.TabIndex = 0
        Me.MainMenu1.Text = "MenuStrip1"
        'MnMenu
        Me.MnMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.MnCerrar})
        Me.MnMenu.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.MnMenu.Name = "MnMenu"
        Me.MnMenu.Size = New System.Drawing.Size(45, 20)
        Me.MnMenu.Text = "Menu"
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripMenuItem6.MergeIndex = 2
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(156, 6)
        'MnCerrar
        Me.MnCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.MnCerrar.MergeIndex = 3
        Me.MnCerrar.Name = "MnCerrar"
        Me.MnCerrar.Size = New System.Drawing.Size(159, 22)
        Me.MnCerrar.Text = "Cerrar Ventana"
        'MnTipodeCarga
        Me.MnTipodeCarga.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnVibracionLibre, Me.MnPulso, Me.MnTriangular, Me.MnSenoide, Me.MnArbitraria, Me.ToolStripMenuItem1, Me.MnBaseDatos})
        Me.MnTipodeCarga.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.MnTipodeCarga.Name = "MnTipodeCarga"
        Me.MnTipodeCarga.Size = New System.Drawing.Size(86, 20)
        Me.MnTipodeCarga.Text = "Tipo de Carga"
        'MnVibracionLibre
        Me.MnVibracionLibre.Name = "MnVibracionLibre"
        Me.MnVibracionLibre.Size = New System.Drawing.Size(154, 22)
        Me.MnVibracionLibre.Text = "Vibración Libre"
        'MnPulso
        Me.MnPulso.Name = "MnPulso"
        Me.MnPulso.Size = New System.Drawing.Size(154, 22)
        Me.MnPulso.Text = "Pulso"
        'MnTriangular
        Me.MnTriangular.Name = "MnTriangular"
        Me.MnTriangular.Size = New System.Drawing.Size(154, 22)
        Me.MnTriangular.Text = "Triangular"
        'MnSenoide
        Me.MnSenoide.Name = "MnSenoide"
        Me.MnSenoide.Size = New System.Drawing.Size(154, 22)
        Me.MnSenoide.Text = "Senoide"
        'MnArbitraria
        Me.MnArbitraria.Name = "MnArbitraria"
        Me.MnArbitraria.Size = New System.Drawing.Size(154, 22)
        Me.MnArbitraria.Text = "Arbitraria"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(151, 6)
        'MnBaseDatos
        Me.MnBaseDatos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnBaseDatosCombo, Me.MnVerRegistros})
        Me.MnBaseDatos.Name = "MnBaseDatos"
        Me.MnBaseDatos.Size = New System.Drawing.Size(154, 22)
        Me.MnBaseDatos.Text = "Base de Datos"
        'MnBaseDatosCombo
        Me.MnBaseDatosCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MnBaseDatosCombo.Name = "MnBaseDatosCombo"
        Me.MnBaseDatosCombo.Size = New System.Drawing.Size(121, 21)
        'MnVerRegistros
        Me.MnVerRegistros.Name = "MnVerRegistros"
        Me.MnVerRegistros.Size = New System.Drawing.Size(181, 22)
        Me.MnVerRegistros.Text = "Ver Registros"
        'TutorialToolStripMenuItem
        Me.TutorialToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnAyuda, Me.MnPantalla, Me.ToolStripMenuItem5, Me.MnAcercade})
        Me.TutorialToolStripMenuItem.Name = "TutorialToolStripMenuItem"
        Me.TutorialToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.TutorialToolStripMenuItem.Text = "Ayuda"
        'MnAyuda
        Me.MnAyuda.Name = "MnAyuda"
        Me.MnAyuda.Size = New System.Drawing.Size(164, 22)
        Me.MnAyuda.Text = "Temas de ayuda"
        'MnPantalla
        Me.MnPantalla.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnAjustar, Me.MnTamañoOrig})
        Me.MnPantalla.Name = "MnPantalla"
        Me.MnPantalla.Size = New System.Drawing.Size(164, 22)
        Me.MnPantalla.Text = "Pantalla"
        'MnAjustar
        Me.MnAjustar.Name = "MnAjustar"
        Me.MnAjustar.Size = New System.Drawing.Size(162, 22)
        Me.MnAjustar.Text = "Ajustar"
        'MnTamañoOrig
        Me.MnTamañoOrig.Name = "MnTamañoOrig"
        Me.MnTamañoOrig.Size = New System.Drawing.Size(162, 22)
        Me.MnTamañoOrig.Text = "Tamaño Original"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(161, 6)
        'MnAcercade
        Me.MnAcercade.Name = "MnAcercade"
        Me.MnAcercade.Size = New System.Drawing.Size(164, 22)
        Me.MnAcercade.Text = "Acerca de..."
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.DataGrid2)
        Me.GroupBox1.Controls.Add(Me.NUD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 168)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Control de Osciladores"
        'DataGrid2
        Me.DataGrid2.AllowUserToAddRows = False
        Me.DataGrid2.AllowUserToDeleteRows = False
        Me.DataGrid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid2.GridColor = System.Drawing.SystemColors.ActiveCaption
        Me.DataGrid2.Location = New System.Drawing.Point(5, 55)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.ReadOnly = True
        Me.DataGrid2.RowHeadersWidth = 20
        Me.DataGrid2.Size = New System.Drawing.Size(242, 81)
        Me.DataGrid2.TabIndex = 2
        'NUD
        Me.NUD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD.Location = New System.Drawing.Point(144, 21)
        Me.NUD.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD.Name = "NUD"
        Me.NUD.Size = New System.Drawing.Size(40, 20)
        Me.NUD.TabIndex = 1
        Me.NUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Osciladores Activados :"
        'GpBGraficas
        Me.GpBGraficas.Controls.Add(Me.Label8)
        Me.GpBGraficas.Controls.Add(Me.Label7)
        Me.GpBGraficas.Controls.Add(Me.Label6)
        Me.GpBGraficas.Controls.Add(Me.NUDGrafica3)
        Me.GpBGraficas.Controls.Add(Me.NUDGrafica2)
        Me.GpBGraficas.Controls.Add(Me.NUDGrafica1)
        Me.GpBGraficas.Controls.Add(Me.CbGrafica3)
        Me.GpBGraficas.Controls.Add(Me.CbGrafica2)
        Me.GpBGraficas.Controls.Add(Me.CbGrafica1)
        Me.GpBGraficas.Controls.Add(Me.NUDGraficasAct)
        Me.GpBGraficas.Controls.Add(Me.Label2)
        Me.GpBGraficas.Enabled = False
        Me.GpBGraficas.Location = New System.Drawing.Point(6, 186)
        Me.GpBGraficas.Name = "GpBGraficas"
        Me.GpBGraficas.Size = New System.Drawing.Size(248, 160)
        Me.GpBGraficas.TabIndex = 2
        Me.GpBGraficas.TabStop = False
        Me.GpBGraficas.Text = "Control de Gráficas"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Gráfica 3"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Gráfica 2"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Gráfica 1"
        'NUDGrafica3
        Me.NUDGrafica3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica3.Location = New System.Drawing.Point(196, 124)
        Me.NUDGrafica3.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica3.Name = "NUDGrafica3"
        Me.NUDGrafica3.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica3.TabIndex = 9
        Me.NUDGrafica3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUDGrafica2
        Me.NUDGrafica2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica2.Location = New System.Drawing.Point(196, 97)
        Me.NUDGrafica2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica2.Name = "NUDGrafica2"
        Me.NUDGrafica2.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica2.TabIndex = 8
        Me.NUDGrafica2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUDGrafica1
        Me.NUDGrafica1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica1.Location = New System.Drawing.Point(196, 70)
        Me.NUDGrafica1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica1.Name = "NUDGrafica1"
        Me.NUDGrafica1.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica1.TabIndex = 7
        Me.NUDGrafica1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CbGrafica3
        Me.CbGrafica3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica3.FormattingEnabled = True
        Me.CbGrafica3.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica3.Location = New System.Drawing.Point(78, 123)
        Me.CbGrafica3.Name = "CbGrafica3"
        Me.CbGrafica3.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica3.TabIndex = 6
        'CbGrafica2
        Me.CbGrafica2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica2.FormattingEnabled = True
        Me.CbGrafica2.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica2.Location = New System.Drawing.Point(78, 96)
        Me.CbGrafica2.Name = "CbGrafica2"
        Me.CbGrafica2.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica2.TabIndex = 5
        'CbGrafica1
        Me.CbGrafica1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica1.FormattingEnabled = True
        Me.CbGrafica1.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica1.Location = New System.Drawing.Point(78, 69)
        Me.CbGrafica1.Name = "CbGrafica1"
        Me.CbGrafica1.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica1.TabIndex = 4
        'NUDGraficasAct
        Me.NUDGraficasAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGraficasAct.Location = New System.Drawing.Point(144, 27)
        Me.NUDGraficasAct.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGraficasAct.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGraficasAct.Name = "NUDGraficasAct"
        Me.NUDGraficasAct.Size = New System.Drawing.Size(40, 20)
        Me.NUDGraficasAct.TabIndex = 3
        Me.NUDGraficasAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGraficasAct.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Gráficas Activadas :"
        'GBEspectros
        Me.GBEspectros.Controls.Add(Me.Label12)
        Me.GBEspectros.Controls.Add(Me.Lbvelocidad)
        Me.GBEspectros.Controls.Add(Me.HScrollBar2)
        Me.GBEspectros.Controls.Add(Me.BotonStop2)
        Me.GBEspectros.Controls.Add(Me.BotonPausa2)
        Me.GBEspectros.Controls.Add(Me.BotonPlay2)
        Me.GBEspectros.Controls.Add(Me.NUDespectros)
        Me.GBEspectros.Controls.Add(Me.Label10)
        Me.GBEspectros.Enabled = False
        Me.GBEspectros.Location = New System.Drawing.Point(6, 352)
        Me.GBEspectros.Name = "GBEspectros"
        Me.GBEspectros.Size = New System.Drawing.Size(248, 112)
        Me.GBEspectros.TabIndex = 3
        Me.GBEspectros.TabStop = False
        Me.GBEspectros.Text = "Animación de Espectros"
        'HScrollBar2
        Me.HScrollBar2.LargeChange = 1
        Me.HScrollBar2.Location = New System.Drawing.Point(177, 70)
        Me.HScrollBar2.Maximum = 3
        Me.HScrollBar2.Minimum = 1
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(68, 16)
        Me.HScrollBar2.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.HScrollBar2, "Control de velocidad de reproducción ")
        Me.HScrollBar2.Value = 1
        'BotonStop2
        Me.BotonStop2.BackgroundImage = CType(resources.GetObject("BotonStop2.BackgroundImage"), System.Drawing.Image)
        Me.BotonStop2.BotonBackColor = System.Drawing.SystemColors.Control
        Me.BotonStop2.Location = New System.Drawing.Point(112, 61)
        Me.BotonStop2.Name = "BotonStop2"
        Me.BotonStop2.Size = New System.Drawing.Size(35, 35)
        Me.BotonStop2.TabIndex = 14
        'BotonPausa2
        Me.BotonPausa2.BackgroundImage = CType(resources.GetObject("BotonPausa2.BackgroundImage"), System.Drawing.Image)
        Me.BotonPausa2.BotonBackColor = System.Drawing.Color.Empty
        Me.BotonPausa2.Location = New System.Drawing.Point(64, 61)
        Me.BotonPausa2.Name = "BotonPausa2"
        Me.BotonPausa2.Size = New System.Drawing.Size(35, 35)
        Me.BotonPausa2.TabIndex = 13
        'BotonPlay2
        Me.BotonPlay2.BackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay2.BackgroundImage = CType(resources.GetObject("BotonPlay2.BackgroundImage"), System.Drawing.Image)
        Me.BotonPlay2.BotonBackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay2.Location = New System.Drawing.Point(16, 61)
        Me.BotonPlay2.Name = "BotonPlay2"
        Me.BotonPlay2.Size = New System.Drawing.Size(35, 35)
        Me.BotonPlay2.TabIndex = 12
        'NUDespectros
        Me.NUDespectros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDespectros.Location = New System.Drawing.Point(144, 25)
        Me.NUDespectros.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDespectros.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDespectros.Name = "NUDespectros"
        Me.NUDespectros.Size = New System.Drawing.Size(40, 20)
        Me.NUDespectros.TabIndex = 5
        Me.NUDespectros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDespectros.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Espectros Activados :"
        'GpBAnimacionOsc
        Me.GpBAnimacionOsc.Controls.Add(Me.BotonStop1)
        Me.GpBAnimacionOsc.Controls.Add(Me.BotonPausa1)
        Me.GpBAnimacionOsc.Controls.Add(Me.BotonPlay1)
        Me.GpBAnimacionOsc.Controls.Add(Me.Label9)
        Me.GpBAnimacionOsc.Controls.Add(Me.NUDincremento)
        Me.GpBAnimacionOsc.Controls.Add(Me.Label5)
        Me.GpBAnimacionOsc.Controls.Add(Me.Label4)
        Me.GpBAnimacionOsc.Controls.Add(Me.Label3)
        Me.GpBAnimacionOsc.Controls.Add(Me.HScrollBar1)
        Me.GpBAnimacionOsc.Controls.Add(Me.NUDTamañoOscil)
        Me.GpBAnimacionOsc.Enabled = False
        Me.GpBAnimacionOsc.Location = New System.Drawing.Point(6, 470)
        Me.GpBAnimacionOsc.Name = "GpBAnimacionOsc"
        Me.GpBAnimacionOsc.Size = New System.Drawing.Size(248, 160)
        Me.GpBAnimacionOsc.TabIndex = 4
        Me.GpBAnimacionOsc.TabStop = False
        Me.GpBAnimacionOsc.Text = "Animación de los Osciladores"
        'BotonStop1
        Me.BotonStop1.BackgroundImage = CType(resources.GetObject("BotonStop1.BackgroundImage"), System.Drawing.Image)
        Me.BotonStop1.BotonBackColor = System.Drawing.Color.Empty
        Me.BotonStop1.Location = New System.Drawing.Point(112, 112)
        Me.BotonStop1.Name = "BotonStop1"
        Me.BotonStop1.Size = New System.Drawing.Size(35, 35)
        Me.BotonStop1.TabIndex = 11
        'BotonPausa1
        Me.BotonPausa1.BackgroundImage = CType(resources.GetObject("BotonPausa1.BackgroundImage"), System.Drawing.Image)
        Me.BotonPausa1.BotonBackColor = System.Drawing.Color.Empty
        Me.BotonPausa1.Location = New System.Drawing.Point(64, 112)
        Me.BotonPausa1.Name = "BotonPausa1"
        Me.BotonPausa1.Size = New System.Drawing.Size(35, 35)
        Me.BotonPausa1.TabIndex = 10
        'BotonPlay1
        Me.BotonPlay1.BackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay1.BackgroundImage = CType(resources.GetObject("BotonPlay1.BackgroundImage"), System.Drawing.Image)
        Me.BotonPlay1.BotonBackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay1.Location = New System.Drawing.Point(16, 112)
        Me.BotonPlay1.Name = "BotonPlay1"
        Me.BotonPlay1.Size = New System.Drawing.Size(35, 35)
        Me.BotonPlay1.TabIndex = 9
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(136, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Tiempo = 0 s"
        'NUDincremento
        Me.NUDincremento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDincremento.Location = New System.Drawing.Point(84, 80)
        Me.NUDincremento.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUDincremento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDincremento.Name = "NUDincremento"
        Me.NUDincremento.Size = New System.Drawing.Size(40, 20)
        Me.NUDincremento.TabIndex = 7
        Me.NUDincremento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDincremento.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Diezmado :"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Escala máxima"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tamaño de los osciladores :"
        'HScrollBar1
        Me.HScrollBar1.Location = New System.Drawing.Point(104, 48)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(137, 16)
        Me.HScrollBar1.TabIndex = 3
        Me.HScrollBar1.Value = 50
        'NUDTamañoOscil
        Me.NUDTamañoOscil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDTamañoOscil.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDTamañoOscil.Location = New System.Drawing.Point(179, 19)
        Me.NUDTamañoOscil.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUDTamañoOscil.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUDTamañoOscil.Name = "NUDTamañoOscil"
        Me.NUDTamañoOscil.Size = New System.Drawing.Size(40, 20)
        Me.NUDTamañoOscil.TabIndex = 2
        Me.NUDTamañoOscil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDTamañoOscil.Value = New Decimal(New Integer() {50, 0, 0, 0})
        'ContextMenu1
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AparienciaToolStripMenuItem, Me.ToolStripMenuItem2, Me.MnMismaEscala, Me.ToolStripMenuItem3, Me.DatosDeRespuestaToolStripMenuItem, Me.HabilitarEspectrosToolStripMenuItem, Me.ToolStripSeparator1, Me.EjesDeReferenciaToolStripMenuItem, Me.ToolStripSeparator3, Me.MnVBasal, Me.MnDefinirK})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(183, 182)
        'AparienciaToolStripMenuItem
        Me.AparienciaToolStripMenuItem.Image = My.Resources.Resources.Apariencia
        Me.AparienciaToolStripMenuItem.Name = "AparienciaToolStripMenuItem"
        Me.AparienciaToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AparienciaToolStripMenuItem.Text = "Apariencia"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(179, 6)
        'MnMismaEscala
        Me.MnMismaEscala.Name = "MnMismaEscala"
        Me.MnMismaEscala.Size = New System.Drawing.Size(182, 22)
        Me.MnMismaEscala.Text = "Misma Escala"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        'DatosDeRespuestaToolStripMenuItem
        Me.DatosDeRespuestaToolStripMenuItem.Image = My.Resources.Resources.Respuesta2
        Me.DatosDeRespuestaToolStripMenuItem.Name = "DatosDeRespuestaToolStripMenuItem"
        Me.DatosDeRespuestaToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DatosDeRespuestaToolStripMenuItem.Text = "Datos de respuesta"
        'HabilitarEspectrosToolStripMenuItem
        Me.HabilitarEspectrosToolStripMenuItem.Image = My.Resources.Resources.Espectro
        Me.HabilitarEspectrosToolStripMenuItem.Name = "HabilitarEspectrosToolStripMenuItem"
        Me.HabilitarEspectrosToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.HabilitarEspectrosToolStripMenuItem.Text = "Habilitar Espectros"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        'EjesDeReferenciaToolStripMenuItem
        Me.EjesDeReferenciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnMostrar, Me.MnEjesInd, Me.MnRespmaximas})
        Me.EjesDeReferenciaToolStripMenuItem.Name = "EjesDeReferenciaToolStripMenuItem"
        Me.EjesDeReferenciaToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.EjesDeReferenciaToolStripMenuItem.Text = "Líneas de referencia"
        'MnMostrar
        Me.MnMostrar.Name = "MnMostrar"
        Me.MnMostrar.Size = New System.Drawing.Size(193, 22)
        Me.MnMostrar.Text = "Mostrar"
        'MnEjesInd
        Me.MnEjesInd.Enabled = False
        Me.MnEjesInd.Name = "MnEjesInd"
        Me.MnEjesInd.Size = New System.Drawing.Size(193, 22)
        Me.MnEjesInd.Text = "Líneas Independientes"
        'MnRespmaximas
        Me.MnRespmaximas.Enabled = False
        Me.MnRespmaximas.Name = "MnRespmaximas"
        Me.MnRespmaximas.Size = New System.Drawing.Size(193, 22)
        Me.MnRespmaximas.Text = "Mostrar Resp Máximas"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(179, 6)
        'MnVBasal
        Me.MnVBasal.Enabled = False
        Me.MnVBasal.Name = "MnVBasal"
        Me.MnVBasal.Size = New System.Drawing.Size(182, 22)
        Me.MnVBasal.Text = "V Basal"
        'MnDefinirK
        Me.MnDefinirK.Name = "MnDefinirK"
        Me.MnDefinirK.Size = New System.Drawing.Size(182, 22)
        Me.MnDefinirK.Text = "Definir K"
        'Timer1
        Me.Timer1.Interval = 1
        'Timer2
        Me.Timer2.Interval = 1000
        'TmEspectros
        Me.TmEspectros.Interval = 1
        'CtxMenuEspectros
        Me.CtxMenuEspectros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MismaEscalaToolStripMenuEspectros, Me.ToolStripSeparator2, Me.DatosDeRespuestaToolStripMenuEspectros, Me.ToolStripMenuItem4, Me.MostrarMáximosValoresToolStripMenuEspectros})
        Me.CtxMenuEspectros.Name = "CtxMenuEspectros"
        Me.CtxMenuEspectros.Size = New System.Drawing.Size(205, 82)
        'MismaEscalaToolStripMenuEspectros
        Me.MismaEscalaToolStripMenuEspectros.Name = "MismaEscalaToolStripMenuEspectros"
        Me.MismaEscalaToolStripMenuEspectros.Size = New System.Drawing.Size(204, 22)
        Me.MismaEscalaToolStripMenuEspectros.Text = "Misma escala"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        'DatosDeRespuestaToolStripMenuEspectros
        Me.DatosDeRespuestaToolStripMenuEspectros.Image = My.Resources.Resources.Respuesta2
        Me.DatosDeRespuestaToolStripMenuEspectros.Name = "DatosDeRespuestaToolStripMenuEspectros"
        Me.DatosDeRespuestaToolStripMenuEspectros.Size = New System.Drawing.Size(204, 22)
        Me.DatosDeRespuestaToolStripMenuEspectros.Text = "Datos de Respuesta"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(201, 6)
        'MostrarMáximosValoresToolStripMenuEspectros
        Me.MostrarMáximosValoresToolStripMenuEspectros.Name = "MostrarMáximosValoresToolStripMenuEspectros"
        Me.MostrarMáximosValoresToolStripMenuEspectros.Size = New System.Drawing.Size(204, 22)
        Me.MostrarMáximosValoresToolStripMenuEspectros.Text = "Mostrar máximos valores"
        'Panel1
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GpBGraficas)
        Me.Panel1.Controls.Add(Me.GBEspectros)
        Me.Panel1.Controls.Add(Me.GpBAnimacionOsc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(745, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(265, 637)
        Me.Panel1.TabIndex = 5
        'Panel2
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(745, 637)
        Me.Panel2.TabIndex = 6
        'HelpProvider1
        Me.HelpProvider1.HelpNamespace = "Ayuda.chm"
        'Lbvelocidad
        Me.Lbvelocidad.AutoSize = True
        Me.Lbvelocidad.Location = New System.Drawing.Point(179, 92)
        Me.Lbvelocidad.Name = "Lbvelocidad"
        Me.Lbvelocidad.Size = New System.Drawing.Size(25, 13)
        Me.Lbvelocidad.TabIndex = 16
        Me.Lbvelocidad.Text = "Alta"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(179, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Velocidad"
        'Frm1GL
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1010, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Location = New System.Drawing.Point(0, 30)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "Frm1GL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1GL"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpBGraficas.ResumeLayout(False)
        Me.GpBGraficas.PerformLayout()
        CType(Me.NUDGrafica3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGrafica2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGrafica1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGraficasAct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBEspectros.ResumeLayout(False)
        Me.GBEspectros.PerformLayout()
        CType(Me.NUDespectros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpBAnimacionOsc.ResumeLayout(False)
        Me.GpBAnimacionOsc.PerformLayout()
        CType(Me.NUDincremento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDTamañoOscil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu1.ResumeLayout(False)
        Me.CtxMenuEspectros.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
