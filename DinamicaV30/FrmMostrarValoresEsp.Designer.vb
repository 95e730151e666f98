<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMostrarValoresEsp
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
        Me.GpMostrar = New System.Windows.Forms.GroupBox
        Me.CbTipoGrafica = New System.Windows.Forms.ComboBox
        Me.NUDGrafica = New System.Windows.Forms.NumericUpDown
        Me.RbTipoEspectro = New System.Windows.Forms.RadioButton
        Me.RbBloque = New System.Windows.Forms.RadioButton
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GpMostrar.SuspendLayout()
        CType(Me.NUDGrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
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
        Me.GpMostrar.Size = New System.Drawing.Size(321, 87)
        Me.GpMostrar.TabIndex = 0
        Me.GpMostrar.TabStop = False
        Me.GpMostrar.Text = "Mostrar"
        '
        'CbTipoGrafica
        '
        Me.CbTipoGrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoGrafica.Enabled = False
        Me.CbTipoGrafica.FormattingEnabled = True
        Me.CbTipoGrafica.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta"})
        Me.CbTipoGrafica.Location = New System.Drawing.Point(172, 47)
        Me.CbTipoGrafica.Name = "CbTipoGrafica"
        Me.CbTipoGrafica.Size = New System.Drawing.Size(129, 21)
        Me.CbTipoGrafica.TabIndex = 3
        '
        'NUDGrafica
        '
        Me.NUDGrafica.Location = New System.Drawing.Point(172, 21)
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
        Me.RbTipoEspectro.Location = New System.Drawing.Point(20, 48)
        Me.RbTipoEspectro.Name = "RbTipoEspectro"
        Me.RbTipoEspectro.Size = New System.Drawing.Size(106, 17)
        Me.RbTipoEspectro.TabIndex = 1
        Me.RbTipoEspectro.Text = "Tipo de Espectro"
        Me.RbTipoEspectro.UseVisualStyleBackColor = True
        '
        'RbBloque
        '
        Me.RbBloque.AutoSize = True
        Me.RbBloque.Checked = True
        Me.RbBloque.Location = New System.Drawing.Point(20, 21)
        Me.RbBloque.Name = "RbBloque"
        Me.RbBloque.Size = New System.Drawing.Size(128, 17)
        Me.RbBloque.TabIndex = 0
        Me.RbBloque.TabStop = True
        Me.RbBloque.Text = "Bloques de Espectros"
        Me.RbBloque.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 121)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(385, 228)
        Me.DataGridView1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(164, 26)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopyToolStripMenuItem.Text = "Copiar     Ctrl+C"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(409, 25)
        Me.ToolStrip1.TabIndex = 2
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
        Me.ToolStripButton1.ToolTipText = "Guardar Archivo de Texto completo"
        '
        'FrmMostrarValoresEsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 380)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GpMostrar)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMostrarValoresEsp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Valores de Espectros"
        Me.GpMostrar.ResumeLayout(False)
        Me.GpMostrar.PerformLayout()
        CType(Me.NUDGrafica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GpMostrar As System.Windows.Forms.GroupBox
    Friend WithEvents RbTipoEspectro As System.Windows.Forms.RadioButton
    Friend WithEvents RbBloque As System.Windows.Forms.RadioButton
    Friend WithEvents NUDGrafica As System.Windows.Forms.NumericUpDown
    Friend WithEvents CbTipoGrafica As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
