''' <summary>
''' Popup that shows a floor spectrum curve and reads values off it under the mouse. On load it
''' moves to the given screen point, lays a transparent PictureBox over PictureBox1, clips its own
''' shape and has FondoEspectro draw the curve from PuntosGrafica. Mouse movement over the overlay
''' turns the pixel column into a time and an amplitude, interpolated between the stored points, and
''' passes them to ClaseEjesReferencia. Losing focus closes it.
''' </summary>
Public Class FrmEspectroPiso

    Private X As Integer, Y As Integer
    Private PuntosGrafica() As PointF
    Private Texto As String
    Private Btmp1 As Bitmap
    Private Intervalo As Single, Ti As Single
    Private FEV As Single, FEH As Single
    Private WithEvents CapaEspectroPiso As PictureBox

    Public Sub New(ByVal X As Integer, ByVal Y As Integer, ByVal Texto As String, ByVal Puntos() As PointF, ByVal Ti As Single, ByVal Intervalo As Single, ByVal FEV As Single, ByVal FEH As Single)

        MyBase.New()
        InitializeComponent()
        Me.X = X
        Me.Y = Y
        PuntosGrafica = Puntos
        Me.Texto = Texto
        Me.Intervalo = Intervalo
        Me.Ti = Ti
        ' A zero vertical scale becomes 1 so that the division in ColocarEjes stays finite.
        If FEV = 0.0 Then
            Me.FEV = 1
        Else : Me.FEV = FEV
        End If
        Me.FEH = FEH

    End Sub

    Private Sub FrmEspectroPiso_Load(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        Location = New Point(X, Y)
        AgregarControl()
        CambiarForma()
    End Sub

    Private Sub FrmEspectroPiso_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Me.Close()
    End Sub

    Private Sub AgregarControl()
        ' Clearing first keeps a single overlay inside PictureBox1 if this runs again.
        PictureBox1.Controls.Clear()
        CapaEspectroPiso = New PictureBox
        PictureBox1.Controls.Add(CapaEspectroPiso)
        With CapaEspectroPiso
            .Height = PictureBox1.Height
            .Width = PictureBox1.Width
            .BackColor = Color.Transparent
        End With
    End Sub

    Private Sub CambiarForma()

        Dim Dibujo As New System.Drawing.Drawing2D.GraphicsPath
        Dim Fondo As FondoEspectro

        ' Builds a 180 by 180 square whose top-left corner is cut diagonally from (0,9) to (9,0).
        Dibujo.AddLine(9, 0, 180, 0)
        Dibujo.AddLine(180, 0, 180, 180)
        Dibujo.AddLine(180, 180, 0, 180)
        Dibujo.AddLine(0, 180, 0, 9)
        Region = New Region(Dibujo)
        Fondo = New FondoEspectro(PictureBox1, Texto, 10, 10, PuntosGrafica)

    End Sub

    Private Sub CapaEspectroPiso_MouseMove(ByVal sender As System.Object, _
                                           ByVal e As System.Windows.Forms.MouseEventArgs) Handles CapaEspectroPiso.MouseMove
        ColocarEjes(e.X, e.Y)
    End Sub

    Private Sub ColocarEjes(ByVal X As Integer, ByVal Y As Integer)

        Dim Aa As Single, xteo As Single
        Dim i As Integer
        Dim eje As ClaseEjesReferencia

        xteo = Ti + X / FEH
        ' Gives the index of the segment under the cursor. With FEH = 100 and Intervalo = 0.02, X
        ' = 5 gives 0.05 / 0.02 + 1 = 3.5, which truncates to 3.
        i = Convert.ToInt32(Decimal.Truncate((xteo - Ti) / Intervalo + 1))
        ' Measures the amplitude upward from pixel row 170 and divides it by the vertical scale.
        Aa = (170 - Ym(X, i)) / FEV

        eje = New ClaseEjesReferencia(CapaEspectroPiso, _
                                      X, "Aa= " & Format(Aa, "0.00 E00"), _
                                      New Point(105, 5), "t = " & Format(xteo, "0.00"), _
                                      New Point(5, 20))

    End Sub

    Private Function Ym(ByVal Xm As Single, ByVal i As Integer) As Single

        ' Interpolates in a straight line between points i and i+1. For (10,50) and (20,30), Xm =
        ' 15 gives 40.
        Ym = PuntosGrafica(i).Y + (Xm - PuntosGrafica(i).X) _
           * (PuntosGrafica(i + 1).Y - PuntosGrafica(i).Y) _
           / (PuntosGrafica(i + 1).X - PuntosGrafica(i).X)

    End Function

End Class
