<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVerRespuestas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtRespTotal = New System.Windows.Forms.Button()
        Me.NUDgl = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridResTotal = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtRespTipo = New System.Windows.Forms.Button()
        Me.DataGridViewResTipo = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CbTipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridDatosTipo = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridModo = New System.Windows.Forms.DataGridView()
        Me.GbRelacionDatos = New System.Windows.Forms.GroupBox()
        Me.NUDmodo = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbModo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridDatosModo = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtRespCortante = New System.Windows.Forms.Button()
        Me.DataGridCortante = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridDatosFv = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridConstantes = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NUDgl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridResTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewResTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridDatosTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridModo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbRelacionDatos.SuspendLayout()
        CType(Me.NUDmodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridDatosModo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridCortante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridDatosFv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridConstantes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(9, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 372)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.BtRespTotal)
        Me.TabPage1.Controls.Add(Me.NUDgl)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.DataGridResTotal)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(603, 346)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Respuestas por GL"
        '
        'BtRespTotal
        '
        Me.BtRespTotal.Image = My.Resources.Resources.SAVE
        Me.BtRespTotal.Location = New System.Drawing.Point(568, 6)
        Me.BtRespTotal.Name = "BtRespTotal"
        Me.BtRespTotal.Size = New System.Drawing.Size(29, 30)
        Me.BtRespTotal.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.BtRespTotal, "Guardar la respuesta completa por Grado de Libertad")
        Me.BtRespTotal.UseVisualStyleBackColor = True
        '
        'NUDgl
        '
        Me.NUDgl.Location = New System.Drawing.Point(103, 14)
        Me.NUDgl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDgl.Name = "NUDgl"
        Me.NUDgl.Size = New System.Drawing.Size(38, 20)
        Me.NUDgl.TabIndex = 8
        Me.NUDgl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDgl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Grado de libertad:"
        '
        'DataGridResTotal
        '
        Me.DataGridResTotal.AllowUserToAddRows = False
        Me.DataGridResTotal.AllowUserToDeleteRows = False
        Me.DataGridResTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridResTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridResTotal.Location = New System.Drawing.Point(6, 40)
        Me.DataGridResTotal.Name = "DataGridResTotal"
        Me.DataGridResTotal.ReadOnly = True
        Me.DataGridResTotal.Size = New System.Drawing.Size(492, 300)
        Me.DataGridResTotal.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.BtRespTipo)
        Me.TabPage2.Controls.Add(Me.DataGridViewResTipo)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(603, 346)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Respuestas por  Tipo"
        '
        'BtRespTipo
        '
        Me.BtRespTipo.Image = My.Resources.Resources.SAVE
        Me.BtRespTipo.Location = New System.Drawing.Point(568, 6)
        Me.BtRespTipo.Name = "BtRespTipo"
        Me.BtRespTipo.Size = New System.Drawing.Size(29, 30)
        Me.BtRespTipo.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.BtRespTipo, "Guardar la respuesta de un solo Tipo de cada Grado de Libertad")
        Me.BtRespTipo.UseVisualStyleBackColor = True
        '
        'DataGridViewResTipo
        '
        Me.DataGridViewResTipo.AllowUserToAddRows = False
        Me.DataGridViewResTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewResTipo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewResTipo.Location = New System.Drawing.Point(6, 90)
        Me.DataGridViewResTipo.Name = "DataGridViewResTipo"
        Me.DataGridViewResTipo.Size = New System.Drawing.Size(588, 247)
        Me.DataGridViewResTipo.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CbTipo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DataGridDatosTipo)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 72)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Relación de datos en tabla"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "GL :"
        '
        'CbTipo
        '
        Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo.FormattingEnabled = True
        Me.CbTipo.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta"})
        Me.CbTipo.Location = New System.Drawing.Point(365, 40)
        Me.CbTipo.Name = "CbTipo"
        Me.CbTipo.Size = New System.Drawing.Size(100, 21)
        Me.CbTipo.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(365, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tipo de Respuesta:"
        '
        'DataGridDatosTipo
        '
        Me.DataGridDatosTipo.AllowUserToAddRows = False
        Me.DataGridDatosTipo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDatosTipo.Location = New System.Drawing.Point(52, 19)
        Me.DataGridDatosTipo.Name = "DataGridDatosTipo"
        Me.DataGridDatosTipo.Size = New System.Drawing.Size(283, 42)
        Me.DataGridDatosTipo.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.DataGridModo)
        Me.TabPage3.Controls.Add(Me.GbRelacionDatos)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(603, 346)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Respuesta por Modo"
        '
        'DataGridModo
        '
        Me.DataGridModo.AllowUserToAddRows = False
        Me.DataGridModo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridModo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridModo.Location = New System.Drawing.Point(6, 90)
        Me.DataGridModo.Name = "DataGridModo"
        Me.DataGridModo.Size = New System.Drawing.Size(588, 247)
        Me.DataGridModo.TabIndex = 5
        '
        'GbRelacionDatos
        '
        Me.GbRelacionDatos.Controls.Add(Me.NUDmodo)
        Me.GbRelacionDatos.Controls.Add(Me.Label7)
        Me.GbRelacionDatos.Controls.Add(Me.Label4)
        Me.GbRelacionDatos.Controls.Add(Me.CbModo)
        Me.GbRelacionDatos.Controls.Add(Me.Label5)
        Me.GbRelacionDatos.Controls.Add(Me.DataGridDatosModo)
        Me.GbRelacionDatos.Location = New System.Drawing.Point(6, 12)
        Me.GbRelacionDatos.Name = "GbRelacionDatos"
        Me.GbRelacionDatos.Size = New System.Drawing.Size(588, 72)
        Me.GbRelacionDatos.TabIndex = 4
        Me.GbRelacionDatos.TabStop = False
        Me.GbRelacionDatos.Text = "Relación de datos en tabla"
        '
        'NUDmodo
        '
        Me.NUDmodo.Location = New System.Drawing.Point(481, 17)
        Me.NUDmodo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDmodo.Name = "NUDmodo"
        Me.NUDmodo.Size = New System.Drawing.Size(38, 20)
        Me.NUDmodo.TabIndex = 10
        Me.NUDmodo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDmodo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(366, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Grado de libertad:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Modo :"
        '
        'CbModo
        '
        Me.CbModo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbModo.FormattingEnabled = True
        Me.CbModo.Items.AddRange(New Object() {"Desplazamiento", "Velocidad", "Acel. Relativa", "Acel. Absoluta"})
        Me.CbModo.Location = New System.Drawing.Point(482, 40)
        Me.CbModo.Name = "CbModo"
        Me.CbModo.Size = New System.Drawing.Size(100, 21)
        Me.CbModo.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(366, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Tipo de Respuesta:"
        '
        'DataGridDatosModo
        '
        Me.DataGridDatosModo.AllowUserToAddRows = False
        Me.DataGridDatosModo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDatosModo.Location = New System.Drawing.Point(52, 19)
        Me.DataGridDatosModo.Name = "DataGridDatosModo"
        Me.DataGridDatosModo.Size = New System.Drawing.Size(283, 42)
        Me.DataGridDatosModo.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.BtRespCortante)
        Me.TabPage4.Controls.Add(Me.DataGridCortante)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(603, 346)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Fuerza Cortante"
        '
        'BtRespCortante
        '
        Me.BtRespCortante.Image = My.Resources.Resources.SAVE
        Me.BtRespCortante.Location = New System.Drawing.Point(568, 6)
        Me.BtRespCortante.Name = "BtRespCortante"
        Me.BtRespCortante.Size = New System.Drawing.Size(29, 30)
        Me.BtRespCortante.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.BtRespCortante, "Guardar la Fuerza Cortante de cada Grado de Libertad")
        Me.BtRespCortante.UseVisualStyleBackColor = True
        '
        'DataGridCortante
        '
        Me.DataGridCortante.AllowUserToAddRows = False
        Me.DataGridCortante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridCortante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCortante.Location = New System.Drawing.Point(6, 90)
        Me.DataGridCortante.Name = "DataGridCortante"
        Me.DataGridCortante.Size = New System.Drawing.Size(588, 247)
        Me.DataGridCortante.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DataGridDatosFv)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 72)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Relación de datos en tabla"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "GL :"
        '
        'DataGridDatosFv
        '
        Me.DataGridDatosFv.AllowUserToAddRows = False
        Me.DataGridDatosFv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDatosFv.Location = New System.Drawing.Point(52, 19)
        Me.DataGridDatosFv.Name = "DataGridDatosFv"
        Me.DataGridDatosFv.Size = New System.Drawing.Size(283, 42)
        Me.DataGridDatosFv.TabIndex = 4
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.DataGridConstantes)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(603, 346)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Constantes"
        '
        'DataGridConstantes
        '
        Me.DataGridConstantes.AllowUserToAddRows = False
        Me.DataGridConstantes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridConstantes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridConstantes.Location = New System.Drawing.Point(7, 50)
        Me.DataGridConstantes.Name = "DataGridConstantes"
        Me.DataGridConstantes.Size = New System.Drawing.Size(588, 200)
        Me.DataGridConstantes.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(408, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Ocho constantes para cada grado de libertad (4 de desplazamiento y 4 de velocidad" &
    ")"
        '
        'FrmVerRespuestas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 393)
        Me.Controls.Add(Me.TabControl1)
        Me.MinimizeBox = False
        Me.Name = "FrmVerRespuestas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos de respuestas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NUDgl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridResTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridViewResTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridDatosTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridModo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbRelacionDatos.ResumeLayout(False)
        Me.GbRelacionDatos.PerformLayout()
        CType(Me.NUDmodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridDatosModo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridCortante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridDatosFv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DataGridConstantes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridResTotal As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents NUDgl As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbRelacionDatos As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridDatosModo As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbModo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridModo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridDatosTipo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGridDatosFv As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewResTipo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridCortante As System.Windows.Forms.DataGridView
    Friend WithEvents NUDmodo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtRespTotal As System.Windows.Forms.Button
    Friend WithEvents BtRespTipo As System.Windows.Forms.Button
    Friend WithEvents BtRespCortante As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridConstantes As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
