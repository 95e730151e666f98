<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrincipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrincipal))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mn1GL = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnVGL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnTipodeCarga = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnVentanaSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnMenu, Me.MnTipodeCarga, Me.MnVentana})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.MnVentana
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(769, 24)
        Me.MainMenu1.TabIndex = 1
        Me.MainMenu1.Text = "MenuStrip1"
        '
        'MnMenu
        '
        Me.MnMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mn1GL, Me.MnVGL, Me.ToolStripSeparator2, Me.MnSalir})
        Me.MnMenu.Name = "MnMenu"
        Me.MnMenu.Size = New System.Drawing.Size(45, 20)
        Me.MnMenu.Text = "Menu"
        '
        'Mn1GL
        '
        Me.Mn1GL.Name = "Mn1GL"
        Me.Mn1GL.Size = New System.Drawing.Size(164, 22)
        Me.Mn1GL.Text = "Osciladores 1 GL"
        '
        'MnVGL
        '
        Me.MnVGL.Name = "MnVGL"
        Me.MnVGL.Size = New System.Drawing.Size(164, 22)
        Me.MnVGL.Text = "Osciladores VGL"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'MnSalir
        '
        Me.MnSalir.Name = "MnSalir"
        Me.MnSalir.Size = New System.Drawing.Size(164, 22)
        Me.MnSalir.Text = "Salir"
        '
        'MnTipodeCarga
        '
        Me.MnTipodeCarga.Name = "MnTipodeCarga"
        Me.MnTipodeCarga.Size = New System.Drawing.Size(86, 20)
        Me.MnTipodeCarga.Text = "Tipo de Carga"
        Me.MnTipodeCarga.Visible = False
        '
        'MnVentana
        '
        Me.MnVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadaToolStripMenuItem, Me.HorizontalToolStripMenuItem, Me.MnVentanaSep1})
        Me.MnVentana.Name = "MnVentana"
        Me.MnVentana.Size = New System.Drawing.Size(59, 20)
        Me.MnVentana.Text = "Ventana"
        Me.MnVentana.Visible = False
        '
        'CascadaToolStripMenuItem
        '
        Me.CascadaToolStripMenuItem.Name = "CascadaToolStripMenuItem"
        Me.CascadaToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.CascadaToolStripMenuItem.Text = "Cascada"
        '
        'HorizontalToolStripMenuItem
        '
        Me.HorizontalToolStripMenuItem.Name = "HorizontalToolStripMenuItem"
        Me.HorizontalToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.HorizontalToolStripMenuItem.Text = "Horizontal"
        '
        'MnVentanaSep1
        '
        Me.MnVentanaSep1.Name = "MnVentanaSep1"
        Me.MnVentanaSep1.Size = New System.Drawing.Size(130, 6)
        '
        'FrmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 480)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "FrmPrincipal"
        Me.Text = "Dinámica Versión 3.1"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mn1GL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnVGL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnTipodeCarga As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnVentanaSep1 As System.Windows.Forms.ToolStripSeparator
End Class
