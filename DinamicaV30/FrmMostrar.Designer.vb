<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMostrar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GpMostrar = New System.Windows.Forms.GroupBox()
        Me.CbTipoGrafica = New System.Windows.Forms.ComboBox()
        Me.NUDGrafica = New System.Windows.Forms.NumericUpDown()
        Me.RbTipoEspectro = New System.Windows.Forms.RadioButton()
        Me.RbBloque = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GpBConstantes = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbD1 = New System.Windows.Forms.Label()
        Me.LbV1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbV2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LbD2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LbV3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LbD3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LbV4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LbD4 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GpMostrar.SuspendLayout()
        CType(Me.NUDGrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GpBConstantes.SuspendLayout()
        Me.SuspendLayout()
        '
        'GpMostrar
        '
        Me.GpMostrar.Controls.Add(Me.CbTipoGrafica)
        Me.GpMostrar.Controls.Add(Me.NUDGrafica)
        Me.GpMostrar.Controls.Add(Me.RbTipoEspectro)
        Me.GpMostrar.Controls.Add(Me.RbBloque)
        Me.GpMostrar.Location = New System.Drawing.Point(12, 28)
        Me.GpMostrar.Name = "GpMostrar"
        Me.GpMostrar.Size = New System.Drawing.Size(293, 87)
        Me.GpMostrar.TabIndex = 2
        Me.GpMostrar.TabStop = False
        Me.GpMostrar.Text = "Mostrar"
        '
        'CbTipoGrafica
        '
        Me.CbTipoGrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoGrafica.Enabled = False
        Me.CbTipoGrafica.FormattingEnabled = True
        Me.CbTipoGrafica.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta", "Fuerza Cortante"})
        Me.CbTipoGrafica.Location = New System.Drawing.Point(158, 45)
        Me.CbTipoGrafica.Name = "CbTipoGrafica"
        Me.CbTipoGrafica.Size = New System.Drawing.Size(129, 21)
        Me.CbTipoGrafica.TabIndex = 3
        '
        'NUDGrafica
        '
        Me.NUDGrafica.Location = New System.Drawing.Point(158, 19)
        Me.NUDGrafica.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDGrafica.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDGrafica.Name = "NUDGrafica"
        Me.NUDGrafica.Size = New System.Drawing.Size(35, 20)
        Me.NUDGrafica.TabIndex = 2
        Me.NUDGrafica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDGrafica.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RbTipoEspectro
        '
        Me.RbTipoEspectro.AutoSize = True
        Me.RbTipoEspectro.Location = New System.Drawing.Point(6, 46)
        Me.RbTipoEspectro.Name = "RbTipoEspectro"
        Me.RbTipoEspectro.Size = New System.Drawing.Size(115, 17)
        Me.RbTipoEspectro.TabIndex = 1
        Me.RbTipoEspectro.Text = "Tipo de Respuesta"
        Me.RbTipoEspectro.UseVisualStyleBackColor = True
        '
        'RbBloque
        '
        Me.RbBloque.AutoSize = True
        Me.RbBloque.Checked = True
        Me.RbBloque.Location = New System.Drawing.Point(6, 19)
        Me.RbBloque.Name = "RbBloque"
        Me.RbBloque.Size = New System.Drawing.Size(141, 17)
        Me.RbBloque.TabIndex = 0
        Me.RbBloque.TabStop = True
        Me.RbBloque.Text = "Respuesta de Oscilador:"
        Me.RbBloque.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 121)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(481, 228)
        Me.DataGridView1.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(499, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.SAVE
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Guardar los datos completos en un archivo de Texto"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 26)
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'GpBConstantes
        '
        Me.GpBConstantes.Controls.Add(Me.LbV4)
        Me.GpBConstantes.Controls.Add(Me.Label14)
        Me.GpBConstantes.Controls.Add(Me.LbD4)
        Me.GpBConstantes.Controls.Add(Me.Label16)
        Me.GpBConstantes.Controls.Add(Me.LbV3)
        Me.GpBConstantes.Controls.Add(Me.Label10)
        Me.GpBConstantes.Controls.Add(Me.LbD3)
        Me.GpBConstantes.Controls.Add(Me.Label12)
        Me.GpBConstantes.Controls.Add(Me.LbV2)
        Me.GpBConstantes.Controls.Add(Me.Label6)
        Me.GpBConstantes.Controls.Add(Me.LbD2)
        Me.GpBConstantes.Controls.Add(Me.Label8)
        Me.GpBConstantes.Controls.Add(Me.LbV1)
        Me.GpBConstantes.Controls.Add(Me.Label4)
        Me.GpBConstantes.Controls.Add(Me.LbD1)
        Me.GpBConstantes.Controls.Add(Me.Label1)
        Me.GpBConstantes.Location = New System.Drawing.Point(311, 28)
        Me.GpBConstantes.Name = "GpBConstantes"
        Me.GpBConstantes.Size = New System.Drawing.Size(182, 86)
        Me.GpBConstantes.TabIndex = 5
        Me.GpBConstantes.TabStop = False
        Me.GpBConstantes.Text = "Constantes:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "D1="
        '
        'LbD1
        '
        Me.LbD1.AutoSize = True
        Me.LbD1.Location = New System.Drawing.Point(30, 16)
        Me.LbD1.Name = "LbD1"
        Me.LbD1.Size = New System.Drawing.Size(56, 13)
        Me.LbD1.TabIndex = 1
        Me.LbD1.Text = "9.879E-01"
        Me.LbD1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbD1, "Primera constante de desplazamiento")
        '
        'LbV1
        '
        Me.LbV1.AutoSize = True
        Me.LbV1.Location = New System.Drawing.Point(120, 16)
        Me.LbV1.Name = "LbV1"
        Me.LbV1.Size = New System.Drawing.Size(56, 13)
        Me.LbV1.TabIndex = 3
        Me.LbV1.Text = "9.879E-01"
        Me.LbV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbV1, "Primera constante de velocidad")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "V1="
        '
        'LbV2
        '
        Me.LbV2.AutoSize = True
        Me.LbV2.Location = New System.Drawing.Point(120, 32)
        Me.LbV2.Name = "LbV2"
        Me.LbV2.Size = New System.Drawing.Size(56, 13)
        Me.LbV2.TabIndex = 7
        Me.LbV2.Text = "9.879E-01"
        Me.LbV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbV2, "Segunda constante de velocidad")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "V2="
        '
        'LbD2
        '
        Me.LbD2.AutoSize = True
        Me.LbD2.Location = New System.Drawing.Point(30, 32)
        Me.LbD2.Name = "LbD2"
        Me.LbD2.Size = New System.Drawing.Size(56, 13)
        Me.LbD2.TabIndex = 5
        Me.LbD2.Text = "9.879E-01"
        Me.LbD2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbD2, "Segunda constante de desplazamiento")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "D2="
        '
        'LbV3
        '
        Me.LbV3.AutoSize = True
        Me.LbV3.Location = New System.Drawing.Point(120, 48)
        Me.LbV3.Name = "LbV3"
        Me.LbV3.Size = New System.Drawing.Size(56, 13)
        Me.LbV3.TabIndex = 11
        Me.LbV3.Text = "9.879E-01"
        Me.LbV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbV3, "Tercera constante de velocidad")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(96, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "V3="
        '
        'LbD3
        '
        Me.LbD3.AutoSize = True
        Me.LbD3.Location = New System.Drawing.Point(30, 48)
        Me.LbD3.Name = "LbD3"
        Me.LbD3.Size = New System.Drawing.Size(56, 13)
        Me.LbD3.TabIndex = 9
        Me.LbD3.Text = "9.879E-01"
        Me.LbD3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbD3, "Tercera constante de desplazamiento")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "D3="
        '
        'LbV4
        '
        Me.LbV4.AutoSize = True
        Me.LbV4.Location = New System.Drawing.Point(120, 64)
        Me.LbV4.Name = "LbV4"
        Me.LbV4.Size = New System.Drawing.Size(56, 13)
        Me.LbV4.TabIndex = 15
        Me.LbV4.Text = "9.879E-01"
        Me.LbV4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbV4, "Cuarta constante de velocidad")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(96, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "V4="
        '
        'LbD4
        '
        Me.LbD4.AutoSize = True
        Me.LbD4.Location = New System.Drawing.Point(30, 64)
        Me.LbD4.Name = "LbD4"
        Me.LbD4.Size = New System.Drawing.Size(56, 13)
        Me.LbD4.TabIndex = 13
        Me.LbD4.Text = "9.879E-01"
        Me.LbD4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LbD4, "Cuarta constante de desplazamiento")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "D4="
        '
        'FrmMostrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 360)
        Me.Controls.Add(Me.GpBConstantes)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GpMostrar)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "FrmMostrar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Respuesta númerica"
        Me.GpMostrar.ResumeLayout(False)
        Me.GpMostrar.PerformLayout()
        CType(Me.NUDGrafica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GpBConstantes.ResumeLayout(False)
        Me.GpBConstantes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GpMostrar As System.Windows.Forms.GroupBox
    Friend WithEvents CbTipoGrafica As System.Windows.Forms.ComboBox
    Friend WithEvents NUDGrafica As System.Windows.Forms.NumericUpDown
    Friend WithEvents RbTipoEspectro As System.Windows.Forms.RadioButton
    Friend WithEvents RbBloque As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GpBConstantes As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LbV4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LbD4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LbV3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LbD3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LbV2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LbD2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LbV1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbD1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
