<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTipoAmortiguamiento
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TbBeta = New System.Windows.Forms.TextBox
        Me.TbAlfa = New System.Windows.Forms.TextBox
        Me.LbBeta = New System.Windows.Forms.Label
        Me.LbAlfa = New System.Windows.Forms.Label
        Me.RbOpcion2 = New System.Windows.Forms.RadioButton
        Me.RbOpcion1 = New System.Windows.Forms.RadioButton
        Me.BtnAceptar = New System.Windows.Forms.Button
        Me.BtnCancelar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TbBeta)
        Me.GroupBox1.Controls.Add(Me.TbAlfa)
        Me.GroupBox1.Controls.Add(Me.LbBeta)
        Me.GroupBox1.Controls.Add(Me.LbAlfa)
        Me.GroupBox1.Controls.Add(Me.RbOpcion2)
        Me.GroupBox1.Controls.Add(Me.RbOpcion1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 153)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccione el tipo de amortiguamiento"
        '
        'TbBeta
        '
        Me.TbBeta.Location = New System.Drawing.Point(43, 112)
        Me.TbBeta.Name = "TbBeta"
        Me.TbBeta.Size = New System.Drawing.Size(87, 20)
        Me.TbBeta.TabIndex = 5
        Me.TbBeta.Text = "0.02345"
        Me.TbBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TbAlfa
        '
        Me.TbAlfa.Location = New System.Drawing.Point(43, 82)
        Me.TbAlfa.Name = "TbAlfa"
        Me.TbAlfa.Size = New System.Drawing.Size(87, 20)
        Me.TbAlfa.TabIndex = 4
        Me.TbAlfa.Text = "0.50"
        Me.TbAlfa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbBeta
        '
        Me.LbBeta.AutoSize = True
        Me.LbBeta.Location = New System.Drawing.Point(6, 115)
        Me.LbBeta.Name = "LbBeta"
        Me.LbBeta.Size = New System.Drawing.Size(35, 13)
        Me.LbBeta.TabIndex = 3
        Me.LbBeta.Text = "Beta :"
        '
        'LbAlfa
        '
        Me.LbAlfa.AutoSize = True
        Me.LbAlfa.Location = New System.Drawing.Point(6, 85)
        Me.LbAlfa.Name = "LbAlfa"
        Me.LbAlfa.Size = New System.Drawing.Size(31, 13)
        Me.LbAlfa.TabIndex = 2
        Me.LbAlfa.Text = "Alfa :"
        '
        'RbOpcion2
        '
        Me.RbOpcion2.AutoSize = True
        Me.RbOpcion2.Location = New System.Drawing.Point(6, 54)
        Me.RbOpcion2.Name = "RbOpcion2"
        Me.RbOpcion2.Size = New System.Drawing.Size(178, 17)
        Me.RbOpcion2.TabIndex = 1
        Me.RbOpcion2.Text = "Coeficientes de amortiguamiento"
        Me.RbOpcion2.UseVisualStyleBackColor = True
        '
        'RbOpcion1
        '
        Me.RbOpcion1.AutoSize = True
        Me.RbOpcion1.Checked = True
        Me.RbOpcion1.Location = New System.Drawing.Point(6, 31)
        Me.RbOpcion1.Name = "RbOpcion1"
        Me.RbOpcion1.Size = New System.Drawing.Size(138, 17)
        Me.RbOpcion1.TabIndex = 0
        Me.RbOpcion1.TabStop = True
        Me.RbOpcion1.Text = "Amortiguamiento directo"
        Me.RbOpcion1.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(72, 177)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.BtnAceptar.TabIndex = 6
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Location = New System.Drawing.Point(153, 177)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancelar.TabIndex = 7
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'FrmTipoAmortiguamiento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(237, 212)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTipoAmortiguamiento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo de Amortiguamiento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbOpcion1 As System.Windows.Forms.RadioButton
    Friend WithEvents RbOpcion2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LbBeta As System.Windows.Forms.Label
    Friend WithEvents LbAlfa As System.Windows.Forms.Label
    Friend WithEvents TbAlfa As System.Windows.Forms.TextBox
    Friend WithEvents TbBeta As System.Windows.Forms.TextBox
End Class
