<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBasedatos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LBColumnas = New System.Windows.Forms.ListBox
        Me.BtPasaUno = New System.Windows.Forms.Button
        Me.LBSeñales = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnCambiarNombre = New System.Windows.Forms.ToolStripMenuItem
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtPasatodos = New System.Windows.Forms.Button
        Me.BtRegresaUno = New System.Windows.Forms.Button
        Me.BtRegresatodos = New System.Windows.Forms.Button
        Me.TCOpciones = New System.Windows.Forms.TabControl
        Me.TPgRegistros = New System.Windows.Forms.TabPage
        Me.LbPropiedades = New System.Windows.Forms.Label
        Me.BtnSeleccionar = New System.Windows.Forms.Button
        Me.BtnActualizar = New System.Windows.Forms.Button
        Me.LBRegistros = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnBorrarUno = New System.Windows.Forms.ToolStripMenuItem
        Me.MnBorrarTodos = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnCambiarNombre2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TPgGuardar = New System.Windows.Forms.TabPage
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TCOpciones.SuspendLayout()
        Me.TPgRegistros.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TPgGuardar.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBColumnas
        '
        Me.LBColumnas.FormattingEnabled = True
        Me.LBColumnas.HorizontalScrollbar = True
        Me.LBColumnas.Location = New System.Drawing.Point(9, 38)
        Me.LBColumnas.Name = "LBColumnas"
        Me.LBColumnas.Size = New System.Drawing.Size(188, 147)
        Me.LBColumnas.TabIndex = 0
        '
        'BtPasaUno
        '
        Me.BtPasaUno.AutoSize = True
        Me.BtPasaUno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtPasaUno.Location = New System.Drawing.Point(203, 52)
        Me.BtPasaUno.Name = "BtPasaUno"
        Me.BtPasaUno.Size = New System.Drawing.Size(30, 25)
        Me.BtPasaUno.TabIndex = 1
        Me.BtPasaUno.Text = ">"
        Me.ToolTip1.SetToolTip(Me.BtPasaUno, "Pasa un registro")
        Me.BtPasaUno.UseVisualStyleBackColor = True
        '
        'LBSeñales
        '
        Me.LBSeñales.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LBSeñales.FormattingEnabled = True
        Me.LBSeñales.HorizontalScrollbar = True
        Me.LBSeñales.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBSeñales.Location = New System.Drawing.Point(239, 38)
        Me.LBSeñales.Name = "LBSeñales"
        Me.LBSeñales.Size = New System.Drawing.Size(213, 147)
        Me.LBSeñales.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnCambiarNombre})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(165, 26)
        '
        'MnCambiarNombre
        '
        Me.MnCambiarNombre.Name = "MnCambiarNombre"
        Me.MnCambiarNombre.Size = New System.Drawing.Size(164, 22)
        Me.MnCambiarNombre.Text = "Cambiar Nombre"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Location = New System.Drawing.Point(377, 191)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancelar.TabIndex = 6
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(296, 191)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.BtnAceptar.TabIndex = 5
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Columnas de datos encontradas :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Guardar en Base de datos"
        '
        'BtPasatodos
        '
        Me.BtPasatodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtPasatodos.Location = New System.Drawing.Point(203, 83)
        Me.BtPasatodos.Name = "BtPasatodos"
        Me.BtPasatodos.Size = New System.Drawing.Size(30, 25)
        Me.BtPasatodos.TabIndex = 9
        Me.BtPasatodos.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.BtPasatodos, "Pasa todos los registros")
        Me.BtPasatodos.UseVisualStyleBackColor = True
        '
        'BtRegresaUno
        '
        Me.BtRegresaUno.AutoSize = True
        Me.BtRegresaUno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtRegresaUno.Location = New System.Drawing.Point(203, 114)
        Me.BtRegresaUno.Name = "BtRegresaUno"
        Me.BtRegresaUno.Size = New System.Drawing.Size(30, 25)
        Me.BtRegresaUno.TabIndex = 10
        Me.BtRegresaUno.Text = "<"
        Me.ToolTip1.SetToolTip(Me.BtRegresaUno, "Regresa un registro")
        Me.BtRegresaUno.UseVisualStyleBackColor = True
        '
        'BtRegresatodos
        '
        Me.BtRegresatodos.AutoSize = True
        Me.BtRegresatodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtRegresatodos.Location = New System.Drawing.Point(203, 145)
        Me.BtRegresatodos.Name = "BtRegresatodos"
        Me.BtRegresatodos.Size = New System.Drawing.Size(29, 25)
        Me.BtRegresatodos.TabIndex = 11
        Me.BtRegresatodos.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.BtRegresatodos, "Regresa todos los registros")
        Me.BtRegresatodos.UseVisualStyleBackColor = True
        '
        'TCOpciones
        '
        Me.TCOpciones.Controls.Add(Me.TPgRegistros)
        Me.TCOpciones.Controls.Add(Me.TPgGuardar)
        Me.TCOpciones.Location = New System.Drawing.Point(12, 12)
        Me.TCOpciones.Name = "TCOpciones"
        Me.TCOpciones.SelectedIndex = 0
        Me.TCOpciones.ShowToolTips = True
        Me.TCOpciones.Size = New System.Drawing.Size(466, 259)
        Me.TCOpciones.TabIndex = 14
        '
        'TPgRegistros
        '
        Me.TPgRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.TPgRegistros.Controls.Add(Me.LbPropiedades)
        Me.TPgRegistros.Controls.Add(Me.BtnSeleccionar)
        Me.TPgRegistros.Controls.Add(Me.BtnActualizar)
        Me.TPgRegistros.Controls.Add(Me.LBRegistros)
        Me.TPgRegistros.Location = New System.Drawing.Point(4, 22)
        Me.TPgRegistros.Name = "TPgRegistros"
        Me.TPgRegistros.Padding = New System.Windows.Forms.Padding(3)
        Me.TPgRegistros.Size = New System.Drawing.Size(458, 233)
        Me.TPgRegistros.TabIndex = 0
        Me.TPgRegistros.Text = "Registros existentes"
        '
        'LbPropiedades
        '
        Me.LbPropiedades.Location = New System.Drawing.Point(305, 6)
        Me.LbPropiedades.Name = "LbPropiedades"
        Me.LbPropiedades.Size = New System.Drawing.Size(147, 153)
        Me.LbPropiedades.TabIndex = 4
        Me.LbPropiedades.Text = "Propiedades"
        '
        'BtnSeleccionar
        '
        Me.BtnSeleccionar.AutoSize = True
        Me.BtnSeleccionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSeleccionar.Location = New System.Drawing.Point(357, 193)
        Me.BtnSeleccionar.Name = "BtnSeleccionar"
        Me.BtnSeleccionar.Size = New System.Drawing.Size(95, 25)
        Me.BtnSeleccionar.TabIndex = 3
        Me.BtnSeleccionar.Text = "Cargar Señal"
        Me.BtnSeleccionar.UseVisualStyleBackColor = True
        '
        'BtnActualizar
        '
        Me.BtnActualizar.AutoSize = True
        Me.BtnActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnActualizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnActualizar.Location = New System.Drawing.Point(357, 162)
        Me.BtnActualizar.Name = "BtnActualizar"
        Me.BtnActualizar.Size = New System.Drawing.Size(95, 25)
        Me.BtnActualizar.TabIndex = 2
        Me.BtnActualizar.Text = "Actualizar"
        Me.BtnActualizar.UseVisualStyleBackColor = True
        '
        'LBRegistros
        '
        Me.LBRegistros.ContextMenuStrip = Me.ContextMenuStrip2
        Me.LBRegistros.FormattingEnabled = True
        Me.LBRegistros.HorizontalScrollbar = True
        Me.LBRegistros.Location = New System.Drawing.Point(6, 6)
        Me.LBRegistros.Name = "LBRegistros"
        Me.LBRegistros.Size = New System.Drawing.Size(293, 212)
        Me.LBRegistros.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnBorrarUno, Me.MnBorrarTodos, Me.ToolStripSeparator1, Me.MnCambiarNombre2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(165, 76)
        '
        'MnBorrarUno
        '
        Me.MnBorrarUno.Name = "MnBorrarUno"
        Me.MnBorrarUno.Size = New System.Drawing.Size(164, 22)
        Me.MnBorrarUno.Text = "Borrar Registro"
        '
        'MnBorrarTodos
        '
        Me.MnBorrarTodos.Name = "MnBorrarTodos"
        Me.MnBorrarTodos.Size = New System.Drawing.Size(164, 22)
        Me.MnBorrarTodos.Text = "Borrar Todos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'MnCambiarNombre2
        '
        Me.MnCambiarNombre2.Name = "MnCambiarNombre2"
        Me.MnCambiarNombre2.Size = New System.Drawing.Size(164, 22)
        Me.MnCambiarNombre2.Text = "Cambiar Nombre"
        '
        'TPgGuardar
        '
        Me.TPgGuardar.BackColor = System.Drawing.SystemColors.Control
        Me.TPgGuardar.Controls.Add(Me.TextBox3)
        Me.TPgGuardar.Controls.Add(Me.Label3)
        Me.TPgGuardar.Controls.Add(Me.Label1)
        Me.TPgGuardar.Controls.Add(Me.LBColumnas)
        Me.TPgGuardar.Controls.Add(Me.BtRegresatodos)
        Me.TPgGuardar.Controls.Add(Me.BtPasaUno)
        Me.TPgGuardar.Controls.Add(Me.BtRegresaUno)
        Me.TPgGuardar.Controls.Add(Me.LBSeñales)
        Me.TPgGuardar.Controls.Add(Me.BtPasatodos)
        Me.TPgGuardar.Controls.Add(Me.BtnAceptar)
        Me.TPgGuardar.Controls.Add(Me.Label2)
        Me.TPgGuardar.Controls.Add(Me.BtnCancelar)
        Me.TPgGuardar.Location = New System.Drawing.Point(4, 22)
        Me.TPgGuardar.Name = "TPgGuardar"
        Me.TPgGuardar.Padding = New System.Windows.Forms.Padding(3)
        Me.TPgGuardar.Size = New System.Drawing.Size(458, 233)
        Me.TPgGuardar.TabIndex = 1
        Me.TPgGuardar.Text = "Guardar "
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(143, 194)
        Me.TextBox3.MaxLength = 15
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(71, 20)
        Me.TextBox3.TabIndex = 13
        Me.TextBox3.Text = "cm/s/s"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Unidades de los registros :"
        '
        'FrmBasedatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 283)
        Me.Controls.Add(Me.TCOpciones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBasedatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Base de datos"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TCOpciones.ResumeLayout(False)
        Me.TPgRegistros.ResumeLayout(False)
        Me.TPgRegistros.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TPgGuardar.ResumeLayout(False)
        Me.TPgGuardar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBColumnas As System.Windows.Forms.ListBox
    Friend WithEvents BtPasaUno As System.Windows.Forms.Button
    Friend WithEvents LBSeñales As System.Windows.Forms.ListBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtPasatodos As System.Windows.Forms.Button
    Friend WithEvents BtRegresaUno As System.Windows.Forms.Button
    Friend WithEvents BtRegresatodos As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnCambiarNombre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCOpciones As System.Windows.Forms.TabControl
    Friend WithEvents TPgRegistros As System.Windows.Forms.TabPage
    Friend WithEvents TPgGuardar As System.Windows.Forms.TabPage
    Friend WithEvents LBRegistros As System.Windows.Forms.ListBox
    Friend WithEvents BtnActualizar As System.Windows.Forms.Button
    Friend WithEvents BtnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnBorrarUno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnCambiarNombre2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnBorrarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LbPropiedades As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
End Class
