''' <summary>
''' Paints fixed oscillator pictures into a PictureBox. Each constructor makes a fresh bitmap the
''' size of the box, sets it as the box's Image, draws into it and disposes the Graphics before
''' returning, so all drawing happens at construction. One constructor draws a centred mass on a
''' curved spring with two scale lines at ±ValorX. Another draws the mass and spring shifted by Posx
''' and adds a D[N] label. The third draws the grid background with a caption strip. Every call
''' replaces the box's Image, so a second call on the same box discards the first picture.
''' </summary>
Public Class FondoOscilador

    ''' <summary>
    ''' i is a field, so every loop in the class shares one counter; MitadAncho and NumLineas are
    ''' set only by the grid constructor and must be ready before dibujafondo runs.
    ''' </summary>
    Private i As Integer, MitadAncho As Integer
    Private TotalLineas As Integer, NumLineas As Integer
    Private relleno1 As New SolidBrush(Color.FromArgb(40, Color.Gray))
    Private relleno2 As New SolidBrush(Color.FromArgb(25, Color.Gray))
    ''' <summary>
    ''' A pen width of 0 makes GDI+ draw one-pixel lines.
    ''' </summary>
    Private lapiz1 As New Pen(Color.FromArgb(95, Color.Gray), 0)
    Private lapiz2 As New Pen(Color.FromArgb(250, Color.Red), 2)
    Private lapiz3 As New Pen(Color.FromArgb(150, Color.Red), 0)
    ''' <summary>
    ''' Right-to-left layout makes text anchored at an x coordinate run leftwards from it, so the
    ''' label ends near the right edge.
    ''' </summary>
    Private formato As New StringFormat(StringFormatFlags.DirectionRightToLeft)
    Private fuenteN As New Font("Arial", 8, FontStyle.Bold)
    ''' <summary>
    ''' Grid cell width and height in pixels; a zero value makes the integer divisions in the grid
    ''' code fail.
    ''' </summary>
    Private Sx As Integer
    Private Sy As Integer
    Private pic As PictureBox
    Private ColorCentro As Color
    Private ColorExt As Color
    Private ValorX As Integer
    ''' <summary>
    ''' Centre x of the shifted mass in pixels, already including half the box width.
    ''' </summary>
    Private Posx As Double
    Private mapa As Graphics


    Public Sub New(ByVal pic As PictureBox, ByVal Sx As Integer, ByVal Sy As Integer, _
                   ByVal tamaño As Integer, ByVal ColorCentro As Color, ByVal ColorExt As Color, _
                   ByVal ValorX As Integer)
        Me.pic = pic
        Me.ColorCentro = ColorCentro
        Me.ColorExt = ColorExt
        Me.ValorX = ValorX
        mapa = CreaAreaDibujo(pic)
        ' The spring is drawn before the mass so that the circle covers the spring's upper end.
        dibujaColumna(mapa, CInt(pic.Width / 2), tamaño)
        dibujamasa(mapa, CInt(pic.Width / 2), tamaño)
        dibujaLineasEscala(mapa, tamaño)
        mapa.Dispose()
    End Sub
    Public Sub New(ByVal pic As PictureBox, ByVal tamaño As Integer, ByVal ColorCentro As Color, _
                  ByVal ColorExt As Color, ByVal Posx As Double, ByVal N As Integer, ByVal despl As Double)
        Me.pic = pic
        Me.ColorCentro = ColorCentro
        Me.ColorExt = ColorExt
        ' With a 400-pixel box and Posx -30, the mass centre lands at x = 170.
        Me.Posx = pic.Width / 2 + Posx    'Se ha sumado en el fondo para poder restar en el fondo
        mapa = CreaAreaDibujo(pic)

        'Si hay osciladores que pasan a la parte izquierda se ha sumado la posición, en los fondos restar
        mapa.DrawString("D[" & N & "]= " & Format(despl, "0.0E+00"), fuenteN, Brushes.DarkRed, pic.Width - 5, 4, formato)
        dibujaColumna(mapa, Me.Posx, tamaño)
        dibujamasa(mapa, Me.Posx, tamaño)
        mapa.Dispose()
    End Sub
    Public Sub New(ByVal pic As PictureBox, ByVal texto As String, _
                   ByVal Sx As Integer, ByVal Sy As Integer)

        Me.Sx = Sx
        Me.Sy = Sy
        Me.pic = pic
        mapa = CreaAreaDibujo(pic)
        ' With width 400 and Sx 40, MitadAncho is 200 and NumLineas is 5, giving five vertical
        ' lines on each side of the centre.
        MitadAncho = pic.Width \ 2
        NumLineas = MitadAncho \ Sx

        dibujafondo(mapa)
        dibujaPestaña(mapa, texto)
        mapa.Dispose()
    End Sub

    ''' <summary>
    ''' The bitmap takes the box size at call time and becomes the box Image, so the returned
    ''' Graphics draws straight into what the box shows; the caller must dispose it.
    ''' </summary>
    Private Function CreaAreaDibujo(ByVal Pic As PictureBox) As Graphics
        Dim Imagen As New Bitmap(Pic.Width, Pic.Height)
        Dim Mapa As Graphics = Pic.CreateGraphics
        Pic.Image = Imagen
        Mapa.Dispose()
        Mapa = Graphics.FromImage(Imagen)
        Return Mapa
    End Function
    Private Sub dibujafondo(ByVal mapa As Graphics)
        With mapa
            ' The plot starts at y = 20, and the white strip above it holds the caption.
            .FillRectangle(Brushes.White, 0, 0, pic.Width, pic.Height)
            .FillRectangle(relleno1, 0, 20, pic.Width, pic.Height - 20)
            .DrawRectangle(Pens.Black, 0, 20, pic.Width - 1, pic.Height - 21)

            'LINEAS VERTICALES
            For i = 1 To NumLineas
                .DrawLine(lapiz1, MitadAncho + i * Sx, pic.Height, MitadAncho + i * Sx, 20)    'Para X>0
                .DrawLine(lapiz1, MitadAncho - i * Sx, pic.Height, MitadAncho - i * Sx, 20)    'Para X<0
            Next

            'LINEAS HORIZONTALES
            For i = 1 To (pic.Height - 30) \ Sy
                ' Lines climb from the baseline at Height-10, and the count (Height-30)\Sy keeps
                ' the top one at y >= 20; Height 230 and Sy 50 give lines at 170, 120, 70 and 20.
                .DrawLine(lapiz1, 0, pic.Height - 10 - i * Sy, pic.Width, pic.Height - 10 - i * Sy)
            Next

            'MANCHAS GRISES HORIZONTALES
            If FuncionesLogicas.NumerosPar(NumLineas) = False Then
                ' The assignment from / converts a Double to Integer; NumLineas 5 gives 3.
                TotalLineas = (NumLineas + 1) / 2
            Else
                TotalLineas = NumLineas / 2
            End If
            .FillRectangle(relleno2, MitadAncho - Sx, 20, Sx, pic.Height - 20)  'primera mancha en el centro
            .FillRectangle(relleno2, MitadAncho, 20, Sx, pic.Height - 20)
            ' After the two centre cells, alternate cells outward are shaded. With MitadAncho 200
            ' and Sx 40, stripes cover 160-200, 80-120 and 0-40 on the left, and 200-240, 280-320
            ' and 360-400 on the right.
            For i = 1 To TotalLineas
                .FillRectangle(relleno2, MitadAncho - (i * 2 + 1) * Sx, 20, Sx, pic.Height - 20)
                .FillRectangle(relleno2, MitadAncho + (i * 2) * Sx, 20, Sx, pic.Height - 20)
            Next

            ' The axes are drawn last so that they sit on top of the stripes and the grid.
            .DrawLine(lapiz2, 0, pic.Height - 10, pic.Width, pic.Height - 10)            'eje x coloreado
            .DrawLine(lapiz3, CInt(pic.Width / 2), pic.Height - 10, CInt(pic.Width / 2), 20)    'eje y coloreado
        End With
    End Sub
    Private Sub dibujaPestaña(ByVal mapa As Graphics, ByVal Texto As String)
        ' Pestaña gets the same Graphics before the caption is drawn, so the text is painted after
        ' anything it draws.
        Dim Pest As New Pestaña(mapa, pic, 0)
        mapa.DrawString(Texto, fuenteN, Brushes.Black, 5, 5)
    End Sub
    Private Sub dibujamasa(ByVal mapa As Graphics, ByVal X As Double, ByVal Tamaño As Integer)
        'Las masas tienen el mismo tamaño.
        Dim caminoCircle As New Drawing2D.GraphicsPath
        Dim BrochaCircle As Drawing2D.PathGradientBrush
        Dim rectCircle As RectangleF

        ' The circle's top edge is fixed at y = 50 and X is its centre; Tamaño 40 and X 200 give a
        ' square from 180,50 to 220,90, centred at 200,70.
        rectCircle = New RectangleF(X - Tamaño / 2, 50, Tamaño, Tamaño)

        'Colocamos el circulo en el GraphicsPath
        caminoCircle.AddEllipse(rectCircle)

        'definimos la brocha, en la cual definimos el color del punto central y de los extremos
        BrochaCircle = New Drawing2D.PathGradientBrush(caminoCircle)

        BrochaCircle.CenterPoint = New PointF(X, 50 + Tamaño / 2)
        BrochaCircle.CenterColor = ColorCentro
        ' A single surround colour covers the whole rim, so the shading runs radially from
        ' ColorCentro to ColorExt.
        BrochaCircle.SurroundColors = New Color() {ColorExt}

        'Se realiza el fill del circulo, en el ellipse solo se define el contorno
        mapa.FillPath(BrochaCircle, caminoCircle)
        ' The outline is drawn after the fill so that the fill does not cover it.
        mapa.DrawEllipse(lapiz1, rectCircle)
        BrochaCircle.Dispose()
        caminoCircle.Dispose()
    End Sub
    Private Sub dibujaColumna(ByVal mapa As Graphics, ByVal X As Double, ByVal Diam As Integer)
        Dim lapizColumn As New Pen(ColorExt, 8)
        ' The spring's top point is 5 pixels above the circle's bottom at 50 + Diam.
        Dim PuntoSuperior As New PointF(X, 45 + Diam)             'centro del oscilador cogiendo su diametro(punto superior del muelle)
        Dim PuntoInferior As New PointF(pic.Width / 2, pic.Height - 10) 'punto inferior del muelle
        Dim PuntoConst As PointF, PC As PointF()
        Dim Dx As Single = (PuntoSuperior.X - PuntoInferior.X) / 2      'distancia entre el punto X superior y el inferior
        Dim Dy As Single = (PuntoInferior.Y - PuntoSuperior.Y) / 2      'distancia entre el punto Y inferior y el superior
        Dim H As Single = Math.Sqrt((Dx ^ 2 + Dy ^ 2))
        ' The middle point is the segment's midpoint moved along the perpendicular (-Dy, -Dx)/H by
        ' x0 = 0.2*Dx, so the bend grows with the sideways offset and vanishes when the mass is
        ' centred. A 400x300 box with X 260 and Diam 40 gives Dx 30, Dy 102.5, H about 106.8 and a
        ' middle point near 224.2,185.8.
        Dim x0 As Single = 0.2 * Dx, y As Single = x0 * Dy / H, t As Single = x0 * Dx / H

        PuntoConst = New PointF(PuntoInferior.X + Dx - y, PuntoInferior.Y - Dy - t)
        PC = New PointF() {PuntoSuperior, PuntoConst, PuntoInferior}
        mapa.DrawCurve(lapizColumn, PC)
        lapizColumn.Dispose()
    End Sub
    Private Sub dibujaLineasEscala(ByVal mapa As Graphics, ByVal tamaño As Integer)
        ' The scale maps 100 units to the offset at which a mass of this size stops 5 pixels from
        ' the edge; width 400 and tamaño 40 give 1.75 pixels per unit, so ValorX 60 puts lines at
        ' x = 305 and 95.
        Dim EscalaGrafico As Double = (pic.Width / 2 - 5 - tamaño / 2) / 100
        Dim puntoX As Double = EscalaGrafico * ValorX
        mapa.DrawLine(lapiz3, CSng(pic.Width / 2 + puntoX), pic.Height, CSng(pic.Width / 2 + puntoX), 20)      'Linea para X>0
        mapa.DrawLine(lapiz3, CSng(pic.Width / 2 - puntoX), pic.Height, CSng(pic.Width / 2 - puntoX), 20)      'Linea para X<0
    End Sub
End Class
