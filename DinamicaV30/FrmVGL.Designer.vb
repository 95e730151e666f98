Partial Class FrmVGL
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVGL))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.NUDModos = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.NUDGL = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GpBGraficas = New System.Windows.Forms.GroupBox
        Me.ChBRespuestaModos = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.NUDGrafica4 = New System.Windows.Forms.NumericUpDown
        Me.CbGrafica4 = New System.Windows.Forms.ComboBox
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.GpBAnimacion = New System.Windows.Forms.GroupBox
        Me.ChBMostrarDesp = New System.Windows.Forms.CheckBox
        Me.BotonStop1 = New Botones.BotonStop
        Me.BotonPausa1 = New Botones.BotonPausa
        Me.BotonPlay1 = New Botones.BotonPlay
        Me.Label12 = New System.Windows.Forms.Label
        Me.NUDincremento = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.GpModos = New System.Windows.Forms.GroupBox
        Me.ChbMostrarValores = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.NUDformaM = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.Mncerrar = New System.Windows.Forms.ToolStripMenuItem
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
        Me.MnAyudaPrincipal = New System.Windows.Forms.ToolStripMenuItem
        Me.MnAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.MnPantalla = New System.Windows.Forms.ToolStripMenuItem
        Me.MnAjustar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnTamañoOriginal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.MnAcercade = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ContextMenuGraficas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnApariencia = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnMismaEscala = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnDatosRespuesta = New System.Windows.Forms.ToolStripMenuItem
        Me.MnEspectrosPiso = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnLineasReferencia = New System.Windows.Forms.ToolStripMenuItem
        Me.MnMostrarLineas = New System.Windows.Forms.ToolStripMenuItem
        Me.MnLineasIndependientes = New System.Windows.Forms.ToolStripMenuItem
        Me.MnMostrarRespMáximas = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnTablasDePropiedades = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnVbasal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.MnDesbloquear = New System.Windows.Forms.ToolStripButton
        Me.MnRun = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MnPropiedades = New System.Windows.Forms.ToolStripSplitButton
        Me.MnGLIguales = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MnIgualarM = New System.Windows.Forms.ToolStripMenuItem
        Me.MnIgualarK = New System.Windows.Forms.ToolStripMenuItem
        Me.MnIgualarXhi = New System.Windows.Forms.ToolStripMenuItem
        Me.MnIgualarJ = New System.Windows.Forms.ToolStripMenuItem
        Me.MnIgualarXo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnIgualarVo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MnTipoXhi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MnNumeracion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.MnTablaPropiedades2 = New System.Windows.Forms.ToolStripButton
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDModos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpBGraficas.SuspendLayout()
        CType(Me.NUDGrafica4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGrafica3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGrafica2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGrafica1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDGraficasAct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpBAnimacion.SuspendLayout()
        CType(Me.NUDincremento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpModos.SuspendLayout()
        CType(Me.NUDformaM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuGraficas.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.NUDModos)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NUDGL)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 232)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Control de propiedades"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(11, 48)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(230, 171)
        Me.DataGridView1.TabIndex = 5
        '
        'NUDModos
        '
        Me.NUDModos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDModos.Location = New System.Drawing.Point(162, 19)
        Me.NUDModos.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUDModos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDModos.Name = "NUDModos"
        Me.NUDModos.Size = New System.Drawing.Size(40, 20)
        Me.NUDModos.TabIndex = 4
        Me.NUDModos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUDModos, "Número de modos a superponer")
        Me.NUDModos.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nms ="
        '
        'NUDGL
        '
        Me.NUDGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGL.Location = New System.Drawing.Point(54, 19)
        Me.NUDGL.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUDGL.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUDGL.Name = "NUDGL"
        Me.NUDGL.Size = New System.Drawing.Size(40, 20)
        Me.NUDGL.TabIndex = 1
        Me.NUDGL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUDGL, "Grados de libertad del oscilador")
        Me.NUDGL.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "GL ="
        '
        'GpBGraficas
        '
        Me.GpBGraficas.Controls.Add(Me.ChBRespuestaModos)
        Me.GpBGraficas.Controls.Add(Me.Label4)
        Me.GpBGraficas.Controls.Add(Me.NUDGrafica4)
        Me.GpBGraficas.Controls.Add(Me.CbGrafica4)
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
        Me.GpBGraficas.Controls.Add(Me.Label3)
        Me.GpBGraficas.Enabled = False
        Me.GpBGraficas.Location = New System.Drawing.Point(3, 241)
        Me.GpBGraficas.Name = "GpBGraficas"
        Me.GpBGraficas.Size = New System.Drawing.Size(248, 176)
        Me.GpBGraficas.TabIndex = 3
        Me.GpBGraficas.TabStop = False
        Me.GpBGraficas.Text = "Control de Gráficas"
        '
        'ChBRespuestaModos
        '
        Me.ChBRespuestaModos.AutoSize = True
        Me.ChBRespuestaModos.Location = New System.Drawing.Point(23, 40)
        Me.ChBRespuestaModos.Name = "ChBRespuestaModos"
        Me.ChBRespuestaModos.Size = New System.Drawing.Size(169, 17)
        Me.ChBRespuestaModos.TabIndex = 17
        Me.ChBRespuestaModos.Text = "Mostrar Respuestas de modos"
        Me.ChBRespuestaModos.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Gráfica 4"
        '
        'NUDGrafica4
        '
        Me.NUDGrafica4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica4.Location = New System.Drawing.Point(196, 146)
        Me.NUDGrafica4.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica4.Name = "NUDGrafica4"
        Me.NUDGrafica4.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica4.TabIndex = 14
        Me.NUDGrafica4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CbGrafica4
        '
        Me.CbGrafica4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica4.FormattingEnabled = True
        Me.CbGrafica4.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica4.Location = New System.Drawing.Point(78, 145)
        Me.CbGrafica4.Name = "CbGrafica4"
        Me.CbGrafica4.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica4.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Gráfica 3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Gráfica 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Gráfica 1"
        '
        'NUDGrafica3
        '
        Me.NUDGrafica3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica3.Location = New System.Drawing.Point(196, 118)
        Me.NUDGrafica3.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica3.Name = "NUDGrafica3"
        Me.NUDGrafica3.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica3.TabIndex = 9
        Me.NUDGrafica3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUDGrafica2
        '
        Me.NUDGrafica2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica2.Location = New System.Drawing.Point(196, 91)
        Me.NUDGrafica2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica2.Name = "NUDGrafica2"
        Me.NUDGrafica2.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica2.TabIndex = 8
        Me.NUDGrafica2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUDGrafica1
        '
        Me.NUDGrafica1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGrafica1.Location = New System.Drawing.Point(196, 64)
        Me.NUDGrafica1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica1.Name = "NUDGrafica1"
        Me.NUDGrafica1.Size = New System.Drawing.Size(40, 20)
        Me.NUDGrafica1.TabIndex = 7
        Me.NUDGrafica1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CbGrafica3
        '
        Me.CbGrafica3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica3.FormattingEnabled = True
        Me.CbGrafica3.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica3.Location = New System.Drawing.Point(78, 117)
        Me.CbGrafica3.Name = "CbGrafica3"
        Me.CbGrafica3.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica3.TabIndex = 6
        '
        'CbGrafica2
        '
        Me.CbGrafica2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica2.FormattingEnabled = True
        Me.CbGrafica2.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica2.Location = New System.Drawing.Point(78, 90)
        Me.CbGrafica2.Name = "CbGrafica2"
        Me.CbGrafica2.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica2.TabIndex = 5
        '
        'CbGrafica1
        '
        Me.CbGrafica1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrafica1.FormattingEnabled = True
        Me.CbGrafica1.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbGrafica1.Location = New System.Drawing.Point(78, 63)
        Me.CbGrafica1.Name = "CbGrafica1"
        Me.CbGrafica1.Size = New System.Drawing.Size(111, 21)
        Me.CbGrafica1.TabIndex = 4
        '
        'NUDGraficasAct
        '
        Me.NUDGraficasAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDGraficasAct.Location = New System.Drawing.Point(144, 14)
        Me.NUDGraficasAct.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUDGraficasAct.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUDGraficasAct.Name = "NUDGraficasAct"
        Me.NUDGraficasAct.Size = New System.Drawing.Size(40, 20)
        Me.NUDGraficasAct.TabIndex = 3
        Me.NUDGraficasAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGraficasAct.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Gráficas Activadas :"
        '
        'GpBAnimacion
        '
        Me.GpBAnimacion.Controls.Add(Me.ChBMostrarDesp)
        Me.GpBAnimacion.Controls.Add(Me.BotonStop1)
        Me.GpBAnimacion.Controls.Add(Me.BotonPausa1)
        Me.GpBAnimacion.Controls.Add(Me.BotonPlay1)
        Me.GpBAnimacion.Controls.Add(Me.Label12)
        Me.GpBAnimacion.Controls.Add(Me.NUDincremento)
        Me.GpBAnimacion.Controls.Add(Me.Label5)
        Me.GpBAnimacion.Controls.Add(Me.Label10)
        Me.GpBAnimacion.Controls.Add(Me.HScrollBar1)
        Me.GpBAnimacion.Enabled = False
        Me.GpBAnimacion.Location = New System.Drawing.Point(3, 423)
        Me.GpBAnimacion.Name = "GpBAnimacion"
        Me.GpBAnimacion.Size = New System.Drawing.Size(248, 128)
        Me.GpBAnimacion.TabIndex = 5
        Me.GpBAnimacion.TabStop = False
        Me.GpBAnimacion.Text = "Animación del Oscilador"
        '
        'ChBMostrarDesp
        '
        Me.ChBMostrarDesp.AutoSize = True
        Me.ChBMostrarDesp.Location = New System.Drawing.Point(149, 19)
        Me.ChBMostrarDesp.Name = "ChBMostrarDesp"
        Me.ChBMostrarDesp.Size = New System.Drawing.Size(92, 17)
        Me.ChBMostrarDesp.TabIndex = 12
        Me.ChBMostrarDesp.Text = "Mostrar despl."
        Me.ChBMostrarDesp.UseVisualStyleBackColor = True
        '
        'BotonStop1
        '
        Me.BotonStop1.BackgroundImage = CType(resources.GetObject("BotonStop1.BackgroundImage"), System.Drawing.Image)
        Me.BotonStop1.BotonBackColor = System.Drawing.Color.Empty
        Me.BotonStop1.Location = New System.Drawing.Point(117, 82)
        Me.BotonStop1.Name = "BotonStop1"
        Me.BotonStop1.Size = New System.Drawing.Size(35, 35)
        Me.BotonStop1.TabIndex = 11
        '
        'BotonPausa1
        '
        Me.BotonPausa1.BackgroundImage = CType(resources.GetObject("BotonPausa1.BackgroundImage"), System.Drawing.Image)
        Me.BotonPausa1.BotonBackColor = System.Drawing.Color.Empty
        Me.BotonPausa1.Location = New System.Drawing.Point(69, 82)
        Me.BotonPausa1.Name = "BotonPausa1"
        Me.BotonPausa1.Size = New System.Drawing.Size(35, 35)
        Me.BotonPausa1.TabIndex = 10
        '
        'BotonPlay1
        '
        Me.BotonPlay1.BackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay1.BackgroundImage = CType(resources.GetObject("BotonPlay1.BackgroundImage"), System.Drawing.Image)
        Me.BotonPlay1.BotonBackColor = System.Drawing.SystemColors.Control
        Me.BotonPlay1.Location = New System.Drawing.Point(21, 82)
        Me.BotonPlay1.Name = "BotonPlay1"
        Me.BotonPlay1.Size = New System.Drawing.Size(35, 35)
        Me.BotonPlay1.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(159, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Tiempo = 0 s"
        '
        'NUDincremento
        '
        Me.NUDincremento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDincremento.Location = New System.Drawing.Point(84, 18)
        Me.NUDincremento.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUDincremento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDincremento.Name = "NUDincremento"
        Me.NUDincremento.Size = New System.Drawing.Size(40, 20)
        Me.NUDincremento.TabIndex = 7
        Me.NUDincremento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDincremento.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Diezmado :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Escala máxima"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(104, 48)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(137, 16)
        Me.HScrollBar1.TabIndex = 3
        Me.HScrollBar1.Value = 50
        '
        'GpModos
        '
        Me.GpModos.Controls.Add(Me.ChbMostrarValores)
        Me.GpModos.Controls.Add(Me.CheckBox1)
        Me.GpModos.Controls.Add(Me.NUDformaM)
        Me.GpModos.Controls.Add(Me.Label11)
        Me.GpModos.Location = New System.Drawing.Point(3, 557)
        Me.GpModos.Name = "GpModos"
        Me.GpModos.Size = New System.Drawing.Size(248, 64)
        Me.GpModos.TabIndex = 6
        Me.GpModos.TabStop = False
        Me.GpModos.Text = "Modos de vibrar"
        '
        'ChbMostrarValores
        '
        Me.ChbMostrarValores.AutoSize = True
        Me.ChbMostrarValores.Location = New System.Drawing.Point(129, 41)
        Me.ChbMostrarValores.Name = "ChbMostrarValores"
        Me.ChbMostrarValores.Size = New System.Drawing.Size(98, 17)
        Me.ChbMostrarValores.TabIndex = 14
        Me.ChbMostrarValores.Text = "Mostrar valores"
        Me.ChbMostrarValores.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(129, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Dibuja deformada"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'NUDformaM
        '
        Me.NUDformaM.Enabled = False
        Me.NUDformaM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDformaM.Location = New System.Drawing.Point(64, 23)
        Me.NUDformaM.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUDformaM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDformaM.Name = "NUDformaM"
        Me.NUDformaM.Size = New System.Drawing.Size(40, 20)
        Me.NUDformaM.TabIndex = 9
        Me.NUDformaM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDformaM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Modo ="
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnMenu, Me.MnTipodeCarga, Me.MnAyudaPrincipal})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 25)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(992, 24)
        Me.MainMenu1.TabIndex = 7
        Me.MainMenu1.Text = "MenuStrip1"
        '
        'MnMenu
        '
        Me.MnMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.Mncerrar})
        Me.MnMenu.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.MnMenu.Name = "MnMenu"
        Me.MnMenu.Size = New System.Drawing.Size(45, 20)
        Me.MnMenu.Text = "Menu"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripMenuItem4.MergeIndex = 2
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(156, 6)
        '
        'Mncerrar
        '
        Me.Mncerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.Mncerrar.MergeIndex = 3
        Me.Mncerrar.Name = "Mncerrar"
        Me.Mncerrar.Size = New System.Drawing.Size(159, 22)
        Me.Mncerrar.Text = "Cerrar Ventana"
        '
        'MnTipodeCarga
        '
        Me.MnTipodeCarga.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnVibracionLibre, Me.MnPulso, Me.MnTriangular, Me.MnSenoide, Me.MnArbitraria, Me.ToolStripMenuItem1, Me.MnBaseDatos})
        Me.MnTipodeCarga.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.MnTipodeCarga.Name = "MnTipodeCarga"
        Me.MnTipodeCarga.Size = New System.Drawing.Size(86, 20)
        Me.MnTipodeCarga.Text = "Tipo de Carga"
        '
        'MnVibracionLibre
        '
        Me.MnVibracionLibre.Name = "MnVibracionLibre"
        Me.MnVibracionLibre.Size = New System.Drawing.Size(154, 22)
        Me.MnVibracionLibre.Text = "Vibración Libre"
        '
        'MnPulso
        '
        Me.MnPulso.Name = "MnPulso"
        Me.MnPulso.Size = New System.Drawing.Size(154, 22)
        Me.MnPulso.Text = "Pulso"
        '
        'MnTriangular
        '
        Me.MnTriangular.Name = "MnTriangular"
        Me.MnTriangular.Size = New System.Drawing.Size(154, 22)
        Me.MnTriangular.Text = "Triangular"
        '
        'MnSenoide
        '
        Me.MnSenoide.Name = "MnSenoide"
        Me.MnSenoide.Size = New System.Drawing.Size(154, 22)
        Me.MnSenoide.Text = "Senoide"
        '
        'MnArbitraria
        '
        Me.MnArbitraria.Name = "MnArbitraria"
        Me.MnArbitraria.Size = New System.Drawing.Size(154, 22)
        Me.MnArbitraria.Text = "Arbitraria"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(151, 6)
        '
        'MnBaseDatos
        '
        Me.MnBaseDatos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnBaseDatosCombo, Me.MnVerRegistros})
        Me.MnBaseDatos.Name = "MnBaseDatos"
        Me.MnBaseDatos.Size = New System.Drawing.Size(154, 22)
        Me.MnBaseDatos.Text = "Base de Datos"
        '
        'MnBaseDatosCombo
        '
        Me.MnBaseDatosCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MnBaseDatosCombo.Name = "MnBaseDatosCombo"
        Me.MnBaseDatosCombo.Size = New System.Drawing.Size(121, 21)
        '
        'MnVerRegistros
        '
        Me.MnVerRegistros.Name = "MnVerRegistros"
        Me.MnVerRegistros.Size = New System.Drawing.Size(181, 22)
        Me.MnVerRegistros.Text = "Ver registros"
        '
        'MnAyudaPrincipal
        '
        Me.MnAyudaPrincipal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnAyuda, Me.MnPantalla, Me.ToolStripMenuItem5, Me.MnAcercade})
        Me.MnAyudaPrincipal.Name = "MnAyudaPrincipal"
        Me.MnAyudaPrincipal.Size = New System.Drawing.Size(50, 20)
        Me.MnAyudaPrincipal.Text = "Ayuda"
        '
        'MnAyuda
        '
        Me.MnAyuda.Name = "MnAyuda"
        Me.MnAyuda.Size = New System.Drawing.Size(165, 22)
        Me.MnAyuda.Text = "Temas de Ayuda"
        '
        'MnPantalla
        '
        Me.MnPantalla.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnAjustar, Me.MnTamañoOriginal})
        Me.MnPantalla.Name = "MnPantalla"
        Me.MnPantalla.Size = New System.Drawing.Size(165, 22)
        Me.MnPantalla.Text = "Pantalla"
        '
        'MnAjustar
        '
        Me.MnAjustar.Name = "MnAjustar"
        Me.MnAjustar.Size = New System.Drawing.Size(162, 22)
        Me.MnAjustar.Text = "Ajustar"
        '
        'MnTamañoOriginal
        '
        Me.MnTamañoOriginal.Name = "MnTamañoOriginal"
        Me.MnTamañoOriginal.Size = New System.Drawing.Size(162, 22)
        Me.MnTamañoOriginal.Text = "Tamaño Original"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(162, 6)
        '
        'MnAcercade
        '
        Me.MnAcercade.Name = "MnAcercade"
        Me.MnAcercade.Size = New System.Drawing.Size(165, 22)
        Me.MnAcercade.Text = "Acerca de..."
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GpBGraficas)
        Me.Panel1.Controls.Add(Me.GpBAnimacion)
        Me.Panel1.Controls.Add(Me.GpModos)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(735, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(257, 637)
        Me.Panel1.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(735, 637)
        Me.Panel2.TabIndex = 9
        '
        'ContextMenuGraficas
        '
        Me.ContextMenuGraficas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnApariencia, Me.ToolStripSeparator1, Me.MnMismaEscala, Me.ToolStripSeparator2, Me.MnDatosRespuesta, Me.MnEspectrosPiso, Me.ToolStripSeparator3, Me.MnLineasReferencia, Me.ToolStripMenuItem2, Me.MnTablasDePropiedades, Me.ToolStripMenuItem3, Me.MnVbasal})
        Me.ContextMenuGraficas.Name = "ContextMenu1"
        Me.ContextMenuGraficas.Size = New System.Drawing.Size(194, 188)
        '
        'MnApariencia
        '
        Me.MnApariencia.Image = My.Resources.Resources.Apariencia
        Me.MnApariencia.Name = "MnApariencia"
        Me.MnApariencia.Size = New System.Drawing.Size(193, 22)
        Me.MnApariencia.Text = "Apariencia"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(190, 6)
        '
        'MnMismaEscala
        '
        Me.MnMismaEscala.Name = "MnMismaEscala"
        Me.MnMismaEscala.Size = New System.Drawing.Size(193, 22)
        Me.MnMismaEscala.Text = "Misma Escala"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'MnDatosRespuesta
        '
        Me.MnDatosRespuesta.Image = My.Resources.Resources.Respuesta2
        Me.MnDatosRespuesta.Name = "MnDatosRespuesta"
        Me.MnDatosRespuesta.Size = New System.Drawing.Size(193, 22)
        Me.MnDatosRespuesta.Text = "Datos de respuesta"
        '
        'MnEspectrosPiso
        '
        Me.MnEspectrosPiso.Image = My.Resources.Resources.Espectro
        Me.MnEspectrosPiso.Name = "MnEspectrosPiso"
        Me.MnEspectrosPiso.Size = New System.Drawing.Size(193, 22)
        Me.MnEspectrosPiso.Text = "Espectros de Piso"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(190, 6)
        '
        'MnLineasReferencia
        '
        Me.MnLineasReferencia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnMostrarLineas, Me.MnLineasIndependientes, Me.MnMostrarRespMáximas})
        Me.MnLineasReferencia.Name = "MnLineasReferencia"
        Me.MnLineasReferencia.Size = New System.Drawing.Size(193, 22)
        Me.MnLineasReferencia.Text = "Líneas de referencia"
        '
        'MnMostrarLineas
        '
        Me.MnMostrarLineas.Name = "MnMostrarLineas"
        Me.MnMostrarLineas.Size = New System.Drawing.Size(193, 22)
        Me.MnMostrarLineas.Text = "Mostrar"
        '
        'MnLineasIndependientes
        '
        Me.MnLineasIndependientes.Enabled = False
        Me.MnLineasIndependientes.Name = "MnLineasIndependientes"
        Me.MnLineasIndependientes.Size = New System.Drawing.Size(193, 22)
        Me.MnLineasIndependientes.Text = "Líneas Independientes"
        '
        'MnMostrarRespMáximas
        '
        Me.MnMostrarRespMáximas.Enabled = False
        Me.MnMostrarRespMáximas.Name = "MnMostrarRespMáximas"
        Me.MnMostrarRespMáximas.Size = New System.Drawing.Size(193, 22)
        Me.MnMostrarRespMáximas.Text = "Mostrar Resp Máximas"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(190, 6)
        '
        'MnTablasDePropiedades
        '
        Me.MnTablasDePropiedades.Image = My.Resources.Resources.tablas
        Me.MnTablasDePropiedades.Name = "MnTablasDePropiedades"
        Me.MnTablasDePropiedades.Size = New System.Drawing.Size(193, 22)
        Me.MnTablasDePropiedades.Text = "Tablas de Propiedades"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(190, 6)
        '
        'MnVbasal
        '
        Me.MnVbasal.Enabled = False
        Me.MnVbasal.Name = "MnVbasal"
        Me.MnVbasal.Size = New System.Drawing.Size(193, 22)
        Me.MnVbasal.Text = "Fuerza Cortante"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnDesbloquear, Me.MnRun, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.MnPropiedades, Me.ToolStripSeparator6, Me.MnTipoXhi, Me.ToolStripSeparator8, Me.MnNumeracion, Me.ToolStripSeparator9, Me.MnTablaPropiedades2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(992, 25)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MnDesbloquear
        '
        Me.MnDesbloquear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnDesbloquear.Image = My.Resources.Resources.Desblo
        Me.MnDesbloquear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnDesbloquear.Name = "MnDesbloquear"
        Me.MnDesbloquear.Size = New System.Drawing.Size(23, 22)
        Me.MnDesbloquear.ToolTipText = "Desbloquear el cálculo"
        '
        'MnRun
        '
        Me.MnRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnRun.Image = My.Resources.Resources.Run
        Me.MnRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnRun.Name = "MnRun"
        Me.MnRun.Size = New System.Drawing.Size(23, 22)
        Me.MnRun.ToolTipText = "Calcular la respuesta"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'MnPropiedades
        '
        Me.MnPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnPropiedades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnGLIguales, Me.ToolStripSeparator7, Me.MnIgualarM, Me.MnIgualarK, Me.MnIgualarXhi, Me.MnIgualarJ, Me.MnIgualarXo, Me.MnIgualarVo})
        Me.MnPropiedades.Image = My.Resources.Resources.Todas
        Me.MnPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnPropiedades.Name = "MnPropiedades"
        Me.MnPropiedades.Size = New System.Drawing.Size(32, 22)
        Me.MnPropiedades.Text = "Igualar las propiedades"
        '
        'MnGLIguales
        '
        Me.MnGLIguales.Image = My.Resources.Resources.Todas
        Me.MnGLIguales.Name = "MnGLIguales"
        Me.MnGLIguales.Size = New System.Drawing.Size(136, 22)
        Me.MnGLIguales.Text = "GL Iguales"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(133, 6)
        '
        'MnIgualarM
        '
        Me.MnIgualarM.Image = My.Resources.Resources.M
        Me.MnIgualarM.Name = "MnIgualarM"
        Me.MnIgualarM.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarM.Text = "Igualar M"
        '
        'MnIgualarK
        '
        Me.MnIgualarK.Image = My.Resources.Resources.K
        Me.MnIgualarK.Name = "MnIgualarK"
        Me.MnIgualarK.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarK.Text = "Igualar K"
        '
        'MnIgualarXhi
        '
        Me.MnIgualarXhi.Image = My.Resources.Resources.Xi
        Me.MnIgualarXhi.Name = "MnIgualarXhi"
        Me.MnIgualarXhi.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarXhi.Text = "Igualar Xhi"
        '
        'MnIgualarJ
        '
        Me.MnIgualarJ.Image = My.Resources.Resources.J
        Me.MnIgualarJ.Name = "MnIgualarJ"
        Me.MnIgualarJ.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarJ.Text = "Igualar J"
        '
        'MnIgualarXo
        '
        Me.MnIgualarXo.Image = My.Resources.Resources.Xo
        Me.MnIgualarXo.Name = "MnIgualarXo"
        Me.MnIgualarXo.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarXo.Text = "Igualar Xo"
        '
        'MnIgualarVo
        '
        Me.MnIgualarVo.Image = My.Resources.Resources.Vo
        Me.MnIgualarVo.Name = "MnIgualarVo"
        Me.MnIgualarVo.Size = New System.Drawing.Size(136, 22)
        Me.MnIgualarVo.Text = "Igualar Vo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'MnTipoXhi
        '
        Me.MnTipoXhi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnTipoXhi.Image = My.Resources.Resources.Xi
        Me.MnTipoXhi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnTipoXhi.Name = "MnTipoXhi"
        Me.MnTipoXhi.Size = New System.Drawing.Size(23, 22)
        Me.MnTipoXhi.Text = "Cambiar el Tipo de Amortiguamiento"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'MnNumeracion
        '
        Me.MnNumeracion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnNumeracion.Image = My.Resources.Resources.FlechaDown2
        Me.MnNumeracion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnNumeracion.Name = "MnNumeracion"
        Me.MnNumeracion.Size = New System.Drawing.Size(23, 22)
        Me.MnNumeracion.Text = "Numeración de grados de libertad"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'MnTablaPropiedades2
        '
        Me.MnTablaPropiedades2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MnTablaPropiedades2.Image = My.Resources.Resources.tablas
        Me.MnTablaPropiedades2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MnTablaPropiedades2.Name = "MnTablaPropiedades2"
        Me.MnTablaPropiedades2.Size = New System.Drawing.Size(23, 22)
        Me.MnTablaPropiedades2.Text = "ToolStripButton2"
        Me.MnTablaPropiedades2.ToolTipText = "Muestra las tablas de propiedades del Oscilador"
        '
        'Timer3
        '
        Me.Timer3.Interval = 1
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Ayuda.chm"
        '
        'FrmVGL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 686)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmVGL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmVGL"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDModos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpBGraficas.ResumeLayout(False)
        Me.GpBGraficas.PerformLayout()
        CType(Me.NUDGrafica4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGrafica3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGrafica2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGrafica1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDGraficasAct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpBAnimacion.ResumeLayout(False)
        Me.GpBAnimacion.PerformLayout()
        CType(Me.NUDincremento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpModos.ResumeLayout(False)
        Me.GpModos.PerformLayout()
        CType(Me.NUDformaM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuGraficas.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
