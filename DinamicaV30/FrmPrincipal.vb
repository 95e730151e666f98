''' <summary>
''' MDI parent window that opens the one-GL and several-GL oscillator windows as maximized children,
''' arranges them, and shows or hides the load-type and window menus. The shared flags Cerrar1gl and
''' CerrarVgl carry state between handlers. Each open handler sets its flag to False. Clicking the
''' main menu then enables or disables each open item from its flag. Activating a child hides the
''' menus only when both flags are True.
''' </summary>
Public Class FrmPrincipal
    Dim VentanaAbierta As Boolean

    Private Sub FrmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Obtengo el Path Donde Se Encuentra el Programa, para almacenar los archivos..
        PathRegistros = System.IO.Directory.GetCurrentDirectory
        ' The window-menu separator stays hidden until a child window is opened.
        Me.MnVentanaSep1.Visible = False
    End Sub

    Private Sub Mn1GL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mn1GL.Click

        Me.MnVentanaSep1.Visible = True
        ' With this False, the next main-menu click disables Mn1GL.
        Cerrar1gl = False
        VerMenus(True)
        Dim ventana As New Frm1GL()
        ventana.MdiParent = Me
        ventana.Text = "Oscilador de 1 GL "
        ventana.WindowState = FormWindowState.Maximized
        ventana.Show()

    End Sub

    Private Sub MnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnSalir.Click
        Me.Close()
    End Sub

    Private Sub MnVGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnVGL.Click

        CerrarVgl = False
        Me.MnVentanaSep1.Visible = True
        VerMenus(True)
        Dim ventana As New FrmVGL()
        ventana.MdiParent = Me
        ventana.Text = "Oscilador de varios GL "
        ventana.WindowState = FormWindowState.Maximized
        ventana.Show()

    End Sub

    ''' <summary>
    ''' Shows or hides both menus together.
    ''' </summary>
    Private Sub VerMenus(ByVal Ver As Boolean)

        Me.MnTipodeCarga.Visible = Ver
        Me.MnVentana.Visible = Ver
    End Sub

    Private Sub CascadaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadaToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub HorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub
    Private Sub MainMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu1.Click
        ' A flag that is False leaves its open item disabled.
        Me.Mn1GL.Enabled = Cerrar1gl
        Me.MnVGL.Enabled = CerrarVgl
    End Sub

    Private Sub FrmPrincipal_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Menus are hidden only when both flags are True; nothing here shows them again.
        If Cerrar1gl And CerrarVgl Then
            Me.VerMenus(False)
        End If
    End Sub
End Class
