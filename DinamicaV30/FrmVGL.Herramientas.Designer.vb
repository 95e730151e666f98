Partial Class FrmVGL
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnLineasReferencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnMostrarLineas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnLineasIndependientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnMostrarRespMáximas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MnDesbloquear As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnPropiedades As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MnGLIguales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnIgualarM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnIgualarK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnIgualarXhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnIgualarJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnIgualarXo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnTipoXhi As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnIgualarVo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnTablasDePropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChBRespuestaModos As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    Friend WithEvents MnAyudaPrincipal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnPantalla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnAjustar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnTamañoOriginal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnTablaPropiedades2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnVbasal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnBaseDatosCombo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MnVerRegistros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnAcercade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnNumeracion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MnMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mncerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Private WithEvents CapaOscilador As System.Windows.Forms.PictureBox
    Friend WithEvents CapaLineaReferenciaSeñal1 As System.Windows.Forms.PictureBox
    Friend WithEvents CapaLineaReferenciaSeñal2 As System.Windows.Forms.PictureBox
End Class
